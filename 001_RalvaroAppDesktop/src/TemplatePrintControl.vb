' Shows document templates in a list box through a filterable view sorted by sequence.
' LoadListView must run first, because refreshing, filtering and adding all use the view it
' builds.
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Helpers
Imports Equin.ApplicationFramework

Public Class TemplatePrintControl
    Inherits TemplateControl


    Private Property TemplateBLV As BindingListView(Of DocumentTemplate)

    Protected Overrides Sub tsbAdd_Click(sender As Object, e As EventArgs)

        ListBoxHelper.AddFormSequence(ViewName, lbTemplates, DB)
        RefreshListView()

    End Sub

    Public Overrides Sub LoadListView(ViewName As String, DB As RalvaroContext)

        Dim DBSet = Common.GetDBSet(ViewName, DB)

        ' The view wraps the set's Local collection, so it shows only entities already loaded into
        ' the context.
        TemplateBLV = New BindingListView(Of DocumentTemplate)(DBSet.Local)
        TemplateBLV.Sort = "Sequence ASC"

        lbTemplates.DataSource = TemplateBLV

        ' The up and down buttons are shown because templates are ordered by their Sequence value.
        tsbUp.Visible = True
        tsbDown.Visible = True

    End Sub

    Public Overrides Sub RefreshListView()
        TemplateBLV.Refresh()
    End Sub

    Public Overrides Sub SetListViewFilter(Filter As String)

        TemplateBLV.Filter = New TemplateFilter(Filter)

    End Sub

    Private Class TemplateFilter
        Implements IItemFilter(Of DocumentTemplate)

        Private ViewName As String

        Public Sub New(ViewName As String)
            Me.ViewName = ViewName
        End Sub

        ''' <summary>
        ''' An item passes when its Scope equals the filter text, and an empty filter text passes
        ''' every item.
        ''' </summary>
        Public Function Include(item As DocumentTemplate) As Boolean Implements IItemFilter(Of DocumentTemplate).Include
            Return item.Scope = ViewName Or ViewName = ""
        End Function

    End Class

End Class
