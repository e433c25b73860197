namespace Ralvaro.Platform.Integration.Aukro
{
    #pragma warning disable // Disable all warnings

    [System.CodeDom.Compiler.GeneratedCodeAttribute("NJsonSchema", "14.0.8.0 (NJsonSchema v11.0.1.0 (Newtonsoft.Json v13.0.0.0))")]
    public enum ShippingMethodCodeEnum
    {

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_BALIKOVNA")]
        AUKRO_BALIKOVNA = 0,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_BALIKOVNA_ADDRESS")]
        AUKRO_BALIKOVNA_ADDRESS = 1,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_PPL_ADDRESS_CZ_CZ")]
        AUKRO_PPL_ADDRESS_CZ_CZ = 2,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_PPL_ADDRESS_CZ_SK")]
        AUKRO_PPL_ADDRESS_CZ_SK = 3,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_PPL_VM_CZ_CZ")]
        AUKRO_PPL_VM_CZ_CZ = 4,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_PPL_VM_CZ_SK")]
        AUKRO_PPL_VM_CZ_SK = 5,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA")]
        AUKRO_ZASILKOVNA = 6,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_ADDRESS")]
        AUKRO_ZASILKOVNA_ADDRESS = 7,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_ADDRESS_CZ_SK")]
        AUKRO_ZASILKOVNA_ADDRESS_CZ_SK = 8,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_ADDRESS_SK_CZ")]
        AUKRO_ZASILKOVNA_ADDRESS_SK_CZ = 9,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_ADDRESS_SK_SK")]
        AUKRO_ZASILKOVNA_ADDRESS_SK_SK = 10,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_CZ_SK")]
        AUKRO_ZASILKOVNA_CZ_SK = 11,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_SK_CZ")]
        AUKRO_ZASILKOVNA_SK_CZ = 12,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASILKOVNA_SK_SK")]
        AUKRO_ZASILKOVNA_SK_SK = 13,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASLAT_M_CZ_CZ")]
        AUKRO_ZASLAT_M_CZ_CZ = 14,

        [System.Runtime.Serialization.EnumMember(Value = @"AUKRO_ZASLAT_S_CZ_CZ")]
        AUKRO_ZASLAT_S_CZ_CZ = 15,

        [System.Runtime.Serialization.EnumMember(Value = @"COURIER")]
        COURIER = 16,

        [System.Runtime.Serialization.EnumMember(Value = @"COURIER_CASH_ON_DELIVERY")]
        COURIER_CASH_ON_DELIVERY = 17,

        [System.Runtime.Serialization.EnumMember(Value = @"COURIER_SK_ALL")]
        COURIER_SK_ALL = 18,

        [System.Runtime.Serialization.EnumMember(Value = @"COURIER_SK_SK")]
        COURIER_SK_SK = 19,

        [System.Runtime.Serialization.EnumMember(Value = @"E-MAIL")]
        EMAIL = 20,

        [System.Runtime.Serialization.EnumMember(Value = @"OTHER")]
        OTHER = 21,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_STANDARD")]
        PACKAGE_STANDARD = 22,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_TO_HAND")]
        PACKAGE_TO_HAND = 23,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_TO_POST")]
        PACKAGE_TO_POST = 24,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_VALUABLE")]
        PACKAGE_VALUABLE = 25,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_VALUABLE_SK_ALL")]
        PACKAGE_VALUABLE_SK_ALL = 26,

        [System.Runtime.Serialization.EnumMember(Value = @"PACKAGE_VALUABLE_SK_SK")]
        PACKAGE_VALUABLE_SK_SK = 27,

        [System.Runtime.Serialization.EnumMember(Value = @"PERSONAL_TAKEOVER")]
        PERSONAL_TAKEOVER = 28,

        [System.Runtime.Serialization.EnumMember(Value = @"PERSONAL_TAKEOVER_ADVANCED_PAYMENT")]
        PERSONAL_TAKEOVER_ADVANCED_PAYMENT = 29,

        [System.Runtime.Serialization.EnumMember(Value = @"RECOMMENDED_CONSIGNMENT")]
        RECOMMENDED_CONSIGNMENT = 30,

        [System.Runtime.Serialization.EnumMember(Value = @"RECOMMENDED_CONSIGNMENT_SK_ALL")]
        RECOMMENDED_CONSIGNMENT_SK_ALL = 31,

        [System.Runtime.Serialization.EnumMember(Value = @"RECOMMENDED_CONSIGNMENT_SK_SK")]
        RECOMMENDED_CONSIGNMENT_SK_SK = 32,

        [System.Runtime.Serialization.EnumMember(Value = @"SHIPMENT_ABROAD")]
        SHIPMENT_ABROAD = 33,

        [System.Runtime.Serialization.EnumMember(Value = @"SHIPPING_WITHIN_CZ")]
        SHIPPING_WITHIN_CZ = 34,

        [System.Runtime.Serialization.EnumMember(Value = @"SHIPPING_WITHIN_CZ_WITH_CASH_ON_DELIVERY")]
        SHIPPING_WITHIN_CZ_WITH_CASH_ON_DELIVERY = 35,

        [System.Runtime.Serialization.EnumMember(Value = @"WRITING_STANDARD")]
        WRITING_STANDARD = 36,

        [System.Runtime.Serialization.EnumMember(Value = @"WRITING_VALUABLE")]
        WRITING_VALUABLE = 37,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA")]
        ZASILKOVNA = 38,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_ADDRESS")]
        ZASILKOVNA_ADDRESS = 39,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_ADDRESS_SK")]
        ZASILKOVNA_ADDRESS_SK = 40,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_CASH_ON_DELIVERY")]
        ZASILKOVNA_CASH_ON_DELIVERY = 41,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_CASH_ON_DELIVERY_ADDRESS")]
        ZASILKOVNA_CASH_ON_DELIVERY_ADDRESS = 42,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_CASH_ON_DELIVERY_ADDRESS_SK")]
        ZASILKOVNA_CASH_ON_DELIVERY_ADDRESS_SK = 43,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_CASH_ON_DELIVERY_SK")]
        ZASILKOVNA_CASH_ON_DELIVERY_SK = 44,

        [System.Runtime.Serialization.EnumMember(Value = @"ZASILKOVNA_SK")]
        ZASILKOVNA_SK = 45,

    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("NJsonSchema", "14.0.8.0 (NJsonSchema v11.0.1.0 (Newtonsoft.Json v13.0.0.0))")]
    public enum WebhookEventWrapperEventType
    {

        [System.Runtime.Serialization.EnumMember(Value = @"itemExpired_v1")]
        ItemExpired_v1 = 0,

        [System.Runtime.Serialization.EnumMember(Value = @"itemCreated_v1")]
        ItemCreated_v1 = 1,

        [System.Runtime.Serialization.EnumMember(Value = @"itemExposed_v1")]
        ItemExposed_v1 = 2,

        [System.Runtime.Serialization.EnumMember(Value = @"itemWon_v1")]
        ItemWon_v1 = 3,

        [System.Runtime.Serialization.EnumMember(Value = @"itemTerminated_v1")]
        ItemTerminated_v1 = 4,

        [System.Runtime.Serialization.EnumMember(Value = @"newOrderSubmitted_v1")]
        NewOrderSubmitted_v1 = 5,

        [System.Runtime.Serialization.EnumMember(Value = @"newOrderSubmitted_v2")]
        NewOrderSubmitted_v2 = 6,

        [System.Runtime.Serialization.EnumMember(Value = @"newOrderSubmitted_v3")]
        NewOrderSubmitted_v3 = 7,

        [System.Runtime.Serialization.EnumMember(Value = @"itemWonExpired_v1")]
        ItemWonExpired_v1 = 8,

        [System.Runtime.Serialization.EnumMember(Value = @"orderStoppedByBuyer_v1")]
        OrderStoppedByBuyer_v1 = 9,

        [System.Runtime.Serialization.EnumMember(Value = @"orderPaymentReturnedToBuyer_v1")]
        OrderPaymentReturnedToBuyer_v1 = 10,

        [System.Runtime.Serialization.EnumMember(Value = @"orderNotPaid_v1")]
        OrderNotPaid_v1 = 11,

        [System.Runtime.Serialization.EnumMember(Value = @"orderReceivedPaymentSplit_v1")]
        OrderReceivedPaymentSplit_v1 = 12,

        [System.Runtime.Serialization.EnumMember(Value = @"orderPaid_v1")]
        OrderPaid_v1 = 13,

        [System.Runtime.Serialization.EnumMember(Value = @"orderReceived_v1")]
        OrderReceived_v1 = 14,

        [System.Runtime.Serialization.EnumMember(Value = @"orderPaidOut_v1")]
        OrderPaidOut_v1 = 15,

        [System.Runtime.Serialization.EnumMember(Value = @"itemBid_v1")]
        ItemBid_v1 = 16,

        [System.Runtime.Serialization.EnumMember(Value = @"itemBid_v2")]
        ItemBid_v2 = 17,

        [System.Runtime.Serialization.EnumMember(Value = @"itemBid_v3")]
        ItemBid_v3 = 18,

        [System.Runtime.Serialization.EnumMember(Value = @"itemReexposed_v1")]
        ItemReexposed_v1 = 19,

        [System.Runtime.Serialization.EnumMember(Value = @"cancelBid_v1")]
        CancelBid_v1 = 20,

        [System.Runtime.Serialization.EnumMember(Value = @"cancelBid_v2")]
        CancelBid_v2 = 21,

    }

    #pragma warning restore  // Enable all warnings
}
