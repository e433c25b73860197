' Shows an entity's change history in a grid whose layout is loaded by view name and saved again
' when the form closes. The grid's view provider and view name must be set before LoadView and the
' data binding; Enter or Escape closes the form.
Imports Ralvaro.Model
Imports Equin.ApplicationFramework

Public Class frmHistory

    Public Sub New(ByVal EntityType As String, ByRef Entity As Object)
        InitializeComponent()

        HistoryBGV.ViewProvider = New RalvaroViewProvider
        HistoryBGV.UseSort = False

        ' Only "sell" is handled; any other type leaves the grid with no view or data and the
        ' title unchanged.
        Select Case EntityType
            Case "sell"
                Me.Text = "Historie objednávky"
                HistoryBGV.ViewName = "order_history"
                HistoryBGV.LoadView()

                HistoryBGV.DataSource = New BindingListView(Of SellHistory)(CType(CType(Entity, SellBase).History, System.Collections.IList))
        End Select
    End Sub

    Private Sub frmHistory_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        HistoryBGV.SaveView()
    End Sub

    Private Sub frmHistory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


End Class
