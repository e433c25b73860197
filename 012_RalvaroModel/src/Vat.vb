' Maps each VAT rate to a row of the vat table, keyed by the rate itself.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("vat")>
Public Class Vat

    <Key>
    Public Property Value As Byte

End Class
