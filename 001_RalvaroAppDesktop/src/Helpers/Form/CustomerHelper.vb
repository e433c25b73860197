' Manages the customer section of a form whose data source carries an optional related "customer"
' plus separate invoice and postage addresses. Every entry point that changes the customer link
' ends by calling Initialize, which recomputes which address tabs and tool strip buttons are
' usable from whether a customer is linked. Address panels are loaded from and saved to the
' customer model through an AddressViewModelAdapter, once per address type. Controls and tool
' strip items are located by name, so the form must contain "tsMain", "tpInvAddress",
' "tpPostAddress" and the listed buttons, or First throws.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Forms

Namespace Helpers.Form

  Friend Class CustomerHelper

#Region "Public"

    Public Shared Sub Initialize(Form As BindingForm)

      ' A linked customer locks both address tabs and shows the remove button. With no customer,
      ' the tabs stay editable and the select button is shown instead.
      Dim Customer = CType(CType(Form.DataSource, IExportable).GetRelatedObject("customer"), Model.CustomerBase)

      ' Controls.Find searches nested containers. First throws InvalidOperationException when no
      ' control has that name.
      Dim ToolStrip = CType(Form.Controls.Find("tsMain", True).First(), ToolStrip)
      Form.Controls.Find("tpInvAddress", True).First().Enabled = (Customer Is Nothing)
      Form.Controls.Find("tpPostAddress", True).First().Enabled = (Customer Is Nothing)
      ' Buttons are looked up through FindItems so that items nested in drop-down menus are found
      ' too.
      FindItems(ToolStrip.Items, "tsbChangeAddress", True).First().Enabled = (Customer IsNot Nothing)
      FindItems(ToolStrip.Items, "tsbCopyAddress", True).First().Enabled = (Customer Is Nothing)
      If Customer Is Nothing Then
        FindItems(ToolStrip.Items, "tsbSelectCustomer", True).First().Visible = True
        FindItems(ToolStrip.Items, "tsbRemoveCustomer", True).First().Visible = False
      Else
        FindItems(ToolStrip.Items, "tsbSelectCustomer", True).First().Visible = False
        FindItems(ToolStrip.Items, "tsbRemoveCustomer", True).First().Visible = True
      End If

    End Sub

    Public Shared Sub SelectCustomer(Form As BindingForm, InvoicePanel As AddressPanel, PostagePanel As AddressPanel, Adapter As AddressViewModelAdapter, Model As Ralvaro.Platform.Database.ICustomer, DB As Model.Context)

      ' A Nothing result leaves the data source untouched, but Initialize below still runs.
      Dim Customer = CType((New SelectForm("customer", Form.Database, Nothing)).GetSelectedEntity(), Model.CustomerBase)
      If Customer IsNot Nothing Then
        CType(Form.DataSource, ILoadable).Load("customer", Customer, Form.Database)
        ' Both panels are refilled from Model after the load, so they show the addresses that now
        ' belong to the chosen customer.
        InvoicePanel.LoadViewModel(Adapter.GetViewModel(Model, AddressViewModelAdapter.AddressType.Invoice, DB))
        PostagePanel.LoadViewModel(Adapter.GetViewModel(Model, AddressViewModelAdapter.AddressType.Postage, DB))
      End If
      Initialize(Form)

    End Sub

    Public Shared Sub RemoveCustomer(Form As BindingForm)

      ' The steps run in order: clear the fields, then call ResetBinding on the emptied data
      ' source, then call Initialize. Initialize now sees no customer and unlocks the address
      ' tabs.
      Form.ProcessTab()
      ClearCustomer(Form)
      Form.ResetBinding()
      Initialize(Form)

    End Sub

    Public Shared Sub ChangeAddress(Form As BindingForm)

      ' Unlocks editing for a linked customer. The change button is disabled, so it cannot be
      ' pressed again until Initialize next runs.
      Dim ToolStrip = CType(Form.Controls.Find("tsMain", True).First(), ToolStrip)
      Form.Controls.Find("tpInvAddress", True).First().Enabled = True
      Form.Controls.Find("tpPostAddress", True).First().Enabled = True
      FindItems(ToolStrip.Items, "tsbCopyAddress", True).First().Enabled = True
      FindItems(ToolStrip.Items, "tsbChangeAddress", True).First().Enabled = False
      Form.Controls.Find("tpInvAddress", True).First().Focus()

    End Sub

    Public Shared Sub CopyAddress(InvoicePanel As AddressPanel, PostagePanel As AddressPanel, Adapter As AddressViewModelAdapter, Model As Ralvaro.Platform.Database.ICustomer, Direction As DirectionType, DB As Model.Context)

      Select Case Direction
        Case DirectionType.InvToPost
          ' For InvToPost, the invoice panel's view model is saved into both address types. The
          ' panels are then reloaded, so the postage panel shows the copied invoice address.
          Adapter.SaveViewModel(Model, AddressViewModelAdapter.AddressType.Invoice, InvoicePanel.SaveViewModel())
          Adapter.SaveViewModel(Model, AddressViewModelAdapter.AddressType.Postage, InvoicePanel.SaveViewModel())
        Case DirectionType.PostToInv
          Adapter.SaveViewModel(Model, AddressViewModelAdapter.AddressType.Invoice, PostagePanel.SaveViewModel())
          Adapter.SaveViewModel(Model, AddressViewModelAdapter.AddressType.Postage, PostagePanel.SaveViewModel())
      End Select
      ' Reloading happens for every Direction, including values outside the two enum members,
      ' which copy nothing.
      InvoicePanel.LoadViewModel(Adapter.GetViewModel(Model, AddressViewModelAdapter.AddressType.Invoice, DB))
      PostagePanel.LoadViewModel(Adapter.GetViewModel(Model, AddressViewModelAdapter.AddressType.Postage, DB))

    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Items.Find(Key, True), which under Mono does not look into the drop-down items.
    ''' </summary>
    Private Shared Function FindItems(Items As ToolStripItemCollection, Key As String, SearchAllChildren As Boolean) As ToolStripItem()
      ' Direct items are matched without recursion, then each drop-down item's children are
      ' searched recursively. For example, a key on a submenu item inside a drop-down button is
      ' found one level down.
      Return Items.Find(Key, False).Concat(Items.OfType(Of ToolStripDropDownItem).SelectMany(Function(x) FindItems(x.DropDownItems, Key, True))).ToArray()
    End Function

    Private Shared Sub ClearCustomer(Form As BindingForm)

      ' Unlinks the customer and blanks every contact field. Both countries reset to
      ' CzechRepublic, and each country entity is looked up from that code so code and entity stay
      ' consistent.
      With CType(Form.DataSource, Ralvaro.Platform.Database.ICustomer)
        .Customer = Nothing
        .InvCompany = String.Empty
        .InvName = String.Empty
        .InvSurname = String.Empty
        .InvStreet = String.Empty
        .InvCity = String.Empty
        .InvZip = String.Empty
        .InvCountryCode = Ralvaro.Platform.Database.CountryCode.CzechRepublic
        .InvCountry = Form.Database.Country.Find(.InvCountryCode)
        .PostCompany = String.Empty
        .PostName = String.Empty
        .PostSurname = String.Empty
        .PostStreet = String.Empty
        .PostCity = String.Empty
        .PostZip = String.Empty
        .PostCountryCode = Ralvaro.Platform.Database.CountryCode.CzechRepublic
        .PostCountry = Form.Database.Country.Find(.PostCountryCode)
        .Email = String.Empty
        .Phone = String.Empty
        .Ico = String.Empty
        .Dic = String.Empty
      End With

    End Sub

#End Region

    ''' <summary>
    ''' Selects which panel is the source for CopyAddress.
    ''' </summary>
    Public Enum DirectionType

      InvToPost
      PostToInv

    End Enum

  End Class

End Namespace
