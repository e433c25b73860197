using System;
using System.CodeDom.Compiler;
using System.ComponentModel;

namespace Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi {

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doAddPackageInfoToPostBuyFormCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doAddPackageInfoToPostBuyFormCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public PostBuyFormPackageInfoStruct Result { get { this.RaiseExceptionIfNecessary(); return ((PostBuyFormPackageInfoStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doAddToBlackListCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doAddToBlackListCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public UserBlackListAddResultStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((UserBlackListAddResultStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doAddToWatchListCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doAddToWatchListCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public WatchListInfoStruct Result { get { this.RaiseExceptionIfNecessary(); return ((WatchListInfoStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doBidItemCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doBidItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doChangeItemFieldsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doChangeItemFieldsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public ChangedItemStruct Result { get { this.RaiseExceptionIfNecessary(); return ((ChangedItemStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doChangePriceItemCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doChangePriceItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doChangeQuantityItemCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doChangeQuantityItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doCheckItemDescriptionCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doCheckItemDescriptionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public ItemDescriptionStruct Result { get { this.RaiseExceptionIfNecessary(); return ((ItemDescriptionStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doCheckNewAuctionExtCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doCheckNewAuctionExtCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doFeedbackCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doFeedbackCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doFeedbackManyCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doFeedbackManyCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public FeedbackResultStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((FeedbackResultStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doFinishItemCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doFinishItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doFinishItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doFinishItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public long[] Result { get { this.RaiseExceptionIfNecessary(); return ((long[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetBidItem2CompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetBidItem2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public BidListStruct2[] Result { get { this.RaiseExceptionIfNecessary(); return ((BidListStruct2[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetBlackListUsersCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetBlackListUsersCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public BlackListStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((BlackListStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetCategoryPathCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetCategoryPathCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public CategoryData[] Result { get { this.RaiseExceptionIfNecessary(); return ((CategoryData[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetCatsDataCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetCatsDataCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public CatInfoType[] Result { get { this.RaiseExceptionIfNecessary(); return ((CatInfoType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetCountriesCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetCountriesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public CountryInfoType[] Result { get { this.RaiseExceptionIfNecessary(); return ((CountryInfoType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetDealsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetDealsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public DealsStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((DealsStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetFeedbackCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetFeedbackCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public FeedbackList[] Result { get { this.RaiseExceptionIfNecessary(); return ((FeedbackList[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetFilledPostBuyFormsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetFilledPostBuyFormsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public FilledPostBuyFormsStruct Result { get { this.RaiseExceptionIfNecessary(); return ((FilledPostBuyFormsStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetItemFieldsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetItemFieldsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public FieldsValue[] Result { get { this.RaiseExceptionIfNecessary(); return ((FieldsValue[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetItemsInfoCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetItemsInfoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public ItemInfoStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((ItemInfoStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetItemsListCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetItemsListCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyBidItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyBidItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyDataCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyDataCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public UserDataStruct Result { get { this.RaiseExceptionIfNecessary(); return ((UserDataStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyIncomingPaymentsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyIncomingPaymentsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public UserIncomingPaymentStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((UserIncomingPaymentStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyNotSoldItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyNotSoldItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyNotWonItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyNotWonItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyPaymentsInfoCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyPaymentsInfoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public PaymentsInfoStruct Result { get { this.RaiseExceptionIfNecessary(); return ((PaymentsInfoStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyPayoutsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyPayoutsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public UserPayoutStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((UserPayoutStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMySellItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMySellItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMySellRatingCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMySellRatingCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMySoldItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMySoldItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyWatchItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyWatchItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyWatchedItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyWatchedItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetMyWonItemsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetMyWonItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetPaymentMethodsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetPaymentMethodsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public PaymentMethodStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((PaymentMethodStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetPostBuyDataCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetPostBuyDataCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public ItemPostBuyDataStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((ItemPostBuyDataStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetPostBuyFormsDataForSellersCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetPostBuyFormsDataForSellersCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public PostBuyFormDataStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((PostBuyFormDataStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetPostBuyFormsIdsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetPostBuyFormsIdsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetRefundsReasonsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetRefundsReasonsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSellFormAttribsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSellFormAttribsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SellFormType[] Result { get { this.RaiseExceptionIfNecessary(); return ((SellFormType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSellFormFieldsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSellFormFieldsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SellFormType[] Result { get { this.RaiseExceptionIfNecessary(); return ((SellFormType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSellFormFieldsExtCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSellFormFieldsExtCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SellFormType[] Result { get { this.RaiseExceptionIfNecessary(); return ((SellFormType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSellFormFieldsForCategoryCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSellFormFieldsForCategoryCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SellFormFieldsForCategoryStruct Result { get { this.RaiseExceptionIfNecessary(); return ((SellFormFieldsForCategoryStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSellRatingReasonsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSellRatingReasonsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SellRatingInfoStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((SellRatingInfoStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetShipmentDataCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetShipmentDataCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public ShipmentDataStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((ShipmentDataStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSiteJournalCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSiteJournalCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SiteJournal[] Result { get { this.RaiseExceptionIfNecessary(); return ((SiteJournal[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSiteJournalDealsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSiteJournalDealsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SiteJournalDealsStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((SiteJournalDealsStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSiteJournalDealsInfoCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSiteJournalDealsInfoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SiteJournalDealsInfoStruct Result { get { this.RaiseExceptionIfNecessary(); return ((SiteJournalDealsInfoStruct)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetStatesInfoCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetStatesInfoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public StateInfoStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((StateInfoStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetSystemTimeCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetSystemTimeCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public long Result { get { this.RaiseExceptionIfNecessary(); return ((long)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetTransactionsIDsCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetTransactionsIDsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public long[] Result { get { this.RaiseExceptionIfNecessary(); return ((long[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetUserIDCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetUserIDCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public int Result { get { this.RaiseExceptionIfNecessary(); return ((int)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doGetWaitingFeedbacksCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doGetWaitingFeedbacksCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public WaitFeedbackStruct[] Result { get { this.RaiseExceptionIfNecessary(); return ((WaitFeedbackStruct[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doLoginCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doLoginCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doLoginEncCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doLoginEncCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyAccount2CompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyAccount2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyAccountItemsCountCompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyAccountItemsCountCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyBillingCompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyBillingCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyBillingItemCompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyBillingItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyContactCompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyContactCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doMyFeedback2CompletedEventArgs : AsyncCompletedEventArgs {
        internal doMyFeedback2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doNewAuctionExtCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doNewAuctionExtCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public long Result { get { this.RaiseExceptionIfNecessary(); return ((long)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doQueryAllSysStatusCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doQueryAllSysStatusCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public SysStatusType[] Result { get { this.RaiseExceptionIfNecessary(); return ((SysStatusType[])(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doQuerySysStatusCompletedEventArgs : AsyncCompletedEventArgs {
        private object[] results;
        internal doQuerySysStatusCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { this.results = results; }
        public string Result { get { this.RaiseExceptionIfNecessary(); return ((string)(this.results[0])); } }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doRemoveFromBlackListCompletedEventArgs : AsyncCompletedEventArgs {
        internal doRemoveFromBlackListCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doRemoveFromWatchListCompletedEventArgs : AsyncCompletedEventArgs {
        internal doRemoveFromWatchListCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSellSomeAgainCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSellSomeAgainCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSendEmailToUserCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSendEmailToUserCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSendRefundFormCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSendRefundFormCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSetFreeDeliveryAmountCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSetFreeDeliveryAmountCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSetShipmentPriceTypeCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSetShipmentPriceTypeCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doSetUserLicenceDateCompletedEventArgs : AsyncCompletedEventArgs {
        internal doSetUserLicenceDateCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doShowItemInfoExtCompletedEventArgs : AsyncCompletedEventArgs {
        internal doShowItemInfoExtCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doShowUserCompletedEventArgs : AsyncCompletedEventArgs {
        internal doShowUserCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    public partial class doVerifyItemCompletedEventArgs : AsyncCompletedEventArgs {
        internal doVerifyItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
}
