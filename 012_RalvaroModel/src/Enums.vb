''' <summary>
''' Defines the enumerations the model uses for statuses, invoice kinds, languages, log categories,
''' price sources, item kinds, units, VAT rates and view column data types.
''' </summary>
Public Enum BuyStatusStockType
    None
    Ongoing
    [Stock]
End Enum

Public Enum CurrencySymbolPosition
    Left
    Right
End Enum

Public Enum InvoiceType
    Invoice
    Proforma
    Tax 'Daňový doklad (k přijaté platbě)
    Credit 'Dobropis
End Enum

Public Enum LanguageType
    ''' <summary>
    ''' Numbering starts at 1, so the default value 0 is not a defined language.
    ''' </summary>
    Czech = 1
    Polish = 2
End Enum

Public Enum LogType
    ''' <summary>
    ''' Values are explicit, and 2 is not assigned to any member of this enum.
    ''' </summary>
    Synchronization = 1
    Exception = 3
    SellAction = 4
    IntegrationAukroListingError = 5
End Enum

Public Enum ParcelStatusType
    Created = 1
    ReadyToSend = 2
    Completed = 3
End Enum

Public Enum ProductAvailabilityType
    ToOrder
    Ordered
    OnStock
End Enum

Public Enum SellInvoiceCreationOrder
    Id
    Display
End Enum

Public Enum SellItemPriceSource
    Sell
    Product
End Enum

Public Enum SellItemType
    Trade
    Assembly
    Product
    Postage
    Discount
End Enum

Public Enum SizeUnitType
    Centimeter
    Meter
End Enum

Public Enum VatRateType
    BasicRate
    ReducedRate
    ''' <summary>
    ''' BasicRate is 0 and ReducedRate is 1, so ZeroRate = 4 leaves 2 and 3 without a member.
    ''' </summary>
    ZeroRate = 4
End Enum

Public Enum ViewColumnType
    [Boolean]
    [Integer]
    [Decimal]
    [Date]
    [String]
    [DateTime]
    [Image]
End Enum

Public Enum WeightUnitType
    Gram
    Kilogram
End Enum
