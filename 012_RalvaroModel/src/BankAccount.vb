Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Maps to the bank_account table. Id is a Short key by the Id naming convention.
''' </summary>
<Table("bank_account")>
Public Class BankAccount

    Public Property Id As Short

    <StringLength(50)>
    Public Property Name As String = String.Empty

    <StringLength(20)>
    Public Property Account As String = String.Empty

    ''' <summary>
    ''' A fixed-width char column of at most four characters.
    ''' </summary>
    <StringLength(4), Column(TypeName:="char")>
    Public Property Bank As String = String.Empty

    ''' <summary>
    ''' Up to 34 characters, the longest IBAN.
    ''' </summary>
    <StringLength(34)>
    Public Property IBAN As String = String.Empty

    ''' <summary>
    ''' Empty by default, like the other strings.
    ''' </summary>
    <StringLength(100)>
    Public Property FioToken As String = String.Empty

    Public Property ImportSchema As Integer

    Public Property Balance As Decimal

End Class
