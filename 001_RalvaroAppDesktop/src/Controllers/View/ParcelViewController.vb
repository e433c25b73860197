' Connects a parcel grid to its toolbar and to the create, modify and remove controllers. The
' create, modify and remove controllers' refresh requests are re-raised as this controller's own
' RefreshRequest, and create and modify select requests go to a primary-key selector bound to the
' same grid. GetToolBar stores the toolbar that Grid_SelectionChanged later enables or disables,
' so the Czech Post button is updated only after a toolbar exists. The print, export and Czech
' Post handlers each open their own RalvaroContext, load the selected rows as Parcel entities
' through it and dispose it when the action ends.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Forms.Select
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Models
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.Tasks.Export.Parcel.CzechPost
Imports Ralvaro.App.Desktop.Tasks.Export.Parcel.PPL
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.CzechPost
Imports WinFormToolkit

Namespace Controllers.View
    Friend Class ParcelViewController
        Implements IEntityViewController

        Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

        ' general
        Private ReadOnly CreateController As ParcelCreateController

        ''' <summary>
        ''' Shares one PrimaryKeyResolver with RemoveController, so edit and remove both act on keys
        ''' read from the same grid.
        ''' </summary>
        Private ReadOnly ModifyController As ParcelModifyController

        Private ReadOnly RemoveController As EntityRemoveHandler(Of Parcel)

        Private ReadOnly Grid As System.Windows.Forms.DataGridView

        ''' <summary>
        ''' Stays Nothing until GetToolBar runs; while it is Nothing, selection changes leave the
        ''' Czech Post button untouched.
        ''' </summary>
        Private Property ToolBar As ParcelToolBar

        Public Sub New(ByVal Grid As System.Windows.Forms.DataGridView)
            MyBase.New
            Me.Grid = Grid
            ' Resolver and selector are both bound to the constructor's grid, which is also kept
            ' in the Grid field for the export, print and selection handlers.
            Dim PrimaryKeyResolver As PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
            Dim PrimaryKeySelector As PrimaryKeySelector = New PrimaryKeySelector(Grid)
            Me.CreateController = New ParcelCreateController
            Me.ModifyController = New ParcelModifyController(PrimaryKeyResolver)
            Me.RemoveController = New EntityRemoveHandler(Of Parcel)(PrimaryKeyResolver)
            AddHandler Grid.SelectionChanged, AddressOf Me.Grid_SelectionChanged
            ' Each child refresh request is re-raised with Me as sender, so listeners subscribe
            ' only to this controller, not to the create, modify or remove controllers.
            AddHandler Me.CreateController.RefreshRequest, Sub()
                                                                RaiseEvent RefreshRequest(Me)
                                                            End Sub

            ' Create and modify select requests are handled by the selector on the same grid that
            ' the resolver reads from.
            AddHandler Me.CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
            AddHandler Me.ModifyController.RefreshRequest, Sub()
                                                                RaiseEvent RefreshRequest(Me)
                                                            End Sub

            AddHandler Me.ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
            AddHandler Me.RemoveController.RefreshRequest, Sub()
                                                                RaiseEvent RefreshRequest(Me)
                                                            End Sub
        End Sub

        ''' <summary>
        ''' Each call builds a new toolbar, attaches all eight button handlers and replaces the
        ''' stored one; any earlier toolbar keeps its own handlers.
        ''' </summary>
        Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
            Dim ToolBar As ParcelToolBar = New ParcelToolBar
            AddHandler ToolBar.CreateButtonClicked, AddressOf Me.ToolBar_CreateButtonClicked
            AddHandler ToolBar.EditButtonClicked, AddressOf Me.ToolBar_EditButtonClicked
            AddHandler ToolBar.RemoveButtonClicked, AddressOf Me.ToolBar_RemoveButtonClicked
            AddHandler ToolBar.ExportButtonClicked, AddressOf Me.ToolBar_ExportButtonClicked
            AddHandler ToolBar.PrintButtonClicked, AddressOf Me.ToolBar_PrintButtonClicked
            AddHandler ToolBar.CzechPostExportButtonClicked, AddressOf Me.ToolBar_CzechPostExportButtonClicked
            AddHandler ToolBar.PplExportButtonClicked, AddressOf Me.ToolBar_PplExportButtonClicked
            AddHandler ToolBar.CzechPostButtonClicked, AddressOf Me.ToolBar_CzechPostButtonClicked
            Me.ToolBar = ToolBar
            Return ToolBar
        End Function

        ''' <summary>
        ''' Runs the selection handler once by hand so the Czech Post button reflects the initial
        ''' selection before any SelectionChanged event fires.
        ''' </summary>
        Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
            Me.Grid_SelectionChanged(Me, New EventArgs)
        End Sub

        ''' <summary>
        ''' A select request opens the same edit flow as the Edit toolbar button; the event args are
        ''' passed on but not used.
        ''' </summary>
        Public Sub HandleSelectRequest(ByVal e As EventArgs) Implements IEntityViewController.HandleSelectRequest
            Me.ToolBar_EditButtonClicked(e)
        End Sub

        Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Proceeds only when a toolbar exists and the bound table has IdParcelCarrier,
            ' IdParcelType and Code columns; otherwise the button keeps its previous state.
            If Not (Me.ToolBar Is Nothing) AndAlso Not ((CType(Me.Grid.DataSource, DataTable)).Columns.Item("IdParcelCarrier") Is Nothing) AndAlso Not ((CType(Me.Grid.DataSource, DataTable)).Columns.Item("IdParcelType") Is Nothing) AndAlso Not ((CType(Me.Grid.DataSource, DataTable)).Columns.Item("Code") Is Nothing) Then
                ' Enabled only when every selected row has carrier id 1, a non-null parcel type
                ' and no IntegrationCzechPostTransactionId yet. For example, selecting one
                ' carrier-1 row and one carrier-2 row disables it. With no rows selected, All
                ' returns True and the button is enabled.
                Me.ToolBar.CzechPostButton.Enabled = Enumerable.All(Me.Grid.SelectedRows.OfType(Of DataGridViewRow)(), Function(x) Not (IsDBNull((CType(x.DataBoundItem, DataRowView)).Row.Item("IdParcelCarrier"))) AndAlso Convert.ToInt16((CType(x.DataBoundItem, DataRowView)).Row.Item("IdParcelCarrier")) = 1 AndAlso Not (IsDBNull((CType(x.DataBoundItem, DataRowView)).Row.Item("IdParcelType"))) AndAlso IsDBNull((CType(x.DataBoundItem, DataRowView)).Row.Item("IntegrationCzechPostTransactionId")))
            End If
        End Sub

        Private Sub ToolBar_CreateButtonClicked(ByVal e As EventArgs)
            Me.CreateController.Create()
        End Sub

        Private Sub ToolBar_EditButtonClicked(ByVal e As EventArgs)
            Me.ModifyController.Modify()
        End Sub

        Private Sub ToolBar_RemoveButtonClicked(ByVal e As EventArgs)
            Me.RemoveController.Execute()
        End Sub

        Private Sub ToolBar_ExportButtonClicked(ByVal e As EventArgs)
            ' Writes the grid's contents to a CSV file, with "parcel" passed as the key.
            AdvancedGridViewHelper.ExportToCsv("parcel", Me.Grid)
        End Sub

        Private Sub ToolBar_PrintButtonClicked(ByVal e As EventArgs)
            Using Context As RalvaroContext = New RalvaroContext
                ' A Nothing result means the selection could not be resolved, and the whole action
                ' is skipped.
                Dim SelectedRows As List(Of Parcel) = AdvancedGridViewHelper.GetSelectedEntities(Of Parcel)("parcel", Context, Me.Grid)
                If Not (SelectedRows Is Nothing) Then
                    ' The user picks a document template from a list dialog; Nothing means no
                    ' template was chosen and nothing is printed.
                    Dim SelectedDocument As DocumentTemplate = (New frmSelectListSpecification(New ParcelDocumentTemplateSpecification(Context))).GetSelectedEntity(Of DocumentTemplate)()
                    If Not (SelectedDocument Is Nothing) Then
                        Dim Controller As PrintingController = New PrintingController(Context)
                        Controller.Execute(SelectedRows, SelectedDocument)
                    End If

                    ' SaveChanges runs even when no template was chosen. A refresh is requested
                    ' only when printing actually ran.
                    Context.SaveChanges()
                    If Not (SelectedDocument Is Nothing) Then
                        RaiseEvent RefreshRequest(Me)
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_CzechPostExportButtonClicked(ByVal e As EventArgs)
            Using Context As RalvaroContext = New RalvaroContext
                ' The user's choice is a tuple whose Item1 entry type selects the content builder
                ' through the factory.
                Dim SelectedCodeType As Tuple(Of EntryType, String) = (New frmSelectListSpecification(New ParcelExportCzechPostSpecification(Context))).GetSelectedEntity(Of Tuple(Of EntryType, String))()
                If Not (SelectedCodeType Is Nothing) Then
                    Dim SelectedRows As List(Of Parcel) = AdvancedGridViewHelper.GetSelectedEntities(Of Parcel)("parcel", Context, Me.Grid)
                    If Not (SelectedRows Is Nothing) Then
                        ' The file name carries the current date in year-month-day form after the
                        ' "CzechPost_" prefix.
                        Common.SaveToCsv(ContentBuilderFactory.Instantiate(SelectedCodeType.Item1, Context).Build(SelectedRows), String.Format("CzechPost_{0:yyyy-MM-dd}.csv", DateTime.Now), Context)
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_PplExportButtonClicked(ByVal e As EventArgs)
            Using Context As RalvaroContext = New RalvaroContext
                ' PPL export asks for no options. Its builder is created without the context,
                ' which is passed only to SaveToCsv.
                Dim SelectedRows As List(Of Parcel) = AdvancedGridViewHelper.GetSelectedEntities(Of Parcel)("parcel", Context, Me.Grid)
                If Not (SelectedRows Is Nothing) Then
                    Dim contentBuilder As ContentBuilder = New ContentBuilder
                    Common.SaveToCsv(contentBuilder.Build(SelectedRows), String.Format("PPL_{0:yyyy-MM-dd}.csv", DateTime.Now), Context)
                End If
            End Using
        End Sub

        Private Sub ToolBar_CzechPostButtonClicked(ByVal e As EventArgs)
            Try
                Using context As RalvaroContext = New RalvaroContext
                    Dim selectedRows As List(Of Parcel) = AdvancedGridViewHelper.GetSelectedEntities(Of Parcel)("parcel", context, Me.Grid)
                    If selectedRows IsNot Nothing Then
                        Using controller As IntegrationCzechPostTransactionFormController = New IntegrationCzechPostTransactionFormController(context)
                            ' The dialog model starts with the next weekday as transmission date
                            ' and TransmissionEnd set to True; the user can change both before
                            ' confirming.
                            Dim model As IntegrationCzechPostTransactionModel = New IntegrationCzechPostTransactionModel() With {
                                .TransmissionDate = Me.GetTransmissionDate(),
                                .TransmissionEnd = True
                            }
                            If (controller.ShowDialog(model) = DialogResult.OK) Then
                                Dim handler As CzechPostParcelSendHandler = New CzechPostParcelSendHandler(context)
                                ' TaskRunner receives a function that blocks on the async send
                                ' with GetAwaiter().GetResult() and returns its result. A Nothing
                                ' result simply skips the result dialog.
                                Dim result As Ralvaro.Platform.Integration.CzechPost.CzechPostParcelSendResult = TaskRunner.Execute(Of CzechPostParcelSendResult)(Function() handler.ExecuteAsync(selectedRows, model.TransmissionDate, model.TransmissionEnd).GetAwaiter().GetResult())
                                If result IsNot Nothing Then
                                    Using resultModalController As IntegrationCzechPostResultFormController = New IntegrationCzechPostResultFormController(context)
                                        resultModalController.ShowDialog(result)
                                    End Using
                                End If

                                ' A refresh is requested after any confirmed send, even when no
                                ' result was returned.
                                RaiseEvent RefreshRequest(Me)
                            End If
                        End Using
                    End If
                End Using
            Catch ex As Exception
                ' Any exception from loading rows, the dialogs or the send ends here: a fixed
                ' error box is shown and the exception is not rethrown.
                MessageBox.Show("Nastala chyba při mazání zásilek!", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try
        End Sub

        ''' <summary>
        ''' Moves weekend days to the following Monday: Saturday plus 2 days and Sunday plus 1 day;
        ''' any other day returns today. For example, a Sunday gives the next day, a Monday.
        ''' </summary>
        Private Function GetTransmissionDate() As Date
            If (Date.Today.DayOfWeek = DayOfWeek.Saturday) Then
                Return Date.Today.AddDays(2)
            End If

            If (Date.Today.DayOfWeek = DayOfWeek.Sunday) Then
                Return Date.Today.AddDays(1)
            End If

            Return Date.Today
        End Function
    End Class
End Namespace
