' Runs grid-level actions on the selected rows: editing one row, exporting rows to CSV, emailing
' them by template, and completing them. Each action opens its own RalvaroContext and gets primary
' keys from a resolver chosen by view name. It then loads the matching entities and disposes the
' context when the action ends. When nothing is selected, the lookup helpers show the warning
' themselves and return Nothing, so the actions only check for Nothing and stop.
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Text

Namespace Helpers
Friend Class AdvancedGridViewHelper

#Region " Event Handlers "

    ''' <summary>
    ''' Returns False only when no row is selected. Otherwise it returns True whether the dialog was
    ''' confirmed or cancelled.
    ''' </summary>
    Public Shared Function EditForm(ViewName As String, Grid As DataGridView) As Boolean
        Using _DB As New RalvaroContext
            Dim _Entity As Object = GetSelectedEntity(ViewName, _DB, Grid)
            If _Entity Is Nothing Then Return False

            ' Edituj 
            Dim _Form As BindingForm = GetNewForm(ViewName, _Entity)
            ' Called before the entity is bound to the form, so whatever it records comes before
            ' the user's edits.
            _DB.StoreChanges()
            _Form.DataSource = _Entity
            _Form.Database = _DB
            _Form.NewEntry = False
            If _Form.ShowDialog() = DialogResult.OK Then
                ' Ulož 
                _DB.SaveChanges()
                ' Id is read late-bound because _Entity is typed Object. Reselecting by key keeps
                ' the grid on the edited row.
                SelectID(_Entity.Id, Grid)

                InvoiceNumberHelper.SaveChanges(_DB)
            Else
                'Zahoď 
                InvoiceNumberHelper.DiscardChanges(_DB)
            End If
            ' Runs after both the save branch and the discard branch.
            _DB.CancelChanges()
            Return True
        End Using
    End Function

    Public Shared Sub ExportToCsv(ViewName As String, Grid As DataGridView)
        Using Database As New RalvaroContext
            ' Entita 
            Dim _Templates As List(Of TemplateCsv) = (From x As TemplateCsv In Database.TemplateCsv Where (x.Scope = ViewName Or x.Scope Is Nothing)).ToList
            Dim _Template As TemplateCsv = New frmSelectList("Výběr šablony pro CSV export", "Title", _Templates).GetSelectedEntity
            ' Nothing here means the user closed the template picker without choosing.
            If _Template Is Nothing Then Exit Sub
            Dim _Entities As List(Of IExportable) = GetSelectedEntities(Of IExportable)(ViewName, Database, Grid)
            If _Entities Is Nothing Then Exit Sub
            ' Export 
            Dim _Content As String = ComposeCsvContent(_Entities, _Template, Database)
            ' For example, a view named "Service Jobs" gives "ralvaro_service_jobs_export.csv".
            Dim _Filename As String = String.Format("ralvaro_{0}_export.csv", Database.View.Find(ViewName).Name.ToLower.Replace(" ", "_"))
            SaveToCsv(_Content, _Filename, Database)
        End Using
    End Sub

    ''' <summary>
    ''' Composes the template once per entity and appends a newline after every line, including the
    ''' last. Two entities give "a" &amp; vbNewLine &amp; "b" &amp; vbNewLine, and no entities give
    ''' an empty string.
    ''' </summary>
    Public Shared Function ComposeCsvContent(Entities As IEnumerable(Of IExportable), Template As TemplateCsv, DB As Global.Ralvaro.Platform.Database.Context) As String
        Dim Composer As New TextComposer(DB)
        Dim Result As String = String.Empty
        For Each _Entity As IExportable In Entities
            Result &= Composer.Compose(_Entity, Template.Content) & vbNewLine
        Next
        Return Result
    End Function

    ''' <summary>
    ''' SaveChanges runs even when no template is chosen or no rows are selected.
    ''' </summary>
    Public Shared Sub SendEmail(ViewName As String, Grid As DataGridView)
        Using DB As New RalvaroContext
            Dim _Template As TemplateEmail = New frmSelectListSpecification(New Forms.[Select].TemplateEmailSpecification(DB)).GetSelectedEntity
            If _Template IsNot Nothing Then
                Dim _Entities As List(Of IExportable) = GetSelectedEntities(Of IExportable)(ViewName, DB, Grid)
                If _Entities IsNot Nothing Then
                    Dim _Failed As List(Of IExportable) = Nothing
                    _Failed = Platform.Messaging.EmailHelper.SendByTemplate(_Template, _Entities, DB)
                    ' Only the number of failures picks the message: several get the joined IDs,
                    ' one names its ID, and zero shows nothing.
                    If _Failed.Count > 1 Then
                        Dim _Failed_ID As List(Of String) = _Failed.Select(Function(x) x.GetAttribute("id")).ToList()
                        MessageBox.Show($"Zasílání emailů k položkám s ID {GetIDsString(_Failed_ID)} selhalo. Zkontrolujte prosím správnost zadaných emailových adres a nastavení programu.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf _Failed.Count = 1 Then
                        MessageBox.Show($"Zasílání emailu k položce s ID {_Failed.First.GetAttribute("id")} selhalo. Zkontrolujte prosím správnost zadané emailové adresy a nastavení programu.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
            DB.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Returns False when nothing is selected or the user does not answer Yes. Otherwise it returns
    ''' True after every entity has been processed and saved.
    ''' </summary>
    Public Shared Function Complete(ViewName As String, Grid As DataGridView) As Boolean
        Using DB As New RalvaroContext
            Dim _Entities As List(Of IExportable) = GetSelectedEntities(Of IExportable)(ViewName, DB, Grid)
            If _Entities Is Nothing Then Return False
            Dim _Answer As DialogResult = MessageBox.Show("Přejete si vyřídit označené položky dle nastavení?", "Vyřízení položek", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If _Answer <> DialogResult.Yes Then Return False
            Dim _Failed As New List(Of IExportable)
            For Each _Entity As IExportable In _Entities
                ' An entity of an unsupported type throws here and ends the loop before
                ' SaveChanges.
                Dim _Completer As Platform.Completion.ICompleter = ResolveCompleter(_Entity, DB)
                ' Entities whose Complete returns True are collected into _Failed and reported
                ' below.
                If _Completer.Complete(_Entity) Then
                    _Failed.Add(_Entity)
                End If
            Next
            If _Failed.Count > 1 Then
                Dim _Failed_ID As New List(Of Integer)
                For Each _Entity As IExportable In _Failed
                    ' The id attribute must convert to Integer, or CInt throws.
                    _Failed_ID.Add(CInt(_Entity.GetAttribute("id")))
                Next
                MessageBox.Show($"Zasílání emailů k položkám {String.Join(", ", _Failed_ID)} selhalo. Zkontrolujte prosím správnost zadaných emailových adres a nastavení programu.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf _Failed.Count = 1 Then
                MessageBox.Show($"Zasílání emailu k položce {_Failed.First.GetAttribute("id")} selhalo. Zkontrolujte prosím správnost zadané emailové adresy a nastavení programu.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            DB.SaveChanges()
            Return True
        End Using
    End Function

#End Region

#Region " Entity, ID "

    ''' <summary>
    ''' The key comes back as an object array, so views with composite keys go through the same
    ''' path.
    ''' </summary>
    Public Shared Function GetSelectedEntity(ViewName As String, Database As Global.Ralvaro.Model.Context, Grid As DataGridView) As Object
        Dim _IDs As Object() = GetSelectedID(ViewName, Grid)
        If _IDs IsNot Nothing Then
            Return GetEntity(ViewName, Database, _IDs)
        Else
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The Object result is converted to TEntity implicitly at run time, and a type that does not
    ''' match throws InvalidCastException.
    ''' </summary>
    Public Shared Function GetSelectedEntity(Of TEntity)(ViewName As String, DB As Global.Ralvaro.Model.Context, Grid As DataGridView) As TEntity
        Return GetSelectedEntity(ViewName, DB, Grid)
    End Function

    Public Shared Function GetSelectedEntities(Of TEntity)(ViewName As String, Database As Global.Ralvaro.Model.Context, Grid As DataGridView) As List(Of TEntity)
        Dim _IDs As List(Of Object()) = GetSelectedIDs(ViewName, Grid)
        ' An empty selection shows the warning and returns Nothing rather than an empty list.
        If _IDs.Count <> 0 Then
            Return GetEntities(Of TEntity)(ViewName, Database, _IDs)
        Else
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return Nothing
        End If
    End Function

    Private Shared Function GetSelectedID(ViewName As String, Grid As DataGridView) As Object()
        ' The provider picks the key resolver by view name, so the grid columns holding the key
        ' can differ per view.
        Return New Controllers.DataGridView.PrimaryKeyResolverProvider(Grid).Provide(ViewName).GetPrimaryKey
    End Function

    Private Shared Function GetSelectedIDs(ViewName As String, Grid As DataGridView) As IList(Of Object())
        Return New Controllers.DataGridView.PrimaryKeyResolverProvider(Grid).Provide(ViewName).GetPrimaryKeyList
    End Function

#End Region

#Region " Helpers "

    ''' <summary>
    ''' Checks run in order, so an entity matching more than one of these types gets the first
    ''' matching completer.
    ''' </summary>
    Private Shared Function ResolveCompleter(Entity As IExportable, DB As Global.Ralvaro.Model.Context) As Platform.Completion.ICompleter
        If TypeOf Entity Is SellBase Then
            Return New Platform.Completion.OrderCompleter(DB)
        ElseIf TypeOf Entity Is ServisCustomerBase Then
            Return New Platform.Completion.ServisCustomerCompleter(DB)
        ElseIf TypeOf Entity Is ServisCustomerBulkBase Then
            Return New Platform.Completion.ServisCustomerBulkCompleter(DB)
        Else
            Throw New NotImplementedException
        End If
    End Function

    Private Shared Sub SelectID(Id As Object, Grid As DataGridView)
        Dim _Selector As New Controllers.DataGridView.PrimaryKey.PrimaryKeySelector(Grid)
        _Selector.SelectPrimaryKey(Id)
    End Sub

#End Region

End Class
End Namespace
