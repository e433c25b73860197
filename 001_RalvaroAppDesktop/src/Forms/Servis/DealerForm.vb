' Edits one dealer service case, the form's DataSource, which is cast to ServisDealerBase
' throughout. On load it builds the controllers over the form's Database, binds the status combo
' to the sorted status list, fills the invoice and postage address panels through
' AddressViewModelAdapter, and calls ItemEnable. The item buttons replace the outgoing or incoming
' product on the case, refresh BindingSource and call ItemEnable again, which switches each side
' between serial and plain layouts. OK writes both address panels back into the case before
' closing, while the parcel buttons only raise events for a listener to handle.
Imports System.Data.Entity

Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Framework
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Servis
  ''' <summary>
  ''' The tsbSelectItemOutServisCustomer handler also casts DataSource to CustomerServis, so a case
  ''' opened here must support both casts for that button to work.
  ''' </summary>
  Public Class DealerForm
    Inherits BindingForm
    Implements IForm(Of ServisDealerViewModel)

#Region " Barcode/Parcel request to MainForm "

    ''' <summary>
    ''' Each parcel event passes the form itself, so a handler can reach its DataSource and
    ''' Database.
    ''' </summary>
    Public Event ParcelAddRequest(Sender As DealerForm)

    Public Event ParcelBarcodeRequest(Sender As DealerForm)

    Public Event ParcelRequest(Sender As DealerForm)

#End Region ' Barcode/Parcel request to MainForm

#Region " Variables "

    ''' <summary>
    ''' Wraps the context's local status list; cbState is bound to this source rather than to the
    ''' list directly, so the Sort set in Me_Load applies.
    ''' </summary>
    Private StatusBS As New BindingSource

    ''' <summary>
    ''' Me_Load replaces this instance with one built over the form's Database.
    ''' </summary>
    Private ParcelController As New ParcelController

    ''' <summary>
    ''' Assigned only in Me_Load, so tsbPrint_Click depends on the form having loaded.
    ''' </summary>
    Private PrintingController As PrintingController

    ''' <summary>
    ''' One adapter serves both address directions; AddressType picks invoice or postage on every
    ''' load and save call.
    ''' </summary>
    Private AddressViewModelAdapter As New AddressViewModelAdapter

#End Region ' Variables

#Region " Loading and closing form "

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
      ' Init controllers
      ParcelController = New ParcelController(Me.Database)
      PrintingController = New PrintingController(Me.Database)

      ' Init serial panels
      SerialOutPanel.LoadSerial(Me, False, "servis_dealer", "product_serial_usage_item_out", "item_out")
      SerialInPanel.LoadSerial(Me, True, "servis_dealer", "product_serial_usage_item_in", "item_in")

      ' Load statuses from database
      Database.ServisDealerStatus.Load()
      ' Load must run first, because Local only holds entities the context already tracks; without
      ' it the combo would start empty.
      StatusBS.DataSource = Database.ServisDealerStatus.Local.ToBindingList()
      StatusBS.Sort = "Sequence ASC"

      cbState.DataSource = StatusBS
      ' Mono's combo drops the item it shows when bound to a case without a status (.NET keeps it).
      If DirectCast(DataSource, Ralvaro.Model.ServisDealerBase).Status Is Nothing Then DirectCast(DataSource, Ralvaro.Model.ServisDealerBase).Status = cbState.SelectedItem
      ' The Status binding is added only after the fallback above, so the combo and the case start
      ' with the same status. WriteValue then pushes the combo's current item into Status straight
      ' away.
      cbState.DataBindings.Add(New Binding("SelectedItem", BindingSource, "Status", True))
      cbState.DataBindings("SelectedItem").WriteValue()

      ' Nastavení adres
      InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, AddressViewModelAdapter.AddressType.Invoice, Me.Database))
      PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, AddressViewModelAdapter.AddressType.Postage, Me.Database))

      ' Runs after both address panels hold their view models.
      CustomerHelper.Initialize(Me)

      ItemEnable()

      ' Selecting the second tab and then the first shows each address tab once; WinForms creates
      ' a tab page's controls when it is first shown.
      tcAddress.SelectTab(1)
      tcAddress.SelectTab(0)

      cbState.Select()

      ' Adds the print forms for "servis_dealer" to tsbPrint and wires each one to tsbPrint_Click,
      ' which reads the Tag of the clicked item.
      Common.FillPrintForms("servis_dealer", tsbPrint, Me.Database, AddressOf tsbPrint_Click)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' Runs on every close, whether the form closes through OK, Cancel or the window frame.
      SerialOutPanel.SaveSerial()
    End Sub

#End Region ' Loading and closing form

#Region " Operations with form "

    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.KeyCode
        Case Keys.Enter
          ' Enter in these three boxes stays in the box instead of confirming the form; anywhere
          ' else it acts like OK.
          If Not txtNote.Focused And Not txtOutgoingDefect.Focused And Not txtOutgoingDefectSerial.Focused Then
            tsbOK.PerformClick()
          End If
        Case Keys.Escape
          tsbCancel.PerformClick()
        Case Keys.D1
          If e.Alt Then
            ' Alt+1 and Alt+2 switch TabControl1 to its first and second page. A plain 1 or 2 does
            ' nothing here.
            TabControl1.SelectedIndex = 0
          End If
        Case Keys.D2
          If e.Alt Then
            TabControl1.SelectedIndex = 1
          End If
      End Select
    End Sub

#End Region

#Region " OK/Cancel "

    Private Sub tsbCancel_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancel.Click
      ' Moving focus makes the focused control commit its pending edit before AcceptChanges runs.
      ' The form stays open unless AcceptChanges returns True.
      ProcessTabKey(False)
      If AcceptChanges(Me.Database) Then
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      End If
    End Sub

    Private Sub tsbOK_Click(sender As System.Object, e As System.EventArgs) Handles tsbOK.Click
      ' Commits the focused control's edit before the address panels and quantities are read.
      ProcessTabKey(True)
      AddressViewModelAdapter.SaveViewModel(DataSource, AddressViewModelAdapter.AddressType.Invoice, InvAddressPanel.SaveViewModel())
      AddressViewModelAdapter.SaveViewModel(DataSource, AddressViewModelAdapter.AddressType.Postage, PostAddressPanel.SaveViewModel())

      ' Only products with AllowUnit count. For example, an incoming AllowUnit product with
      ' ProductInQuantity 2 sets this to True, and the OrElse keeps it True whatever the outgoing
      ' side holds.
      Dim hasQuantityWithoutSerial As Boolean = False
      With CType(DataSource, ServisDealerBase)
        If .IncomingProduct IsNot Nothing AndAlso CType(.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit Then
          hasQuantityWithoutSerial = .ProductInQuantity > 0
        End If

        If .OutgoingProduct IsNot Nothing AndAlso CType(.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit Then
          hasQuantityWithoutSerial = hasQuantityWithoutSerial OrElse .ProductOutQuantity > 0
        End If
      End With

      ' With no such quantity the form closes with OK at once; otherwise No leaves the form open
      ' and nothing is closed.
      If Not hasQuantityWithoutSerial OrElse
         MessageBox.Show("V reklamaci byly nalezeny položky bez vazby na seriové číslo. Přejete si reklamaci přesto uložit?",
                         "Položky bez vazby na seriové číslo",
                         MessageBoxButtons.YesNo,
                         MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
      End If
    End Sub

#End Region ' OK/Cancel

#Region " Operations with customer "

    Private Sub tsbSelectCustomer_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectCustomer.Click
      CustomerHelper.SelectCustomer(Me, InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, DataSource, Me.Database)
    End Sub

    Private Sub tsbRemoveCustomer_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveCustomer.Click
      CustomerHelper.RemoveCustomer(Me)
    End Sub

    Private Sub tsbChangeAddress_Click(sender As System.Object, e As System.EventArgs) Handles tsbChangeAddress.Click
      CustomerHelper.ChangeAddress(Me)
    End Sub

    Private Sub tsbCopyAddress_Click(sender As System.Object, e As System.EventArgs) Handles tsbCopyAddress.Click
      ' The direction follows the visible tab: on the invoice tab the invoice address is copied to
      ' postage, on the other tab the reverse.
      CustomerHelper.CopyAddress(InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, DataSource,
        If(tcAddress.SelectedTab Is tpInvAddress, _
                CustomerHelper.DirectionType.InvToPost, _
                CustomerHelper.DirectionType.PostToInv), _
                Me.Database)
    End Sub

#End Region ' Operations with customer

#Region " Operations with items "

    Private Sub tsbSelectItemOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemOut.Click
      ' Open form with list of items
      Using select_window As New SelectForm("product", Me.Database, Nothing)

      ' Get the object
      Dim selected As Ralvaro.Platform.Database.Product = CType(select_window.GetSelectedEntity(), Ralvaro.Platform.Database.Product)
      ' Nothing means no product was chosen, and the case is left unchanged.
      If selected IsNot Nothing Then
        With CType(DataSource, ServisDealerBase)
          ' The old outgoing item is cleared first. The new one starts with quantity 1, the
          ' product's LastBuyPrice and the current time.
          .ClearOutgoingItem()
          .OutgoingProduct = selected
          .ProductOutTitle = selected.GetTitle()
          .ProductOutQuantity = 1
          .ProductOutPrice = selected.LastBuyPrice
          .ProductOutDate = Date.Now
          ' ResetBindings(False) refreshes the displayed values only; ItemEnable then fits the
          ' layout to the new product.
          BindingSource.ResetBindings(False)
          ItemEnable()
          TabControl1.SelectedTab = tpOutgoingItem
        End With
      End If
      End Using
    End Sub

    Private Sub tsbSelectItemOutServisCustomer_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemOutServisCustomer.Click
      ' Open form to select parent servis customer
      Using select_window As SelectForm = New SelectForm("servis_customer", Me.Database, Nothing)

      ' Get entity from select window
      Dim selected As ServisCustomerBase = CType(select_window.GetSelectedEntity(), ServisCustomerBase)
      ' Load fills the case from the chosen servis customer. ResetBindings(True) refreshes the
      ' binding metadata as well as the values, and CustomerHelper.Initialize runs again so the
      ' address panels show the loaded data.
      If selected IsNot Nothing Then
        ' Connect servis to servis customer
        CType(DataSource, CustomerServis).Load("servis_customer", selected, Me.Database)

        ' Reset binding
        BindingSource.ResetBindings(True)

        ' Display new outgoing item
        TabControl1.SelectedTab = tpOutgoingItem

        ' Display addresses from parent customer
        CustomerHelper.Initialize(Me)

        ' Disable/Enable controls
        ItemEnable()
      End If
      End Using
    End Sub

    Private Sub tsbRemoveItemOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveItemOut.Click
      ' ResetBindings(True) follows, then ItemEnable re-enables the select buttons and the
      ' free-text title boxes.
      CType(DataSource, ServisDealerBase).ClearOutgoingItem()
      BindingSource.ResetBindings(True)
      TabControl1.SelectedTab = tpOutgoingItem
      ItemEnable()
    End Sub

    Private Sub tsbSelectItemIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectItemIn.Click
      ' Open form with list of items
      Using select_window As New SelectForm("product", Me.Database, Nothing)

        ' Get the object
        Dim selected As Ralvaro.Platform.Database.Product = CType(select_window.GetSelectedEntity(), Ralvaro.Platform.Database.Product)
        ' Same steps as the outgoing side, but no price is set here.
        If selected IsNot Nothing Then
          With CType(DataSource, ServisDealerBase)
            .ClearIncomingItem()
            .IncomingProduct = selected
            .ProductInTitle = selected.GetTitle()
            .ProductInQuantity = 1
            .ProductInDate = Date.Now
            BindingSource.ResetBindings(False)
            ItemEnable()
            TabControl1.SelectedTab = tpIncomingItem
          End With
        End If

      End Using
    End Sub

    Private Sub tsbFillItemIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbFillItemIn.Click
      ' Fill in item copy outgoing to incoming
      With CType(DataSource, ServisDealerBase)
        ' Copies product, title, quantity and price from outgoing to incoming.
        .ClearIncomingItem()
        .IncomingProduct = .OutgoingProduct
        .ProductInTitle = .ProductOutTitle
        .ProductInQuantity = .ProductOutQuantity
        .ProductInPrice = .ProductOutPrice

        ' The incoming usages are cleared first, then each outgoing usage is added as a Copy()
        ' result, so repeating the fill does not leave duplicates.
        .ProductSerialUsageIn.Clear()
        For Each usage In .ProductSerialUsageOut
          .ProductSerialUsageIn.Add(usage.Copy())
        Next
      End With

      BindingSource.ResetBindings(False)
      TabControl1.SelectedTab = tpIncomingItem
      ItemEnable()
    End Sub

    Private Sub tsbRemoveItemIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemoveItemIn.Click
      CType(DataSource, ServisDealerBase).ClearIncomingItem()
      BindingSource.ResetBindings(True)
      TabControl1.SelectedTab = tpIncomingItem
      ItemEnable()
    End Sub

    ''' <summary>
    ''' For each side, a product with AllowUnit gets the serial panel and an expanded Panel2. Any
    ''' other product, or no product, gets the plain panel and a collapsed Panel2. A title box is
    ''' editable only while no product is linked.
    ''' </summary>
    Private Sub ItemEnable()
      ' Layout
      With CType(DataSource, ServisDealerBase)
        ' Outgoing
        Dim serialLayout As Boolean = False
        If .OutgoingProduct IsNot Nothing Then
          serialLayout = CType(.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit
        End If
        ' Clear takes out whichever panel was hosted before, so exactly one panel sits in Panel1
        ' after each call.
        splitOutgoing.Panel1.Controls.Clear()
        If serialLayout Then
          splitOutgoing.Panel1.Controls.Add(pnlOutgoingSerial)
        Else
          splitOutgoing.Panel1.Controls.Add(pnlOutgoing)
        End If
        splitOutgoing.Panel2Collapsed = Not serialLayout

        ' Incoming
        serialLayout = False
        If .IncomingProduct IsNot Nothing Then
          serialLayout = CType(.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit
        End If
        splitIncoming.Panel1.Controls.Clear()
        If serialLayout Then
          splitIncoming.Panel1.Controls.Add(pnlIncomingSerial)
        Else
          splitIncoming.Panel1.Controls.Add(pnlIncoming)
        End If
        splitIncoming.Panel2Collapsed = Not serialLayout
      End With

      ' titles enable
      With CType(DataSource, ServisDealerBase)
        Dim hasProduct = .OutgoingProduct IsNot Nothing
        txtOutgoingTitle.Enabled = Not hasProduct
        txtOutgoingTitleSerial.Enabled = Not hasProduct

        hasProduct = .IncomingProduct IsNot Nothing
        txtIncomingTitle.Enabled = Not hasProduct
        txtIncomingTitleSerial.Enabled = Not hasProduct
      End With

      With CType(DataSource, ServisDealerBase)
        ' Outgoing
        tsbSelectItemOut.Enabled = (.OutgoingProduct Is Nothing)
        tsbSelectItemOutServisCustomer.Enabled = (.OutgoingProduct Is Nothing)
        tsbRemoveItemOut.Enabled = (.OutgoingProduct IsNot Nothing)

        ' Incoming
        tsbSelectItemIn.Enabled = (.IncomingProduct Is Nothing)
        tsbFillItemIn.Enabled = (.IncomingProduct Is Nothing)
        tsbRemoveItemIn.Enabled = (.IncomingProduct IsNot Nothing)
      End With
    End Sub

#End Region

#Region " Operations with parcels "

    Private Sub AddBarcodeButton_Click(sender As System.Object, e As System.EventArgs) Handles AddBarcodeButton.Click
      RaiseEvent ParcelBarcodeRequest(Me)
    End Sub

    Private Sub AddParcelButton_Click(sender As System.Object, e As System.EventArgs) Handles AddParcelButton.Click
      ' Add and open the window
      ProcessTabKey(False)
      RaiseEvent ParcelAddRequest(Me)
    End Sub

    Private Sub ShowPackageButton_Click(sender As System.Object, e As System.EventArgs) Handles ShowPackageButton.Click
      ' Open the window
      RaiseEvent ParcelRequest(Me)
    End Sub

#End Region

#Region " Printing "

    Private Sub tsbPrintItem_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintItem.Click
      ProcessTabKey(False)
      ' Add item to print
      ParcelController.AddLocalRelated("servis_dealer", DataSource)
    End Sub

    Private Sub tsbHistory_Click(sender As System.Object, e As System.EventArgs) Handles tsbHistory.Click
      ' Define window
      Using window As New frmHistory("servis", CType(DataSource, ServisDealerBase))
        window.ShowDialog()
      End Using
    End Sub

#End Region ' Printing

#Region " Print "

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' The sender is a print item added by FillPrintForms; its Tag, read late-bound, tells
      ' Execute which form to print.
      PrintingController.Execute(DataSource, sender.Tag)
    End Sub

#End Region ' Print

#Region " IForm(Of ViewModel) "

    ''' <summary>
    ''' Implements IForm; nothing in this class reads or sets this property.
    ''' </summary>
    Public Property ViewModel As ServisDealerViewModel Implements IForm(Of ServisDealerViewModel).ViewModel

#End Region ' IForm(Of ViewModel)

  End Class
End Namespace
