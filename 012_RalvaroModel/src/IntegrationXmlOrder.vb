' Maps an external order id to a local order, keyed per account by the pair (Id, IdAccount).
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("integration_xml_order")>
Public Class IntegrationXmlOrder

  <Key, Column(Order:=0), StringLength(50)>
  Public Property Id As String

  <Key, Column(Order:=1)>
  Public Property IdAccount As Short

  ''' <summary>
  ''' Nullable, so a link row may carry no local order.
  ''' </summary>
  Public Property IdOrder As Integer?

  Public Overridable Property Account As IntegrationXml

  Public Overridable Property Sell As SellBase

End Class
