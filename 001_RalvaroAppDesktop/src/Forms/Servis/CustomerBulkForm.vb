' Edits one bulk service record: a grid of its individual service cases plus shared invoice and
' postal address panels. On load it builds the controllers against Database, binds the grid to a
' filterable view over the record's case collection, fills both address panels and builds a
' per-status summary. OK writes the panels back to DataSource, warns about cases with unit-based
' product quantities, then copies the bulk record's customer, address and contact data onto every
' case. Grid actions rebuild the summary through LoadState, and parcel buttons are passed on to
' the owner as events.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Platform.Drawing

Namespace Forms.Servis
Public Class CustomerBulkForm
    Implements IForm(Of ServisCustomerBulkViewModel)


#Region "Initialization"

    ''' <summary>
    ''' Each parcel event passes this form, so the subscriber can work with this form and its data.
    ''' </summary>
    Public Event ParcelAddRequest(ByVal Sender As CustomerBulkForm)
    Public Event ParcelBarcodeRequest(ByVal Sender As CustomerBulkForm)
    Public Event ParcelRequest(ByVal Sender As CustomerBulkForm)

    'data
    Private WithEvents ItemBLV As BindingListView(Of ServisCustomerBase)
    ''' <summary>
    ''' This parameterless instance is replaced in Me_Load by one built with Database.
    ''' </summary>
    Private ParcelController As New ParcelController

    ''' <summary>
    ''' Stays Nothing until Me_Load runs, and tsbPrint_Click depends on it.
    ''' </summary>
    Private PrintingController As PrintingController

    'adapters
    Private AddressViewModelAdapter As New AddressViewModelAdapter

    Public Property ViewModel As ServisCustomerBulkViewModel Implements IForm(Of ServisCustomerBulkViewModel).ViewModel

    Public Sub New()

        ' Tento volání je vyžadováno Designerem.
        InitializeComponent()

        ' Přidejte libovolnou inicializaci po volání InitializeComponent().
        ItemBGV.ViewProvider = New RalvaroViewProvider
        ' Hooks MouseDown on every nested control so any click hides the status popup. The labels
        ' that LoadState creates later are not hooked.
        AllControlsInitialize(Me)
    End Sub


#End Region

#Region "Form Events"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ParcelController = New ParcelController(Database)
        PrintingController = New PrintingController(Database)

        ' Columns are not generated from the item type; they come from the saved layout that
        ' LoadView restores.
        ItemBGV.AutoGenerateColumns = False
        ' The view wraps the bulk record's own case collection, so changes made through the grid
        ' land in the same list that tsbOK_Click iterates.
        ItemBLV = New BindingListView(Of ServisCustomerBase)(CType(DataSource, CustomerServisBulk).CustomerServisCollection)
        ItemBGV.DataSource = ItemBLV
        ItemBGV.LoadView()

        LoadState()

        InvAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, AddressViewModelAdapter.AddressType.Invoice, Database))
        PostAddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DataSource, AddressViewModelAdapter.AddressType.Postage, Database))

        CustomerHelper.Initialize(Me)

        ' Showing the postal tab once and then returning to the invoice tab makes both tab pages
        ' display their controls, leaving the invoice tab selected.
        tcAddress.SelectTab(1)
        tcAddress.SelectTab(0)

        ' tsbPrint_Click is attached to each generated print entry and reads that entry's Tag.
        Common.FillPrintForms("servis_customer_bulk", tsbPrint, Database, AddressOf tsbPrint_Click)

    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the grid layout that LoadView restored, on every close, whether by OK or Cancel.
        ItemBGV.SaveView()
    End Sub

#End Region

#Region "Control events"

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter confirms the form except while typing in the note box, so the note can
                ' take Enter.
                If Not txtNote.Focused Then
                    tsbOK.PerformClick()
                End If
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select

        ' Alt+F selects the invoice tab and Alt+D the postal tab. Suppressing the key press stops
        ' it from reaching the focused control.
        If e.Alt Then
            Select Case e.KeyCode
                Case Keys.F
                    tcAddress.SelectTab(0)
                    e.SuppressKeyPress = True
                Case Keys.D
                    tcAddress.SelectTab(1)
                    e.SuppressKeyPress = True
            End Select
            Exit Sub
        End If
    End Sub


    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus off the current control commits a pending edit before the panels and data
        ' are read.
        ProcessTabKey(False)

        ' Written back before the copy loop below, so every case receives the values now shown in
        ' the panels.
        AddressViewModelAdapter.SaveViewModel(DataSource, AddressViewModelAdapter.AddressType.Invoice, InvAddressPanel.SaveViewModel())
        AddressViewModelAdapter.SaveViewModel(DataSource, AddressViewModelAdapter.AddressType.Postage, PostAddressPanel.SaveViewModel())

        'kontrola jestli mame rekalamaci nebo polozky bez vazby na serial
        Dim hasQuantityWithoutSerial As Boolean = False

        ' Stops at the first case whose incoming or outgoing product allows units and has a
        ' positive quantity. For example, an incoming product with AllowUnit and ProductInQuantity
        ' 2 sets the flag, while a quantity of 0 does not.
        For Each servis As CustomerServis In CType(DataSource, CustomerServisBulk).CustomerServisCollection
            If (servis.IncomingProduct IsNot Nothing _
                    AndAlso CType(servis.IncomingProduct, Ralvaro.Platform.Database.Product).AllowUnit _
                    AndAlso servis.ProductInQuantity > 0) _
               OrElse (servis.OutgoingProduct IsNot Nothing _
                    AndAlso CType(servis.OutgoingProduct, Ralvaro.Platform.Database.Product).AllowUnit _
                    AndAlso servis.ProductOutQuantity > 0) Then

                hasQuantityWithoutSerial = True
                Exit For
            End If
        Next
        If hasQuantityWithoutSerial AndAlso MessageBox.Show("V reklamaci byly nalezeny položky bez vazby na seriové číslo. Přejete si reklamaci přesto uložit?",
                                                            "Položky bez vazby na seriové číslo",
                                                            MessageBoxButtons.YesNo,
                                                            MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            ' Leaves the form open without a DialogResult. The addresses have already been written
            ' to DataSource by this point.
            Exit Sub
        End If

        'poresime reklamace aby adresa byla se serisovakm cislem
        With CType(DataSource, CustomerServisBulk)
            ' Overwrites each case's customer id, both addresses, email and phone with the bulk
            ' record's values, so every case matches the header.
            For Each servis As CustomerServis In .CustomerServisCollection

                servis.IdCustomer = .IdCustomer
                servis.InvCompany = .InvCompany
                servis.InvName = .InvName
                servis.InvSurname = .InvSurname
                servis.InvStreet = .InvStreet
                servis.InvCity = .InvCity
                servis.InvZip = .InvZip
                servis.InvCountry = .InvCountry

                servis.PostCompany = .PostCompany
                servis.PostName = .PostName
                servis.PostSurname = .PostSurname
                servis.PostStreet = .PostStreet
                servis.PostCity = .PostCity
                servis.PostZip = .PostZip
                servis.PostCountry = .PostCountry

                servis.Email = .Email
                servis.Phone = .Phone

            Next
        End With


        ' Setting DialogResult closes the modal form with OK.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' The form closes only when Common.AcceptChanges returns True; otherwise it stays open.
        If Common.AcceptChanges(Database) Then DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub AllControlsInitialize(ByVal sender As Control)
        For Each obj As Control In sender.Controls

            AddHandler obj.MouseDown, AddressOf AllControls_Click

            If obj.Controls.Count > 0 Then

                AllControlsInitialize(obj)
            End If
        Next
    End Sub

    Private Sub AllControls_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        pnlState.Visible = False
    End Sub

    Private Sub cmdState_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdState.Click
        pnlState.Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilds the status popup from scratch. It is called after load and after every grid add,
    ''' edit or remove, so the counts match the collection.
    ''' </summary>
    Private Sub LoadState()
        If CType(DataSource, CustomerServisBulk).Final Then
            lblState.Text = "Uzavřená"
            lblState.ForeColor = Color.DarkRed
        Else
            lblState.Text = "Otevřená"
            lblState.ForeColor = Color.DarkGreen
        End If

        Dim lastY As Integer = 5
        ' The old labels are copied out before Clear so they can be disposed; otherwise each
        ' rebuild would leave orphaned controls behind.
        Dim OldStateControls = pnlState.Controls.Cast(Of Control).ToList()
        pnlState.Controls.Clear()
        For Each OldStateControl In OldStateControls
            OldStateControl.Dispose()
        Next

        ' A row is added only for statuses that have at least one case. Cases are matched with Is,
        ' so only the same status instance counts.
        For Each servisStatus As ServisCustomerStatus In Database.ServisCustomerStatus.ToList

            Dim counts = (From I In CType(DataSource, CustomerServisBulk).CustomerServisCollection
                         Select I Where I.Status Is servisStatus).Count

            If counts > 0 Then
                Dim lblStatus As New Label With {.Location = New Point(3, lastY), .Size = New Size(69, 13), .Text = servisStatus.Value, .ForeColor = servisStatus.ColorRgb}
                pnlState.Controls.Add(lblStatus)

                Dim lblStatusCount As New Label With {.Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(82, lastY), .RightToLeft = System.Windows.Forms.RightToLeft.Yes, .Size = New Size(23, 13), .Text = counts}
                pnlState.Controls.Add(lblStatusCount)

                lastY = lastY + 16

            End If
        Next

        pnlState.Size = New Size(110, lastY + 4)

        ' Shows the total number of cases, whatever their status.
        lblCount.Text = CType(DataSource, CustomerServisBulk).CustomerServisCollection.Count
    End Sub

    Private Sub tsbSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectCustomer.Click
        CustomerHelper.SelectCustomer(Me, InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, CType(DataSource, ICustomer), Database)
    End Sub

    Private Sub tsbRemoveCustomer_Click(sender As Object, e As EventArgs) Handles tsbRemoveCustomer.Click
        CustomerHelper.RemoveCustomer(Me)
    End Sub


    Private Sub tsbChangeAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbChangeAddress.Click
        CustomerHelper.ChangeAddress(Me)
    End Sub

    Private Sub tsbCopyAddress_Click(sender As Object, e As EventArgs) Handles tsbCopyAddress.Click
        CustomerHelper.CopyAddress(InvAddressPanel, PostAddressPanel, AddressViewModelAdapter, CType(DataSource, ICustomer), If(tcAddress.SelectedTab Is tpInvAddress, CustomerHelper.DirectionType.InvToPost, CustomerHelper.DirectionType.PostToInv), Database)
    End Sub

    ''' <summary>
    ''' Handles the main part of the split Add button, which opens a form for a new case linked to
    ''' the bulk record.
    ''' </summary>
    Private Sub tsbAddBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.ButtonClick
        BasicGridViewHelper.AddRelatedForm("servis_customer_bulk", "servis_customer", DataSource, Database, ItemBGV, False)
        LoadState()
    End Sub

    Private Sub tsbAddExisting_Click(sender As Object, e As EventArgs) Handles tsbAddExisting.Click
        Dim selectForm As New SelectForm("servis_customer", Database, Nothing)
        Dim selectedItem = CType(selectForm.GetSelectedEntity, ServisCustomerBase)
        ' If the selection dialog returns nothing, no case is added, but the summary is still
        ' rebuilt.
        If selectedItem IsNot Nothing Then
            Common.AddRelatedEntity("servis_customer_bulk", "servis_customer", DataSource, selectedItem)
            BasicGridViewHelper.SelectEntity(ItemBGV, selectedItem)
        End If
        LoadState()
    End Sub

    ''' <summary>
    ''' Double-clicking the grid opens the same edit form as the Edit button.
    ''' </summary>
    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click, ItemBGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("servis_customer", Database, ItemBGV)
        LoadState()
    End Sub


    Private Sub tsbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRemove.Click
        BasicGridViewHelper.RemoveRelated("servis_customer_bulk", "servis_customer", DataSource, ItemBGV, Database, False)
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
    Private Sub tsbPrintItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintItem.Click
        ProcessTabKey(False)
        ' Commits the pending edit, then hands the whole bulk record to ParcelController under the
        ' servis_customer_bulk key.
        ParcelController.AddLocalRelated("servis_customer_bulk", DataSource)
    End Sub

    Private Sub tsbHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHistory.Click
        ' Using disposes the history dialog once it closes.
        Using HistoryForm As New frmHistory("servis_customer_bulk", DataSource)
            HistoryForm.ShowDialog()
        End Using
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is the print entry created by FillPrintForms, and its Tag is resolved late-bound
        ' and passed to the printing controller.
        PrintingController.Execute(DataSource, sender.Tag)
    End Sub
#End Region

End Class
End Namespace
