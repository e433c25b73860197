' Builds a one-sentence Czech summary of a product action. Each configured step adds a phrase,
' GetIDsString joins the phrases, and the result gets an uppercase first letter and a full stop.
Namespace Adapters
  Friend Class ProductActionTitleViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal ProductAction As Ralvaro.Platform.Database.ProductAction) As String
      Dim parts As New List(Of String)
      If ProductAction.CreateIntegrationShopProductByShop IsNot Nothing Then parts.Add("vystavit produkt na internetový obchod")
      Dim value As String = GetIDsString(parts)
      ' Returning early when the joined text is empty or Nothing avoids a bare "." and keeps
      ' Substring from failing.
      If String.IsNullOrEmpty(value) Then Return String.Empty
      Return String.Format("{0}{1}.", value.Substring(0, 1).ToUpper, value.Substring(1))
    End Function
#End Region
  End Class
End Namespace
