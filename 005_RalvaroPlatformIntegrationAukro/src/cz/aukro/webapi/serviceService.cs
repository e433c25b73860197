namespace Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="serviceBinding", Namespace="https://webapi.aukro.cz/service.php")]
    public partial class serviceService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback doQueryAllSysStatusOperationCompleted;

        private System.Threading.SendOrPostCallback doChangeItemFieldsOperationCompleted;

        private System.Threading.SendOrPostCallback doChangePriceItemOperationCompleted;

        private System.Threading.SendOrPostCallback doChangeQuantityItemOperationCompleted;

        private System.Threading.SendOrPostCallback doCheckItemDescriptionOperationCompleted;

        private System.Threading.SendOrPostCallback doCheckNewAuctionExtOperationCompleted;

        private System.Threading.SendOrPostCallback doFeedbackOperationCompleted;

        private System.Threading.SendOrPostCallback doFeedbackManyOperationCompleted;

        private System.Threading.SendOrPostCallback doFinishItemOperationCompleted;

        private System.Threading.SendOrPostCallback doFinishItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetBidItem2OperationCompleted;

        private System.Threading.SendOrPostCallback doGetBlackListUsersOperationCompleted;

        private System.Threading.SendOrPostCallback doGetCategoryPathOperationCompleted;

        private System.Threading.SendOrPostCallback doGetCatsDataOperationCompleted;

        private System.Threading.SendOrPostCallback doGetCountriesOperationCompleted;

        private System.Threading.SendOrPostCallback doGetDealsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetFeedbackOperationCompleted;

        private System.Threading.SendOrPostCallback doGetFilledPostBuyFormsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetItemFieldsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetItemsInfoOperationCompleted;

        private System.Threading.SendOrPostCallback doGetItemsListOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyBidItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyDataOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyIncomingPaymentsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyNotSoldItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyNotWonItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyPaymentsInfoOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyPayoutsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMySellItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMySellRatingOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMySoldItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyWatchItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyWatchedItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetMyWonItemsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetPaymentMethodsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetPostBuyDataOperationCompleted;

        private System.Threading.SendOrPostCallback doGetPostBuyFormsDataForSellersOperationCompleted;

        private System.Threading.SendOrPostCallback doGetPostBuyFormsIdsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetRefundsReasonsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSellFormAttribsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSellFormFieldsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSellFormFieldsExtOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSellFormFieldsForCategoryOperationCompleted;

        private System.Threading.SendOrPostCallback doAddPackageInfoToPostBuyFormOperationCompleted;

        private System.Threading.SendOrPostCallback doAddToBlackListOperationCompleted;

        private System.Threading.SendOrPostCallback doAddToWatchListOperationCompleted;

        private System.Threading.SendOrPostCallback doBidItemOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSellRatingReasonsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetShipmentDataOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSiteJournalOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSiteJournalDealsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSiteJournalDealsInfoOperationCompleted;

        private System.Threading.SendOrPostCallback doGetStatesInfoOperationCompleted;

        private System.Threading.SendOrPostCallback doGetSystemTimeOperationCompleted;

        private System.Threading.SendOrPostCallback doGetTransactionsIDsOperationCompleted;

        private System.Threading.SendOrPostCallback doGetUserIDOperationCompleted;

        private System.Threading.SendOrPostCallback doGetWaitingFeedbacksOperationCompleted;

        private System.Threading.SendOrPostCallback doLoginOperationCompleted;

        private System.Threading.SendOrPostCallback doLoginEncOperationCompleted;

        private System.Threading.SendOrPostCallback doMyAccount2OperationCompleted;

        private System.Threading.SendOrPostCallback doMyAccountItemsCountOperationCompleted;

        private System.Threading.SendOrPostCallback doMyBillingOperationCompleted;

        private System.Threading.SendOrPostCallback doMyBillingItemOperationCompleted;

        private System.Threading.SendOrPostCallback doMyContactOperationCompleted;

        private System.Threading.SendOrPostCallback doMyFeedback2OperationCompleted;

        private System.Threading.SendOrPostCallback doNewAuctionExtOperationCompleted;

        private System.Threading.SendOrPostCallback doQuerySysStatusOperationCompleted;

        private System.Threading.SendOrPostCallback doRemoveFromBlackListOperationCompleted;

        private System.Threading.SendOrPostCallback doRemoveFromWatchListOperationCompleted;

        private System.Threading.SendOrPostCallback doSellSomeAgainOperationCompleted;

        private System.Threading.SendOrPostCallback doSendEmailToUserOperationCompleted;

        private System.Threading.SendOrPostCallback doSendRefundFormOperationCompleted;

        private System.Threading.SendOrPostCallback doSetFreeDeliveryAmountOperationCompleted;

        private System.Threading.SendOrPostCallback doSetShipmentPriceTypeOperationCompleted;

        private System.Threading.SendOrPostCallback doSetUserLicenceDateOperationCompleted;

        private System.Threading.SendOrPostCallback doShowItemInfoExtOperationCompleted;

        private System.Threading.SendOrPostCallback doShowUserOperationCompleted;

        private System.Threading.SendOrPostCallback doVerifyItemOperationCompleted;

        private bool useDefaultCredentialsSetExplicitly;

        public serviceService() {
            this.Url = global::Ralvaro.Platform.Integration.Aukro.Properties.Settings.Default.Ralvaro_Platform_Integration_Aukro_cz_aukro_webapi_serviceService;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public event doQueryAllSysStatusCompletedEventHandler doQueryAllSysStatusCompleted;
        
        public event doChangeItemFieldsCompletedEventHandler doChangeItemFieldsCompleted;
        
        public event doChangePriceItemCompletedEventHandler doChangePriceItemCompleted;
        
        public event doChangeQuantityItemCompletedEventHandler doChangeQuantityItemCompleted;
        
        public event doCheckItemDescriptionCompletedEventHandler doCheckItemDescriptionCompleted;
        
        public event doCheckNewAuctionExtCompletedEventHandler doCheckNewAuctionExtCompleted;
        
        public event doFeedbackCompletedEventHandler doFeedbackCompleted;
        
        public event doFeedbackManyCompletedEventHandler doFeedbackManyCompleted;
        
        public event doFinishItemCompletedEventHandler doFinishItemCompleted;
        
        public event doFinishItemsCompletedEventHandler doFinishItemsCompleted;
        
        public event doGetBidItem2CompletedEventHandler doGetBidItem2Completed;
        
        public event doGetBlackListUsersCompletedEventHandler doGetBlackListUsersCompleted;
        
        public event doGetCategoryPathCompletedEventHandler doGetCategoryPathCompleted;
        
        public event doGetCatsDataCompletedEventHandler doGetCatsDataCompleted;
        
        public event doGetCountriesCompletedEventHandler doGetCountriesCompleted;
        
        public event doGetDealsCompletedEventHandler doGetDealsCompleted;
        
        public event doGetFeedbackCompletedEventHandler doGetFeedbackCompleted;
        
        public event doGetFilledPostBuyFormsCompletedEventHandler doGetFilledPostBuyFormsCompleted;
        
        public event doGetItemFieldsCompletedEventHandler doGetItemFieldsCompleted;
        
        public event doGetItemsInfoCompletedEventHandler doGetItemsInfoCompleted;
        
        public event doGetItemsListCompletedEventHandler doGetItemsListCompleted;
        
        public event doGetMyBidItemsCompletedEventHandler doGetMyBidItemsCompleted;
        
        public event doGetMyDataCompletedEventHandler doGetMyDataCompleted;
        
        public event doGetMyIncomingPaymentsCompletedEventHandler doGetMyIncomingPaymentsCompleted;
        
        public event doGetMyNotSoldItemsCompletedEventHandler doGetMyNotSoldItemsCompleted;
        
        public event doGetMyNotWonItemsCompletedEventHandler doGetMyNotWonItemsCompleted;
        
        public event doGetMyPaymentsInfoCompletedEventHandler doGetMyPaymentsInfoCompleted;
        
        public event doGetMyPayoutsCompletedEventHandler doGetMyPayoutsCompleted;
        
        public event doGetMySellItemsCompletedEventHandler doGetMySellItemsCompleted;
        
        public event doGetMySellRatingCompletedEventHandler doGetMySellRatingCompleted;
        
        public event doGetMySoldItemsCompletedEventHandler doGetMySoldItemsCompleted;
        
        public event doGetMyWatchItemsCompletedEventHandler doGetMyWatchItemsCompleted;
        
        public event doGetMyWatchedItemsCompletedEventHandler doGetMyWatchedItemsCompleted;
        
        public event doGetMyWonItemsCompletedEventHandler doGetMyWonItemsCompleted;
        
        public event doGetPaymentMethodsCompletedEventHandler doGetPaymentMethodsCompleted;
        
        public event doGetPostBuyDataCompletedEventHandler doGetPostBuyDataCompleted;
        
        public event doGetPostBuyFormsDataForSellersCompletedEventHandler doGetPostBuyFormsDataForSellersCompleted;
        
        public event doGetPostBuyFormsIdsCompletedEventHandler doGetPostBuyFormsIdsCompleted;
        
        public event doGetRefundsReasonsCompletedEventHandler doGetRefundsReasonsCompleted;
        
        public event doGetSellFormAttribsCompletedEventHandler doGetSellFormAttribsCompleted;
        
        public event doGetSellFormFieldsCompletedEventHandler doGetSellFormFieldsCompleted;
        
        public event doGetSellFormFieldsExtCompletedEventHandler doGetSellFormFieldsExtCompleted;
        
        public event doGetSellFormFieldsForCategoryCompletedEventHandler doGetSellFormFieldsForCategoryCompleted;
        
        public event doAddPackageInfoToPostBuyFormCompletedEventHandler doAddPackageInfoToPostBuyFormCompleted;
        
        public event doAddToBlackListCompletedEventHandler doAddToBlackListCompleted;
        
        public event doAddToWatchListCompletedEventHandler doAddToWatchListCompleted;
        
        public event doBidItemCompletedEventHandler doBidItemCompleted;
        
        public event doGetSellRatingReasonsCompletedEventHandler doGetSellRatingReasonsCompleted;
        
        public event doGetShipmentDataCompletedEventHandler doGetShipmentDataCompleted;
        
        public event doGetSiteJournalCompletedEventHandler doGetSiteJournalCompleted;
        
        public event doGetSiteJournalDealsCompletedEventHandler doGetSiteJournalDealsCompleted;
        
        public event doGetSiteJournalDealsInfoCompletedEventHandler doGetSiteJournalDealsInfoCompleted;
        
        public event doGetStatesInfoCompletedEventHandler doGetStatesInfoCompleted;
        
        public event doGetSystemTimeCompletedEventHandler doGetSystemTimeCompleted;
        
        public event doGetTransactionsIDsCompletedEventHandler doGetTransactionsIDsCompleted;
        
        public event doGetUserIDCompletedEventHandler doGetUserIDCompleted;
        
        public event doGetWaitingFeedbacksCompletedEventHandler doGetWaitingFeedbacksCompleted;
        
        public event doLoginCompletedEventHandler doLoginCompleted;
        
        public event doLoginEncCompletedEventHandler doLoginEncCompleted;
        
        public event doMyAccount2CompletedEventHandler doMyAccount2Completed;
        
        public event doMyAccountItemsCountCompletedEventHandler doMyAccountItemsCountCompleted;
        
        public event doMyBillingCompletedEventHandler doMyBillingCompleted;
        
        public event doMyBillingItemCompletedEventHandler doMyBillingItemCompleted;
        
        public event doMyContactCompletedEventHandler doMyContactCompleted;
        
        public event doMyFeedback2CompletedEventHandler doMyFeedback2Completed;
        
        public event doNewAuctionExtCompletedEventHandler doNewAuctionExtCompleted;
        
        public event doQuerySysStatusCompletedEventHandler doQuerySysStatusCompleted;
        
        public event doRemoveFromBlackListCompletedEventHandler doRemoveFromBlackListCompleted;
        
        public event doRemoveFromWatchListCompletedEventHandler doRemoveFromWatchListCompleted;
        
        public event doSellSomeAgainCompletedEventHandler doSellSomeAgainCompleted;
        
        public event doSendEmailToUserCompletedEventHandler doSendEmailToUserCompleted;
        
        public event doSendRefundFormCompletedEventHandler doSendRefundFormCompleted;
        
        public event doSetFreeDeliveryAmountCompletedEventHandler doSetFreeDeliveryAmountCompleted;
        
        public event doSetShipmentPriceTypeCompletedEventHandler doSetShipmentPriceTypeCompleted;
        
        public event doSetUserLicenceDateCompletedEventHandler doSetUserLicenceDateCompleted;
        
        public event doShowItemInfoExtCompletedEventHandler doShowItemInfoExtCompleted;
        
        public event doShowUserCompletedEventHandler doShowUserCompleted;
        
        public event doVerifyItemCompletedEventHandler doVerifyItemCompleted;
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doQueryAllSysStatus", RequestElementName="DoQueryAllSysStatusRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
        [return: System.Xml.Serialization.XmlArrayAttribute("sysCountryStatus")]
        public SysStatusType[] doQueryAllSysStatus(int countryId, string webapiKey) {
            object[] results = this.Invoke("doQueryAllSysStatus", new object[] {
                        countryId,
                        webapiKey});
            return ((SysStatusType[])(results[0]));
        }
        
        public void doQueryAllSysStatusAsync(int countryId, string webapiKey) {
            this.doQueryAllSysStatusAsync(countryId, webapiKey, null);
        }
        
        public void doQueryAllSysStatusAsync(int countryId, string webapiKey, object userState) {
            if ((this.doQueryAllSysStatusOperationCompleted == null)) {
                this.doQueryAllSysStatusOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoQueryAllSysStatusOperationCompleted);
            }
            this.InvokeAsync("doQueryAllSysStatus", new object[] {
                        countryId,
                        webapiKey}, this.doQueryAllSysStatusOperationCompleted, userState);
        }
        
        private void OndoQueryAllSysStatusOperationCompleted(object arg) {
            if ((this.doQueryAllSysStatusCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doQueryAllSysStatusCompleted(this, new doQueryAllSysStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangeItemFields", RequestElementName="DoChangeItemFieldsRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("changedItem")]
        public ChangedItemStruct doChangeItemFields(string sessionId, long itemId, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FieldsValue[] fieldsToModify, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] int[] fieldsToRemove, int previewOnly, [System.Xml.Serialization.XmlIgnoreAttribute()] bool previewOnlySpecified, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] VariantStruct[] variants, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] TagNameStruct[] tags) {
            object[] results = this.Invoke("doChangeItemFields", new object[] {
                        sessionId,
                        itemId,
                        fieldsToModify,
                        fieldsToRemove,
                        previewOnly,
                        previewOnlySpecified,
                        variants,
                        tags});
            return ((ChangedItemStruct)(results[0]));
        }
        
        public void doChangeItemFieldsAsync(string sessionId, long itemId, FieldsValue[] fieldsToModify, int[] fieldsToRemove, int previewOnly, bool previewOnlySpecified, VariantStruct[] variants, TagNameStruct[] tags) {
            this.doChangeItemFieldsAsync(sessionId, itemId, fieldsToModify, fieldsToRemove, previewOnly, previewOnlySpecified, variants, tags, null);
        }
        
        public void doChangeItemFieldsAsync(string sessionId, long itemId, FieldsValue[] fieldsToModify, int[] fieldsToRemove, int previewOnly, bool previewOnlySpecified, VariantStruct[] variants, TagNameStruct[] tags, object userState) {
            if ((this.doChangeItemFieldsOperationCompleted == null)) {
                this.doChangeItemFieldsOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoChangeItemFieldsOperationCompleted);
            }
            this.InvokeAsync("doChangeItemFields", new object[] {
                        sessionId,
                        itemId,
                        fieldsToModify,
                        fieldsToRemove,
                        previewOnly,
                        previewOnlySpecified,
                        variants,
                        tags}, this.doChangeItemFieldsOperationCompleted, userState);
        }
        
        private void OndoChangeItemFieldsOperationCompleted(object arg) {
            if ((this.doChangeItemFieldsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doChangeItemFieldsCompleted(this, new doChangeItemFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangePriceItem", RequestElementName="DoChangePriceItemRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemInfo")]
        public string doChangePriceItem(string sessionHandle, ref long itemId, float newStartingPrice, [System.Xml.Serialization.XmlIgnoreAttribute()] bool newStartingPriceSpecified, float newReservePrice, [System.Xml.Serialization.XmlIgnoreAttribute()] bool newReservePriceSpecified, float newBuyNowPrice, [System.Xml.Serialization.XmlIgnoreAttribute()] bool newBuyNowPriceSpecified) {
            object[] results = this.Invoke("doChangePriceItem", new object[] {
                        sessionHandle,
                        itemId,
                        newStartingPrice,
                        newStartingPriceSpecified,
                        newReservePrice,
                        newReservePriceSpecified,
                        newBuyNowPrice,
                        newBuyNowPriceSpecified});
            itemId = ((long)(results[1]));
            return ((string)(results[0]));
        }
        
        public void doChangePriceItemAsync(string sessionHandle, long itemId, float newStartingPrice, bool newStartingPriceSpecified, float newReservePrice, bool newReservePriceSpecified, float newBuyNowPrice, bool newBuyNowPriceSpecified) {
            this.doChangePriceItemAsync(sessionHandle, itemId, newStartingPrice, newStartingPriceSpecified, newReservePrice, newReservePriceSpecified, newBuyNowPrice, newBuyNowPriceSpecified, null);
        }
        
        public void doChangePriceItemAsync(string sessionHandle, long itemId, float newStartingPrice, bool newStartingPriceSpecified, float newReservePrice, bool newReservePriceSpecified, float newBuyNowPrice, bool newBuyNowPriceSpecified, object userState) {
            if ((this.doChangePriceItemOperationCompleted == null)) {
                this.doChangePriceItemOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoChangePriceItemOperationCompleted);
            }
            this.InvokeAsync("doChangePriceItem", new object[] {
                        sessionHandle,
                        itemId,
                        newStartingPrice,
                        newStartingPriceSpecified,
                        newReservePrice,
                        newReservePriceSpecified,
                        newBuyNowPrice,
                        newBuyNowPriceSpecified}, this.doChangePriceItemOperationCompleted, userState);
        }
        
        private void OndoChangePriceItemOperationCompleted(object arg) {
            if ((this.doChangePriceItemCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doChangePriceItemCompleted(this, new doChangePriceItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangeQuantityItem", RequestElementName="DoChangeQuantityItemRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemInfo")]
        public string doChangeQuantityItem(string sessionHandle, ref long itemId, int newItemQuantity, out int itemQuantityLeft, out int itemQuantitySold) {
            object[] results = this.Invoke("doChangeQuantityItem", new object[] {
                        sessionHandle,
                        itemId,
                        newItemQuantity});
            itemId = ((long)(results[1]));
            itemQuantityLeft = ((int)(results[2]));
            itemQuantitySold = ((int)(results[3]));
            return ((string)(results[0]));
        }
        
        public void doChangeQuantityItemAsync(string sessionHandle, long itemId, int newItemQuantity) {
            this.doChangeQuantityItemAsync(sessionHandle, itemId, newItemQuantity, null);
        }
        
        public void doChangeQuantityItemAsync(string sessionHandle, long itemId, int newItemQuantity, object userState) {
            if ((this.doChangeQuantityItemOperationCompleted == null)) {
                this.doChangeQuantityItemOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoChangeQuantityItemOperationCompleted);
            }
            this.InvokeAsync("doChangeQuantityItem", new object[] {
                        sessionHandle,
                        itemId,
                        newItemQuantity}, this.doChangeQuantityItemOperationCompleted, userState);
        }
        
        private void OndoChangeQuantityItemOperationCompleted(object arg) {
            if ((this.doChangeQuantityItemCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doChangeQuantityItemCompleted(this, new doChangeQuantityItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCheckItemDescription", RequestElementName="DoCheckItemDescriptionRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemDescription")]
        public ItemDescriptionStruct doCheckItemDescription(string sessionId, string descriptionContent) {
            object[] results = this.Invoke("doCheckItemDescription", new object[] {
                        sessionId,
                        descriptionContent});
            return ((ItemDescriptionStruct)(results[0]));
        }
        
        public void doCheckItemDescriptionAsync(string sessionId, string descriptionContent) {
            this.doCheckItemDescriptionAsync(sessionId, descriptionContent, null);
        }
        
        public void doCheckItemDescriptionAsync(string sessionId, string descriptionContent, object userState) {
            if ((this.doCheckItemDescriptionOperationCompleted == null)) {
                this.doCheckItemDescriptionOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoCheckItemDescriptionOperationCompleted);
            }
            this.InvokeAsync("doCheckItemDescription", new object[] {
                        sessionId,
                        descriptionContent}, this.doCheckItemDescriptionOperationCompleted, userState);
        }
        
        private void OndoCheckItemDescriptionOperationCompleted(object arg) {
            if ((this.doCheckItemDescriptionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doCheckItemDescriptionCompleted(this, new doCheckItemDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCheckNewAuctionExt", RequestElementName="DoCheckNewAuctionExtRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemPrice")]
        public string doCheckNewAuctionExt(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FieldsValue[] fields, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] VariantStruct[] variants, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] TagNameStruct[] tags, out string itemPriceDesc, out int itemIsAllegroStandard) {
            object[] results = this.Invoke("doCheckNewAuctionExt", new object[] {
                        sessionHandle,
                        fields,
                        variants,
                        tags});
            itemPriceDesc = ((string)(results[1]));
            itemIsAllegroStandard = ((int)(results[2]));
            return ((string)(results[0]));
        }
        
        public void doCheckNewAuctionExtAsync(string sessionHandle, FieldsValue[] fields, VariantStruct[] variants, TagNameStruct[] tags) {
            this.doCheckNewAuctionExtAsync(sessionHandle, fields, variants, tags, null);
        }
        
        public void doCheckNewAuctionExtAsync(string sessionHandle, FieldsValue[] fields, VariantStruct[] variants, TagNameStruct[] tags, object userState) {
            if ((this.doCheckNewAuctionExtOperationCompleted == null)) {
                this.doCheckNewAuctionExtOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoCheckNewAuctionExtOperationCompleted);
            }
            this.InvokeAsync("doCheckNewAuctionExt", new object[] {
                        sessionHandle,
                        fields,
                        variants,
                        tags}, this.doCheckNewAuctionExtOperationCompleted, userState);
        }
        
        private void OndoCheckNewAuctionExtOperationCompleted(object arg) {
            if ((this.doCheckNewAuctionExtCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doCheckNewAuctionExtCompleted(this, new doCheckNewAuctionExtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFeedback", RequestElementName="DoFeedbackRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("feedbackId")]
        public int doFeedback(string sessionHandle, long feItemId, int feUseCommentTemplate, [System.Xml.Serialization.XmlIgnoreAttribute()] bool feUseCommentTemplateSpecified, int feToUserId, string feComment, string feCommentType, int feOp, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] SellRatingEstimationStruct[] feRating) {
            object[] results = this.Invoke("doFeedback", new object[] {
                        sessionHandle,
                        feItemId,
                        feUseCommentTemplate,
                        feUseCommentTemplateSpecified,
                        feToUserId,
                        feComment,
                        feCommentType,
                        feOp,
                        feRating});
            return ((int)(results[0]));
        }
        
        public void doFeedbackAsync(string sessionHandle, long feItemId, int feUseCommentTemplate, bool feUseCommentTemplateSpecified, int feToUserId, string feComment, string feCommentType, int feOp, SellRatingEstimationStruct[] feRating) {
            this.doFeedbackAsync(sessionHandle, feItemId, feUseCommentTemplate, feUseCommentTemplateSpecified, feToUserId, feComment, feCommentType, feOp, feRating, null);
        }
        
        public void doFeedbackAsync(string sessionHandle, long feItemId, int feUseCommentTemplate, bool feUseCommentTemplateSpecified, int feToUserId, string feComment, string feCommentType, int feOp, SellRatingEstimationStruct[] feRating, object userState) {
            if ((this.doFeedbackOperationCompleted == null)) {
                this.doFeedbackOperationCompleted = new System.Threading.SendOrPostCallback(this.OndoFeedbackOperationCompleted);
            }
            this.InvokeAsync("doFeedback", new object[] {
                        sessionHandle,
                        feItemId,
                        feUseCommentTemplate,
                        feUseCommentTemplateSpecified,
                        feToUserId,
                        feComment,
                        feCommentType,
                        feOp,
                        feRating}, this.doFeedbackOperationCompleted, userState);
        }
        
        private void OndoFeedbackOperationCompleted(object arg) {
            if ((this.doFeedbackCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.doFeedbackCompleted(this, new doFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doQuerySysStatus", RequestElementName="DoQuerySysStatusRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("info")]
        public string doQuerySysStatus(int sysvar, int countryId, string webapiKey, out long verKey) {
            object[] results = this.Invoke("doQuerySysStatus", new object[] {
                        sysvar,
                        countryId,
                        webapiKey});
            verKey = ((long)(results[1]));
            return ((string)(results[0]));
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doLoginEnc", RequestElementName="DoLoginEncRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("sessionHandlePart")]
        public string doLoginEnc(string userLogin, string userHashPassword, int countryCode, string webapiKey, long localVersion, out long userId, out long serverTime) {
            object[] results = this.Invoke("doLoginEnc", new object[] {
                        userLogin,
                        userHashPassword,
                        countryCode,
                        webapiKey,
                        localVersion});
            userId = ((long)(results[1]));
            serverTime = ((long)(results[2]));
            return ((string)(results[0]));
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doNewAuctionExt", RequestElementName="DoNewAuctionExtRequest", RequestNamespace="https://webapi.aukro.cz/service.php", ResponseNamespace="https://webapi.aukro.cz/service.php", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("itemId")]
        public long doNewAuctionExt(string sessionHandle, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] FieldsValue[] fields, int itemTemplateId, [System.Xml.Serialization.XmlIgnoreAttribute()] bool itemTemplateIdSpecified, int localId, [System.Xml.Serialization.XmlIgnoreAttribute()] bool localIdSpecified, ItemTemplateCreateStruct itemTemplateCreate, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] VariantStruct[] variants, [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)] TagNameStruct[] tags, out string itemInfo, out int itemIsAllegroStandard) {
            object[] results = this.Invoke("doNewAuctionExt", new object[] {
                        sessionHandle,
                        fields,
                        itemTemplateId,
                        itemTemplateIdSpecified,
                        localId,
                        localIdSpecified,
                        itemTemplateCreate,
                        variants,
                        tags});
            itemInfo = ((string)(results[1]));
            itemIsAllegroStandard = ((int)(results[2]));
            return ((long)(results[0]));
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
