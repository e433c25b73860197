Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms.Setting
Public Class TemplateEmailControl

#Region "Constants"

    ''' <summary>
    ''' Pomocný text pro odkaz na nápovědu
    ''' </summary>
    Private Const HelpLink As String = "email-template"

    ''' <summary>
    ''' Pomocný text pro vypnutí filtru šablon
    ''' </summary>
    Private Const ShowAllText As String = "[Filtr]"

#End Region

#Region "Events"

    ''' <summary>
    ''' Událost požadavek na přidání šablony
    ''' </summary>
    Public Event AddRequest(ByVal Sender As TemplateEmailControl)

    ''' <summary>
    ''' Událost požadavek na opravu šablony
    ''' </summary>
    Public Event EditRequest(ByVal Sender As TemplateEmailControl, ByVal ViewModel As MailTemplateRowViewModel)

    ''' <summary>
    ''' Událost požadavek na smazání šablony
    ''' </summary>
    Public Event RemoveRequest(ByVal Sender As TemplateEmailControl, ByVal ViewModel As MailTemplateRowViewModel)

    ''' <summary>
    ''' Událost požadavek na posunutí šablony nahoru
    ''' </summary>
    Public Event UpRequest(ByVal Sender As TemplateEmailControl, ByVal ViewModel As MailTemplateRowViewModel)

    ''' <summary>
    ''' Událost požadavek na posunutí šablony dolů
    ''' </summary>
    Public Event DownRequest(ByVal Sender As TemplateEmailControl, ByVal ViewModel As MailTemplateRowViewModel)

#End Region

#Region "Properties"

    ''' <summary>
    ''' Aktuální výběr šablon
    ''' </summary>
    Public Property SelectedScope As TemplateScopeViewModel

    ''' <summary>
    ''' ViewModel 
    ''' </summary>
    Public Property ViewModel As MailTemplateRowCollectionViewModel

#End Region

#Region "Methods"

    ''' <summary>
    ''' Načte view model
    ''' </summary>
    Public Sub LoadView(ByVal ViewModel As MailTemplateRowCollectionViewModel)
        ' Stored first because LoadTemplateCollection reads it.
        Me.ViewModel = ViewModel

        LoadTemplateCollection()
    End Sub

    ''' <summary>
    ''' Načte view model
    ''' </summary>
    Public Sub LoadView(ByVal ViewModel As TemplateScopeCollectionViewModel)

        ' Clearing drops the selection. The reload that follows is skipped because no item is
        ' selected, and the selection set below triggers the real load.
        Me.cbTemplates.Items.Clear()

        Me.cbTemplates.Items.Add(ShowAllText)
        ' The scopes follow the filter-off entry at index 0.
        Me.cbTemplates.Items.AddRange(ViewModel.ScopeCollection.OfType(Of Object).ToArray)

        If SelectedScope Is Nothing Then
            Me.cbTemplates.SelectedItem = ShowAllText
        Else
            Me.cbTemplates.SelectedItem = SelectedScope
        End If

    End Sub

    ''' <summary>
    ''' Načte šablony
    ''' </summary>
    Private Sub LoadTemplateCollection()
        ' Either LoadView may run first. Until both the scope list and the template view model are
        ' in place, nothing loads.
        If Me.cbTemplates.SelectedItem IsNot Nothing AndAlso Me.ViewModel IsNot Nothing Then

            Me.lbTemplates.DataSource = Nothing

            ' Compares by reference. This works because the item added to the combo box is the
            ' same ShowAllText constant.
            If Me.cbTemplates.SelectedItem Is ShowAllText Then
                Me.lbTemplates.DataSource = Me.ViewModel.TemplateCollection.ToList
                ' A SelectedScope of Nothing means no filter, as in LoadView.
                SelectedScope = Nothing
            Else
                ' Templates are matched to the selected scope by object identity, so each
                ' template's Scope must be the same instance the combo box holds.
                Me.lbTemplates.DataSource = Me.ViewModel.TemplateCollection.Where(Function(x) x.Scope Is cbTemplates.SelectedItem).ToList
                SelectedScope = DirectCast(cbTemplates.SelectedItem, TemplateScopeViewModel)
            End If

            Me.lbTemplates.SelectedItem = Me.ViewModel.SelectedTemplate
        End If

    End Sub

    ''' <summary>
    ''' Přidání šablony
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAdd.Click
        RaiseEvent AddRequest(Me)
    End Sub

    ''' <summary>
    ''' Editace šablony
    ''' </summary>
    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEdit.Click, lbTemplates.DoubleClick
        ' This also runs on a list double-click, which ignores the button state, so the ViewModel
        ' sent can be Nothing.
        RaiseEvent EditRequest(Me, DirectCast(Me.lbTemplates.SelectedItem, MailTemplateRowViewModel))
    End Sub

    ''' <summary>
    ''' Smazání šablony
    ''' </summary>
    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRemove.Click
        RaiseEvent RemoveRequest(Me, DirectCast(Me.lbTemplates.SelectedItem, MailTemplateRowViewModel))
    End Sub

    ''' <summary>
    ''' Posunutí šablony nahoru
    ''' </summary>
    Private Sub tsbUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbUp.Click
        RaiseEvent UpRequest(Me, DirectCast(Me.lbTemplates.SelectedItem, MailTemplateRowViewModel))
    End Sub

    ''' <summary>
    ''' Posunutí šablony dolu
    ''' </summary>
    Private Sub tsbDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDown.Click
        RaiseEvent DownRequest(Me, DirectCast(Me.lbTemplates.SelectedItem, MailTemplateRowViewModel))
    End Sub

    ''' <summary>
    ''' Zobrazení nápovědy
    ''' </summary>
    Private Sub tsbHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbHelp.Click
        Help.Show(HelpLink)
    End Sub

    ''' <summary>
    ''' Načte šablony
    ''' </summary>
    Private Sub cbTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbTemplates.SelectedIndexChanged
        LoadTemplateCollection()
    End Sub

    ''' <summary>
    ''' Aktualizuje ovladače části v závislosti na aktuálním výběru
    ''' </summary>
    Private Sub lbTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbTemplates.DataSourceChanged, lbTemplates.SelectedIndexChanged
        ' This also runs on DataSourceChanged, so the buttons follow every rebind. Up is off at
        ' index 0 and Down is off at the last index. With 3 items, index 2 gives 2 < 2, so Down is
        ' off.
        tsbEdit.Enabled = lbTemplates.SelectedItem IsNot Nothing
        tsbRemove.Enabled = lbTemplates.SelectedItem IsNot Nothing
        tsbUp.Enabled = lbTemplates.SelectedItem IsNot Nothing AndAlso lbTemplates.SelectedIndex > 0
        tsbDown.Enabled = lbTemplates.SelectedItem IsNot Nothing AndAlso lbTemplates.SelectedIndex < lbTemplates.Items.Count - 1
    End Sub

#End Region

End Class
End Namespace
