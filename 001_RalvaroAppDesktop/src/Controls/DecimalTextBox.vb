' A text box that holds a Decimal. Every text change re-parses it, and the text is rewritten at a
' fixed number of decimal places when focus leaves or Value is set; setting Value writes Text,
' which raises TextChanged and parses it back.
Namespace Controls
Public Class DecimalTextBox
    Dim _Value As Decimal = 0
    Dim _Decimals As Integer

    Public Sub New()
        Me.Decimals = 2
        InitializeComponent()
    End Sub

    Public Property Decimals() As Integer
        Get
            Return _Decimals
        End Get
        Set(ByVal value As Integer)
            ' Changing Decimals does not reformat the current text until the next print.
            _Decimals = value
        End Set
    End Property
    Public Property Value() As Decimal
        Get
            Return _Value
        End Get
        Set(ByVal value As Decimal)
            _Value = value
            PrintValue()
        End Set
    End Property
    Private Sub ParseText()
        ' Text that is not numeric, or too large for a Decimal, counts as zero.
        If IsNumeric(Text) Then
            Try
                _Value = CDec(Text)
            Catch ex As OverflowException
                _Value = 0
            End Try
        Else
            _Value = 0
        End If
    End Sub

    Private Sub PrintValue()
        ' With Decimals 2 and a value of 3.5, this shows "3.50".
        Text = _Value.ToString("F" & Decimals)
    End Sub

    Private Sub Me_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Selecting everything on focus lets typing replace the old value.
        SelectionStart = 0
        SelectionLength = TextLength
    End Sub

    Private Sub Me_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Parsing before printing normalizes what was typed, so "abc" becomes "0.00".
        ParseText()
        PrintValue()
    End Sub

    Private Sub Me_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        ParseText()
    End Sub

End Class
End Namespace
