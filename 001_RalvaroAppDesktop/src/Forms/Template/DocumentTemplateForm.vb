' Edits a document template in a dialog. On load it fills the scope list with printable views
' sorted by name and binds scope and version to the binding source. OK and Cancel move focus first
' so that pending edits are validated, and Enter and Escape trigger these buttons.
Option Strict On

Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Model

Namespace Forms.Template
Public Class DocumentTemplateForm

    Private HideToolTip As New ToolTip

    Sub New()
        MyBase.New()

        InitializeComponent()
        Me.HideToolTip.SetToolTip(Me.ckbHide, "Formulář se nezobrazí ve výpisu možností tisku. Zvolte, pokud daný formulář nepoužíváte")

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        With Me.cbScope
            .DataSource = (From V In Me.Database.View Where V.AllowPrint = True Order By V.Name).ToList
        End With

        ' OnValidation writes a bound value back only when its control validates, which is why
        ' both toolbar handlers call ProcessTabKey first.
        Const UpdateMode As DataSourceUpdateMode = DataSourceUpdateMode.OnValidation
        Me.cbScope.DataBindings.Add(New Binding("SelectedValue", Me.BindingSource, "Scope", False, UpdateMode))
        ' SelectedIndex is bound, so Version stores the list position, for example 0 for the first
        ' item.
        Me.VersionComboBox.DataBindings.Add(New Binding("SelectedIndex", BindingSource, "Version", False, UpdateMode))

        ' Lze nastavit z časového rozsahu vytvořit sestu. Pouze pro produkty.
        Me.DateRangeCheckBox.Visible = DirectCast(Me.DataSource, Global.Ralvaro.Platform.Database.DocumentTemplate).Scope = "product"
        Me.DateRangeCheckBox.Checked = DirectCast(Me.DataSource, Global.Ralvaro.Platform.Database.DocumentTemplate).HasDateRange
    End Sub
    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus makes the focused control validate and push its value before the dialog
        ' closes.
        Me.ProcessTabKey(False)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        Me.ProcessTabKey(False)
        ' The dialog closes only if AcceptChanges returns True; otherwise it stays open.
        If AcceptChanges(Me.Database) Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter inside the template text box does not confirm the dialog.
                If Not Me.txtTemplate.Focused Then Me.tsbOK.PerformClick()

            Case Keys.Escape
                Me.tsbCancel.PerformClick()

            Case Else
                ' NOP
        End Select
    End Sub

End Class
End Namespace
