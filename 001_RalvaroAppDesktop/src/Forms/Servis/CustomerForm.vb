' Edits one customer service case, the ServisCustomerBase record behind the form's DataSource and
' BindingSource. Me_Load creates the database-bound controllers and fills the serial panels, the
' status combo and the two address panels from the record. The toolbar handlers then set, copy or
' clear the incoming and outgoing product on the record, and each one ends with ResetBindings and
' ItemEnable so the controls and button states match the record again. OK writes the address
' panels back into the record before it closes the dialog, and Cancel closes only when
' Common.AcceptChanges agrees. The parcel buttons only raise events, while printing, email and
' history act on the same record.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.ServisCustomer

Namespace Forms.Servis
Public Class CustomerForm
    Implements IForm(Of ViewModels.ServisCustomerViewModel)

    'implementace
    Public Event ParcelAddRequest(ByVal Sender As CustomerForm)
    ''' <summary>
    ''' Raised by AddBarcodeButton; like the other two parcel events, it passes this form so the
    ''' handler can reach its DataSource.
    ''' </summary>
    Public Event ParcelBarcodeRequest(ByVal Sender As CustomerForm)
    Public Event ParcelRequest(ByVal Sender As CustomerForm)
    Private StatusBS As New BindingSource
    ''' <summary>
    ''' Assigned in Me_Load, because it needs Database.
    ''' </summary>
    Private ParcelCollectionFormController As ParcelCollectionFormController
    ''' <summary>
    ''' The instance from this initializer is replaced in Me_Load by one built with Database.
    ''' </summary>
    Private ParcelController As New ParcelController
    Private PrintingController As Platform.Drawing.PrintingController
    ''' <summary>
    ''' Converts the record's invoice and postage address to panel view models when loading, and
    ''' converts the panel results back when saving.
    ''' </summary>
    Private AddressViewModelAdapter As New Adapters.AddressViewModelAdapter

    Public Property ViewModel As ViewModels.ServisCustomerViewModel Implements IForm(Of ViewModels.ServisCustomerViewModel).ViewModel

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The controllers are built here rather than at construction because each one takes
        ' Database.
        ParcelCollectionFormController = New ParcelCollectionFormController(Database)
        ParcelController = New ParcelController(Database)
        PrintingController = New Platform.Drawing.PrintingController(Database)
        ' The True/False argument separates the incoming serial list (item_in) from the outgoing
        ' one (item_out) of the same servis_customer record.
        SerialInPanel.LoadSerial(Me, True, "servis_customer", "product_serial_usage_item_in", "item_in")
        SerialOutPanel.LoadSerial(Me, False, "servis_customer", "product_serial_usage_item_out", "item_out")
        ' Load fills the context's Local cache, so the binding list below holds every status row.
        Database.ServisCustomerStatus.Load()
        StatusBS.DataSource = Database.ServisCustomerStatus.Local.ToBindingList()
        ' Sorting on Sequence sets the order the statuses appear in the combo.
        StatusBS.Sort = "Sequence ASC"
        cbState.DataSource = StatusBS
        ' Mono's combo drops the item it shows when bound to a case without a status (.NET keeps it).
        If DirectCast(DataSource, Model.ServisCustomerBase).Status Is Nothing Then DirectCast(DataSource, Model.ServisCustomerBase).Status = cbState.SelectedItem
        ' Binds the combo's SelectedItem to the record's Status. WriteValue then pushes the
        ' combo's current item into the record straight away, instead of waiting for the user to
        ' change it.
        cbState.DataBindings.Add(New Binding("SelectedItem", BindingSource, "Status", True))
        cbState.DataBindings("SelectedItem").WriteValue()

        InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Invoice, Database))
        PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Postage, Database))

        CustomerHelper.Initialize(Me)

        ItemEnable()

        ' Shows the second address tab once and then returns to the first, so both tab pages have
        ' had their child controls and bindings created before the user edits.
        tcAddress.SelectTab(1)
        tcAddress.SelectTab(0)

        cbState.Select()

        ' Adds one entry per print form for servis_customer under tsbPrint, each routed to
        ' tsbPrint_Click, which reads the entry's Tag.
        Common.FillPrintForms("servis_customer", tsbPrint, Database, AddressOf tsbPrint_Click)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes back the incoming serial panel whenever the form closes, whichever button closed
        ' it.
        SerialInPanel.SaveSerial()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Enter acts as OK unless focus is in the note or incoming-defect boxes, where Enter
            ' stays with the text box.
            Case Keys.Enter
                If Not txtNote.Focused And _
                    Not txtIncomingDefect.Focused And _
                    Not txtIncomingDefectSerial.Focused Then
                    tsbOK.PerformClick()
                End If
            Case Keys.Escape
                tsbCancel.PerformClick()
            Case Keys.D1
                ' Alt+1 and Alt+2 switch between the first two pages of the item tab control; a
                ' plain 1 or 2 does nothing here.
                If e.Alt Then TabControl1.SelectedIndex = 0
            Case Keys.D2
                If e.Alt Then TabControl1.SelectedIndex = 1
        End Select
    End Sub


    Private Sub tsbCancel_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancel.Click
        ' Moving focus away makes the control being edited give up its value to the binding before
        ' AcceptChanges looks at the context.
        ProcessTabKey(False)
        If Common.AcceptChanges(Database) Then DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click

        ' Commits the focused control's pending edit before the record is read.
        ProcessTabKey(True)

        ' Addresses go back into the record before the serial check, so they are already in the
        ' record even if the user then declines to save.
        AddressViewModelAdapter.SaveViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Invoice, InvAddressPanel.SaveViewModel())
        AddressViewModelAdapter.SaveViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Postage, PostAddressPanel.SaveViewModel())

        ' Set when a product that allows units (serial tracking) has a positive quantity, for
        ' example an incoming product with AllowUnit and ProductInQuantity 2. The outgoing check
        ' uses OrElse, so it can only turn the flag on, never turn it off.
        Dim ProductWithoutUnit As Boolean = False

        With DirectCast(DataSource, Model.ServisCustomerBase)
            If .IncomingProduct IsNot Nothing AndAlso DirectCast(.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit Then
                ProductWithoutUnit = .ProductInQuantity > 0
            End If
            If .OutgoingProduct IsNot Nothing AndAlso DirectCast(.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit Then
                ProductWithoutUnit = ProductWithoutUnit OrElse .ProductOutQuantity > 0
            End If
        End With

        ' When the flag is False, the short-circuit skips the question and the dialog closes with
        ' OK. Otherwise only Yes closes it; No leaves the form open for corrections.
        If Not ProductWithoutUnit OrElse _
           MessageBox.Show("V reklamaci byly nalezeny položky bez vazby na seriové číslo. Přejete si reklamaci přesto uložit?", "Položky bez vazby na seriové číslo", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

#Region "Customer"

    Private Sub tsbSelectCustomer_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectCustomer.Click
        CustomerHelper.SelectCustomer(Me, InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, DataSource, Database)
    End Sub

    Private Sub tsbRemoveCustomer_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveCustomer.Click
        CustomerHelper.RemoveCustomer(Me)
    End Sub

    Private Sub tsbChangeAddress_Click(sender As System.Object, e As System.EventArgs) Handles tsbChangeAddress.Click
        CustomerHelper.ChangeAddress(Me)
    End Sub

    Private Sub tsbCopyAddress_Click(sender As System.Object, e As System.EventArgs) Handles tsbCopyAddress.Click
        ' The direction follows the visible address tab: on the invoice tab the invoice address is
        ' copied to postage, and on any other tab postage is copied to invoice.
        CustomerHelper.CopyAddress(InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, DataSource, If(tcAddress.SelectedTab Is tpInvAddress, CustomerHelper.DirectionType.InvToPost, CustomerHelper.DirectionType.PostToInv), Database)
    End Sub


#End Region

#Region "Item"

    Private Sub tsbSelectItemIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemIn.Click
        Dim SelectForm As New SelectForm("product", Database, Nothing)
        Dim NewItem As Ralvaro.Platform.Database.Product

        ' Nothing means the selection was cancelled, and then the record is left untouched.
        NewItem = SelectForm.GetSelectedEntity()
        SelectForm.Dispose()

        If NewItem IsNot Nothing Then
            With DirectCast(DataSource, Model.ServisCustomerBase)
                ' Any earlier incoming item is cleared first. The defaults are then quantity 1,
                ' the product's last order price, and today for both the receive date and the buy
                ' date.
                .ClearIncomingItem()

                .IncomingProduct = NewItem
                .ProductInTitle = NewItem.GetTitle()
                .ProductInQuantity = 1
                .ProductInPrice = NewItem.LastOrderPrice
                .ProductInDate = Date.Now
                .ProductInDateBuy = Date.Now
            End With

            ' False resets only the values, because only property values changed and no list
            ' structure did.
            BindingSource.ResetBindings(False)
            ItemEnable()

            TabControl1.SelectedTab = tpIncomingItem
        End If
    End Sub

    Private Sub tsbSelectItemInOrder_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemInOrder.Click
        Dim SelectForm As New SelectForm("sell", Database, Nothing)
        Dim SelectedSell As Ralvaro.Platform.Database.Sell

        SelectedSell = SelectForm.GetSelectedEntity(Of Ralvaro.Platform.Database.Sell)()
        SelectForm.Dispose()

        If SelectedSell IsNot Nothing Then

            ' The chosen sale goes to the record's Load. That is why the address panels and
            ' CustomerHelper are initialised again further down, even when no item is picked.
            DirectCast(DataSource, Ralvaro.Platform.Database.CustomerServis).Load("sell", SelectedSell, Database)

            Dim SelectedItem As Ralvaro.Platform.Database.SellItem = Nothing
            ' With more than one sale item the user picks one; with exactly one it is taken
            ' automatically; with none, SelectedItem stays Nothing.
            If SelectedSell.ItemCollection.Count > 1 Then
                Dim ItemSelectForm As New SelectBasicForm("sell_item", SelectedSell.ItemCollection)
                SelectedItem = ItemSelectForm.GetSelectedEntity()
                ItemSelectForm.Dispose()
            ElseIf SelectedSell.ItemCollection.Count = 1 Then
                SelectedItem = SelectedSell.ItemCollection(0)
            End If


            ' If the user cancels the item pick, only the sale's Load is applied and the incoming
            ' item stays as it was.
            If SelectedItem IsNot Nothing And SelectedSell.ItemCollection.Count > 0 Then
                With DirectCast(DataSource, Model.ServisCustomerBase)
                    .ClearIncomingItem()

                    .IncomingProduct = SelectedItem.Product
                    .ProductInTitle = SelectedItem.Title
                    .ProductInQuantity = SelectedItem.QuantityWithoutUnit
                    .ProductInPrice = SelectedItem.Price
                    .ProductInDate = Date.Now
                    ' Unlike a manual pick, the buy date comes from the sale item, while the
                    ' receive date is still today.
                    .ProductInDateBuy = SelectedItem.Date

                    ' Each sold unit becomes a new unit usage in the incoming serial list. For
                    ' example, a sale item with three units adds three usages.
                    For Each unit As Ralvaro.Platform.Database.SellItemUnit In SelectedItem.UnitCollection
                        Dim Usage As Ralvaro.Platform.Database.ProductUnitUsage = Database.ProductUnitUsage.Create()
                        Usage.ProductUnit = unit.ProductUnit
                        .ProductSerialUsageIn.Add(Usage)
                    Next

                End With

            End If
            ' True also refreshes binding metadata, since the serial usage list and possibly other
            ' parts of the record have changed.
            BindingSource.ResetBindings(True)

            TabControl1.SelectedTab = tpIncomingItem

            InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Invoice, Database))
            PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, Adapters.AddressViewModelAdapter.AddressType.Postage, Database))

            CustomerHelper.Initialize(Me)

            ItemEnable()


        End If
    End Sub

    Private Sub tsbRemoveItemIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveItemIn.Click
        DirectCast(DataSource, Model.ServisCustomerBase).ClearIncomingItem()
        BindingSource.ResetBindings(True)
        TabControl1.SelectedTab = tpIncomingItem
        ItemEnable()
    End Sub

    Private Sub tsbSelectItemOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemOut.Click
        ' Using disposes the selection form even when nothing is chosen.
        Using SelectForm As New SelectForm("product", Database, Nothing)
            Dim NewItem As Ralvaro.Platform.Database.Product

            NewItem = SelectForm.GetSelectedEntity()

            If NewItem IsNot Nothing Then
                With DirectCast(DataSource, Model.ServisCustomerBase)
                    .ClearOutgoingItem()

                    ' Defaults are quantity 1 and today's date. The outgoing price is not set
                    ' here.
                    .OutgoingProduct = NewItem
                    .ProductOutTitle = NewItem.GetTitle()
                    .ProductOutQuantity = 1
                    .ProductOutDate = Date.Now
                End With

                BindingSource.ResetBindings(False)
                ItemEnable()
                TabControl1.SelectedTab = tpOutgoingItem
            End If
        End Using
    End Sub

    Private Sub tsbFillItemOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbFillItemOut.Click
        With DirectCast(DataSource, Model.ServisCustomerBase)
            ' Mirrors the incoming item into the outgoing one, including price, but without
            ' setting ProductOutDate. If no incoming product is set, the outgoing product becomes
            ' Nothing as well.
            .ClearOutgoingItem()
            .OutgoingProduct = .IncomingProduct
            .ProductOutTitle = .ProductInTitle
            .ProductOutQuantity = .ProductInQuantity
            .ProductOutPrice = .ProductInPrice

            ' The outgoing serial list is emptied first, so it ends up holding one Copy() result
            ' for each incoming usage, with nothing from earlier left over.
            .ProductSerialUsageOut.Clear()
            For Each Usage In .ProductSerialUsageIn
                .ProductSerialUsageOut.Add(Usage.Copy())
            Next

        End With

        BindingSource.ResetBindings(False)
        TabControl1.SelectedTab = tpOutgoingItem
        ItemEnable()

    End Sub

    Private Sub tsbRemoveItemOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveItemOut.Click
        DirectCast(DataSource, Model.ServisCustomerBase).ClearOutgoingItem()
        BindingSource.ResetBindings(True)
        TabControl1.SelectedTab = tpOutgoingItem
        ItemEnable()
    End Sub

    ''' <summary>
    ''' Rebuilds the item layout from the record; every handler that changes a product calls it
    ''' afterwards.
    ''' </summary>
    Private Sub ItemEnable()
        With DirectCast(DataSource, Model.ServisCustomerBase)
            Dim IsSerial As Boolean = False
            Dim HasProduct As Boolean

            ' A product with AllowUnit swaps in the serial variant of the panel and shows the
            ' split's second panel; no product or a non-unit product shows the plain panel with
            ' Panel2 collapsed.
            If .IncomingProduct IsNot Nothing Then IsSerial = DirectCast(.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit
            splitIncoming.Panel1.Controls.Clear()
            If IsSerial Then
                splitIncoming.Panel1.Controls.Add(pnlIncomingSerial)
            Else
                splitIncoming.Panel1.Controls.Add(pnlIncoming)
            End If
            splitIncoming.Panel2Collapsed = Not IsSerial


            IsSerial = False
            If .OutgoingProduct IsNot Nothing Then IsSerial = DirectCast(.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit
            splitOutgoing.Panel1.Controls.Clear()
            If IsSerial Then
                splitOutgoing.Panel1.Controls.Add(pnlOutgoingSerial)
            Else
                splitOutgoing.Panel1.Controls.Add(pnlOutgoing)
            End If
            splitOutgoing.Panel2Collapsed = Not IsSerial

            ' The title boxes can be edited only while no product is linked, so a free-text title
            ' is possible just for items without a product.
            HasProduct = .IncomingProduct IsNot Nothing
            txtIncomingTitle.Enabled = Not HasProduct
            txtIncomingTitleSerial.Enabled = Not HasProduct

            HasProduct = .OutgoingProduct IsNot Nothing
            txtOutgoingTitle.Enabled = Not HasProduct
            txtOutgoingTitleSerial.Enabled = Not HasProduct

        End With

        With DirectCast(DataSource, Model.ServisCustomerBase)
            ' Selecting is enabled only while the slot is empty and removing only while it is
            ' filled. For example, with an incoming product set, only tsbRemoveItemIn is enabled
            ' on the incoming side.
            tsbSelectItemIn.Enabled = .IncomingProduct Is Nothing
            tsbSelectItemInOrder.Enabled = .IncomingProduct Is Nothing
            tsbRemoveItemIn.Enabled = .IncomingProduct IsNot Nothing
            tsbSelectItemOut.Enabled = .OutgoingProduct Is Nothing
            tsbFillItemOut.Enabled = .OutgoingProduct Is Nothing
            tsbRemoveItemOut.Enabled = .OutgoingProduct IsNot Nothing
        End With
    End Sub

#End Region

#Region "Parcel"

    ''' <summary>
    ''' The parcel buttons do no work themselves; whatever subscribes to these events handles them.
    ''' </summary>
    Private Sub AddBarcodeButton_Click(sender As Object, e As EventArgs) Handles AddBarcodeButton.Click
        RaiseEvent ParcelBarcodeRequest(Me)
    End Sub

    Private Sub AddParcelButton_Click(sender As Object, e As EventArgs) Handles AddParcelButton.Click
        ' Commits the focused edit before the handler reads the record.
        ProcessTabKey(False)
        RaiseEvent ParcelAddRequest(Me)
    End Sub

    Private Sub ShowPackageButton_Click(sender As Object, e As EventArgs) Handles ShowPackageButton.Click
        RaiseEvent ParcelRequest(Me)
    End Sub

#End Region

    Private Sub tsbPrintItem_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintItem.Click
        ProcessTabKey(False)

        ' Hands the current record to ParcelController under the servis_customer name.
        ParcelController.AddLocalRelated("servis_customer", DataSource)
    End Sub

    Private Sub tsbHistory_Click(sender As System.Object, e As System.EventArgs) Handles tsbHistory.Click
        ' Shows the servis history for this record.
        Dim historyDialogue = New frmHistory("servis", DirectCast(DataSource, Model.ServisCustomerBase))

        'dialogové okno vždy pouze zobrazuje
        historyDialogue.ShowDialog()
        ' ShowDialog does not dispose a modal form, so it is disposed here.
        historyDialogue.Dispose()
    End Sub

    Private Sub tsbEmail_Click(sender As System.Object, e As System.EventArgs) Handles tsbEmail.Click

        ProcessTabKey(False)

        ' The email goes to the record's Email address, built from the template the user picks.
        ' Cancelling the pick sends nothing.
        Dim SelectTemplateForm = New frmSelectListSpecification(New [Select].TemplateEmailSpecification(Database))
        Dim template As Model.TemplateEmail = SelectTemplateForm.GetSelectedEntity(Of Model.TemplateEmail)()
        If (template IsNot Nothing) Then
            Try
                ' Any exception from sending is shown as the same generic settings message; the
                ' exception details are not displayed.
                Platform.Messaging.EmailHelper.SendByTemplate(DirectCast(DataSource, Model.CustomerBase).Email, DirectCast(DataSource, Model.IExportable), template, Database)
            Catch ex As Exception
                MessageBox.Show("Email nelze odeslat, zkontrolujte prosím nastavení.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs)
        ' sender.Tag comes from the menu entry that FillPrintForms created, and it tells the
        ' controller which print form to run for this record.
        PrintingController.Execute(DataSource, sender.Tag)
    End Sub

End Class

End Namespace
