' Single-address counterpart of the customer helper, for data sources implementing
' ISimpleCustomer. A linked "customer" locks the "gbAddress" group box. Selecting, removing or
' re-enabling the address all end by updating UI state, and Initialize derives button visibility
' from whether the customer link is set. One AddressPanel is loaded through a
' SimpleAddressViewModelAdapter; there are no invoice or postage variants and no country fields.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Forms

Namespace Helpers.Form

  Friend Class SimpleCustomerHelper

#Region "Public"

    Public Shared Sub Initialize(Form As BindingForm)

      Dim Customer = CType(CType(Form.DataSource, IExportable).GetRelatedObject("customer"), Ralvaro.Platform.Database.Customer)

      Dim ToolStrip = CType(Form.Controls.Find("tsMain", True).First(), ToolStrip)
      Form.Controls.Find("gbAddress", True).First().Enabled = (Customer Is Nothing)
      ' The select and remove buttons are mutually exclusive: exactly one is visible, depending on
      ' the customer link.
      ToolStrip.Items.Find("tsbChangeAddress", True).First().Enabled = (Customer IsNot Nothing)
      ToolStrip.Items.Find("tsbSelectCustomer", True).First().Visible = (Customer Is Nothing)
      ToolStrip.Items.Find("tsbRemoveCustomer", True).First().Visible = (Customer IsNot Nothing)

    End Sub

    Public Shared Sub SelectCustomer(Form As BindingForm, AddressPanel As AddressPanel, Adapter As SimpleAddressViewModelAdapter, Model As Ralvaro.Platform.Database.ISimpleCustomer, DB As Ralvaro.Platform.Database.Context)

      ' Cancelling the selection leaves the data source as it was; Initialize still refreshes the
      ' UI.
      Dim Customer = CType((New SelectForm("customer", Form.Database, Nothing)).GetSelectedEntity(), Ralvaro.Platform.Database.Customer)
      If Customer IsNot Nothing Then
        CType(Form.DataSource, ILoadable).Load("customer", Customer, Form.Database)
        AddressPanel.LoadViewModel(Adapter.GetViewModel(Model, DB))
      End If
      Initialize(Form)

    End Sub

    Public Shared Sub RemoveCustomer(Form As BindingForm)

      Form.ProcessTab()
      ' Clearing runs before ResetBinding, so the rebinding works on the emptied fields.
      ' Initialize then unlocks "gbAddress".
      ClearCustomer(CType(Form.DataSource, Ralvaro.Platform.Database.ISimpleCustomer))
      Form.ResetBinding()
      Initialize(Form)

    End Sub

    ''' <summary>
    ''' Only controls are touched here, so any Form with "tsMain", "gbAddress" and a control named
    ''' "AddressPanel" works.
    ''' </summary>
    Public Shared Sub ChangeAddress(Form As System.Windows.Forms.Form)

      Dim ToolStrip = CType(Form.Controls.Find("tsMain", True).First(), ToolStrip)
      Form.Controls.Find("gbAddress", True).First().Enabled = True
      ToolStrip.Items.Find("tsbChangeAddress", True).First().Enabled = False
      Form.Controls.Find("AddressPanel", True).First().Focus()

    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Unlinks the customer and sets every address and contact field to an empty string.
    ''' </summary>
    Private Shared Sub ClearCustomer(Model As Ralvaro.Platform.Database.ISimpleCustomer)

      Model.Customer = Nothing
      Model.Company = String.Empty
      Model.Name = String.Empty
      Model.Surname = String.Empty
      Model.Street = String.Empty
      Model.City = String.Empty
      Model.Zip = String.Empty
      Model.Email = String.Empty
      Model.Phone = String.Empty
      Model.Ico = String.Empty
      Model.Dic = String.Empty

    End Sub

#End Region

  End Class

End Namespace
