Namespace ViewModels.Sell
''' <summary>
''' The price the unit item form shows; the rest of the form is bound to the item itself.
''' </summary>
Class ItemWithUnitViewModel

    Property Price As PriceViewModel

End Class
End Namespace
