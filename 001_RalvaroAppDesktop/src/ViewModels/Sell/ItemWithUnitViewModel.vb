Namespace ViewModels.Sell
''' <summary>
''' Declares no members; instances carry no data beyond their type.
''' </summary>
Class ItemWithUnitViewModel

End Class
End Namespace
