' Edits one sell order held in DataSource, working in the form's shared Database context, and
' hands most item, status, delivery, payment, e-mail and parcel actions to listeners as events.
' After each item request the form rebuilds its grid from ViewModel with LoadView and refreshes
' the price, so a listener must have updated ViewModel.ItemCollection by the time RaiseEvent
' returns. Me_Load needs ViewModel and DataSource already assigned; it fills settings-driven
' buttons, item numbering, address panels, customer score and the workflow status menu. OK writes
' the address panels back into the entity and closes with OK, while Cancel first asks
' Common.AcceptChanges. Creating or editing a customer uses its own short-lived RalvaroContext,
' and the result is then fetched again through the form's context.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.Model

Namespace Forms
Partial Friend Class SellForm
    Inherits BindingForm
    Implements IForm(Of ViewModels.SellViewModel), ISellForm

    ''' <summary>
    ''' Raised when a workflow menu item is clicked; the argument is the status view model that
    ''' LoadWorkflowViewModel stored in that item's Tag.
    ''' </summary>
    Public Event StatusChangeRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)
    Public Event DeliveryTypeChanged(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)
    Public Event PaymentTypeChanged(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)
    ''' <summary>
    ''' Raised from StatusComboBox, which is visible only when there is no workflow; with a
    ''' workflow, status changes arrive as StatusChangeRequest instead.
    ''' </summary>
    Public Event StatusChanged(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)
    Public Event EmailCreateRequest(ByVal Sender As SellForm)
    Public Event EmailDisplayRequest(ByVal Sender As SellForm)
    ''' <summary>
    ''' Item requests carry no result back; each raising handler calls LoadView right after
    ''' RaiseEvent, so listeners must finish their changes synchronously.
    ''' </summary>
    Public Event ItemAddRequest(ByVal Sender As SellForm)
    Public Event ItemAddAssemblyRequest(ByVal Sender As SellForm)
    Public Event ItemAddProductRequest(ByVal Sender As SellForm)
    Public Event ItemAddPostageRequest(ByVal Sender As SellForm)
    Public Event ItemAddDiscountRequest(ByVal Sender As SellForm)
    Public Event ItemEditRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.Sell.ItemRowViewModel)
    Public Event ItemRemoveRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.Sell.ItemRowViewModel)
    Public Event ItemImportRequest(ByVal Sender As SellForm)
    ''' <summary>
    ''' Raised only by AddBuyButton_Click, after it has appended entity items straight to DataSource
    ''' rather than through a request event.
    ''' </summary>
    Public Event ItemCollectionChanged(ByVal Sender As SellForm)
    Public Event ItemUpRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.Sell.ItemRowViewModel)
    Public Event ItemDownRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.Sell.ItemRowViewModel)
    ''' <summary>
    ''' Carries every selected row, already materialized into a List before the event is raised.
    ''' </summary>
    Public Event ItemMoveToSellRequest(ByVal Sender As SellForm, ByVal ViewModelCollection As IEnumerable(Of ViewModels.Sell.ItemRowViewModel))
    Public Event ItemCopyIntegrationAukroItemIdRequest(ByVal Sender As SellForm, ByVal ViewModel As ViewModels.Sell.ItemRowViewModel)
    Public Event ParcelAddRequest(ByVal Sender As SellForm)
    Public Event ParcelBarcodeRequest(ByVal Sender As SellForm)
    Public Event ParcelRequest(ByVal Sender As SellForm)

#Region "Properties"

    ''' <summary>
    ''' Shared by the bank-account button tooltip and the customer score panel; LoadCustomerScore
    ''' overwrites the panel's text on each call.
    ''' </summary>
    Private ToolTip As New ToolTip  'tip pro ukazani cip zakaznika
    Private AssemblyController As Controllers.Form.Sell.ItemWithConfigurationFormController
    Private PrintController As PrintingController
    Private ReadOnly AddressViewModelAdapter As New Adapters.AddressViewModelAdapter
    Private ReadOnly ScoreViewModelAdapter As New Adapters.CustomerScoreViewModelAdapter
    Private ReadOnly CustomerFactory As New Ralvaro.Platform.Database.Factories.CustomerFactory
    Private ReadOnly ParcelCreateHandler As Controllers.Collection.Entity.Sell.ParcelCreateHandler
    ''' <summary>
    ''' Maps each score to the Czech adjective inserted into the score tooltip; a score that is not
    ''' one of these three keys makes the dictionary lookup in LoadCustomerScore throw.
    ''' </summary>
    Private ReadOnly CustomerScoreTextMapping As IDictionary(Of CustomerBase.ScoreType, String)

    Public Property ViewModel As ViewModels.SellViewModel Implements IForm(Of ViewModels.SellViewModel).ViewModel

    ''' <summary>
    ''' One menu shared by every grid row; LoadView assigns it to the rows again after each
    ''' rebinding, because a new data source produces new row objects.
    ''' </summary>
    Private ReadOnly ItemContextMenuStrip As New ContextMenuStrip

#End Region

#Region "Constructor"

    Sub New()

        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()
        CustomerScoreTextMapping = New Dictionary(Of CustomerBase.ScoreType, String) From {
            {CustomerBase.ScoreType.Positive, "pozitivní"},
            {CustomerBase.ScoreType.Neutral, "neutrální"},
            {CustomerBase.ScoreType.Negative, "negativní"}
        }

        ' Columns are defined explicitly instead of being generated from ItemRowViewModel
        ' properties.
        Me.ItemBGV.AutoGenerateColumns = False
        Me.ItemBGV.ViewProvider = New RalvaroViewProvider

        'Tooltip pro bankovni ucet
        Me.ToolTip.SetToolTip(Me.cmdBankChoose, "Vybrání bankovního účtu ze seznamu uložených účtů. Alt+Ú")

        ' Items.Add returns the created item, so its Click handler is wired in the same
        ' expression; the first entry moves selected rows to a new order, the second copies the
        ' integration item number.
        AddHandler Me.ItemContextMenuStrip.Items.Add("Přenést do nové objednávky...").Click, AddressOf ItemContextMenuStrip_MoveToSell_Click
        AddHandler Me.ItemContextMenuStrip.Items.Add("Kopírovat číslo nabídky na Aukro.cz").Click, AddressOf ItemContextMenuStrip_CopyIntegrationAukroItemId_Click

    End Sub

    Private Sub ItemContextMenuStrip_CopyIntegrationAukroItemId_Click(sender As Object, e As EventArgs)
        ' The grid is bound to a BindingListView, so each row's DataBoundItem is a wrapper and the
        ' view model is reached through its Object property.
        Dim ItemRowViewModelCollection As IEnumerable(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemRowViewModel) = Me.ItemBGV.SelectedRows.OfType(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem.Object, ViewModels.Sell.ItemRowViewModel))
        ' Only the first selected row is used; with no selection nothing is raised.
        Dim ItemRowViewModel As ViewModels.Sell.ItemRowViewModel = ItemRowViewModelCollection.FirstOrDefault()

        If ItemRowViewModel IsNot Nothing Then
            RaiseEvent ItemCopyIntegrationAukroItemIdRequest(Me, ItemRowViewModel)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the status drop-down from scratch: forward statuses with a green right arrow, a
    ''' separator only if forward items were added, then backward statuses with a red left arrow.
    ''' Example: two forward and one backward status give four entries; no forward and one backward
    ''' status give a single entry with no separator.
    ''' </summary>
    Public Sub LoadWorkflowViewModel(ByVal ViewModel As ViewModels.Sell.WorkflowViewModel)

        StatusLabel.Text = ViewModel.Status.Value
        ' Clearing first keeps repeated calls from stacking old entries; the label shows the
        ' current status.
        StatusDropDownButton.DropDownItems.Clear()

        If ViewModel.ForwardCollection IsNot Nothing Then
            For Each Status In ViewModel.ForwardCollection
                Dim ToolStripMenuItem As New ToolStripMenuItem(Status.Value, My.Resources.arrow_right_green) With {.Tag = Status}
                AddHandler ToolStripMenuItem.Click, AddressOf StatusMenuItem_Click
                StatusDropDownButton.DropDownItems.Add(ToolStripMenuItem)
            Next
        End If

        If ViewModel.BackwardCollection IsNot Nothing Then

            If StatusDropDownButton.HasDropDownItems Then
                StatusDropDownButton.DropDownItems.Add(New ToolStripSeparator)
            End If

            For Each Status In ViewModel.BackwardCollection
                Dim ToolStripMenuItem As New ToolStripMenuItem(Status.Value, My.Resources.arrow_left_red) With {.Tag = Status}
                AddHandler ToolStripMenuItem.Click, AddressOf StatusMenuItem_Click
                StatusDropDownButton.DropDownItems.Add(ToolStripMenuItem)
            Next
        End If

    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' The order matters: the grid view is loaded before LoadView binds items, customer controls
    ''' are initialized after the address panels are filled, and LoadView runs last.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Created on load against the form's Database; tsbPrint_Click depends on it.
        PrintController = New PrintingController(Me.Database)

        ' Read-only forms keep the OK button hidden and disabled.
        If Not Me.AllowSave Then

            Me.tsbOK.Enabled = False
            Me.tsbOK.Visible = False

        End If

        ' First throws if the Setting table is empty; this row provides the default bank account
        ' and the visibility of the add buttons below.
        Dim Setting As Ralvaro.Platform.Database.Setting = Me.Database.Setting.First
        ' Runs before the grid loads its view and before LoadView binds the items.
        SetSequenceNumbers("sell", "sell_item", DataSource)

        Me.ItemBGV.LoadView()

        If ViewModel.Workflow IsNot Nothing Then
            LoadWorkflowViewModel(ViewModel.Workflow)
        End If

        ' Exactly one of the two status UIs is shown: the free combo without a workflow, or the
        ' label plus drop-down with one.
        StatusComboBox.Visible = ViewModel.Workflow Is Nothing
        StatusLabel.Visible = ViewModel.Workflow IsNot Nothing
        StatusDropDownButton.Visible = ViewModel.Workflow IsNot Nothing

        'U nove URAVENKY se bankovni ucet nastavuje z nastaveni.
        If Me.NewEntry AndAlso Setting.OrderDefaultBankAccount IsNot Nothing Then
            ' Applied only to new entries; ResetBindings then refreshes every control bound to the
            ' entity so the new bank fields appear.
            CType(Me.DataSource, SellBase).AddBankAccount(Setting.OrderDefaultBankAccount, Me.Database)
            Me.BindingSource.ResetBindings(False)
        End If

        'Presouvani polozek
        InitItemsMoving()

        'Zakaznik
        InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(Me.DataSource, Adapters.AddressViewModelAdapter.AddressType.Invoice, Me.Database))
        ' Both panels are filled from the entity through the adapter; they are not data-bound,
        ' which is why tsbOK_Click writes them back explicitly.
        PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(Me.DataSource, Adapters.AddressViewModelAdapter.AddressType.Postage, Me.Database))

        LoadCustomerScore()

        Helpers.Form.CustomerHelper.Initialize(Me)

        'Inicializuje controly pro zakaznika.
        InitCustomerControlsExt()

        'Inicializace banky
        BankAccountEnable()

        'Fix pro problem s rozlozenim adresy.
        tcAddress.SelectTab(1)
        tcAddress.SelectTab(0)

        UpdatePrice()

        'Tisk
        Common.FillPrintForms("sell", tsbPrint, Me.Database, AddressOf tsbPrint_Click)

        'Nabidky
        AddAssemblyButton.Visible = Setting.AssemblyEnabled
        ' Each kind of add button appears only when the matching feature is enabled in settings.
        AddBuyButton.Visible = Setting.BuyEnabled
        AddProductButton.Visible = Setting.ProductEnabled

        'Proformy
        InvoiceButton.Visible = Me.Database.InvoicePrefix.Any

        ' Items are bound after ItemBGV.LoadView restored the saved layout, and focus goes to the
        ' grid.
        LoadView()
        ItemBGV.Select()
    End Sub


    ''' <summary>
    ''' sender is a ToolStripMenuItem built in LoadWorkflowViewModel, so the late-bound Tag read
    ''' relies on that origin.
    ''' </summary>
    Private Sub StatusMenuItem_Click(sender As Object, e As EventArgs)
        RaiseEvent StatusChangeRequest(Me, CType(sender.Tag, ViewModels.ComboBoxItemViewModel))
    End Sub

    ''' <summary>
    ''' A null selection raises nothing; setting DataSource and SelectedItem in LoadView can also
    ''' fire this, so listeners may receive it on each rebuild.
    ''' </summary>
    Private Sub DeliveryTypeComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles DeliveryTypeComboBox.SelectedValueChanged

        If Me.DeliveryTypeComboBox.SelectedItem Is Nothing Then Exit Sub

        RaiseEvent DeliveryTypeChanged(Me, DeliveryTypeComboBox.SelectedItem)

    End Sub

    ''' <summary>
    ''' Same pattern as delivery type: null selections are ignored, others are forwarded.
    ''' </summary>
    Private Sub PaymentTypeComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles PaymentTypeComboBox.SelectedValueChanged

        If Me.PaymentTypeComboBox.SelectedItem Is Nothing Then Exit Sub

        RaiseEvent PaymentTypeChanged(Me, PaymentTypeComboBox.SelectedItem)

    End Sub

    ''' <summary>
    ''' Only reached through the plain combo, which is visible when no workflow exists.
    ''' </summary>
    Private Sub StatusComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles StatusComboBox.SelectedValueChanged

        If Me.StatusComboBox.SelectedItem Is Nothing Then Exit Sub

        RaiseEvent StatusChanged(Me, StatusComboBox.SelectedItem)

    End Sub

    ''' <summary>
    ''' Without a linked customer the panel image and tooltip are cleared; otherwise the adapter
    ''' supplies the image and the tooltip names the score, e.g. Negative gives the "negativní"
    ''' wording.
    ''' </summary>
    Private Sub LoadCustomerScore()

        Dim Score As CustomerBase.ScoreType

        'Kdyz neni zakaznik, tak se skore neuvazuje.
        If CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer Is Nothing Then

            Me.CustomerScorePanel.BackgroundImage = Nothing
            Me.ToolTip.SetToolTip(CustomerScorePanel, "")

        Else

            Score = CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer.Score
            Me.CustomerScorePanel.BackgroundImage = ScoreViewModelAdapter.GetViewModel(Score)
            Me.ToolTip.SetToolTip(CustomerScorePanel, String.Format("Zákazník má {0} hodnocení.", CustomerScoreTextMapping(Score)))

        End If

    End Sub

    ''' <summary>
    ''' Runs on every close, including Cancel, so grid layout changes are kept either way.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.ItemBGV.SaveView()

    End Sub

    ''' <summary>
    ''' Enter saves unless the note box has focus, so Enter can be typed into the note; Escape
    ''' cancels. With Alt, D shows tab 1 and F shows tab 0, and the key press is suppressed so the
    ''' focused control does not receive the letter.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter 'Ulozit

                If Me.txtNote.Focused Then Exit Sub

                Me.tsbOK.PerformClick()

            Case Keys.Escape 'Zpet

                Me.tsbCancel.PerformClick()

        End Select

        If e.Alt Then

            Select Case e.KeyCode
                    'Prepinani adres

                Case Keys.D
                    Me.tcAddress.SelectTab(1)
                    e.SuppressKeyPress = True

                Case Keys.F
                    Me.tcAddress.SelectTab(0)
                    e.SuppressKeyPress = True

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Commits pending edits, writes the addresses back, asks for confirmation if serial numbers
    ''' are missing, then closes with OK.
    ''' </summary>
    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click

        ' Moving focus away validates the focused control, so its binding commits the typed value
        ' before the entity is read.
        ProcessTabKey(False)

        'Datum je takové divné, musím to takhle složitě vynutit. Když nepotřebuji, tak
        'to ani nemusí být, protože se rovnou během procesu zesynchronizuje
        dtpCreateDate.DataBindings("Value").WriteValue()
        ' Address panels are not data-bound; their view models are written into the entity here,
        ' before any exit.
        AddressViewModelAdapter.SaveViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Invoice, InvAddressPanel.SaveViewModel())
        AddressViewModelAdapter.SaveViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Postage, PostAddressPanel.SaveViewModel())

        ' Answering No leaves the form open with the addresses already written to the entity.
        If Me.HasMissingSerial Then

            If MessageBox.Show("V objednávce byly nalezeny položky bez vazby na seriové číslo. Přejete si objednávku přesto uložit?",
                               "Položky bez vazby na seriové číslo",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        ' Layout is saved here as well as in FormClosing.
        Me.ItemBGV.SaveView()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Commits the focused control first so AcceptChanges sees the latest values.
    ''' </summary>
    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click

        ProcessTabKey(False)

        ' The form closes only when AcceptChanges returns True; otherwise it stays open.
        If Common.AcceptChanges(Me.Database) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True at the first item whose product allows units and still has quantity not tied to
    ''' a unit; items without a product are skipped. Example: an AllowUnit product with
    ''' QuantityWithoutUnit 2 returns True, while QuantityWithoutUnit 0 moves on.
    ''' </summary>
    Private Function HasMissingSerial() As Boolean

        For Each SellItem As Ralvaro.Platform.Database.SellItem In DataSource.ItemCollection

            If SellItem.Product Is Nothing Then
                Continue For
            End If

            If SellItem.Product.AllowUnit AndAlso SellItem.QuantityWithoutUnit > 0 Then
                Return True
            End If

        Next

        Return False

    End Function

#Region "Data"

    ''' <summary>
    ''' Naplní datový zdroj celkovým seznamem zboží. Nastaví vybranou položku podle přiřazeného produktu k úrovni GridView
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadView()

        ' The local variable shadows the property of the same name for the rest of the method.
        Dim ViewModel As ViewModels.SellViewModel = Me.ViewModel

        ' Each combo gets its list first and then its selected item; selection must follow the
        ' DataSource assignment, because setting DataSource resets the selection.
        Me.DeliveryTypeComboBox.DataSource = ViewModel.DeliveryTypeCollection
        Me.DeliveryTypeComboBox.SelectedItem = ViewModel.DeliveryType
        Me.PaymentTypeComboBox.DataSource = ViewModel.PaymentTypeCollection
        Me.PaymentTypeComboBox.SelectedItem = ViewModel.PaymentType
        Me.StatusComboBox.DataSource = ViewModel.StatusCollection
        Me.StatusComboBox.SelectedItem = ViewModel.Status

        '### Položky   
        Me.ItemBGV.SaveColumnSort()
        ' A new BindingListView wraps the current ItemCollection on every call; the sort is saved
        ' just before and restored just after, so rebinding keeps the user's column order.
        Me.ItemBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemRowViewModel)(ViewModel.ItemCollection)

        Me.ItemBGV.LoadColumnSort()

        ' The rows are new after rebinding, so the shared context menu is attached to each again.
        For Each DataGridViewRow As DataGridViewRow In ItemBGV.Rows
            DataGridViewRow.ContextMenuStrip = ItemContextMenuStrip
        Next

        ' Restores the selection chosen by the listener, for example the newly added item.
        If ViewModel.SelectedItem IsNot Nothing Then
            Helpers.BasicGridViewHelper.SelectEntity(ItemBGV, ViewModel.SelectedItem)
        End If

        ' With an empty collection every action that needs a current row is disabled.
        Me.tsbEdit.Enabled = ViewModel.ItemCollection.Any
        Me.tsbRemove.Enabled = ViewModel.ItemCollection.Any
        Me.tsbUp.Enabled = ViewModel.ItemCollection.Any
        Me.tsbDown.Enabled = ViewModel.ItemCollection.Any
        Me.IntegrationAukroItemButton.Enabled = ViewModel.ItemCollection.Any

    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' The history dialog is modal and disposed once closed.
    ''' </summary>
    Private Sub tsbHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHistory.Click

        Using HistoryForm As New frmHistory("sell", DataSource)
            HistoryForm.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Wired by Common.FillPrintForms; the clicked item's Tag is passed on to choose what is
    ''' printed.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.PrintController.Execute(DataSource, sender.Tag)

    End Sub

#End Region

#Region "Zakaznik"

    ''' <summary>
    ''' Toggles the bank account: with none set, the user picks one from all saved accounts; with
    ''' one set, the account and its bank fields are cleared.
    ''' </summary>
    Private Sub cmdBankChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBankChoose.Click

        With CType(Me.DataSource, SellBase)

            If .BankAccount Is Nothing Then

                ' Lazy loading is off while the whole BankAccount table is loaded into the list
                ' and switched back on afterwards.
                Me.Database.Configuration.LazyLoadingEnabled = False
                Me.Database.BankAccount.Load()
                Dim ChooseForm As New SelectBasicForm("bank_account", Me.Database.BankAccount.ToList)
                Dim BankAccount As BankAccount = ChooseForm.GetSelectedEntity(Of BankAccount)()
                ' Cancelling the chooser leaves the order unchanged.
                If BankAccount IsNot Nothing Then
                    .AddBankAccount(BankAccount, Me.Database)

                End If

                Me.Database.Configuration.LazyLoadingEnabled = True

            Else

                .BankAccount = Nothing
                .Account = Nothing
                .Bank = Nothing

            End If

        End With

        ' Bindings are reset so the bank fields show the new values, then the text boxes are
        ' locked or unlocked.
        Me.BindingSource.ResetBindings(False)
        BankAccountEnable()

    End Sub

    ''' <summary>
    ''' A header click can change the sort, so the move arrows are evaluated again.
    ''' </summary>
    Private Sub ItemBGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ItemBGV.ColumnHeaderMouseClick

        InitItemsMoving()

    End Sub

    Public Event ItemRowSelected As ISellForm.ItemRowSelectedEventHandler Implements ISellForm.ItemRowSelected

    ''' <summary>
    ''' When there is no current row the null-conditional passes Nothing to listeners.
    ''' </summary>
    Private Sub ItemBGV_SelectionChanged(sender As Object, e As EventArgs) Handles ItemBGV.SelectionChanged

        RaiseEvent ItemRowSelected(ItemBGV.CurrentRow?.DataBoundItem.Object)

    End Sub

    ''' <summary>
    ''' Nastavuje zda se lze platit.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BankAccountEnable()

        ' Account and bank text boxes are editable only while no saved bank account is attached.
        With CType(Me.DataSource, SellBase)

            Me.txtAccount.Enabled = .BankAccount Is Nothing
            Me.txtBank.Enabled = .BankAccount Is Nothing

        End With

    End Sub

    ''' <summary>
    ''' Inicializuje controly zákazníka.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitCustomerControlsExt()

        ' Create is enabled only when no customer is linked and some contact data exists; Create
        ' is shown only without a customer and Show only with one.
        Me.tsbCreateCustomer.Enabled = Me.IsCreateUserEnabled
        Me.tsbCreateCustomer.Visible = CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer Is Nothing
        Me.CustomerShowButton.Visible = CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer IsNot Nothing
        LoadCustomerScore()

    End Sub


    ''' <summary>
    ''' After any customer helper action the customer buttons and score are refreshed.
    ''' </summary>
    Private Sub tsbSelectCustomer_Click(sender As Object, e As EventArgs) Handles tsbSelectCustomer.Click
        Helpers.Form.CustomerHelper.SelectCustomer(Me, InvAddressPanel, PostAddressPanel, AddressViewModelAdapter,
                                                   Me.DataSource, Me.Database)
        InitCustomerControlsExt()

    End Sub

    Private Sub tsbRemoveCustomer_Click(sender As Object, e As EventArgs) Handles tsbRemoveCustomer.Click
        Helpers.Form.CustomerHelper.RemoveCustomer(Me)
        Me.InitCustomerControlsExt()
    End Sub

    ''' <summary>
    ''' Povolí tlačítko pro změnu adresy.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tsbChangeAddress_Click(sender As Object, e As EventArgs) Handles tsbChangeAddress.Click
        Helpers.Form.CustomerHelper.ChangeAddress(Me)
        Me.InitCustomerControlsExt()
    End Sub

    ''' <summary>
    ''' Zkopírovat adresu.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tsbCopyAddress_Click(sender As Object, e As EventArgs) Handles tsbCopyAddress.Click


        ' The direction is InvToPost when the invoice tab is shown and PostToInv otherwise, so the
        ' copy follows the visible tab.
        Helpers.Form.CustomerHelper.CopyAddress(InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, Me.DataSource,
                                                If(tcAddress.SelectedTab Is tpInvAddress, Helpers.Form.CustomerHelper.DirectionType.InvToPost, Helpers.Form.CustomerHelper.DirectionType.PostToInv), Me.Database)

    End Sub

    ''' <summary>
    ''' Saves a new customer built from the order's data in a separate context, then links the order
    ''' to it.
    ''' </summary>
    Private Sub tsbCreateCustomer_Click(sender As Object, e As EventArgs) Handles tsbCreateCustomer.Click

        Dim Customer As Ralvaro.Platform.Database.Customer

        Using RalvaroContext = New RalvaroContext

            'Vytvare se jen jeden zakaznik, rovnou na zaklade URAVENKY
            Customer = Me.CustomerFactory.Create(RalvaroContext)
            ' Fills the customer from this order's fields before it is added and saved.
            Customer.Load("sell", Me.DataSource, RalvaroContext)
            RalvaroContext.Customer.Add(Customer)
            RalvaroContext.SaveChanges()

        End Using

        ' The customer was saved through another context, so the form's Database fetches its own
        ' tracked instance by Id before the order refers to it.
        CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer = Me.Database.Customer.Find(Customer.Id)
        Helpers.Form.CustomerHelper.Initialize(Me)
        InitCustomerControlsExt()

    End Sub

    ''' <summary>
    ''' Edits the linked customer in a separate context, loaded fresh by Id, so a cancelled dialog
    ''' leaves the form's context untouched.
    ''' </summary>
    Private Sub CustomerShowButton_Click(sender As Object, e As EventArgs) Handles CustomerShowButton.Click

        Dim Customer As Ralvaro.Platform.Database.Customer = CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer
        Dim CustomerController As Controllers.Form.CustomerFormController
        Dim DialogResult As System.Windows.Forms.DialogResult

        Using RalvaroContext = New RalvaroContext

            CustomerController = New Controllers.Form.CustomerFormController(RalvaroContext)
            DialogResult = CustomerController.ShowDialog(RalvaroContext.Customer.Find(Customer.Id))

            If DialogResult = System.Windows.Forms.DialogResult.OK Then

                ' SaveChanges must come before Reload. Otherwise the form's copy would reload the
                ' old row and HasCustomerDifference would compare stale values.
                RalvaroContext.SaveChanges()
                Me.Database.Entry(Customer).Reload()

                ' The offer to copy appears only when some field differs; Yes loads the customer's
                ' data into the order and refreshes bindings.
                If Me.HasCustomerDifference AndAlso
                    MessageBox.Show("Udaje zákazníka jsou odlišné od kontaktních údajů v objednávce. Přejete si změny propsat do objednávky?",
                                    "Změna zákazníka",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Load("customer", Customer, Me.Database)
                    ResetBinding()

                End If

                ' The score is refreshed after every OK, whether or not data was copied.
                LoadCustomerScore()

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Kontroluje zda objekt zákazník je shodný s aktuálními údaji, které jsou zadány v adrese nebo kontaktech.
    ''' </summary>
    ''' <returns>Informaci o tom, zda jsou Kontaktní údaje a adresa v objednávce různé nežli která je napojená na adresář zákazníků.</returns>
    ''' <remarks></remarks>
    Private Function HasCustomerDifference() As Boolean

        ' Strings are compared with VB semantics, where Nothing equals an empty string; countries
        ' are compared by reference identity. In VB And binds tighter than OrElse, so the phone
        ' counts as different only when it matches neither Phone1 nor Phone2. Example: Phone1 111,
        ' Phone2 222 and order phone 222 give no phone difference.
        Dim Customer As Ralvaro.Platform.Database.Customer = CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer
        Dim Sell As Ralvaro.Platform.Database.Sell = CType(Me.DataSource, Ralvaro.Platform.Database.Sell)

        Return Customer.InvCompany <> Sell.InvCompany OrElse
            Customer.InvName <> Sell.InvName OrElse
            Customer.InvSurname <> Sell.InvSurname OrElse
            Customer.InvStreet <> Sell.InvStreet OrElse
            Customer.InvCity <> Sell.InvCity OrElse
            Customer.InvZip <> Sell.InvZip OrElse
            Customer.InvCountry IsNot Sell.InvCountry OrElse
            Customer.PostCompany <> Sell.PostCompany OrElse
            Customer.PostName <> Sell.PostName OrElse
            Customer.PostSurname <> Sell.PostSurname OrElse
            Customer.PostStreet <> Sell.PostStreet OrElse
            Customer.PostCity <> Sell.PostCity OrElse
            Customer.PostZip <> Sell.PostZip OrElse
            Customer.PostCountry IsNot Sell.PostCountry OrElse
            Customer.Email <> Sell.Email OrElse
            Customer.Phone1 <> Sell.Phone And Customer.Phone2 <> Sell.Phone OrElse
            Customer.Ico <> Sell.Ico OrElse
            Customer.Dic <> Sell.Dic

    End Function

    ''' <summary>
    ''' Pokud je některá data v adrese nebo v kontaktu zadána, pak se nabízí možnost vytvoření uživatel
    ''' </summary>
    ''' <returns>Výstup začíná na False, rozhozením se uživatel stačí alespoň jedno pole</returns>
    ''' <remarks></remarks>
    Private Function IsCreateUserEnabled() As Boolean

        ' Panel contents are read as view models without being written to the entity.
        Dim InvViewModel As ViewModels.AddressViewModel = InvAddressPanel.SaveViewModel
        Dim PostViewModel As ViewModels.AddressViewModel = PostAddressPanel.SaveViewModel

        ' True only when no customer is linked and at least one of the sixteen fields is
        ' non-empty; Nothing compares equal to String.Empty, and the non-short-circuit And
        ' evaluates every comparison. Example: only the e-mail filled gives True.
        Return (CType(Me.DataSource, Ralvaro.Platform.Database.Sell).Customer Is Nothing) And
            Not ((InvViewModel.Company = String.Empty And
                  InvViewModel.Name = String.Empty And
                  InvViewModel.Surname = String.Empty And
                  InvViewModel.Street = String.Empty And
                  InvViewModel.City = String.Empty And
                  InvViewModel.Zip = String.Empty And
                  PostViewModel.Company = String.Empty And
                  PostViewModel.Name = String.Empty And
                  PostViewModel.Surname = String.Empty And
                  PostViewModel.Street = String.Empty And
                  PostViewModel.City = String.Empty And
                  PostViewModel.Zip = String.Empty And
                  Me.txtEmail.Text = String.Empty And
                  Me.txtPhone.Text = String.Empty And
                  Me.txtIco.Text = String.Empty And
                  Me.txtDic.Text = String.Empty))

    End Function

#End Region

#Region "Items"

    ''' <summary>
    ''' Each add button raises its request, then rebuilds the grid and price from what the listener
    ''' left in ViewModel.
    ''' </summary>
    Private Sub AddAssemblyButton_Click(sender As Object, e As EventArgs) Handles AddAssemblyButton.Click
        RaiseEvent ItemAddAssemblyRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub

    Private Sub AddBlankButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBlankButton.Click
        RaiseEvent ItemAddRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub

    Private Sub AddProductButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddProductButton.Click
        RaiseEvent ItemAddProductRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub
    Private Sub AddDiscountButton_Click(sender As Object, e As EventArgs) Handles AddDiscountButton.Click
        RaiseEvent ItemAddDiscountRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub

    Private Sub AddPostageButton_Click(sender As Object, e As EventArgs) Handles AddPostageButton.Click
        RaiseEvent ItemAddPostageRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub

    Private Sub AddBuyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBuyButton.Click
        ' The selection dialog returns Nothing when nothing is chosen, which skips the copy.
        Dim Buy As Ralvaro.Platform.Database.Buy = New SelectForm("buy", Me.Database, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Buy)
        If Buy IsNot Nothing Then
            ' Reloading the purchase from the database before its items are copied.
            Me.Database.Entry(Buy).Reload()
            For Each BuyItem As Ralvaro.Platform.Database.BuyItem In Buy.ItemCollection
                ' One new sell item is created and filled for each purchase item.
                Dim SellItem As Ralvaro.Platform.Database.SellItem = GetDBSet("sell_item", Me.Database).Create
                SellItem.Load("buy_item", BuyItem, Me.Database)
                DataSource.ItemCollection.Add(SellItem)
                ' Numbered after being added, so each copied item follows the existing ones.
                AddSequenceNumber("sell", "sell_item", DataSource, SellItem)
            Next
            ' The controller builds the view model that LoadView shows.
            RaiseEvent ItemCollectionChanged(Me)
        End If

        ' The grid and price are refreshed even when no purchase was chosen.
        LoadView()
        UpdatePrice()
    End Sub

    Private Sub tsbAddExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddExcel.Click
        RaiseEvent ItemImportRequest(Me)

        LoadView()
        UpdatePrice()
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click, ItemBGV.DoubleClick
        ' The buttons are enabled only while the item collection is non-empty, but double-click
        ' on the grid also reaches this handler, so a missing CurrentRow is skipped.
        If Me.ItemBGV.CurrentRow Is Nothing Then Exit Sub
        RaiseEvent ItemEditRequest(Me, Me.ItemBGV.CurrentRow.DataBoundItem.Object)
        LoadView()
        UpdatePrice()
    End Sub

    Private Sub tsbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRemove.Click
        ' Removing changes the total, so the price is recalculated after the grid.
        RaiseEvent ItemRemoveRequest(Me, Me.ItemBGV.CurrentRow.DataBoundItem.Object)

        LoadView()
        UpdatePrice()
    End Sub

    ''' <summary>
    ''' Unlike add and remove, reordering refreshes only the grid.
    ''' </summary>
    Private Sub tsbUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUp.Click
        RaiseEvent ItemUpRequest(Me, Me.ItemBGV.CurrentRow.DataBoundItem.Object)

        LoadView()
    End Sub

    Private Sub tsbDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDown.Click
        RaiseEvent ItemDownRequest(Me, Me.ItemBGV.CurrentRow.DataBoundItem.Object)


        LoadView()
    End Sub

    Private Sub ItemContextMenuStrip_MoveToSell_Click(sender As Object, e As EventArgs)
        ' Converted to a List so the selection is captured before LoadView rebinds the grid.
        Dim ItemRowViewModelCollection As List(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemRowViewModel) = Me.ItemBGV.SelectedRows.OfType(Of DataGridViewRow).Select(Function(x) CType(x.DataBoundItem.Object, Ralvaro.App.Desktop.ViewModels.Sell.ItemRowViewModel)).ToList

        ' With no selected rows nothing is raised and the grid is left as it is.
        If ItemRowViewModelCollection.Any Then

            RaiseEvent ItemMoveToSellRequest(Me, ItemRowViewModelCollection)

            LoadView()
            UpdatePrice()

        End If
    End Sub

    ''' <summary>
    ''' Zapíná a vypíná šipky pro posouvání položek. Ty jsou povoleny jen když je položka seřazena podle pořadí.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitItemsMoving()

        ' Without a sorted column the arrows keep their current visibility. Example: sorting by
        ' Sequence ascending shows the arrows and separator, descending or any other column hides
        ' them.
        If Me.ItemBGV.SortedColumn Is Nothing Then
            Exit Sub
        End If
        If Me.ItemBGV.SortedColumn.DataPropertyName = "Sequence" And Me.ItemBGV.SortOrder = SortOrder.Ascending Then
            tsbUp.Visible = True
            tsbDown.Visible = True
            tsbMoveSeparator.Visible = True
        Else
            tsbUp.Visible = False
            tsbDown.Visible = False
            tsbMoveSeparator.Visible = False
        End If

    End Sub

    Private Sub UpdatePrice()

        If DataSource Is GetType(Ralvaro.Platform.Database.Sell) Then
            Exit Sub
        End If

        ' Formatted as currency with two decimals in the current culture.
        lblPrice.Text = CType(DataSource, Ralvaro.Platform.Database.Sell).Price.ToString("C2")

    End Sub

#End Region

#Region "Lists"

    ''' <summary>
    ''' ReadValue pulls the paid amount from the data source again, because the dialog changes it
    ''' without the form's bindings being reset.
    ''' </summary>
    Private Sub PaymentButton_Click(sender As Object, e As EventArgs) Handles PaymentButton.Click

        Dim PaymentController As New Controllers.Form.Collection.Interim.Sell.PaymentCollectionFormController(Me.Database)
        PaymentController.ShowDialog(Me.DataSource)
        lblPaid.DataBindings("Text").ReadValue()

    End Sub

    Private Sub EmailCreateButton_Click(sender As Object, e As EventArgs) Handles EmailCreateButton.Click
        RaiseEvent EmailCreateRequest(Me)
    End Sub

    Private Sub EmailDisplayButton_Click(sender As Object, e As EventArgs) Handles EmailDisplayButton.Click
        RaiseEvent EmailDisplayRequest(Me)
    End Sub

    ''' <summary>
    ''' Parcel and e-mail actions only raise events; the form refreshes nothing afterwards.
    ''' </summary>
    Private Sub AddParcelButton_Click(sender As Object, e As EventArgs) Handles AddParcelButton.Click
        RaiseEvent ParcelAddRequest(Me)
    End Sub
    Private Sub AddBarcodeButton_Click(sender As Object, e As EventArgs) Handles AddBarcodeButton.Click
        RaiseEvent ParcelBarcodeRequest(Me)
    End Sub

    Private Sub ShowParcelButton_Click(sender As Object, e As EventArgs) Handles ShowParcelButton.Click
        RaiseEvent ParcelRequest(Me)
    End Sub

    ''' <summary>
    ''' Commits the focused control before the invoice dialog reads the order, then rereads the paid
    ''' amount as the payment dialog does.
    ''' </summary>
    Private Sub InvoiceButton_Click(sender As Object, e As EventArgs) Handles InvoiceButton.Click

        ProcessTabKey(False)
        Dim InvoiceController As New Controllers.Form.Collection.Interim.Sell.InvoiceCollectionFormController(Me.Database)
        InvoiceController.ShowDialog(Me.DataSource)
        lblPaid.DataBindings("Text").ReadValue()

    End Sub

    Public Event IntegrationAukroItemPaymentButtonClicked As ISellForm.IntegrationAukroItemPaymentButtonClickedEventHandler Implements ISellForm.IntegrationAukroItemPaymentButtonClicked

    Private Sub IntegrationAukroItemPaymentButton_Click(sender As Object, e As EventArgs) Handles IntegrationAukroItemPaymentButton.Click
        ' Sends the current row's view model to listeners.
        RaiseEvent IntegrationAukroItemPaymentButtonClicked(ItemBGV.CurrentRow.DataBoundItem.Object)
    End Sub

    ''' <summary>
    ''' Listeners set this to enable or disable the integration payment button.
    ''' </summary>
    Public WriteOnly Property IntegrationAukroItemPaymentEnabled As Boolean Implements ISellForm.IntegrationAukroItemPaymentEnabled
        Set(value As Boolean)
            Me.IntegrationAukroItemPaymentButton.Enabled = value
        End Set
    End Property

#End Region

#End Region

End Class
End Namespace
