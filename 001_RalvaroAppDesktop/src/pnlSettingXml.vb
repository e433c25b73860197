Imports Ralvaro.Model

''' <summary>
''' XML export templates (XSLT), edited in place: the fields show the template picked in the list.
''' The scope offers the views that allow XML export.
''' </summary>
Friend Class pnlSettingXml

    Private DB As RalvaroContext

    Public Sub LoadData(ByVal DB As RalvaroContext)
        Me.DB = DB
        cbScope.DataSource = DB.View.Local.Where(Function(x) x.IsExportAllowed("template_xml")).OrderBy(Function(x) x.Name).ToList
        TemplateBS.DataSource = DB.TemplateXslt.Local.ToBindingList
    End Sub

    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAdd.Click
        ' Moving focus off the field being typed in writes it to the template shown before the new one.
        ProcessTabKey(False)
        ' A template needs a scope, so the new one takes the first view offered.
        Dim Template As New TemplateXslt With {.Scope = DirectCast(cbScope.Items(0), View).Id}
        DB.TemplateXslt.Local.Add(Template)
        TemplateBS.Position = TemplateBS.IndexOf(Template)
        txtTitle.Focus()
    End Sub

    ''' <summary>
    ''' The list shows a changed title once the current item is read again.
    ''' </summary>
    Private Sub txtTitle_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTitle.Validated
        TemplateBS.ResetCurrentItem()
    End Sub

    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRemove.Click
        If TemplateBS.Current IsNot Nothing Then TemplateBS.RemoveCurrent()
    End Sub

End Class
