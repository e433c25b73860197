' Entity for the integration_xml table, where each account row holds its customer and order link
' rows in BindingLists, so bound views see added or removed items.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("integration_xml")>
Public Class IntegrationXml

  Public Property Id As Short

  <StringLength(255)>
  Public Property Title As String = String.Empty

  Public Overridable Property ShopXmlCustomer As New BindingList(Of IntegrationXmlCustomer)

  Public Overridable Property ShopXmlOrder As New BindingList(Of IntegrationXmlOrder)

End Class
