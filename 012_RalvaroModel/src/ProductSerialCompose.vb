' Entity for product_serial_compose, keyed by the pair (IdProduct, IdUnit), so each unit appears
' at most once per product, with a title and quantity.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("product_serial_compose")>
Public Class ProductSerialCompose
  Implements ILoadable

  ''' <summary>
  ''' Quantity starts at 1, so a new row counts one unit unless set otherwise.
  ''' </summary>
  Public Sub New()
    Quantity = 1
  End Sub

  <Key, Column(Order:=0)>
  Public Property IdProduct As Integer

  <Key, Column(Order:=1)>
  Public Property IdUnit As Integer

  Public Property Title As String

  Public Property Quantity As Integer

  Public Overridable Property Product As ProductBase

  Public Overridable Property Serial As ProductUnitBase

  Public Sub Load(EntityType As String, Entity As Object, DB As Context) Implements ILoadable.Load
    Select Case EntityType
      Case "product"
    End Select
  End Sub

End Class
