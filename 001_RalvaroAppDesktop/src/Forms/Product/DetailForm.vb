' Edits a product's VAT rate, optional deposit and parcel list in a dialog bound to the product
' through DataSource. On load it fills the VAT choices from the database and shows either the
' stored deposit or a default computed from the price, then binds the parcel grid. OK writes the
' VAT and deposit back to the product, while cancel closes only when AcceptChanges on the database
' returns true. Parcels are added, edited or removed through a ParcelForm dialog, and values are
' copied between entity and view model in both directions. The Enter and Escape keys are routed to
' the OK and cancel buttons.
Option Strict Off
Imports Ralvaro.Model
Imports Ralvaro.App.Desktop.Helpers

Namespace Forms.Product
Friend Class DetailForm
    Inherits BindingForm

    Private Model As ProductParcel
    Private WithEvents Form As ParcelForm

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moving focus off the current control first lets its pending value be validated and
        ' pushed to the binding before the values below are read.
        ProcessTabKey(False)
        CType(DataSource, Ralvaro.Platform.Database.Product).Vat = Convert.ToByte(VatComboBox.SelectedValue)
        ' An unchecked deposit is stored as Nothing, so Deposit.HasValue on the next load decides
        ' the checkbox state.
        If DepositCheckBox.Checked Then
            CType(DataSource, Ralvaro.Platform.Database.Product).Deposit = DepositTextBox.Value
        Else
            CType(DataSource, Ralvaro.Platform.Database.Product).Deposit = Nothing
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ProcessTabKey(False)
        If AcceptChanges(Database) Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without AllowSave only the cancel path is left.
        If AllowSave = False Then
            tsbOK.Enabled = False
            tsbOK.Visible = False
        End If

        ' Each VAT row becomes a pair whose key is the rate and whose text adds a percent sign, so
        ' a rate of 21 shows as "21 %".
        VatComboBox.DataSource = (From x In Database.Vat.ToList()
                            Select New ViewModels.KeyValueViewModel(Of Byte, String) With {
                                .Key = x.Value,
                                .Value = String.Format("{0} %", x.Value)}).ToList()
        VatComboBox.SelectedValue = CType(DataSource, Ralvaro.Platform.Database.Product).Vat
        DepositCheckBox.Checked = CType(DataSource, Ralvaro.Platform.Database.Product).Deposit.HasValue
        If CType(DataSource, Ralvaro.Platform.Database.Product).Deposit.HasValue Then
            DepositTextBox.Value = CType(DataSource, Ralvaro.Platform.Database.Product).Deposit.Value
        Else
            ' With no stored deposit the box still holds a suggested value, ready when the deposit
            ' checkbox is ticked.
            DepositTextBox.Value = GetDefaultDepositValue()
        End If

        ParcelBGV.ViewProvider = New RalvaroViewProvider()
        ParcelBGV.AutoGenerateColumns = False
        ParcelBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of ProductParcel)(CType(DataSource, ProductBase).ParcelCollection)
        ParcelBGV.LoadView()
    End Sub
    Private Function GetDefaultDepositValue() As Decimal
        ' Uses the first Setting row only. For a price of 250 and a percent of 30 this gives 250 *
        ' 30 / 100 = 75, and Math.Round on a Decimal rounds halves to even, so 12.5 becomes 12.
        Return Math.Round((CType(DataSource, Ralvaro.Platform.Database.Product).GetPrice() * CType(Database.Setting.First().InvoiceProformaPercent, Decimal)) / 100)
    End Function
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pairs with LoadView called on the grid during load.
        ParcelBGV.SaveView()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                tsbOK.PerformClick()
            Case System.Windows.Forms.Keys.Escape
                cmdCancel.PerformClick()
        End Select
    End Sub

    Private Sub AddParcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddParcelButton.Click
        ' The new parcel is linked to the product only if the dialog returns OK.
        Model = Database.ProductParcel.Create()
        Form = New ParcelForm() With {
            .ViewModel = GetViewModel(Model)}
        If Form.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SaveViewModel(Form.ViewModel, Model)
            AddRelatedEntity("product", "product_parcel", DataSource, Model)
            BasicGridViewHelper.SelectEntity(ParcelBGV, Model)
        End If
        Form.Dispose()
    End Sub
    Private Sub EditParcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditParcelButton.Click, ParcelBGV.DoubleClick
        Model = BasicGridViewHelper.GetSelectedEntity(Of ProductParcel)(ParcelBGV)
        If Model IsNot Nothing Then
            ' StoreChanges before the dialog pairs with CancelChanges after OK and RevertChanges
            ' after cancel, so the parcel's edits are either kept or undone.
            Database.StoreChanges()
            Form = New ParcelForm() With {
                .ViewModel = GetViewModel(Model)}
            If Form.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                SaveViewModel(Form.ViewModel, Model)
                Database.CancelChanges()
                ' Refreshes the grid so it shows the values just copied into the entity.
                ParcelBGV.RefreshView()
                BasicGridViewHelper.SelectEntity(ParcelBGV, Model)
            Else
                Database.RevertChanges()
            End If
            Form.Dispose()
        End If
    End Sub
    Private Sub RemoveParcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveParcelButton.Click
        BasicGridViewHelper.RemoveRelated("product", "product_parcel", DataSource, ParcelBGV, Database, False)
    End Sub

    Private Sub ckbDepositRequired_CheckedChanged(sender As Object, e As EventArgs) Handles ckbDepositRequired.CheckedChanged
        ' The deposit checkbox can be used only while a deposit is required.
        DepositCheckBox.Enabled = ckbDepositRequired.Checked
    End Sub

    Private Sub DepositCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DepositCheckBox.CheckedChanged
        DepositTextBox.Enabled = DepositCheckBox.Checked
        DepositCurrencyLabel.Enabled = DepositCheckBox.Checked
        ' Unchecking resets the box to the computed default, so ticking it again starts from the
        ' price-based value, not from an old entry.
        If Not DepositCheckBox.Checked Then
            DepositTextBox.Value = GetDefaultDepositValue()
        End If
    End Sub

    ''' <summary>
    ''' Copies the flat size and weight fields into nested view models, so ParcelForm edits a copy
    ''' and the entity stays unchanged until SaveViewModel writes it back.
    ''' </summary>
    Private Function GetViewModel(Model As ProductParcel) As ViewModels.Product.ParcelViewModel
        Return New ViewModels.Product.ParcelViewModel With {
            .Title = Model.Title,
            .Size = New ViewModels.SizeViewModel With {
                .Depth = Model.SizeDepth,
                .Height = Model.SizeHeight,
                .Width = Model.SizeWidth,
                .Unit = Model.SizeUnit
            },
            .Weight = New ViewModels.WeightViewModel With {
                .Value = Model.Weight,
                .Unit = Model.WeightUnit
            }
        }
    End Function
    Private Sub SaveViewModel(ViewModel As ViewModels.Product.ParcelViewModel, Model As ProductParcel)
        With ViewModel
            Model.Title = .Title
            Model.SizeDepth = .Size.Depth
            Model.SizeHeight = .Size.Height
            Model.SizeWidth = .Size.Width
            Model.SizeUnit = .Size.Unit
            Model.Weight = .Weight.Value
            Model.WeightUnit = .Weight.Unit
        End With
    End Sub
End Class
End Namespace
