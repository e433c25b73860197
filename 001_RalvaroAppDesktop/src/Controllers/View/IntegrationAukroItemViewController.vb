' Lets the user act on Aukro item records shown in a grid: relist them, change their price or
' quantity, end them, or open one for editing. Each toolbar action opens its own RalvaroContext
' and turns the selected grid rows into entities through that context. It then collects options in
' a dialog and runs the work through TaskRunner. Afterwards it raises RefreshRequest so the host
' reloads the grid. Removal goes to an EntityRemoveHandler keyed on the same grid, and that
' handler's refresh requests are passed on as this controller's own.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Forms.Integration
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Models.Shop.Aukro
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro
Imports Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi
Imports WinFormToolkit

Namespace Controllers.View
    Friend Class IntegrationAukroItemViewController
        Implements IEntityViewController

        ''' <summary>
        ''' Raised after any action that may have changed stored items, including removals relayed
        ''' from RemoveController, always with this controller as sender.
        ''' </summary>
        Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

        Private ReadOnly RemoveController As EntityRemoveHandler(Of IntegrationAukroItem)

        Private ReadOnly Grid As System.Windows.Forms.DataGridView

        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
            ' The resolver reads primary keys from the selected rows of the same grid, so removal
            ' acts on exactly the rows the other actions see as selected.
            Dim primaryKeyResolver As New IntegrationAukroPrimaryKeyResolver(Grid)
            RemoveController = New EntityRemoveHandler(Of IntegrationAukroItem)(primaryKeyResolver)
            ' Relaying under Me means listeners never have to know about the remove handler
            ' itself.
            AddHandler RemoveController.RefreshRequest, Sub()
                                                            RaiseEvent RefreshRequest(Me)
                                                        End Sub
        End Sub

        ''' <summary>
        ''' Each call builds a fresh toolbar with its own handlers; Start maps to relisting and Stop
        ''' maps to ending offers.
        ''' </summary>
        Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
            Dim toolBar As New IntegrationAukroItemToolBar()
            AddHandler toolBar.StartButtonClicked, AddressOf ToolBar_ListingButtonClicked
            AddHandler toolBar.ModifyButtonClicked, AddressOf ToolBar_ModifyButtonClicked
            AddHandler toolBar.StopButtonClicked, AddressOf ToolBar_CancelButtonClicked
            Return toolBar
        End Function

        Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent

        End Sub

        Public Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
            ' The grid is refreshed only when the edit helper returns True.
            If AdvancedGridViewHelper.EditForm("shop_aukro_item", Grid) Then
                RaiseEvent RefreshRequest(Me)
            End If
        End Sub

        Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
            Process.Start("https://aukro.cz/vystavit/rozsireny")
        End Sub

        Private Sub ToolBar_ModifyButtonClicked(e As EventArgs)
            ' One context serves the whole action, so the selected entities, the dialog controller
            ' and the change handler all work on entities tracked by the same context.
            Using db As New RalvaroContext
                Dim selectedItems = AdvancedGridViewHelper.GetSelectedEntities(Of IntegrationAukroItem)("shop_aukro_item", db, Grid)
                ' When the helper returns Nothing, the action ends without showing any dialog.
                If selectedItems IsNot Nothing Then
                    Using form As New IntegrationAukroItemChangeFormController(db)
                        Dim model As New ItemChangeModel
                        Dim result = form.ShowDialog(model)
                        If result = DialogResult.OK Then
                            ' PriceChange or QuantityChange may be Nothing. Where drops those, so
                            ' with only a price change set, the handler gets a one-element
                            ' sequence.
                            Dim args As New AukroItemChangeArgs With {
                                .ItemCollection = selectedItems,
                                .ChangeCollection = (New List(Of IAukroItemChangeModel) From {model.PriceChange, model.QuantityChange}).Where(Function(x) x IsNot Nothing)
                            }
                            Dim changeResult As AukroItemChangeResult
                            Using handler As New AukroItemChangeHandler(db)
                                ' Failures come back in ErrorCollection. All their messages are
                                ' joined with line breaks into a single warning instead of one box
                                ' per item.
                                changeResult = TaskRunner.Execute(Of AukroItemChangeResult)("Změna nabídky na Aukro.cz...", Function() handler.Execute(args))
                                If changeResult.ErrorCollection.Any() Then
                                    MessageBox.Show(String.Join(vbNewLine, changeResult.ErrorCollection.Select(Function(x) x.Message)), "Varování", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            End Using
                            ' The refresh happens even when errors were reported, since some items
                            ' may still have been changed.
                            RaiseEvent RefreshRequest(Me)
                        End If
                    End Using
                End If
            End Using
        End Sub

        Private Sub ToolBar_CancelButtonClicked(e As EventArgs)
            Using db As New RalvaroContext
                Dim selectedItems = AdvancedGridViewHelper.GetSelectedEntities(Of IntegrationAukroItem)("shop_aukro_item", db, Grid)
                If selectedItems IsNot Nothing Then
                    ' Nothing is ended unless the user confirms with Yes.
                    If MessageBox.Show("Opravdu si přejete ukončit vybrané nabídky?", "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim args As New AukroItemCancelArgs With {
                            .ItemCollection = selectedItems
                        }
                        Dim result As AukroItemCancelResult
                        Using handler As New AukroItemCancelHandler(db)
                            result = TaskRunner.Execute(Of AukroItemCancelResult)("Ukončení nabídky na Aukro.cz...", Function() handler.Execute(args))
                            If result.ErrorCollection.Any() Then
                                ' As with changes, all per-item error messages are shown together,
                                ' and the refresh that follows still runs.
                                MessageBox.Show(String.Join(vbNewLine, result.ErrorCollection.Select(Function(x) x.Message)), "Varování", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End Using
                        RaiseEvent RefreshRequest(Me)
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_ListingButtonClicked(e As EventArgs)
            Using db As New RalvaroContext
                Dim selectedItems = AdvancedGridViewHelper.GetSelectedEntities(Of IntegrationAukroItem)("shop_aukro_item", db, Grid)
                If selectedItems IsNot Nothing Then
                    Using form As New IntegrationAukroOfferRelistingForm
                        ' The dialog reports its choices only through events, which these closures
                        ' capture into locals. A value whose event never fires keeps its default:
                        ' False for the flags, Nothing for the date and interval.
                        Dim auctionListing As Boolean
                        AddHandler form.AuctionListingChanged, Sub(Value)
                                                                   auctionListing = Value
                                                               End Sub

                        Dim buyNowListing As Boolean
                        AddHandler form.BuyNowListingChanged, Sub(Value)
                                                                  buyNowListing = Value
                                                              End Sub

                        Dim listingDate As Date?
                        AddHandler form.ListingDateChanged, Sub(Value) listingDate = Value

                        Dim timeInterval As TimeSpan?
                        AddHandler form.TimeIntervalChanged, Sub(Value) timeInterval = Value

                        Dim result = form.ShowDialog()
                        If result = DialogResult.OK Then
                            TaskRunner.Execute(Sub()
                                                   Dim factory As New AukroOfferFactory
                                                   Using service As New serviceService
                                                       Dim handler As New AukroOfferListingHandler(service, db)

                                                       ' Without an interval, the same chosen date,
                                                       ' possibly Nothing, is passed to every offer.
                                                       Dim activationDate As Date? = listingDate

                                                       'Určení data aktivace první aukce
                                                       If timeInterval IsNot Nothing Then
                                                           ' With an interval but no chosen date, the first
                                                           ' offer is scheduled one minute from now so the
                                                           ' staggering has a starting point.
                                                           If activationDate Is Nothing Then activationDate = Date.Now.AddMinutes(1)
                                                       End If

                                                       ' Grouping by account means login happens once per
                                                       ' account, and that session ID is reused for all of
                                                       ' the account's items.
                                                       For Each accountGroup In selectedItems.GroupBy(Function(x) x.IntegrationAukroAccount)
                                                           Dim sessionID = AukroHelper.Login(accountGroup.Key, service)
                                                           For Each item In accountGroup
                                                               Dim offer = factory.Create(item, db)
                                                               ' If both flags are set, auction wins. If neither is
                                                               ' set, the offer keeps whatever form the factory
                                                               ' gave it.
                                                               If auctionListing Then
                                                                   offer.Form = IntegrationAukroOffer.FormType.AUCTION
                                                                   offer.PriceStart = item.Price
                                                               ElseIf buyNowListing Then
                                                                   offer.Form = IntegrationAukroOffer.FormType.BUYNOW
                                                                   offer.PriceBuyNow = item.Price
                                                               End If
                                                               handler.Execute(sessionID, offer, activationDate)

                                                               'Posunití data aktivace o pevný časový interval pro nabídku
                                                               If timeInterval IsNot Nothing Then
                                                                   ' activationDate is not reset between account
                                                                   ' groups. So with a start of 10:00 and a 15-minute
                                                                   ' interval, three items across two accounts get
                                                                   ' 10:00, 10:15 and 10:30.
                                                                   activationDate = activationDate.Value.Add(timeInterval.Value)
                                                               End If

                                                               ' Saving after each offer keeps every listed item's
                                                               ' changes stored, even if a later item or account
                                                               ' fails and ends the loop.
                                                               db.SaveChanges()
                                                           Next
                                                       Next
                                                   End Using
                                               End Sub)
                        End If
                    End Using
                End If
            End Using
        End Sub

    End Class
End Namespace
