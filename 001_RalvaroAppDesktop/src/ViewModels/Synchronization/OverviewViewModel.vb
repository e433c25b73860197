' Holds three tables, for customers, orders and products, each paired with its grid column
' setting. Header text and visibility for each section are derived from the current row count of
' its table. These derived properties are computed on every read, so they follow the tables
' without any stored state.
Imports Ralvaro.App.Desktop.ViewModels

Namespace ViewModels.Synchronization
Public Class OverviewViewModel
    ''' <summary>
    ''' Tables start empty, so the count-based properties work before loading, and each section is
    ''' hidden at zero rows.
    ''' </summary>
    Public Property Customer As DataTable = New DataTable
    Public Property CustomerColumn As GridViewSetting
    Public Property Order As DataTable = New DataTable
    Public Property OrderColumn As GridViewSetting
    Public Property Product As DataTable = New DataTable
    Public Property ProductColumn As GridViewSetting

    Public ReadOnly Property CustomerHeader As String
        Get
            ' The header embeds the row count, so three rows give "Zákazníci (3)".
            Return $"Zákazníci ({Customer.Rows.Count})"
        End Get
    End Property

    Public ReadOnly Property CustomerVisible As Boolean
        Get
            Return Customer.Rows.Count > 0
        End Get
    End Property

    Public ReadOnly Property OrderHeader As String
        Get
            Return $"Objednávky ({Order.Rows.Count})"
        End Get
    End Property

    Public ReadOnly Property OrderVisible As Boolean
        Get
            Return Order.Rows.Count > 0
        End Get
    End Property

    Public ReadOnly Property ProductHeader As String
        Get
            Return $"Zboží ({Product.Rows.Count})"
        End Get
    End Property

    Public ReadOnly Property ProductVisible As Boolean
        Get
            Return Product.Rows.Count > 0
        End Get
    End Property
End Class
End Namespace
