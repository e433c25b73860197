''' <summary>
''' Picks one item of a given list, shown by one of its members; the list-based sibling of
''' frmSelectListSpecification.
''' </summary>
Class frmSelectList

    Public Sub New(ByVal Title As String, ByVal DisplayMember As String, ByVal Items As IList)
        InitializeComponent()

        Me.Text = Title
        lbItems.DataSource = Items
        lbItems.DisplayMember = DisplayMember
    End Sub

    ''' <summary>
    ''' Nothing when the dialog is cancelled or the list is empty.
    ''' </summary>
    Public Function GetSelectedEntity() As Object
        If Me.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Return Me.lbItems.SelectedItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles tsbOK.Click, lbItems.DoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

End Class
