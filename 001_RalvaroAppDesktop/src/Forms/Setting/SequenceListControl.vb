' Generic base for settings lists whose entries carry a Sequence value. It sorts by that value and
' routes add, copy and the up/down buttons through ListBoxHelper, using the ViewName each subclass
' supplies.
Namespace Forms.Setting
    Friend MustInherit Class SequenceListControl(Of TEntity)
        Protected Sub New()
            ' Tento volání projektant vyžaduje.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
        End Sub
        Protected Overrides ReadOnly Property Sort As String
            Get
                Return "Sequence ASC"
            End Get
        End Property
        Protected Overrides Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Subclasses may override this, as the order status list does to open its own edit
            ' dialog.
            Ralvaro.App.Desktop.Helpers.ListBoxHelper.AddFormSequence(ViewName, ListBox, DB)
        End Sub
        Protected Overrides Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Ralvaro.App.Desktop.Helpers.ListBoxHelper.CopyFormSequence(ViewName, ListBox, DB)
        End Sub
        Private Sub UpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpButton.Click
            Ralvaro.App.Desktop.Helpers.ListBoxHelper.MoveUp(ViewName, ListBox)
            ' Refresh re-applies the Sequence ASC sort so the moved item appears in its new place.
            BLV.Refresh()
        End Sub
        Private Sub DownButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DownButton.Click
            Ralvaro.App.Desktop.Helpers.ListBoxHelper.MoveDown(ViewName, ListBox)
            BLV.Refresh()
        End Sub
    End Class
End Namespace
