' Drives the grid of Aukro offers: toolbar buttons, double-click and the Delete key turn the
' selected rows into listing, editing or removal actions. Each action first gets the selected
' primary keys from one shared resolver over the grid. Listing and bulk editing open their own
' database context and dialog, then work on the offers inside a TaskRunner call. Changes are saved
' per offer. Afterwards a RefreshRequest is raised so the owning view reloads the list.
Imports System.ComponentModel
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controllers.DataGridView.Extension
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey.Entity
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.Form.Model
Imports Ralvaro.App.Desktop.Controllers.GenericList.Helper
Imports Ralvaro.App.Desktop.ToolBar.EventArg
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro
Imports WinFormToolkit

Namespace Controllers.View
    ''' <summary>
    ''' Keeps one resolver for the whole grid and hands it to the modify and remove controllers, so
    ''' every action acts on the same selected rows.
    ''' </summary>
    Friend Class IntegrationAukroOfferViewController : Implements IEntityViewController


        ''' <summary>
        ''' Raised after listing, bulk editing, single editing or removal, always with this
        ''' controller as the argument.
        ''' </summary>
        Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

        ''' <summary>
        ''' Rozhraní pro nalezení primárního klíče daného záznamu v seznamu (řádek, model)
        ''' </summary>
        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        ''' <summary>
        ''' Declared WithEvents so the Handles clause of the KeyDown handler below can attach to the
        ''' grid.
        ''' </summary>
        Dim WithEvents Grid As System.Windows.Forms.DataGridView

        Dim ModifyController As IntegrationAukroOfferModifyController
        ''' <summary>
        ''' Used by both the toolbar remove button and the Delete key.
        ''' </summary>
        Dim RemoveController As EntityRemoveHandler(Of IntegrationAukroOffer)

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
            Me.PrimaryKeyResolver = New IntegrationAukroPrimaryKeyResolver(Grid)

            ' Local only: it lives on through the SelectRequest handler attached below.
            Dim SelectHandler As New PrimaryKeySelector(Grid)

            ModifyController = New IntegrationAukroOfferModifyController(PrimaryKeyResolver)
            RemoveController = New EntityRemoveHandler(Of IntegrationAukroOffer)(PrimaryKeyResolver)

            ' Překresleme seznam při přidávání nebo editaci nového záznamu
            AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)

            ' Vybereme daný záznam v seznamu
            AddHandler ModifyController.SelectRequest, AddressOf SelectHandler.SelectPrimaryKey

            ' Removal results reach the owning view through this controller's own RefreshRequest,
            ' the same way as edits do.
            AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        End Sub


        ''' <summary>
        ''' Připravení horní lišty (tlačítka)
        ''' </summary>
        Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
            ' Each call builds a new toolbar and attaches its own handlers, so every returned
            ' toolbar drives this controller.
            Dim ToolBar As New Controls.ToolBars.IntegrationAukroOfferToolBar

            AddHandler ToolBar.StartButtonClicked, AddressOf ToolBar_StartButtonClicked
            AddHandler ToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
            AddHandler ToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked

            Return ToolBar
        End Function

        ''' <summary>
        ''' Metoda volaná po načtení seznamu (view) do paměti
        ''' </summary>
        Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
        End Sub

        ''' <summary>
        ''' Metoda volaná při události žádosti o editaci daného záznamu (dvojklik na daný záznam v seznamu)
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
            ' Double-click uses the edit path, so with several rows selected it opens the bulk
            ' edit dialog, not the single-record editor.
            ToolBar_EditButtonClicked(e)
        End Sub


        Private Sub ToolBar_StartButtonClicked(e As EventArgs)
            Using Database As New RalvaroContext()
                Dim PrimaryKeyList = PrimaryKeyResolver.GetPrimaryKeyList()

                ' Only the first component of each key is used, converted to Integer to match the
                ' offer Id.
                Dim WhereByPrimaryKey = PrimaryKeyList.Select(Function(x) Convert.ToInt32(x.First())).ToList()
                If WhereByPrimaryKey.Any() Then
                    ' An empty selection skips everything below, including the refresh.
                    Dim SelectedOffer = (From x In Database.IntegrationAukroOffer Where WhereByPrimaryKey.Contains(x.Id)).ToList()

                    ' Pokud se vystavuje jiný záznam, než standardní (nový) 
                    If Not SelectedOffer.Any(Function(o) o.Items.Any(Function(i) Not i.IdStatus = IntegrationAukroItem.StatusType.ENDED)) OrElse MessageBox.Show("Označené zboží je již vystaveno. Přejete si pokračovat?", "Vystavení nabídek na Aukro.cz", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then

                        ' Reached when no selected offer has an item in a status other than ENDED,
                        ' or when the user confirmed the prompt. The time interval field is
                        ' enabled only for more than one offer. The dialog returns Nothing to stop
                        ' here.
                        Dim ListingFormResult = GetOfferListingFormResult(SelectedOffer.Count > 1)
                        If ListingFormResult Is Nothing Then Exit Sub

                        TaskRunner.Execute(
                        Sub()
                            Using AukroClient As New cz.aukro.webapi.serviceService()
                                Dim ListingHandler As New AukroOfferListingHandler(AukroClient, Database)

                                ' The listing date is the start time. Without an interval every
                                ' offer gets this same value, which may be Nothing.
                                Dim ScheduleTime As DateTime? = ListingFormResult.ListingDate

                                If ListingFormResult.TimeInterval IsNot Nothing Then
                                    ' Pokud není specifikováno datum (aktivace nabídky), nastavíme aktuální čas + 1 minutu, automaticky se navýší podle zadaného intervalu (často bude jistě vyžadován čas vystavení na datum/čas v budoucnosti)
                                    If ScheduleTime Is Nothing Then
                                        ' Example: interval 10 minutes, no date, three offers, now
                                        ' 12:00. They are scheduled at 12:01, 12:11 and 12:21.
                                        ScheduleTime = DateTime.Now.AddMinutes(1)
                                    Else
                                        ScheduleTime = ScheduleTime
                                    End If
                                End If

                                ' Offers are grouped by account, so there is one login per account
                                ' and its session key is reused for that account's offers.
                                ' ScheduleTime is not reset between accounts, so the staggering
                                ' carries across groups.
                                For Each Account In (SelectedOffer.GroupBy(Function(x) x.Account))
                                    Dim SessionKey As String = AukroHelper.Login(Account.Key, AukroClient)

                                    ' Udržíme aktivní připojení na server Aukro (jedno na jeden účet) a procházejme jednotlivé nabídky, které chceme vystavit
                                    For Each Offer In Account
                                        ' Vyvolá vystavení iniciální nabídky pomocí webové služby Aukro.cz
                                        ListingHandler.Execute(SessionKey, Offer, ScheduleTime)

                                        ' Saving after each offer stores that offer's changes
                                        ' before the next listing call, so offers already listed
                                        ' stay saved if a later one throws.
                                        Database.SaveChanges()

                                        ' Čas vystavení nabídek bude automaticky navyšován o daný čas, pokud byl specifikován
                                        If ListingFormResult.TimeInterval IsNot Nothing Then
                                            ' Value cannot be Nothing here: with an interval set,
                                            ' ScheduleTime was either given or set to now plus one
                                            ' minute above.
                                            ScheduleTime = ScheduleTime.Value.Add(ListingFormResult.TimeInterval.Value)
                                        End If
                                    Next

                                Next
                            End Using
                        End Sub)

                        ' Vyvolejme načtení seznamu
                        RaiseEvent RefreshRequest(Me)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Disposes the form controller once the dialog has closed and returns its result
        ''' unchanged.
        ''' </summary>
        Private Function GetOfferListingFormResult(TimeIntervalEnabled As Boolean) As IntegrationAukroOfferListingFormControllerResult
            Using ListingFormController As New IntegrationAukroOfferListingFormController()
                Dim Result As IntegrationAukroOfferListingFormControllerResult = ListingFormController.ShowDialog(TimeIntervalEnabled)
                GetOfferListingFormResult = Result
            End Using
        End Function


        Private Sub ToolBar_EditButtonClicked(e As EventArgs)
            ' Zero selected keys fall through both branches and do nothing.
            Dim PrimaryKeyList As IEnumerable(Of Object()) = PrimaryKeyResolver.GetPrimaryKeyList()
            If PrimaryKeyList.Count = 1 Then ' Editace jedné položky  
                ModifyController.Modify()

            ElseIf PrimaryKeyList.Count > 1 Then ' Editace více položek
                Using Database As New RalvaroContext
                    Using ModifyFormController = New ModifyFormController(Database)
                        Dim Instruction As IntegrationAukroOfferModificationInstruction = ModifyFormController.ShowDialog()
                        If Instruction IsNot Nothing Then

                            TaskRunner.Execute(
                            Sub(Progress As TaskKit.IProgressCounter)
                                Progress.Init(PrimaryKeyList.Count)

                                For Each PrimaryKeyJunction As Object() In PrimaryKeyList
                                    ' Single throws unless the key has exactly one component.
                                    Dim PrimaryKey As Integer = Convert.ToInt32(PrimaryKeyJunction.Single())
                                    ' A key whose offer no longer exists is skipped, but the
                                    ' progress counter still advances for it.
                                    Dim Source As IntegrationAukroOffer = Database.IntegrationAukroOffer.Find(PrimaryKey)
                                    If Source IsNot Nothing Then

                                        ' A field left as Nothing in the instruction leaves
                                        ' that value unchanged.
                                        If Instruction.Account IsNot Nothing Then
                                            Source.Account = Instruction.Account
                                        End If

                                        If Instruction.Category IsNot Nothing Then
                                            Source.Category = Instruction.Category
                                            ' An explicitly chosen category replaces any dynamic
                                            ' category assignment.
                                            Source.HasDynamicCategory = False
                                        End If

                                        If Instruction.Price IsNot Nothing Then
                                            ' The base is the offer's own buy-now price, falling
                                            ' back to the product price. If both are Nothing, the
                                            ' two change methods yield Nothing through nullable
                                            ' arithmetic.
                                            Dim PriceCurrent = Source.PriceBuyNow
                                            If PriceCurrent Is Nothing Then
                                                PriceCurrent = Source.Product?.GetPrice()
                                            End If

                                            Select Case Instruction.Price.Method
                                                Case PriceChangeMethod.AbsoluteValue
                                                    Source.PriceBuyNow = Instruction.Price.Value

                                                ' Example: base 200 and value 50 give 250.
                                                Case PriceChangeMethod.AbsoluteChange
                                                    Source.PriceBuyNow = PriceCurrent + Instruction.Price.Value

                                                ' Value acts as a multiplier. Example: base 200 and
                                                ' value 1.1 give 220.
                                                Case PriceChangeMethod.RelativeChange
                                                    Source.PriceBuyNow = PriceCurrent * Instruction.Price.Value

                                                Case Else
                                                    ' Any other method aborts the loop at this offer.
                                                    ' Offers saved before it keep their changes.
                                                    Throw New NotImplementedException()
                                            End Select
                                        End If

                                        Database.SaveChanges()
                                    End If
                                    Progress.Next()
                                Next
                            End Sub)
                        End If
                    End Using
                End Using

                ' Raised after the dialog closes, even when it was cancelled and nothing changed.
                RaiseEvent RefreshRequest(Me)
            End If
        End Sub

        Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
            RemoveController.Execute()
        End Sub

        ''' <summary>
        ''' Delete runs the same removal as the toolbar button, and all other keys are ignored.
        ''' </summary>
        Private Sub DataGridControl_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
            Select Case e.KeyCode
                Case Keys.Delete
                    RemoveController.Execute()

            End Select

        End Sub

    End Class
End Namespace
