Imports Ralvaro.App.Desktop.Helpers
Imports Equin.ApplicationFramework

Namespace Forms.Setting
''' <summary>
''' The document templates that print and make PDFs, edited in DocumentTemplateForm through the
''' "template_print" list.
''' </summary>
Friend Class PrintPanel
    Private DB As RalvaroContext

    Public Sub LoadData(DB As RalvaroContext)
        Me.DB = DB
        ' The settings window does not load the templates itself.
        DB.DocumentTemplate.Load()
        TemplateListBox.DataSource = New BindingListView(Of Ralvaro.Platform.Database.DocumentTemplate)(DB.DocumentTemplate.Local.ToBindingList) With {.Sort = "Scope ASC, Sequence ASC"}
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ListBoxHelper.AddFormSequence("template_print", TemplateListBox, DB)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click, TemplateListBox.DoubleClick
        ListBoxHelper.EditForm("template_print", TemplateListBox, DB)
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        ListBoxHelper.Remove("template_print", TemplateListBox, DB)
    End Sub
End Class
End Namespace
