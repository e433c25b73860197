' Turns the payment grid's toolbar clicks into database work. GetToolBar builds a toolbar and
' wires each button to a private handler. The handlers resolve the selected rows through key
' helpers bound to the grid from the constructor, then run a dialog or handler and save. After
' that they raise RefreshRequest so the owner reloads the grid. Removal is delegated to a generic
' remove handler, and its refresh event is forwarded as this controller's own.
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database.Factories
Imports WinFormToolkit

Namespace Controllers.View
''' <summary>
''' Toolbar actions for the payment grid. Each action opens its own RalvaroContext and disposes it
''' when the action ends, so no entity outlives a single click.
''' </summary>
Friend Class PaymentViewController

    Implements IEntityViewController

    ''' <summary>
    ''' Raised after each handled change is saved, and also re-raised whenever RemoveController asks
    ''' for a refresh.
    ''' </summary>
    Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

    ''' <summary>
    ''' Factories build new, unsaved payment entities against the context passed to Create.
    ''' </summary>
    Private ReadOnly BankFactory As BankPaymentFactory
    Private ReadOnly CashFactory As CashPaymentFactory

    Private ReadOnly RemoveController As EntityRemoveHandler(Of Ralvaro.Platform.Database.Payment)
    Private ReadOnly Grid As System.Windows.Forms.DataGridView
    Private ReadOnly PrimaryKeyResolver As PrimaryKeyResolver
    Private ReadOnly PrimaryKeySelector As PrimaryKeySelector

    ''' <summary>
    ''' Holds the toolbar from the latest GetToolBar call; every toolbar it returns stays wired to
    ''' this controller's handlers.
    ''' </summary>
    Private Property ToolBar As Controls.ToolBars.PaymentToolbar

    Public Sub New(ByVal Grid As System.Windows.Forms.DataGridView)
        Me.Grid = Grid
        BankFactory = New BankPaymentFactory
        CashFactory = New CashPaymentFactory
        PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
        PrimaryKeySelector = New PrimaryKeySelector(Grid)
        RemoveController = New EntityRemoveHandler(Of Ralvaro.Platform.Database.Payment)(PrimaryKeyResolver)
        ' Forwarded with Me as sender, so listeners see this controller rather than the remove
        ' handler.
        AddHandler RemoveController.RefreshRequest, Sub()
                                                        RaiseEvent RefreshRequest(Me)
                                                    End Sub
    End Sub

    Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
        Dim NewToolBar As New Controls.ToolBars.PaymentToolbar
        AddHandler NewToolBar.CreateBankPaymentButtonClicked, AddressOf ToolBar_CreateBankPaymentButtonClicked
        AddHandler NewToolBar.CreateCashPaymentButtonClicked, AddressOf ToolBar_CreateCashPaymentButtonClicked
        AddHandler NewToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
        AddHandler NewToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
        AddHandler NewToolBar.BalanceButtonClicked, AddressOf ToolBar_BalanceButtonClicked
        AddHandler NewToolBar.PairButtonClicked, AddressOf ToolBar_PairButtonClicked
        AddHandler NewToolBar.NotPairButtonClicked, AddressOf ToolBar_NotPairButtonClicked
        AddHandler NewToolBar.ImportButtonClicked, AddressOf ToolBar_ImportButtonClicked
        Me.ToolBar = NewToolBar
        Return NewToolBar
    End Function

    ''' <summary>
    ''' Picks a CBK file and parses it into bank payments, which are stored only if the user
    ''' confirms, all in one SaveChanges call. Closing the dialog without a file returns Nothing and
    ''' ends before any context is opened.
    ''' </summary>
    Private Sub ToolBar_ImportButtonClicked(e As EventArgs)
        Dim Path As String = WinFormToolkit.Helper.OpenFile(New FileDialogQuery With
                                                           {
                                                               .Directory = My.Settings.FileDialogPath,
                                                               .Type = FileType.CBK
                                                           }
                                                           )
        If Path Is Nothing Then
            Return
        End If
        Using dbContext As New RalvaroContext
            Dim Result As PaymentImportResult = New PaymentImportHandler(dbContext).Execute(New PaymentImportCommand(Path))
            ' With nothing found the user only sees a notice, and the confirmation prompt is
            ' skipped.
            If Not Result.Payments.Any Then
                MessageBox.Show("Nenalezena žádná platba.", "Import plateb ze souboru", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If MessageBox.Show(GetImportMessage(Result.Payments.Count), "Import plateb ze souboru", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                For Each Payment In Result.Payments
                    dbContext.BankPayment.Add(Payment)
                Next
                dbContext.SaveChanges()
                RaiseEvent RefreshRequest(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Picks the Czech plural form from the count: 1 gives the singular, 2 to 4 gives "platby", and
    ''' anything larger gives "plateb". For example, 3 becomes "Nalezeny 3 platby" and 7 becomes
    ''' "Nalezeno 7 plateb". The import handler calls it only when at least one payment was found.
    ''' </summary>
    Private Function GetImportMessage(ByVal PaymentCount As Integer) As String
        Dim Result As String
        If PaymentCount = 1 Then
            Result = "Nalezena 1 platba. Přejete si uložit?"
        ElseIf PaymentCount <= 4 Then
            Result = $"Nalezeny {PaymentCount} platby. Přejete si uložit?"
        Else
            Result = $"Nalezeno {PaymentCount} plateb. Přejete si uložit?"
        End If
        Return Result
    End Function

    Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent

    End Sub

    ''' <summary>
    ''' A select request on the grid goes through the same path as the Edit button.
    ''' </summary>
    Public Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
        ToolBar_EditButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The new payment and the dialog share one context, so the dialog edits the same instance that
    ''' is later added. If the dialog is not OK, the context is disposed and nothing is stored.
    ''' </summary>
    Private Sub ToolBar_CreateBankPaymentButtonClicked(e As EventArgs)
        Using dbContext As New RalvaroContext
            Dim Payment As Ralvaro.Platform.Database.BankPayment = Me.BankFactory.Create(dbContext)
            Dim FormResult As DialogResult = New Form.BankPaymentFormController(dbContext).ShowDialog(Payment)
            If FormResult = DialogResult.OK Then
                dbContext.Payment.Add(Payment)
                dbContext.SaveChanges()
                ' The refresh is raised before the new Id is selected, so the selection is applied
                ' to the reloaded rows.
                RaiseEvent RefreshRequest(Me)
                Me.PrimaryKeySelector.SelectPrimaryKey(Payment.Id)
            End If
        End Using
    End Sub

    Private Sub ToolBar_CreateCashPaymentButtonClicked(e As EventArgs)
        Using dbContext As New RalvaroContext
            Dim Payment As Ralvaro.Platform.Database.CashPayment = Me.CashFactory.Create(dbContext)
            Dim FormResult As DialogResult = New Form.CashPaymentFormController(dbContext).ShowDialog(Payment)
            If FormResult = DialogResult.OK Then
                dbContext.Payment.Add(Payment)
                dbContext.SaveChanges()
                RaiseEvent RefreshRequest(Me)
                Me.PrimaryKeySelector.SelectPrimaryKey(Payment.Id)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only a single-value key goes through the typed dialogs. The entity is found by that key, and
    ''' its runtime type picks the bank or cash form. A missing key, a composite key, a missing row
    ''' or another payment subtype falls through to the generic EditForm.
    ''' </summary>
    Private Sub ToolBar_EditButtonClicked(e As EventArgs)
        Dim PrimaryKey As Object() = Me.PrimaryKeyResolver.GetPrimaryKey
        If PrimaryKey IsNot Nothing AndAlso PrimaryKey.Length = 1 Then
            Using dbContext As New RalvaroContext
                Dim Payment As Ralvaro.Platform.Database.Payment = dbContext.Payment.Find(PrimaryKey)
                If Payment IsNot Nothing Then
                    If TypeOf Payment Is Ralvaro.Platform.Database.BankPayment Then
                        If New Form.BankPaymentFormController(dbContext).ShowDialog(Payment) = DialogResult.OK Then
                            dbContext.SaveChanges()
                            RaiseEvent RefreshRequest(Me)
                        End If
                        ' Returning here, even after a cancelled dialog, keeps the generic editor
                        ' from opening as well.
                        Return
                    ElseIf TypeOf Payment Is Ralvaro.Platform.Database.CashPayment Then
                        If New Form.CashPaymentFormController(dbContext).ShowDialog(Payment) = DialogResult.OK Then
                            dbContext.SaveChanges()
                            RaiseEvent RefreshRequest(Me)
                        End If
                        Return
                    End If
                End If
            End Using
        End If
        If Helpers.AdvancedGridViewHelper.EditForm("payment", Grid) Then
            RaiseEvent RefreshRequest(Me)
        End If
    End Sub

    Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
        ' No refresh is raised here, because the remove handler raises its own, which the
        ' constructor forwards.
        RemoveController.Execute()
    End Sub

    Private Sub ToolBar_BalanceButtonClicked(e As EventArgs)
        Using dbContext As New RalvaroContext
            ' The balance form reads through a context that lives only while the dialog is open;
            ' nothing is saved here.
            Using frmPaymentBalance As New frmPaymentBalance With {.Database = dbContext}
                frmPaymentBalance.ShowDialog()
            End Using
        End Using
    End Sub

    Private Sub ToolBar_PairButtonClicked(e As EventArgs)
        Using dbContext As New RalvaroContext
            ' A result of Nothing means there is nothing to pair, so the handler leaves before any
            ' save.
            Dim Payments As List(Of Ralvaro.Platform.Database.Payment) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Payment)("payment", dbContext, Grid)
            If Payments Is Nothing Then
                Return
            End If

            Dim Handler As New PaymentPairHandler(dbContext)
            ' Pairing runs through TaskRunner. If the result is Nothing, no message is shown, but
            ' the save and refresh below still run.
            Dim Result As PaymentPairResult = TaskRunner.Execute(Of PaymentPairResult)(Function() Handler.Execute(Payments))
            If Result IsNot Nothing Then
                If Result.FailedPayments.Any Then
                    ' Only the number of unpaired payments is reported; the user is pointed to the
                    ' payment listing to pair them by hand.
                    MessageBox.Show(Result.FailedPayments.Count & " plateb nemohlo být spárováno, ruční připárování je možné provést ve výpisu plateb.",
                                "Výsledky párování",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Párování plateb proběhlo úspěšně!",
                            "Výsledky párování",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                End If
            End If
            ' Saves whatever the pair handler changed on the tracked payments.
            dbContext.SaveChanges()
            RaiseEvent RefreshRequest(Me)
        End Using
    End Sub

    Private Sub ToolBar_NotPairButtonClicked(e As EventArgs)
        Dim Payments As List(Of Ralvaro.Platform.Database.Payment)
        Using dbContext As New RalvaroContext
            Payments = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Payment)("payment", dbContext, Grid)
            If Payments IsNot Nothing Then
                For Each Payment In Payments
                    ' Clearing both links detaches the payment from its order and its invoice.
                    Payment.IdOrder = Nothing
                    Payment.IdInvoice = Nothing
                Next
                dbContext.SaveChanges()
            End If
        End Using
        ' Because this sits outside the Using block, the refresh is raised even when no rows were
        ' selected.
        RaiseEvent RefreshRequest(Me)
    End Sub

End Class
End Namespace
