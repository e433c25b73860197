/*
 * Exposes a SOAP client for the auction service's web API, where each remote operation gets three
 * entry points: a blocking method, a pair of async starters and a private completion relay. The
 * blocking method packs its arguments into an object array in parameter order and hands it to the
 * SoapHttpClientProtocol.Invoke base method. That method serializes the request, sends it and
 * returns the response parts as an object array: the return value at index 0 and any out values
 * after it. The async starters call InvokeAsync with a lazily cached SendOrPostCallback. The
 * callback forwards the finished call's results, error, cancel flag and user state to the
 * operation's Completed event as typed event arguments.
 */
namespace Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    public partial class serviceService : System.Web.Services.Protocols.SoapHttpClientProtocol {

        /// <summary>
        /// Document/literal, wrapped binding: the three arguments travel as children of one
        /// DoAddPackageInfoToPostBuyFormRequest element in the service namespace, and the response
        /// is read from the same namespace. The action value is sent as the SOAPAction header, so
        /// its spelling must match what the server routes on.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddPackageInfoToPostBuyForm", RequestElementName="DoAddPackageInfoToPostBuyFormRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("postBuyFormPackageInfo")]
        public PostBuyFormPackageInfoStruct doAddPackageInfoToPostBuyForm(string sessionId, long transactionId, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] PackageInfoStruct[] packageInfo) {
            // The array order must match the parameter order of this method, because Invoke maps
            // each slot to the parameter in the same position when it builds the request.
            // Reordering the entries would put values under the wrong element names. A SOAP fault
            // from the server comes back as an exception here rather than as a result.
            object[] results = this.Invoke("doAddPackageInfoToPostBuyForm", new object[] {
                        sessionId,
                        transactionId,
                        packageInfo});
            // The operation has no out parameters, so the response yields one part, and index 0
            // holds the deserialized return value.
            return ((PostBuyFormPackageInfoStruct)(results[0]));
        }
        
        /// <summary>
        /// Passing null as userState means the Completed handler cannot tell this call apart from
        /// another call to the same operation by its state object.
        /// </summary>
        public void doAddPackageInfoToPostBuyFormAsync(string sessionId, long transactionId, PackageInfoStruct[] packageInfo) {
            this.doAddPackageInfoToPostBuyFormAsync(sessionId, transactionId, packageInfo, null);
        }
        
        /// <summary>
        /// The callback delegate is created on first use and then reused by every later async call
        /// of this operation on the same client instance. The userState object is carried through
        /// unchanged and handed back in the event arguments.
        /// </summary>
        public void doAddPackageInfoToPostBuyFormAsync(string sessionId, long transactionId, PackageInfoStruct[] packageInfo, object userState) {
            if ((this.doAddPackageInfoToPostBuyFormOperationCompleted == null)) {
                this.doAddPackageInfoToPostBuyFormOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoAddPackageInfoToPostBuyFormOperationCompleted);
            }
            // InvokeAsync returns at once. The completion callback runs through the
            // synchronization context that was current when the call was started, so a UI thread
            // that starts the call also receives the event.
            this.InvokeAsync("doAddPackageInfoToPostBuyForm", new object[] {
                        sessionId,
                        transactionId,
                        packageInfo}, this.doAddPackageInfoToPostBuyFormOperationCompleted, userState);
        }
        
        /// <summary>
        /// Only the base class calls this relay, with an InvokeCompletedEventArgs as arg. When no
        /// handler is attached to the Completed event, the result, including any error, is dropped
        /// without notice.
        /// </summary>
        private void OndoAddPackageInfoToPostBuyFormOperationCompleted(object arg) {
            if ((this.doAddPackageInfoToPostBuyFormCompleted != null)) {
                // Results stays the raw object array, and Error carries a transport or SOAP fault.
                // The typed event arguments read from Results, so handlers should check Error and
                // Cancelled before they touch the result.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doAddPackageInfoToPostBuyFormCompleted(this, new doAddPackageInfoToPostBuyFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoAddToBlackListRequest. Like every operation in this
        /// class, it shares one request and response namespace, so the server matches the body
        /// element by name and namespace together.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddToBlackList", RequestElementName="DoAddToBlackListRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("userBlackListResultsArr")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public UserBlackListAddResultStruct[] doAddToBlackList(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] UserBlackListStruct[] usersBlackListArray) {
            // The session handle goes first and the list second, in parameter order. The
            // synchronous call blocks the calling thread until the response is parsed or an
            // exception is thrown.
            object[] results = this.Invoke("doAddToBlackList", new object[] {
                        sessionHandle,
                        usersBlackListArray});
            // The cast assumes the serializer produced an array of the result struct type for
            // index 0.
            return ((UserBlackListAddResultStruct[])(results[0]));
        }
        
        /// <summary>
        /// This overload forwards with a null state object, which leaves the caller without a
        /// per-call tag in the event arguments.
        /// </summary>
        public void doAddToBlackListAsync(string sessionHandle, UserBlackListStruct[] usersBlackListArray) {
            this.doAddToBlackListAsync(sessionHandle, usersBlackListArray, null);
        }
        
        public void doAddToBlackListAsync(string sessionHandle, UserBlackListStruct[] usersBlackListArray, object userState) {
            // The check makes the delegate allocation happen once per client instance rather than
            // on every call.
            if ((this.doAddToBlackListOperationCompleted == null)) {
                this.doAddToBlackListOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoAddToBlackListOperationCompleted);
            }
            // The same argument order as the synchronous method is needed here, because
            // InvokeAsync looks up the same method metadata by the name "doAddToBlackList".
            this.InvokeAsync("doAddToBlackList", new object[] {
                        sessionHandle,
                        usersBlackListArray}, this.doAddToBlackListOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay raises doAddToBlackListCompleted only when a handler is attached. It wraps
        /// the base arguments so that handlers receive a typed result accessor.
        /// </summary>
        private void OndoAddToBlackListOperationCompleted(object arg) {
            if ((this.doAddToBlackListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doAddToBlackListCompleted(this, new doAddToBlackListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoAddToWatchListRequest. The reply is a single
        /// "watchListInfo" element rather than an array.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddToWatchList", RequestElementName="DoAddToWatchListRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("watchListInfo")]
        public WatchListInfoStruct doAddToWatchList(string sessionId, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] long[] itemIds) {
            // The item IDs are written as "item" child elements of the itemIds wrapper. Because
            // the array holds longs, no entry can be null.
            object[] results = this.Invoke("doAddToWatchList", new object[] {
                        sessionId,
                        itemIds});
            // Index 0 carries the deserialized watch-list info. There are no out parameters, so
            // the array has no further slots.
            return ((WatchListInfoStruct)(results[0]));
        }
        
        public void doAddToWatchListAsync(string sessionId, long[] itemIds) {
            this.doAddToWatchListAsync(sessionId, itemIds, null);
        }
        
        public void doAddToWatchListAsync(string sessionId, long[] itemIds, object userState) {
            // The delegate is cached in a field per operation, so each operation keeps its own
            // completion route even when several operations are pending at once.
            if ((this.doAddToWatchListOperationCompleted == null)) {
                this.doAddToWatchListOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoAddToWatchListOperationCompleted);
            }
            this.InvokeAsync("doAddToWatchList", new object[] {
                        sessionId,
                        itemIds}, this.doAddToWatchListOperationCompleted, userState);
        }
        
        /// <summary>
        /// The relay does nothing unless doAddToWatchListCompleted has a subscriber.
        /// </summary>
        private void OndoAddToWatchListOperationCompleted(object arg) {
            if ((this.doAddToWatchListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doAddToWatchListCompleted(this, new doAddToWatchListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoBidItemRequest. The reply element "bidPrice" is read as
        /// a string, not as a number.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doBidItem", RequestElementName="DoBidItemRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("bidPrice")]
        public string doBidItem(string sessionHandle, long bidItId, float bidUserPrice, long bidQuantity, long bidBuyNow, [System.Xml.Serialization.XmlIgnoreAttribute()] bool bidBuyNowSpecified, PharmacyRecipientDataStruct pharmacyRecipientData, string variantId) {
            // All eight values, including the flag, must be passed in declaration order. The
            // serializer matches the flag to bidBuyNow by position and name, so dropping or moving
            // it would change what is sent.
            object[] results = this.Invoke("doBidItem", new object[] {
                        sessionHandle,
                        bidItId,
                        bidUserPrice,
                        bidQuantity,
                        bidBuyNow,
                        bidBuyNowSpecified,
                        pharmacyRecipientData,
                        variantId});
            // The bid price comes back as text in index 0. The caller must parse it if a numeric
            // value is needed.
            return ((string)(results[0]));
        }
        
        public void doBidItemAsync(string sessionHandle, long bidItId, float bidUserPrice, long bidQuantity, long bidBuyNow, bool bidBuyNowSpecified, PharmacyRecipientDataStruct pharmacyRecipientData, string variantId) {
            // Forwards every bid argument unchanged and adds a null state object.
            this.doBidItemAsync(sessionHandle, bidItId, bidUserPrice, bidQuantity, bidBuyNow, bidBuyNowSpecified, pharmacyRecipientData, variantId, null);
        }
        
        public void doBidItemAsync(string sessionHandle, long bidItId, float bidUserPrice, long bidQuantity, long bidBuyNow, bool bidBuyNowSpecified, PharmacyRecipientDataStruct pharmacyRecipientData, string variantId, object userState) {
            // This branch runs only on the first async bid from this client, and later calls reuse
            // the stored callback.
            if ((this.doBidItemOperationCompleted == null)) {
                this.doBidItemOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoBidItemOperationCompleted);
            }
            // The array mirrors the synchronous argument array exactly, so both paths serialize
            // the same request body.
            this.InvokeAsync("doBidItem", new object[] {
                        sessionHandle,
                        bidItId,
                        bidUserPrice,
                        bidQuantity,
                        bidBuyNow,
                        bidBuyNowSpecified,
                        pharmacyRecipientData,
                        variantId}, this.doBidItemOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises doBidItemCompleted with the raw results. A fault reported by the server shows up
        /// in the Error property instead of being thrown.
        /// </summary>
        private void OndoBidItemOperationCompleted(object arg) {
            if ((this.doBidItemCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doBidItemCompleted(this, new doBidItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetSellRatingReasonsRequest. It takes a key and a
        /// country code instead of a session.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellRatingReasons", RequestElementName="DoGetSellRatingReasonsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("sellRatingInfo")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public SellRatingInfoStruct[] doGetSellRatingReasons(string webapiKey, int countryCode) {
            // The key and the country code are sent in parameter order, webapiKey first, matching
            // the method signature.
            object[] results = this.Invoke("doGetSellRatingReasons", new object[] {
                        webapiKey,
                        countryCode});
            // The whole array sits in slot 0 because this operation declares no out values.
            return ((SellRatingInfoStruct[])(results[0]));
        }
        
        public void doGetSellRatingReasonsAsync(string webapiKey, int countryCode) {
            this.doGetSellRatingReasonsAsync(webapiKey, countryCode, null);
        }
        
        /// <summary>
        /// The userState given here comes back in the completed event arguments for this call.
        /// Callers can use a distinct object per call to match responses when several are pending.
        /// </summary>
        public void doGetSellRatingReasonsAsync(string webapiKey, int countryCode, object userState) {
            if ((this.doGetSellRatingReasonsOperationCompleted == null)) {
                this.doGetSellRatingReasonsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetSellRatingReasonsOperationCompleted);
            }
            this.InvokeAsync("doGetSellRatingReasons", new object[] {
                        webapiKey,
                        countryCode}, this.doGetSellRatingReasonsOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetSellRatingReasonsCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetSellRatingReasonsOperationCompleted(object arg) {
            if ((this.doGetSellRatingReasonsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetSellRatingReasonsCompleted(this, new doGetSellRatingReasonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetShipmentDataRequest. Its response has a
        /// "shipmentDataList" array plus a second part that is returned through the out parameter.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetShipmentData", RequestElementName="DoGetShipmentDataRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("shipmentDataList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public ShipmentDataStruct[] doGetShipmentData(int countryId, string webapiKey, out long localVersion) {
            // Only countryId and webapiKey go into the argument array. Out parameters have no slot
            // on the way in.
            object[] results = this.Invoke("doGetShipmentData", new object[] {
                        countryId,
                        webapiKey});
            // Response parts follow declaration order: slot 0 is the return array and slot 1 the
            // out value. For a reply with a list and a version, results is {ShipmentDataStruct[],
            // long}, so localVersion is read from index 1.
            localVersion = ((long)(results[1]));
            // The out value is assigned before the return, which meets the C# rule that every out
            // parameter is set before the method exits.
            return ((ShipmentDataStruct[])(results[0]));
        }
        
        public void doGetShipmentDataAsync(int countryId, string webapiKey) {
            this.doGetShipmentDataAsync(countryId, webapiKey, null);
        }
        
        /// <summary>
        /// The async path cannot fill localVersion. The value is left in the Results array and
        /// exposed through the typed event arguments in doGetShipmentDataCompleted.
        /// </summary>
        public void doGetShipmentDataAsync(int countryId, string webapiKey, object userState) {
            if ((this.doGetShipmentDataOperationCompleted == null)) {
                this.doGetShipmentDataOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetShipmentDataOperationCompleted);
            }
            this.InvokeAsync("doGetShipmentData", new object[] {
                        countryId,
                        webapiKey}, this.doGetShipmentDataOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetShipmentDataCompleted only when a subscriber exists. The raw
        /// Results array still holds both response parts.
        /// </summary>
        private void OndoGetShipmentDataOperationCompleted(object arg) {
            if ((this.doGetShipmentDataCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetShipmentDataCompleted(this, new doGetShipmentDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetSiteJournalRequest. The reply is a "siteJournalArray"
        /// of "item" elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournal", RequestElementName="DoGetSiteJournalRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("siteJournalArray")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public SiteJournal[] doGetSiteJournal(string sessionHandle, long startingPoint, [System.Xml.Serialization.XmlIgnoreAttribute()] bool startingPointSpecified, int infoType, [System.Xml.Serialization.XmlIgnoreAttribute()] bool infoTypeSpecified) {
            // The flags stay in the array right after the values they control, in declaration
            // order, so the serializer can pair each flag with its value.
            object[] results = this.Invoke("doGetSiteJournal", new object[] {
                        sessionHandle,
                        startingPoint,
                        startingPointSpecified,
                        infoType,
                        infoTypeSpecified});
            // The journal entries are read from index 0.
            return ((SiteJournal[])(results[0]));
        }
        
        public void doGetSiteJournalAsync(string sessionHandle, long startingPoint, bool startingPointSpecified, int infoType, bool infoTypeSpecified) {
            this.doGetSiteJournalAsync(sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified, null);
        }
        
        /// <summary>
        /// The same five values, flags included, must be supplied for the async call. No default
        /// exists for the Specified flags, so callers set them explicitly.
        /// </summary>
        public void doGetSiteJournalAsync(string sessionHandle, long startingPoint, bool startingPointSpecified, int infoType, bool infoTypeSpecified, object userState) {
            if ((this.doGetSiteJournalOperationCompleted == null)) {
                this.doGetSiteJournalOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetSiteJournalOperationCompleted);
            }
            this.InvokeAsync("doGetSiteJournal", new object[] {
                        sessionHandle,
                        startingPoint,
                        startingPointSpecified,
                        infoType,
                        infoTypeSpecified}, this.doGetSiteJournalOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetSiteJournalCompleted only when a subscriber exists.
        /// Completion comes through the synchronization context captured at start.
        /// </summary>
        private void OndoGetSiteJournalOperationCompleted(object arg) {
            if ((this.doGetSiteJournalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetSiteJournalCompleted(this, new doGetSiteJournalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetSiteJournalDealsRequest. The reply is the
        /// "siteJournalDeals" array of "item" elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournalDeals", RequestElementName="DoGetSiteJournalDealsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("siteJournalDeals")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public SiteJournalDealsStruct[] doGetSiteJournalDeals(string sessionId, long journalStart, [System.Xml.Serialization.XmlIgnoreAttribute()] bool journalStartSpecified) {
            // The session, the start value and its flag are passed in signature order.
            object[] results = this.Invoke("doGetSiteJournalDeals", new object[] {
                        sessionId,
                        journalStart,
                        journalStartSpecified});
            // The deals array is read from slot 0.
            return ((SiteJournalDealsStruct[])(results[0]));
        }
        
        public void doGetSiteJournalDealsAsync(string sessionId, long journalStart, bool journalStartSpecified) {
            this.doGetSiteJournalDealsAsync(sessionId, journalStart, journalStartSpecified, null);
        }
        
        public void doGetSiteJournalDealsAsync(string sessionId, long journalStart, bool journalStartSpecified, object userState) {
            // The completion delegate for this operation is cached separately from the plain
            // site-journal one, so the two calls raise their own events.
            if ((this.doGetSiteJournalDealsOperationCompleted == null)) {
                this.doGetSiteJournalDealsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetSiteJournalDealsOperationCompleted);
            }
            this.InvokeAsync("doGetSiteJournalDeals", new object[] {
                        sessionId,
                        journalStart,
                        journalStartSpecified}, this.doGetSiteJournalDealsOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetSiteJournalDealsCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetSiteJournalDealsOperationCompleted(object arg) {
            if ((this.doGetSiteJournalDealsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetSiteJournalDealsCompleted(this, new doGetSiteJournalDealsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetSiteJournalDealsInfoRequest. It takes the same inputs
        /// as the deals call but returns a single "siteJournalDealsInfo" element instead of an
        /// array.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournalDealsInfo", RequestElementName="DoGetSiteJournalDealsInfoRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("siteJournalDealsInfo")]
        public SiteJournalDealsInfoStruct doGetSiteJournalDealsInfo(string sessionId, long journalStart, [System.Xml.Serialization.XmlIgnoreAttribute()] bool journalStartSpecified) {
            // As in the deals call, journalStartSpecified controls whether journalStart appears in
            // the request.
            object[] results = this.Invoke("doGetSiteJournalDealsInfo", new object[] {
                        sessionId,
                        journalStart,
                        journalStartSpecified});
            // The result is a single struct at index 0.
            return ((SiteJournalDealsInfoStruct)(results[0]));
        }
        
        public void doGetSiteJournalDealsInfoAsync(string sessionId, long journalStart, bool journalStartSpecified) {
            this.doGetSiteJournalDealsInfoAsync(sessionId, journalStart, journalStartSpecified, null);
        }
        
        public void doGetSiteJournalDealsInfoAsync(string sessionId, long journalStart, bool journalStartSpecified, object userState) {
            // The delegate is created once per instance. The async call then proceeds as in the
            // other operations.
            if ((this.doGetSiteJournalDealsInfoOperationCompleted == null)) {
                this.doGetSiteJournalDealsInfoOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetSiteJournalDealsInfoOperationCompleted);
            }
            this.InvokeAsync("doGetSiteJournalDealsInfo", new object[] {
                        sessionId,
                        journalStart,
                        journalStartSpecified}, this.doGetSiteJournalDealsInfoOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetSiteJournalDealsInfoCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetSiteJournalDealsInfoOperationCompleted(object arg) {
            if ((this.doGetSiteJournalDealsInfoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetSiteJournalDealsInfoCompleted(this, new doGetSiteJournalDealsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetStatesInfoRequest. The reply is the "statesInfoArray"
        /// of "item" elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetStatesInfo", RequestElementName="DoGetStatesInfoRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("statesInfoArray")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public StateInfoStruct[] doGetStatesInfo(int countryCode, string webapiKey) {
            // countryCode comes before webapiKey here, the reverse of the sell-rating call. The
            // array order follows each method's own signature, not a shared convention.
            object[] results = this.Invoke("doGetStatesInfo", new object[] {
                        countryCode,
                        webapiKey});
            // The states array is read from index 0.
            return ((StateInfoStruct[])(results[0]));
        }
        
        public void doGetStatesInfoAsync(int countryCode, string webapiKey) {
            this.doGetStatesInfoAsync(countryCode, webapiKey, null);
        }
        
        public void doGetStatesInfoAsync(int countryCode, string webapiKey, object userState) {
            // The cached delegate is reused for every later async call of this operation.
            if ((this.doGetStatesInfoOperationCompleted == null)) {
                this.doGetStatesInfoOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetStatesInfoOperationCompleted);
            }
            this.InvokeAsync("doGetStatesInfo", new object[] {
                        countryCode,
                        webapiKey}, this.doGetStatesInfoOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetStatesInfoCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetStatesInfoOperationCompleted(object arg) {
            if ((this.doGetStatesInfoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetStatesInfoCompleted(this, new doGetStatesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetSystemTimeRequest. The reply element "serverTime" is
        /// read as a long.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSystemTime", RequestElementName="DoGetSystemTimeRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("serverTime")]
        public long doGetSystemTime(int countryId, string webapiKey) {
            // Only the country ID and the key are sent, and no session is needed.
            object[] results = this.Invoke("doGetSystemTime", new object[] {
                        countryId,
                        webapiKey});
            // The boxed long in slot 0 is unboxed directly. The cast succeeds only if the
            // serializer produced exactly a long for that element.
            return ((long)(results[0]));
        }
        
        public void doGetSystemTimeAsync(int countryId, string webapiKey) {
            this.doGetSystemTimeAsync(countryId, webapiKey, null);
        }
        
        public void doGetSystemTimeAsync(int countryId, string webapiKey, object userState) {
            // On the first async call, the delegate is created and cached for this operation.
            if ((this.doGetSystemTimeOperationCompleted == null)) {
                this.doGetSystemTimeOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetSystemTimeOperationCompleted);
            }
            this.InvokeAsync("doGetSystemTime", new object[] {
                        countryId,
                        webapiKey}, this.doGetSystemTimeOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetSystemTimeCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetSystemTimeOperationCompleted(object arg) {
            if ((this.doGetSystemTimeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetSystemTimeCompleted(this, new doGetSystemTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetTransactionsIDsRequest. It sends two ID arrays and a
        /// role string, and returns "transactionsIdsArray" as longs.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetTransactionsIDs", RequestElementName="DoGetTransactionsIDsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("transactionsIdsArray")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public long[] doGetTransactionsIDs(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] long[] itemsIdArray, string userRole, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] long[] shipmentIdArray) {
            // The order of session, item IDs, role and shipment IDs follows the signature.
            // Swapping the two arrays would send each list under the other's element name.
            object[] results = this.Invoke("doGetTransactionsIDs", new object[] {
                        sessionHandle,
                        itemsIdArray,
                        userRole,
                        shipmentIdArray});
            // The transaction IDs are read from slot 0.
            return ((long[])(results[0]));
        }
        
        public void doGetTransactionsIDsAsync(string sessionHandle, long[] itemsIdArray, string userRole, long[] shipmentIdArray) {
            this.doGetTransactionsIDsAsync(sessionHandle, itemsIdArray, userRole, shipmentIdArray, null);
        }
        
        public void doGetTransactionsIDsAsync(string sessionHandle, long[] itemsIdArray, string userRole, long[] shipmentIdArray, object userState) {
            // The delegate is created lazily once, as in the other operations.
            if ((this.doGetTransactionsIDsOperationCompleted == null)) {
                this.doGetTransactionsIDsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetTransactionsIDsOperationCompleted);
            }
            this.InvokeAsync("doGetTransactionsIDs", new object[] {
                        sessionHandle,
                        itemsIdArray,
                        userRole,
                        shipmentIdArray}, this.doGetTransactionsIDsOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetTransactionsIDsCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetTransactionsIDsOperationCompleted(object arg) {
            if ((this.doGetTransactionsIDsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetTransactionsIDsCompleted(this, new doGetTransactionsIDsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetUserIDRequest. The reply element "userId" is read as
        /// an int, unlike doLogin, where userId is a long.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetUserID", RequestElementName="DoGetUserIDRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("userId")]
        public int doGetUserID(int countryId, string userLogin, string userEmail, string webapiKey) {
            // Login, email and key are sent in signature order after the country ID.
            object[] results = this.Invoke("doGetUserID", new object[] {
                        countryId,
                        userLogin,
                        userEmail,
                        webapiKey});
            // The int is unboxed from slot 0.
            return ((int)(results[0]));
        }
        
        public void doGetUserIDAsync(int countryId, string userLogin, string userEmail, string webapiKey) {
            this.doGetUserIDAsync(countryId, userLogin, userEmail, webapiKey, null);
        }
        
        public void doGetUserIDAsync(int countryId, string userLogin, string userEmail, string webapiKey, object userState) {
            // Async calls create the delegate only once.
            if ((this.doGetUserIDOperationCompleted == null)) {
                this.doGetUserIDOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetUserIDOperationCompleted);
            }
            this.InvokeAsync("doGetUserID", new object[] {
                        countryId,
                        userLogin,
                        userEmail,
                        webapiKey}, this.doGetUserIDOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetUserIDCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetUserIDOperationCompleted(object arg) {
            if ((this.doGetUserIDCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetUserIDCompleted(this, new doGetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoGetWaitingFeedbacksRequest. The reply is the
        /// "feWaitList" array of "item" elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetWaitingFeedbacks", RequestElementName="DoGetWaitingFeedbacksRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayAttribute("feWaitList")]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        public WaitFeedbackStruct[] doGetWaitingFeedbacks(string sessionHandle, int offset, [System.Xml.Serialization.XmlIgnoreAttribute()] bool offsetSpecified, int packageSize) {
            // The flag sits right after offset in the array, matching the declared parameters.
            object[] results = this.Invoke("doGetWaitingFeedbacks", new object[] {
                        sessionHandle,
                        offset,
                        offsetSpecified,
                        packageSize});
            // The waiting-feedback entries are read from index 0.
            return ((WaitFeedbackStruct[])(results[0]));
        }
        
        public void doGetWaitingFeedbacksAsync(string sessionHandle, int offset, bool offsetSpecified, int packageSize) {
            this.doGetWaitingFeedbacksAsync(sessionHandle, offset, offsetSpecified, packageSize, null);
        }
        
        public void doGetWaitingFeedbacksAsync(string sessionHandle, int offset, bool offsetSpecified, int packageSize, object userState) {
            // The delegate is cached per instance.
            if ((this.doGetWaitingFeedbacksOperationCompleted == null)) {
                this.doGetWaitingFeedbacksOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoGetWaitingFeedbacksOperationCompleted);
            }
            this.InvokeAsync("doGetWaitingFeedbacks", new object[] {
                        sessionHandle,
                        offset,
                        offsetSpecified,
                        packageSize}, this.doGetWaitingFeedbacksOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doGetWaitingFeedbacksCompleted only when a subscriber exists.
        /// </summary>
        private void OndoGetWaitingFeedbacksOperationCompleted(object arg) {
            if ((this.doGetWaitingFeedbacksCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doGetWaitingFeedbacksCompleted(this, new doGetWaitingFeedbacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped literal request named DoLoginRequest. The main reply element "sessionHandlePart"
        /// becomes the return string, and two more reply parts fill the out parameters.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doLogin", RequestElementName="DoLoginRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("sessionHandlePart")]
        public string doLogin(string userLogin, string userPassword, int countryCode, string webapiKey, long localVersion, out long userId, out long serverTime) {
            // Five inputs are sent in signature order, with the password in plain argument form.
            // How it travels depends on the transport URL configured for the client.
            object[] results = this.Invoke("doLogin", new object[] {
                        userLogin,
                        userPassword,
                        countryCode,
                        webapiKey,
                        localVersion});
            // Response parts come in declaration order, so a reply of {handle, userId, serverTime}
            // puts userId at index 1.
            userId = ((long)(results[1]));
            // serverTime follows at index 2. The code reads it as a long and does not convert it.
            serverTime = ((long)(results[2]));
            // The session handle string at index 0 is returned last, after both out parameters are
            // assigned.
            return ((string)(results[0]));
        }
        
        public void doLoginAsync(string userLogin, string userPassword, int countryCode, string webapiKey, long localVersion) {
            this.doLoginAsync(userLogin, userPassword, countryCode, webapiKey, localVersion, null);
        }
        
        /// <summary>
        /// The async login cannot fill the out parameters. userId and serverTime stay in the
        /// Results array of the completed event arguments.
        /// </summary>
        public void doLoginAsync(string userLogin, string userPassword, int countryCode, string webapiKey, long localVersion, object userState) {
            if ((this.doLoginOperationCompleted == null)) {
                this.doLoginOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoLoginOperationCompleted);
            }
            this.InvokeAsync("doLogin", new object[] {
                        userLogin,
                        userPassword,
                        countryCode,
                        webapiKey,
                        localVersion}, this.doLoginOperationCompleted, userState);
        }
        
        /// <summary>
        /// This relay forwards to doLoginCompleted only when a subscriber exists. A failed login
        /// reported as a SOAP fault arrives in Error rather than being thrown.
        /// </summary>
        private void OndoLoginOperationCompleted(object arg) {
            if ((this.doLoginCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doLoginCompleted(this, new doLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
