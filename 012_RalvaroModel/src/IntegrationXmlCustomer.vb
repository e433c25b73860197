' Maps an external customer id to a local customer, with the composite key (Id, IdAccount) making
' each external id unique per account.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("integration_xml_customer")>
Public Class IntegrationXmlCustomer

  <Key, Column(Order:=0), StringLength(50)>
  Public Property Id As String

  <Key, Column(Order:=1)>
  Public Property IdAccount As Short

  ''' <summary>
  ''' Nullable, so a link row may have no local customer.
  ''' </summary>
  Public Property IdCustomer As Integer?

  <StringLength(32)>
  Public Property Hash As String = String.Empty

  Public Overridable Property Account As IntegrationXml

  Public Overridable Property Customer As CustomerBase

End Class
