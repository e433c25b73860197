''' <summary>
''' Shows every bank account with its balance and the total of all balances. The account rows are
''' built in code at load time, and the form grows to fit them. Y tracks the next free row and is
''' passed by reference, so each row helper places its controls and moves Y down.
''' </summary>
Public Class frmPaymentBalance

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Y As Integer = 25

        ' Example: with two accounts the heading sits at 25 and the rows at 45 and 59, and the
        ' form grows by 20, 14, 14 and then 15 px.
        Dim Accounts = Database.BankAccount.ToList

        If Accounts.Count > 0 Then
            ShowLabel("Bankovní účty", Y)
        End If
        For Each Item In Accounts
            ShowAccount(Item.Name, Item.Balance, Y)
        Next
        If Accounts.Count > 0 Then
            Size = New Size(Size.Width, Size.Height + 15)
            Y = Y + 15

        End If
        ' The total is formatted as currency in the current culture; with no accounts the sum is
        ' 0.
        Me.lblPrice.Text = Accounts.Sum(Function(A) A.Balance).ToString("c")
        If Accounts.Count = 0 Then
            MessageBox.Show("Není definovaný žádný bankovní ani Aukro.cz účet, účty můžete definovat v nastavení.", "Chybějící data", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter and Escape both close the dialog through the same button, which sets Cancel.
        Select Case e.KeyCode
            Case Keys.Enter : Me.tsbCancel.PerformClick()
            Case Keys.Escape : Me.tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ShowLabel(ByVal Name As String, ByRef Y As Integer)
        Dim l As New Label
        l.AutoSize = True
        l.Location = New Point(12, Y)
        l.Text = Name
        Controls.Add(l)
        Size = New Size(Size.Width, Size.Height + 20)
        Y = Y + 20
    End Sub
    ''' <summary>
    ''' Each account takes one 14 px row (Mono paints no text in a label lower than its line): the
    ''' name is indented under the heading and the balance is right-aligned under the total column.
    ''' </summary>
    Private Sub ShowAccount(ByVal Name As String, ByVal Balance As Decimal, ByRef Y As Integer)
        Dim la As New Label
        la.Location = New Point(29, Y)
        la.Size = New Size(100, 14)
        la.Text = Name
        Controls.Add(la)

        la = New Label
        la.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        la.Location = New Point(135, Y)
        la.Size = New Size(87, 14)
        la.TextAlign = ContentAlignment.TopRight
        la.Text = Balance.ToString("c")
        Controls.Add(la)
        Size = New Size(Size.Width, Size.Height + 14)
        Y = Y + 14
    End Sub
End Class
