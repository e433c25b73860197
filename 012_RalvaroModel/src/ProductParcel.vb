Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("product_parcel")>
Public Class ProductParcel

    Public Property Id As Integer

    ''' <summary>
    ''' Holds the Id of the product this parcel belongs to.
    ''' </summary>
    Public Property IdProduct As Integer

    <StringLength(50)>
    Public Property Title As String = String.Empty

    Public Property Weight As Decimal

    Public Property WeightUnit As WeightUnitType

    Public Property SizeWidth As Decimal

    Public Property SizeHeight As Decimal

    Public Property SizeDepth As Decimal

    Public Property SizeUnit As SizeUnitType

    ''' <summary>
    ''' Overridable lets Entity Framework replace the property in a proxy and load the product
    ''' lazily.
    ''' </summary>
    Public Overridable Property Product As ProductBase

End Class
