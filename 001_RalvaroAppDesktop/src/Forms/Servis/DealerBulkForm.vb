' Implements an editing dialog for a bulk dealer service record (DealerServisBulk): its items are
' listed in a grid, and its invoice and postal addresses are edited in two address panels. Load
' binds the item collection through a BindingListView, fills both address panels from DataSource
' as ICustomer, and builds a status summary popup. Each grid action (add, add existing, edit,
' remove) delegates to BasicGridViewHelper and then rebuilds that summary with LoadState. OK
' writes the address panels back to DataSource, warns about unit-based product quantities, and
' copies the customer and address fields onto every item before closing. The parcel buttons only
' raise events, so a subscriber must do the parcel work.
Imports System.ComponentModel
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Adapters.AddressViewModelAdapter
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Servis
Public Class DealerBulkForm
    Implements IForm(Of ViewModels.ServisDealerBulkViewModel)

    ''' <summary>
    ''' These three events are raised only by the parcel buttons near the end of the class, each
    ''' passing this form as Sender.
    ''' </summary>
    Public Event ParcelAddRequest(Sender As DealerBulkForm)
    Public Event ParcelBarcodeRequest(Sender As DealerBulkForm)
    Public Event ParcelRequest(Sender As DealerBulkForm)

    ''' <summary>
    ''' This wraps DealerServisCollection for the grid; it is created in Load, so it is Nothing
    ''' before the form loads.
    ''' </summary>
    Private WithEvents ItemBLV As BindingListView(Of ServisDealerBase)

    ''' <summary>
    ''' This parameterless instance is replaced in Load by one bound to Database.
    ''' </summary>
    Private ParcelController As New ParcelController
    ''' <summary>
    ''' This stays Nothing until Load runs, and tsbPrint_Click depends on it.
    ''' </summary>
    Private PrintingController As PrintingController

    Private ReadOnly AddressViewModelAdapter As New AddressViewModelAdapter

#Region "Model formuláře"
    Property ViewModel As ViewModels.ServisDealerBulkViewModel Implements IForm(Of ViewModels.ServisDealerBulkViewModel).ViewModel
#End Region

#Region "Pohledy formuláře"
    Public Sub New()
        InitializeComponent()
        ItemBGV.ViewProvider = New RalvaroViewProvider
        ' This runs after InitializeComponent so the designer controls exist; labels added later
        ' by LoadState do not get the MouseDown handler.
        AllControlsInitialize(Me)
    End Sub
#End Region

#Region "Metody formuláře"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ParcelController = New ParcelController(Database)
        PrintingController = New PrintingController(Database)
        ' Columns come from the grid's view rather than from the item type's properties.
        ItemBGV.AutoGenerateColumns = False
        'Načtení dat do gridu
        ItemBLV = New BindingListView(Of ServisDealerBase)(DirectCast(DataSource, DealerServisBulk).DealerServisCollection)
        ItemBGV.DataSource = ItemBLV
        ' This is paired with SaveView in FormClosing.
        ItemBGV.LoadView()
        LoadState()
        'Načtení dat do panelu adresy
        InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DirectCast(DataSource, ICustomer), AddressType.Invoice, Database))
        PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DirectCast(DataSource, ICustomer), AddressType.Postage, Database))
        CustomerHelper.Initialize(Me)
        'hard set opravy na záhadný bug
        tcAddress.SelectTab(1)
        tcAddress.SelectTab(0)

        ' Each print template menu entry is routed to tsbPrint_Click, which reads the template
        ' from the clicked item's Tag.
        FillPrintForms("servis_dealer_bulk", tsbPrint, Database, AddressOf tsbPrint_Click)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ItemBGV.SaveView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter is not taken as OK while the note box has focus.
                If Not txtNote.Focused Then tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select

        ' Alt+F opens the invoice tab and Alt+D the postal tab; SuppressKeyPress keeps the letter
        ' from reaching the focused control.
        If e.Alt Then
            Select Case e.KeyCode
                Case Keys.F
                    tcAddress.SelectTab(0)
                    e.SuppressKeyPress = True
                Case Keys.D
                    tcAddress.SelectTab(1)
                    e.SuppressKeyPress = True
            End Select
        End If
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus makes the focused editor commit its pending value before the panels are
        ' read.
        ProcessTabKey(False)
        ' Addresses are written to DataSource before the warning, so they stay written even if the
        ' user answers No.
        AddressViewModelAdapter.SaveViewModel(DirectCast(DataSource, ICustomer), AddressType.Invoice, InvAddressPanel.SaveViewModel())
        AddressViewModelAdapter.SaveViewModel(DirectCast(DataSource, ICustomer), AddressType.Postage, PostAddressPanel.SaveViewModel())

        ' kontrola, zda jsou v reklamaci položky bez vazby na seriové číslo
        Dim hasQuantityWithoutSerial = False
        ' The incoming product is checked only when the outgoing test fails. For example, an item
        ' whose outgoing product has AllowUnit set and ProductOutQuantity of 2 sets the flag and
        ' ends the loop.
        For Each Item In DirectCast(DataSource, DealerServisBulk).DealerServisCollection
            If Item.OutgoingProduct IsNot Nothing AndAlso
                DirectCast(Item.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit AndAlso
                Item.ProductOutQuantity > 0 Then
                hasQuantityWithoutSerial = True
                Exit For
            Else
                If Item.IncomingProduct IsNot Nothing AndAlso
                    DirectCast(Item.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit AndAlso
                    Item.ProductInQuantity > 0 Then
                    hasQuantityWithoutSerial = True
                    Exit For
                End If
            End If
        Next

        ' OrElse means the dialog appears only when the flag is set; answering No leaves the form
        ' open and the items unchanged.
        If Not hasQuantityWithoutSerial OrElse
            MessageBox.Show(
                "V reklamaci byly nalezeny položky bez vazby na seriové číslo. " &
                "Přejete si reklamaci přesto uložit?",
                "Položky bez vazby na seriové číslo",
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning) =
            DialogResult.Yes Then

            ' propsání hodnot z fakturační adresy do reklamací managed dodavatelem
            With DirectCast(DataSource, DealerServisBulk)
                ' Every item's customer, address, email and phone values are overwritten with the
                ' bulk record's values, even those that already differ.
                For Each Item In .DealerServisCollection
                    Item.IdCustomer = .IdCustomer
                    Item.InvCompany = .InvCompany
                    Item.InvName = .InvName
                    Item.InvSurname = .InvSurname
                    Item.InvStreet = .InvStreet
                    Item.InvCity = .InvCity
                    Item.InvZip = .InvZip
                    Item.InvCountry = .InvCountry
                    Item.PostCompany = .PostCompany
                    Item.PostName = .PostName
                    Item.PostSurname = .PostSurname
                    Item.PostStreet = .PostStreet
                    Item.PostCity = .PostCity
                    Item.PostZip = .PostZip
                    Item.PostCountry = .PostCountry
                    Item.Email = .Email
                    Item.Phone = .Phone
                Next
            End With

            ' Setting DialogResult closes the modal form.
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' The form closes only when AcceptChanges returns True; otherwise it stays open.
        If AcceptChanges(Database) Then DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' This recurses into nested containers, so a mouse press on any designer control hides the
    ''' status popup.
    ''' </summary>
    Private Sub AllControlsInitialize(sender As Control)
        For Each Control As Control In sender.Controls
            AddHandler Control.MouseDown, AddressOf AllControls_Click
            If Control.Controls.Count > 0 Then AllControlsInitialize(Control)
        Next
    End Sub

    Private Sub AllControls_Click(sender As Object, e As MouseEventArgs)
        pnlState.Visible = False
    End Sub

    Private Sub cmdState_Click(sender As Object, e As EventArgs) Handles cmdState.Click
        pnlState.Visible = True
    End Sub

    ''' <summary>
    ''' This rebuilds the open/closed label, the per-status counts and the total, so every grid
    ''' action calls it afterwards.
    ''' </summary>
    Private Sub LoadState()
        'Postup položek
        If DirectCast(DataSource, DealerServisBulk).Final Then
            lblState.Text = "Uzavřená"
            lblState.ForeColor = Color.DarkRed
        Else
            lblState.Text = "Otevřená"
            lblState.ForeColor = Color.DarkGreen
        End If

        Dim PosY = 5
        ' The controls are copied to a list first because Clear only removes them; each removed
        ' label is then disposed.
        Dim OldStateControls = pnlState.Controls.Cast(Of Control).ToList()
        pnlState.Controls.Clear()
        For Each OldStateControl In OldStateControls
            OldStateControl.Dispose()
        Next
        For Each State In Database.ServisDealerStatus.ToList
            ' Status is compared by reference with Is, so only items holding the same status
            ' object are counted.
            Dim CountStatus = DirectCast(DataSource, DealerServisBulk).DealerServisCollection.Select(Function(I) I).Where(Function(I) I.Status Is State).Count
            ' Statuses with no items get no row. For example, 3 items with one status and none
            ' with the others give a single row at Y 5; PosY becomes 21 and the panel height 25.
            If CountStatus > 0 Then
                Dim StateLabel As New Label With {.Location = New Point(3, PosY), .Size = New Size(69, 13), .Text = State.Value, .ForeColor = State.ColorRgb}
                pnlState.Controls.Add(StateLabel)
                Dim CountLabel As New Label With {.Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(82, PosY), .RightToLeft = RightToLeft.Yes, .Size = New Size(23, 13), .Text = CountStatus}
                pnlState.Controls.Add(CountLabel)
                PosY += 16
            End If
        Next
        ' With no rows, PosY stays 5 and the panel is 9 pixels high.
        pnlState.Size = New Size(110, PosY + 4)
        lblCount.Text = DirectCast(DataSource, DealerServisBulk).DealerServisCollection.Count
    End Sub

    Private Sub tsbSelectCustomer_Click(sender As Object, e As EventArgs) Handles tsbSelectCustomer.Click
        CustomerHelper.SelectCustomer(Me, InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, DirectCast(DataSource, ICustomer), Database)
    End Sub

    Private Sub tsbRemoveCustomer_Click(sender As Object, e As EventArgs) Handles tsbRemoveCustomer.Click
        CustomerHelper.RemoveCustomer(Me)
    End Sub

    Private Sub tsbChangeAddress_Click(sender As Object, e As EventArgs) Handles tsbChangeAddress.Click
        CustomerHelper.ChangeAddress(Me)
    End Sub

    Private Sub tsbCopyAddress_Click(sender As Object, e As EventArgs) Handles tsbCopyAddress.Click
        CustomerHelper.CopyAddress(
            InvAddressPanel,
            PostAddressPanel,
            AddressViewModelAdapter,
            DirectCast(DataSource, ICustomer),
            If(tcAddress.SelectedTab Is tpInvAddress, CustomerHelper.DirectionType.InvToPost, CustomerHelper.DirectionType.PostToInv),
            Database)
    End Sub

    Private Sub tsbAddBlank_Click(sender As Object, e As EventArgs) Handles tsbAdd.ButtonClick
        BasicGridViewHelper.AddRelatedForm("servis_dealer_bulk", "servis_dealer", DataSource, Database, ItemBGV, False)
        LoadState()
    End Sub

    Private Sub tsbAddExisting_Click(sender As Object, e As EventArgs) Handles tsbAddExisting.Click
        Dim Form As New SelectForm("servis_dealer", Database, Nothing)
        ' Item is Nothing when no entity is chosen; LoadState runs either way.
        Dim Item As ServisDealerBase = Form.GetSelectedEntity
        If Item IsNot Nothing Then
            AddRelatedEntity("servis_dealer_bulk", "servis_dealer", DataSource, Item)
            BasicGridViewHelper.SelectEntity(ItemBGV, Item)
        End If
        LoadState()
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, ItemBGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("servis_dealer", Database, ItemBGV)
        LoadState()
    End Sub

    Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
        BasicGridViewHelper.RemoveRelated("servis_dealer_bulk", "servis_dealer", DataSource, ItemBGV, Database, False)
        LoadState()
    End Sub

    Private Sub AddBarcodeButton_Click(sender As Object, e As EventArgs) Handles AddBarcodeButton.Click
        RaiseEvent ParcelBarcodeRequest(Me)
    End Sub

    Private Sub AddParcelButton_Click(sender As Object, e As EventArgs) Handles AddParcelButton.Click
        ProcessTabKey(False)
        RaiseEvent ParcelAddRequest(Me)
    End Sub

    Private Sub ShowPackageButton_Click(sender As Object, e As EventArgs) Handles ShowPackageButton.Click
        RaiseEvent ParcelRequest(Me)
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs)
        ' The DirectCast fails if the sender's Tag is not a DocumentTemplate.
        PrintingController.Execute(DataSource, DirectCast(sender.Tag, DocumentTemplate))
    End Sub
#End Region

End Class
End Namespace
