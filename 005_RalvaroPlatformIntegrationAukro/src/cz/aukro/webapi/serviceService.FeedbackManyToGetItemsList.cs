/*
 * Calls the remote SOAP operations doFeedbackMany through doGetItemsList on the service endpoint.
 * Each operation has a blocking method, and all but doGetItemsList also have two async overloads
 * and a private completion handler. A blocking method packs its input arguments into an object
 * array in declaration order and hands it to the base class Invoke. It then unpacks the returned
 * array, whose element 0 is the operation's return value and whose later elements fill the out
 * parameters in order. The async overloads create one SendOrPostCallback per operation on first
 * use, keep it in a field, and pass it with the caller's userState to InvokeAsync; the matching
 * handler then raises that operation's Completed event.
 */
using System.ComponentModel;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi {
    public partial class serviceService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Document/literal wrapped binding: the arguments are written as children of a
        /// DoFeedbackManyRequest element in the service namespace, and the reply is read from the
        /// response namespace. The return value is taken from a feResults element whose children
        /// are each named item. Because IsNullable is false, a null entry in feedbacksList is left
        /// out of the request instead of being sent as a nil item.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFeedbackMany", RequestElementName="DoFeedbackManyRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("feResults")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public FeedbackResultStruct[] doFeedbackMany(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FeedbackManyStruct[] feedbacksList) {
            // The order of this array must match the parameter order of the method signature,
            // because Invoke maps entries to parameters by position. Invoke blocks until the reply
            // arrives and throws on a SOAP fault or transport error, so the cast below runs only
            // for a successful reply.
            object[] results = this.Invoke("doFeedbackMany", new object[] {
                        sessionHandle,
                        feedbacksList});
            // There are no out parameters, so element 0, the deserialized feResults array, is the
            // only entry read.
            return ((FeedbackResultStruct[])(results[0]));
        }
        
        /// <summary>
        /// Convenience overload: it forwards a null userState, so the Completed event for this call
        /// reports null as its UserState.
        /// </summary>
        public void doFeedbackManyAsync(string sessionHandle, FeedbackManyStruct[] feedbacksList) {
            this.doFeedbackManyAsync(sessionHandle, feedbacksList, null);
        }
        
        /// <summary>
        /// Starts the call without blocking. The outcome, including errors and cancellation,
        /// reaches subscribers only through the doFeedbackManyCompleted event.
        /// </summary>
        public void doFeedbackManyAsync(string sessionHandle, FeedbackManyStruct[] feedbacksList, object userState) {
            // The delegate is built once per proxy instance and kept in the field, so every later
            // async call of this operation reuses the same callback instead of allocating a new
            // one.
            if ((this.doFeedbackManyOperationCompleted == null)) {
                this.doFeedbackManyOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoFeedbackManyOperationCompleted);
            }
            // InvokeAsync returns at once. When the exchange ends, the base class calls the stored
            // callback, passing userState back unchanged so the subscriber can match the reply to
            // this request.
            this.InvokeAsync("doFeedbackMany", new object[] {
                        sessionHandle,
                        feedbacksList}, this.doFeedbackManyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion target for doFeedbackManyAsync; its argument comes from the base class's
        /// async machinery.
        /// </summary>
        private void OndoFeedbackManyOperationCompleted(object arg) {
            // With no subscriber, the outcome is dropped here, including any Error, and nothing is
            // thrown to the caller.
            if ((this.doFeedbackManyCompleted != null)) {
                // The cast exposes the raw results array, the error, the cancel flag and the user
                // state that InvokeAsync produced for this call.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The results array is passed on unread, so element 0 is only unpacked inside
                // doFeedbackManyCompletedEventArgs. The sender is this proxy.
                this.doFeedbackManyCompleted(this, new doFeedbackManyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal call whose scalar reply is read from a single finishValue element
        /// instead of an item array.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFinishItem", RequestElementName="DoFinishItemRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("finishValue")]
        public int doFinishItem(string sessionHandle, long finishItemId, int finishCancelAllBids, [System.Xml.Serialization.XmlIgnoreAttribute()] bool finishCancelAllBidsSpecified, string finishCancelReason) {
            // All five values, the Specified flag included, go to Invoke in signature order; the
            // serializer uses the flag rather than writing it.
            object[] results = this.Invoke("doFinishItem", new object[] {
                        sessionHandle,
                        finishItemId,
                        finishCancelAllBids,
                        finishCancelAllBidsSpecified,
                        finishCancelReason});
            // results[0] holds the boxed finishValue, which is unboxed to int here; this operation
            // has no out parameters.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doFinishItemAsync(string sessionHandle, long finishItemId, int finishCancelAllBids, bool finishCancelAllBidsSpecified, string finishCancelReason) {
            this.doFinishItemAsync(sessionHandle, finishItemId, finishCancelAllBids, finishCancelAllBidsSpecified, finishCancelReason, null);
        }
        
        /// <summary>
        /// Takes the same argument list as the blocking doFinishItem; the reply is delivered
        /// through doFinishItemCompleted.
        /// </summary>
        public void doFinishItemAsync(string sessionHandle, long finishItemId, int finishCancelAllBids, bool finishCancelAllBidsSpecified, string finishCancelReason, object userState) {
            // The callback is created lazily on the first async call and then reused for every
            // later call on this instance.
            if ((this.doFinishItemOperationCompleted == null)) {
                this.doFinishItemOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoFinishItemOperationCompleted);
            }
            // The Specified flag travels in the array here too, so an async call omits
            // finishCancelAllBids under the same rule as the blocking one.
            this.InvokeAsync("doFinishItem", new object[] {
                        sessionHandle,
                        finishItemId,
                        finishCancelAllBids,
                        finishCancelAllBidsSpecified,
                        finishCancelReason}, this.doFinishItemOperationCompleted, userState);
        }
        
        /// <summary>
        /// Turns the base-class completion argument into the doFinishItemCompleted event.
        /// </summary>
        private void OndoFinishItemOperationCompleted(object arg) {
            // With no subscriber, the finishValue and any error are discarded.
            if ((this.doFinishItemCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event args receive the results array as is; finishValue is still boxed at
                // element 0.
                this.doFinishItemCompleted(this, new doFinishItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply has two arrays: the return value comes from finishItemsSucceed, and
        /// finishItemsFailed is filled as an out parameter. In both, each child element is named
        /// item.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFinishItems", RequestElementName="DoFinishItemsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("finishItemsSucceed")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public long[] doFinishItems(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FinishItemsStruct[] finishItemsList, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out FinishFailureStruct[] finishItemsFailed) {
            // The out parameter is not in this array, because Invoke sends only the input values.
            object[] results = this.Invoke("doFinishItems", new object[] {
                        sessionHandle,
                        finishItemsList});
            // Out values follow the return value in the results array. For example, with ids 10
            // and 11 finished and one failure, results[0] is the long array {10, 11} and
            // results[1] is a one-element FinishFailureStruct array.
            finishItemsFailed = ((FinishFailureStruct[])(results[1]));
            // The return value is read after the out parameter is assigned, so both are set before
            // the method returns.
            return ((long[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doFinishItemsAsync(string sessionHandle, FinishItemsStruct[] finishItemsList) {
            this.doFinishItemsAsync(sessionHandle, finishItemsList, null);
        }
        
        /// <summary>
        /// Only the input arrays are sent. Unlike the blocking form, both reply arrays reach the
        /// subscriber inside the results array of the Completed event, not through out parameters.
        /// </summary>
        public void doFinishItemsAsync(string sessionHandle, FinishItemsStruct[] finishItemsList, object userState) {
            // The callback field is filled on first use and shared by every later
            // doFinishItemsAsync call.
            if ((this.doFinishItemsOperationCompleted == null)) {
                this.doFinishItemsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoFinishItemsOperationCompleted);
            }
            // Returns immediately; the request runs in the background and completes through
            // OndoFinishItemsOperationCompleted.
            this.InvokeAsync("doFinishItems", new object[] {
                        sessionHandle,
                        finishItemsList}, this.doFinishItemsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doFinishItemsAsync.
        /// </summary>
        private void OndoFinishItemsOperationCompleted(object arg) {
            // Skips raising when nothing is subscribed, so both result arrays and any error are
            // then lost.
            if ((this.doFinishItemsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The raw results array keeps the same layout as the blocking call: succeeded ids
                // at element 0 and failures at element 1.
                this.doFinishItemsCompleted(this, new doFinishItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal call whose reply array is read from biditemList, with each entry in an
        /// item element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetBidItem2", RequestElementName="DoGetBidItem2Request", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("biditemList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public BidListStruct2[] doGetBidItem2(string sessionHandle, long itemId) {
            // Sends the session value and the item id in signature order.
            object[] results = this.Invoke("doGetBidItem2", new object[] {
                        sessionHandle,
                        itemId});
            // Element 0 is the only result: the bid list array for the requested item.
            return ((BidListStruct2[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetBidItem2Async(string sessionHandle, long itemId) {
            this.doGetBidItem2Async(sessionHandle, itemId, null);
        }
        
        /// <summary>
        /// Async form of doGetBidItem2; the result reaches subscribers through
        /// doGetBidItem2Completed.
        /// </summary>
        public void doGetBidItem2Async(string sessionHandle, long itemId, object userState) {
            // The callback is created once and then reused for later calls on this instance.
            if ((this.doGetBidItem2OperationCompleted == null)) {
                this.doGetBidItem2OperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetBidItem2OperationCompleted);
            }
            // Non-blocking send; the completion callback receives the outcome together with
            // userState.
            this.InvokeAsync("doGetBidItem2", new object[] {
                        sessionHandle,
                        itemId}, this.doGetBidItem2OperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetBidItem2Async.
        /// </summary>
        private void OndoGetBidItem2OperationCompleted(object arg) {
            // Does nothing when no handler is attached.
            if ((this.doGetBidItem2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes the results array, error, cancel flag and user state on to the subscriber
                // unchanged.
                this.doGetBidItem2Completed(this, new doGetBidItem2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Reply array read from a blackListUsers element with one item element per entry.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetBlackListUsers", RequestElementName="DoGetBlackListUsersRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("blackListUsers")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public BlackListStruct[] doGetBlackListUsers(string sessionHandle, int extendedInfo, [System.Xml.Serialization.XmlIgnoreAttribute()] bool extendedInfoSpecified) {
            // The flag is included in the array so the serializer can decide whether to write
            // extendedInfo.
            object[] results = this.Invoke("doGetBlackListUsers", new object[] {
                        sessionHandle,
                        extendedInfo,
                        extendedInfoSpecified});
            // Returns the deserialized blackListUsers array from element 0.
            return ((BlackListStruct[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetBlackListUsersAsync(string sessionHandle, int extendedInfo, bool extendedInfoSpecified) {
            this.doGetBlackListUsersAsync(sessionHandle, extendedInfo, extendedInfoSpecified, null);
        }
        
        /// <summary>
        /// Async form of doGetBlackListUsers, with the same Specified rule for extendedInfo.
        /// </summary>
        public void doGetBlackListUsersAsync(string sessionHandle, int extendedInfo, bool extendedInfoSpecified, object userState) {
            // The callback is built lazily and reused afterwards.
            if ((this.doGetBlackListUsersOperationCompleted == null)) {
                this.doGetBlackListUsersOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetBlackListUsersOperationCompleted);
            }
            // Sends the same three values as the blocking call, then returns before the reply
            // arrives.
            this.InvokeAsync("doGetBlackListUsers", new object[] {
                        sessionHandle,
                        extendedInfo,
                        extendedInfoSpecified}, this.doGetBlackListUsersOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetBlackListUsersAsync.
        /// </summary>
        private void OndoGetBlackListUsersOperationCompleted(object arg) {
            // Without a subscriber, the outcome is silently dropped.
            if ((this.doGetBlackListUsersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises doGetBlackListUsersCompleted with the unpacked completion state.
                this.doGetBlackListUsersCompleted(this, new doGetBlackListUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The path array is read from a categoryPath element, with each step in an item element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCategoryPath", RequestElementName="DoGetCategoryPathRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("categoryPath")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public CategoryData[] doGetCategoryPath(string sessionId, int categoryId) {
            // Sends the session value and categoryId in signature order.
            object[] results = this.Invoke("doGetCategoryPath", new object[] {
                        sessionId,
                        categoryId});
            // Element 0 carries the CategoryData array for the requested category.
            return ((CategoryData[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetCategoryPathAsync(string sessionId, int categoryId) {
            this.doGetCategoryPathAsync(sessionId, categoryId, null);
        }
        
        /// <summary>
        /// Non-blocking form; the reply is delivered through doGetCategoryPathCompleted.
        /// </summary>
        public void doGetCategoryPathAsync(string sessionId, int categoryId, object userState) {
            // The callback is created on first use and kept for later calls.
            if ((this.doGetCategoryPathOperationCompleted == null)) {
                this.doGetCategoryPathOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetCategoryPathOperationCompleted);
            }
            // Starts the request; the completion arrives later through the stored callback.
            this.InvokeAsync("doGetCategoryPath", new object[] {
                        sessionId,
                        categoryId}, this.doGetCategoryPathOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetCategoryPathAsync.
        /// </summary>
        private void OndoGetCategoryPathOperationCompleted(object arg) {
            // Raises the event only when a handler is attached.
            if ((this.doGetCategoryPathCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the raw results and the completion state to the subscriber.
                this.doGetCategoryPathCompleted(this, new doGetCategoryPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Besides the catsList array returned here, the reply carries two more values that the
        /// method exposes as out parameters.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCatsData", RequestElementName="DoGetCatsDataRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("catsList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public CatInfoType[] doGetCatsData(int countryId, long localVersion, [System.Xml.Serialization.XmlIgnoreAttribute()] bool localVersionSpecified, string webapiKey, out long verKey, out string verStr) {
            // Four inputs are sent; verKey and verStr are reply-only and are not in this array.
            object[] results = this.Invoke("doGetCatsData", new object[] {
                        countryId,
                        localVersion,
                        localVersionSpecified,
                        webapiKey});
            // The results array is laid out as catsList, verKey, verStr. For example, a reply with
            // three categories gives a three-element CatInfoType array at index 0, a long at index
            // 1 and a string at index 2.
            verKey = ((long)(results[1]));
            // The string version comes from the third slot, after the numeric one.
            verStr = ((string)(results[2]));
            // The category array is returned last, after both out parameters are set.
            return ((CatInfoType[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetCatsDataAsync(int countryId, long localVersion, bool localVersionSpecified, string webapiKey) {
            this.doGetCatsDataAsync(countryId, localVersion, localVersionSpecified, webapiKey, null);
        }
        
        /// <summary>
        /// Async form: the subscriber receives catsList, verKey and verStr together in the results
        /// array instead of through out parameters.
        /// </summary>
        public void doGetCatsDataAsync(int countryId, long localVersion, bool localVersionSpecified, string webapiKey, object userState) {
            // The callback is created once per instance and then reused.
            if ((this.doGetCatsDataOperationCompleted == null)) {
                this.doGetCatsDataOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetCatsDataOperationCompleted);
            }
            // Sends the four inputs, the Specified flag included, and returns at once.
            this.InvokeAsync("doGetCatsData", new object[] {
                        countryId,
                        localVersion,
                        localVersionSpecified,
                        webapiKey}, this.doGetCatsDataOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetCatsDataAsync.
        /// </summary>
        private void OndoGetCatsDataOperationCompleted(object arg) {
            // A completion with no subscriber is dropped.
            if ((this.doGetCatsDataCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The full three-entry results array goes to the event args unchanged.
                this.doGetCatsDataCompleted(this, new doGetCatsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply array is read from countryArray, one item element per country.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCountries", RequestElementName="DoGetCountriesRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("countryArray")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public CountryInfoType[] doGetCountries(int countryCode, string webapiKey) {
            // Sends countryCode first and then webapiKey, matching the signature order.
            object[] results = this.Invoke("doGetCountries", new object[] {
                        countryCode,
                        webapiKey});
            // Element 0 is the deserialized country array.
            return ((CountryInfoType[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetCountriesAsync(int countryCode, string webapiKey) {
            this.doGetCountriesAsync(countryCode, webapiKey, null);
        }
        
        /// <summary>
        /// Async form of doGetCountries.
        /// </summary>
        public void doGetCountriesAsync(int countryCode, string webapiKey, object userState) {
            // The callback is built lazily and shared by later calls.
            if ((this.doGetCountriesOperationCompleted == null)) {
                this.doGetCountriesOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetCountriesOperationCompleted);
            }
            // Non-blocking send; the result arrives through doGetCountriesCompleted.
            this.InvokeAsync("doGetCountries", new object[] {
                        countryCode,
                        webapiKey}, this.doGetCountriesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetCountriesAsync.
        /// </summary>
        private void OndoGetCountriesOperationCompleted(object arg) {
            // Skips raising when there is no subscriber.
            if ((this.doGetCountriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Hands the completion data to the subscriber.
                this.doGetCountriesCompleted(this, new doGetCountriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply array is read from dealsList, with each entry in an item element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetDeals", RequestElementName="DoGetDealsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("dealsList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public DealsStruct[] doGetDeals(string sessionHandle, long itemId, int buyerId) {
            // Sends the three inputs in signature order.
            object[] results = this.Invoke("doGetDeals", new object[] {
                        sessionHandle,
                        itemId,
                        buyerId});
            // Returns the deals array from element 0.
            return ((DealsStruct[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetDealsAsync(string sessionHandle, long itemId, int buyerId) {
            this.doGetDealsAsync(sessionHandle, itemId, buyerId, null);
        }
        
        /// <summary>
        /// Async form of doGetDeals with the same three inputs.
        /// </summary>
        public void doGetDealsAsync(string sessionHandle, long itemId, int buyerId, object userState) {
            // The callback is created on first use only.
            if ((this.doGetDealsOperationCompleted == null)) {
                this.doGetDealsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetDealsOperationCompleted);
            }
            // Returns before the reply; the outcome goes to doGetDealsCompleted.
            this.InvokeAsync("doGetDeals", new object[] {
                        sessionHandle,
                        itemId,
                        buyerId}, this.doGetDealsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetDealsAsync.
        /// </summary>
        private void OndoGetDealsOperationCompleted(object arg) {
            // Without a handler, the deals and any error are discarded.
            if ((this.doGetDealsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises the event with the unread results array.
                this.doGetDealsCompleted(this, new doGetDealsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply holds the feedbackList array, returned here, and a feedbackCount, exposed as
        /// an out parameter.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFeedback", RequestElementName="DoGetFeedbackRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("feedbackList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public FeedbackList[] doGetFeedback(string sessionHandle, int feedbackFrom, int feedbackTo, int feedbackOffset, [System.Xml.Serialization.XmlIgnoreAttribute()] bool feedbackOffsetSpecified, string feedbackKindList, out int feedbackCount) {
            // Six inputs are sent in order; feedbackCount is output only and is not part of the
            // request.
            object[] results = this.Invoke("doGetFeedback", new object[] {
                        sessionHandle,
                        feedbackFrom,
                        feedbackTo,
                        feedbackOffset,
                        feedbackOffsetSpecified,
                        feedbackKindList});
            // feedbackCount sits right after the return value. For a reply with 2 entries and a
            // total of 40, results[1] unboxes to 40 while the returned array has length 2.
            feedbackCount = ((int)(results[1]));
            // The list is returned from element 0 after the count is assigned.
            return ((FeedbackList[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetFeedbackAsync(string sessionHandle, int feedbackFrom, int feedbackTo, int feedbackOffset, bool feedbackOffsetSpecified, string feedbackKindList) {
            this.doGetFeedbackAsync(sessionHandle, feedbackFrom, feedbackTo, feedbackOffset, feedbackOffsetSpecified, feedbackKindList, null);
        }
        
        /// <summary>
        /// Async form: the count reaches the subscriber inside the results array, not through an
        /// out parameter.
        /// </summary>
        public void doGetFeedbackAsync(string sessionHandle, int feedbackFrom, int feedbackTo, int feedbackOffset, bool feedbackOffsetSpecified, string feedbackKindList, object userState) {
            // The callback is built once and reused afterwards.
            if ((this.doGetFeedbackOperationCompleted == null)) {
                this.doGetFeedbackOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetFeedbackOperationCompleted);
            }
            // Sends the same six values as the blocking form, Specified flag included.
            this.InvokeAsync("doGetFeedback", new object[] {
                        sessionHandle,
                        feedbackFrom,
                        feedbackTo,
                        feedbackOffset,
                        feedbackOffsetSpecified,
                        feedbackKindList}, this.doGetFeedbackOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetFeedbackAsync.
        /// </summary>
        private void OndoGetFeedbackOperationCompleted(object arg) {
            // Does nothing when there is no subscriber.
            if ((this.doGetFeedbackCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The results array still holds both the list and the count for the event args to
                // expose.
                this.doGetFeedbackCompleted(this, new doGetFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Unlike the array operations, the reply here is one structure read from a single
        /// filledPostBuyForms element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFilledPostBuyForms", RequestElementName="DoGetFilledPostBuyFormsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("filledPostBuyForms")]
        public FilledPostBuyFormsStruct doGetFilledPostBuyForms(string sessionId, int paymentType, [System.Xml.Serialization.XmlIgnoreAttribute()] bool paymentTypeSpecified, int userRole, long fillingTimeFrom, [System.Xml.Serialization.XmlIgnoreAttribute()] bool fillingTimeFromSpecified, long fillingTimeTo, [System.Xml.Serialization.XmlIgnoreAttribute()] bool fillingTimeToSpecified) {
            // Eight values go to Invoke: five real inputs with three flags placed right after the
            // values they control.
            object[] results = this.Invoke("doGetFilledPostBuyForms", new object[] {
                        sessionId,
                        paymentType,
                        paymentTypeSpecified,
                        userRole,
                        fillingTimeFrom,
                        fillingTimeFromSpecified,
                        fillingTimeTo,
                        fillingTimeToSpecified});
            // Element 0 is the single deserialized structure, not an array.
            return ((FilledPostBuyFormsStruct)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetFilledPostBuyFormsAsync(string sessionId, int paymentType, bool paymentTypeSpecified, int userRole, long fillingTimeFrom, bool fillingTimeFromSpecified, long fillingTimeTo, bool fillingTimeToSpecified) {
            this.doGetFilledPostBuyFormsAsync(sessionId, paymentType, paymentTypeSpecified, userRole, fillingTimeFrom, fillingTimeFromSpecified, fillingTimeTo, fillingTimeToSpecified, null);
        }
        
        /// <summary>
        /// Async form with the same eight-value argument list and Specified rules.
        /// </summary>
        public void doGetFilledPostBuyFormsAsync(string sessionId, int paymentType, bool paymentTypeSpecified, int userRole, long fillingTimeFrom, bool fillingTimeFromSpecified, long fillingTimeTo, bool fillingTimeToSpecified, object userState) {
            // The callback is created on first use and kept for later calls.
            if ((this.doGetFilledPostBuyFormsOperationCompleted == null)) {
                this.doGetFilledPostBuyFormsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetFilledPostBuyFormsOperationCompleted);
            }
            // Sends the request without waiting; completion is reported through
            // doGetFilledPostBuyFormsCompleted.
            this.InvokeAsync("doGetFilledPostBuyForms", new object[] {
                        sessionId,
                        paymentType,
                        paymentTypeSpecified,
                        userRole,
                        fillingTimeFrom,
                        fillingTimeFromSpecified,
                        fillingTimeTo,
                        fillingTimeToSpecified}, this.doGetFilledPostBuyFormsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetFilledPostBuyFormsAsync.
        /// </summary>
        private void OndoGetFilledPostBuyFormsOperationCompleted(object arg) {
            // With no subscriber, the structure and any error are dropped.
            if ((this.doGetFilledPostBuyFormsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the results array, with the structure still at element 0, to the event
                // args.
                this.doGetFilledPostBuyFormsCompleted(this, new doGetFilledPostBuyFormsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply array is read from itemFields, one item element per field value.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemFields", RequestElementName="DoGetItemFieldsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("itemFields")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public FieldsValue[] doGetItemFields(string sessionId, long itemId) {
            // Sends the session value and the item id.
            object[] results = this.Invoke("doGetItemFields", new object[] {
                        sessionId,
                        itemId});
            // Element 0 holds the field values for the item.
            return ((FieldsValue[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetItemFieldsAsync(string sessionId, long itemId) {
            this.doGetItemFieldsAsync(sessionId, itemId, null);
        }
        
        /// <summary>
        /// Async form of doGetItemFields.
        /// </summary>
        public void doGetItemFieldsAsync(string sessionId, long itemId, object userState) {
            // The callback is built lazily and then reused.
            if ((this.doGetItemFieldsOperationCompleted == null)) {
                this.doGetItemFieldsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetItemFieldsOperationCompleted);
            }
            // Starts the request and returns immediately.
            this.InvokeAsync("doGetItemFields", new object[] {
                        sessionId,
                        itemId}, this.doGetItemFieldsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetItemFieldsAsync.
        /// </summary>
        private void OndoGetItemFieldsOperationCompleted(object arg) {
            // Raises the event only if someone is subscribed.
            if ((this.doGetItemFieldsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes the completion data through unchanged.
                this.doGetItemFieldsCompleted(this, new doGetItemFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// The reply carries three arrays: arrayItemListInfo as the return value, and the not-found
        /// and admin-killed id lists as out parameters.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemsInfo", RequestElementName="DoGetItemsInfoRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("arrayItemListInfo")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public ItemInfoStruct[] doGetItemsInfo(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] long[] itemsIdArray, int getDesc, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getDescSpecified, int getImageUrl, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getImageUrlSpecified, int getAttribs, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getAttribsSpecified, int getPostageOptions, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getPostageOptionsSpecified, int getCompanyInfo, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getCompanyInfoSpecified, int getProductInfo, [System.Xml.Serialization.XmlIgnoreAttribute()] bool getProductInfoSpecified, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out long[] arrayItemsNotFound, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out long[] arrayItemsAdminKilled) {
            // Fourteen values are sent, each option immediately followed by its flag. Swapping any
            // pair would misplace values, because Invoke matches them by position.
            object[] results = this.Invoke("doGetItemsInfo", new object[] {
                        sessionHandle,
                        itemsIdArray,
                        getDesc,
                        getDescSpecified,
                        getImageUrl,
                        getImageUrlSpecified,
                        getAttribs,
                        getAttribsSpecified,
                        getPostageOptions,
                        getPostageOptionsSpecified,
                        getCompanyInfo,
                        getCompanyInfoSpecified,
                        getProductInfo,
                        getProductInfoSpecified});
            // Ids the reply lists as not found arrive at index 1, right after the returned info
            // array.
            arrayItemsNotFound = ((long[])(results[1]));
            // Ids listed under arrayItemsAdminKilled follow at index 2. For example, asking for
            // ids 1, 2 and 3 where 2 is missing and 3 is killed would put 2 at index 1 and 3 at
            // index 2, leaving only item 1 in the info array.
            arrayItemsAdminKilled = ((long[])(results[2]));
            // The info array is returned after both out arrays are set.
            return ((ItemInfoStruct[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void doGetItemsInfoAsync(string sessionHandle, long[] itemsIdArray, int getDesc, bool getDescSpecified, int getImageUrl, bool getImageUrlSpecified, int getAttribs, bool getAttribsSpecified, int getPostageOptions, bool getPostageOptionsSpecified, int getCompanyInfo, bool getCompanyInfoSpecified, int getProductInfo, bool getProductInfoSpecified) {
            this.doGetItemsInfoAsync(sessionHandle, itemsIdArray, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified, null);
        }
        
        /// <summary>
        /// Async form: all three reply arrays reach the subscriber inside the results array, in the
        /// same index order as the blocking call.
        /// </summary>
        public void doGetItemsInfoAsync(string sessionHandle, long[] itemsIdArray, int getDesc, bool getDescSpecified, int getImageUrl, bool getImageUrlSpecified, int getAttribs, bool getAttribsSpecified, int getPostageOptions, bool getPostageOptionsSpecified, int getCompanyInfo, bool getCompanyInfoSpecified, int getProductInfo, bool getProductInfoSpecified, object userState) {
            // The callback is created on first use and reused afterwards.
            if ((this.doGetItemsInfoOperationCompleted == null)) {
                this.doGetItemsInfoOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetItemsInfoOperationCompleted);
            }
            // Sends the same fourteen values and returns before the reply.
            this.InvokeAsync("doGetItemsInfo", new object[] {
                        sessionHandle,
                        itemsIdArray,
                        getDesc,
                        getDescSpecified,
                        getImageUrl,
                        getImageUrlSpecified,
                        getAttribs,
                        getAttribsSpecified,
                        getPostageOptions,
                        getPostageOptionsSpecified,
                        getCompanyInfo,
                        getCompanyInfoSpecified,
                        getProductInfo,
                        getProductInfoSpecified}, this.doGetItemsInfoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for doGetItemsInfoAsync.
        /// </summary>
        private void OndoGetItemsInfoOperationCompleted(object arg) {
            // Without a subscriber, all three arrays and any error are discarded.
            if ((this.doGetItemsInfoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises the event with the three-array results array unread.
                this.doGetItemsInfoCompleted(this, new doGetItemsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The return value is the itemsCount element. Six other reply parts come back as out
        /// parameters.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemsList", RequestElementName="DoGetItemsListRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemsCount")]
        public int doGetItemsList(string webapiKey, int countryId, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FilterOptionsType[] filterOptions, SortOptionsType sortOptions, int resultSize, [System.Xml.Serialization.XmlIgnoreAttribute()] bool resultSizeSpecified, int resultOffset, [System.Xml.Serialization.XmlIgnoreAttribute()] bool resultOffsetSpecified, int resultScope, [System.Xml.Serialization.XmlIgnoreAttribute()] bool resultScopeSpecified, out int itemsFeaturedCount, [System.Xml.Serialization.XmlIgnoreAttribute()] out bool itemsFeaturedCountSpecified, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out ItemsListType[] itemsList, out CategoriesListType categoriesList, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out FiltersListType[] filtersList, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] out string[] filtersRejected) {
            // Ten input values are sent; none of the six out parameters appear in the request.
            object[] results = this.Invoke("doGetItemsList", new object[] {
                        webapiKey,
                        countryId,
                        filterOptions,
                        sortOptions,
                        resultSize,
                        resultSizeSpecified,
                        resultOffset,
                        resultOffsetSpecified,
                        resultScope,
                        resultScopeSpecified});
            // The featured count sits at index 1, and its presence flag at index 2 tells whether
            // that number came from the reply.
            itemsFeaturedCount = ((int)(results[1]));
            itemsFeaturedCountSpecified = ((bool)(results[2]));
            // Indices 3 to 6 follow the out-parameter order: items, categories, filters, then
            // rejected filter names.
            itemsList = ((ItemsListType[])(results[3]));
            categoriesList = ((CategoriesListType)(results[4]));
            filtersList = ((FiltersListType[])(results[5]));
            // filtersRejected is a string array, one entry per item element in the reply.
            filtersRejected = ((string[])(results[6]));
            // The total count is read last from element 0, after all six out parameters are
            // assigned.
            return ((int)(results[0]));
        }
    }
}
