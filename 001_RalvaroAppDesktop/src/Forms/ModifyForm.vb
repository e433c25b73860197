' Collects up to three optional changes (category, account and price) in a modal dialog and
' reports each one to a listener through events instead of storing it. Each check box enables its
' own inputs. While the account or price box is cleared, the matching event carries Nothing in
' place of a value. The caller supplies the button text and the account list through write-only
' properties, then reads the OK result from ShowDialog.
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Platform.Database

Namespace Forms
Public Class ModifyForm
    Implements WinFormToolkit.IForm

    Public Event CategoryChecked(Sender As ModifyForm, Value As Boolean)
    Public Event CategoryClicked(Sender As ModifyForm)
    Public Event AccountChanged(Sender As ModifyForm, Account As IntegrationAukroAccount)
    Public Event PriceChanged(Sender As ModifyForm, Instruction As IntegrationAukroOfferPriceModificationInstruction)
    ''' <summary>
    ''' The form never chooses a category itself. It raises CategoryClicked and shows whatever text
    ''' is set here.
    ''' </summary>
    Public WriteOnly Property Category As String
        Set(value As String)
            CategoryButton.Text = value
        End Set
    End Property

    Public WriteOnly Property AccountCollection As IEnumerable(Of IntegrationAukroAccount)
        Set(value As IEnumerable(Of IntegrationAukroAccount))
            AccountComboBox.DataSource = value
        End Set
    End Property

    Public Overloads Function ShowDialog() As DialogResult Implements WinFormToolkit.IForm.ShowDialog
        Return MyBase.ShowDialog()
    End Function

    Private Sub CategoryCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CategoryCheckBox.CheckedChanged
        CategoryButton.Enabled = CategoryCheckBox.Checked
        RaiseEvent CategoryChecked(Me, CategoryCheckBox.Checked)
    End Sub

    Private Sub PriceCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PriceCheckBox.CheckedChanged
        PriceMethodPanel.Enabled = PriceCheckBox.Checked
        PriceTextBox.Enabled = PriceCheckBox.Checked
        PriceUnitLabel.Enabled = PriceCheckBox.Checked
    End Sub

    ''' <summary>
    ''' One handler serves five events. Picking a radio button fires CheckedChanged on both the old
    ''' and the new button, so a single click can raise PriceChanged twice. Typing only counts once
    ''' the text box loses focus and Validated fires.
    ''' </summary>
    Private Sub Price_Changed(sender As Object, e As EventArgs) Handles PriceCheckBox.CheckedChanged, PriceTextBox.Validated, AbsolutePriceValueRadioButton.CheckedChanged, AbsolutePriceChangeRadioButton.CheckedChanged, RelativePriceChangeRadioButton.CheckedChanged
        RaiseEvent PriceChanged(Me, If(PriceCheckBox.Checked, New IntegrationAukroOfferPriceModificationInstruction(GetPriceChangeMethod(), PriceTextBox.Value), Nothing))
    End Sub

    ''' <summary>
    ''' Both absolute methods share the currency unit. The relative method switches the unit to
    ''' percent.
    ''' </summary>
    Private Sub AbsolutePriceRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles AbsolutePriceValueRadioButton.CheckedChanged, AbsolutePriceChangeRadioButton.CheckedChanged
        PriceUnitLabel.Text = "CZK"
    End Sub

    Private Sub RelativePriceChangeRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RelativePriceChangeRadioButton.CheckedChanged
        PriceUnitLabel.Text = "%"
    End Sub

    Private Sub AccountCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AccountCheckBox.CheckedChanged
        AccountComboBox.Enabled = AccountCheckBox.Checked
        RaiseEvent AccountChanged(Me, If(AccountCheckBox.Checked, AccountComboBox.SelectedItem, Nothing))
    End Sub

    ''' <summary>
    ''' This throws if no method button is checked. Price_Changed calls it only while the price box
    ''' is checked.
    ''' </summary>
    Private Function GetPriceChangeMethod() As PriceChangeMethod
        If AbsolutePriceValueRadioButton.Checked Then
            Return PriceChangeMethod.AbsoluteValue
        ElseIf AbsolutePriceChangeRadioButton.Checked Then
            Return PriceChangeMethod.AbsoluteChange
        ElseIf RelativePriceChangeRadioButton.Checked Then
            Return PriceChangeMethod.RelativeChange
        Else
            Throw New NotImplementedException()
        End If
    End Function

    ''' <summary>
    ''' Selection changes are forwarded only while the account option is on. Turning it off sends
    ''' Nothing from AccountCheckBox_CheckedChanged.
    ''' </summary>
    Private Sub AccountComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles AccountComboBox.SelectedValueChanged
        If AccountCheckBox.Checked Then RaiseEvent AccountChanged(Me, AccountComboBox.SelectedItem)
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Setting DialogResult on a modal form closes it, so ShowDialog returns OK.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub CategoryButton_Click(sender As Object, e As EventArgs) Handles CategoryButton.Click
        RaiseEvent CategoryClicked(Me)
    End Sub

End Class
End Namespace
