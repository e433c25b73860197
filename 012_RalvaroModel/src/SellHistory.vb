' Maps one timestamped message in a sell document's history, tied to its SellBase through Sell.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("sell_history")>
Public Class SellHistory

#Region "Property"

    Property Id As Integer

    Property IdOrder As Integer

    <Column("Date")>
    Property [Date] As Date

    <StringLength(255)>
    Property Message As String = ""

#End Region

#Region "Relation"

    Overridable Property Sell As SellBase

#End Region

End Class
