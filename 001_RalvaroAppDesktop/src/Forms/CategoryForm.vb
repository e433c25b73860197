' Edits a category and the ordered list of parameters shown in ParamBGV. On load the grid's saved
' column layout is restored and sequence numbers are set for the category's parameters; closing
' saves the layout back. The toolbar adds, edits, removes and reorders parameter rows through
' BasicGridViewHelper, passing the form's DataSource and Database. Enter and Escape trigger the OK
' and Cancel buttons.
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model
Namespace Forms
Public Class CategoryForm
    Inherits BindingForm
    Private Sequence As Integer = 1
    Public Sub New()
        InitializeComponent()
        ' Set in the constructor so that LoadView in Me_Load already has a provider to read the
        ' stored view from.
        ParamBGV.ViewProvider = New RalvaroViewProvider()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns come from the stored view, which FormClosing saves back.
        ParamBGV.LoadView()
        Common.SetSequenceNumbers("category", "category_param", DataSource)
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ParamBGV.SaveView()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus back one control makes an open cell editor lose focus, so a value still
        ' being typed is committed before the dialog result is set.
        Me.ProcessTabKey(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.ProcessTabKey(False)
        ' The dialog closes as Cancel only when AcceptChanges returns True; otherwise it stays
        ' open.
        If Common.AcceptChanges(Me.Database) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub tsbAddSingleline_Click(sender As Object, e As EventArgs) Handles tsbAddSingleline.Click
        ' The three add buttons differ only in the related table named here.
        BasicGridViewHelper.AddRelatedForm("category", "category_param_singleline", Me.DataSource, Me.Database, Me.ParamBGV, True)
    End Sub

    Private Sub tsbAddMultiline_Click(sender As Object, e As EventArgs) Handles tsbAddMultiline.Click
        BasicGridViewHelper.AddRelatedForm("category", "category_param_multiline", Me.DataSource, Me.Database, Me.ParamBGV, True)
    End Sub

    Private Sub tsbAddSelectSingle_Click(sender As Object, e As EventArgs) Handles tsbAddSelectSingle.Click
        BasicGridViewHelper.AddRelatedForm("category", "category_param_select_single", Me.DataSource, Me.Database, Me.ParamBGV, True)
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the grid, so double-clicking a row edits it like the Edit
    ''' button.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, ParamBGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("category_param", Me.Database, Me.ParamBGV)
    End Sub

    Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
        ' Removal names "category_param" for every parameter kind the add buttons create.
        BasicGridViewHelper.RemoveRelated("category", "category_param", Me.DataSource, Me.ParamBGV, Me.Database, True)
    End Sub

    Private Sub tsbUp_Click(sender As Object, e As EventArgs) Handles tsbUp.Click
        BasicGridViewHelper.MoveUp(Me.ParamBGV)
    End Sub

    Private Sub tsbDown_Click(sender As Object, e As EventArgs) Handles tsbItemTemplateDown.Click
        BasicGridViewHelper.MoveDown(Me.ParamBGV)
    End Sub
End Class
End Namespace
