Imports Ralvaro.App.Desktop.ViewModels.Integration.Aukro

Namespace Forms
''' <summary>
''' Product card: title, description and the product panels on tabs. Title, description and the
''' Aukro offers go through events to the controller; the panels work on the product itself.
''' </summary>
Friend Class ProductForm
    Inherits BindingForm
    Implements IForm(Of ViewModels.ProductViewModel)

    ''' <summary>
    ''' Raised from the toolbar with the click's EventArgs. The handler runs before DetailPanel is
    ''' reloaded, so the panel shows what the handler changed.
    ''' </summary>
    Public Event BuyRequest(ByVal Sender As ProductForm, ByVal e As EventArgs)
    Public Event SellRequest(ByVal Sender As ProductForm, ByVal e As EventArgs)
    ''' <summary>
    ''' The title and description events are raised on Validated, after the view model already holds
    ''' the new text.
    ''' </summary>
    Public Event DescriptionChanged(ByVal Sender As ProductForm, ByVal e As EventArgs, ByVal Value As String)
    Public Event TitleChanged(ByVal Sender As ProductForm, ByVal e As EventArgs, ByVal Value As String)
    ''' <summary>
    ''' The Aukro events forward the panel's events one to one, with the form in place of the panel
    ''' as sender. Where there is an offer, it comes first in the arguments.
    ''' </summary>
    Public Event IntegrationAukroDealCollectionDisplayRequest(ByVal Sender As ProductForm)
    Public Event IntegrationAukroItemCollectionDisplayRequest(ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferAssignRequest(ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferCreateRequest(ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferDeleteRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferModifyRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferPlayRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As ProductForm)
    Public Event IntegrationAukroOfferStopRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As ProductForm)
    Public Event SelectedIntegrationAukroOfferChanged(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As ProductForm)

    ''' <summary>
    ''' Must be set before Load, which reads the title and description from it and hands it to the
    ''' Aukro panel.
    ''' </summary>
    Public Property ViewModel As ViewModels.ProductViewModel Implements IForm(Of ViewModels.ProductViewModel).ViewModel

    ''' <summary>
    ''' The product bound to the form; CType throws if DataSource holds another type.
    ''' </summary>
    Private ReadOnly Property Entity As Ralvaro.Platform.Database.Product
        Get
            Return CType(DataSource, Ralvaro.Platform.Database.Product)
        End Get
    End Property

    ''' <summary>
    ''' Lets the controller move the selection in the Aukro offer list.
    ''' </summary>
    Public Sub SelectIntegrationAukroOffer(ByVal OfferViewModel As OfferRowViewModel)
        IntegrationAukroPanel.SelectIntegrationAukroOffer(OfferViewModel)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Without AllowSave the OK button is both hidden and disabled, so the toolbar offers no
        ' way to confirm.
        If Not AllowSave Then
            tsbOK.Enabled = False
            tsbOK.Visible = False
        End If

        ' Shows the title in the default language only; TitleTextBox_Validated writes back to the
        ' same language slot.
        TitleTextBox.Text = ViewModel.Title.Values(ViewModel.Title.DefaultLanguage)
        DescriptionTextBox.Text = ViewModel.Description

        ' The detail panel is loaded and then refreshed. The same ReloadData runs again after the
        ' detail dialog, buy, sell and the panels' reload requests.
        DetailPanel.LoadData(Entity, Database)
        DetailPanel.ReloadData()
        ImagePanel.LoadData(Entity, Database)
        SalesPanel.LoadData(Entity, Database)
        SerialPanel.LoadData(Entity, Database)
        ServisPanel.LoadData(Entity, Database)
        ConfigurationPanel.LoadData(Entity, Database)
        IntegrationShopPanel.LoadData(Entity, Database)
        ' Unlike the other panels, the Aukro panel works from the view model and needs it before
        ' LoadData.
        IntegrationAukroPanel.ViewModel = ViewModel
        IntegrationAukroPanel.LoadData()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether by OK, Cancel or the close box.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only the grid layouts are kept here; the product is saved or reverted by the caller.
        ImagePanel.SaveData()
        SalesPanel.SaveData()
        SerialPanel.SaveData()
        ServisPanel.SaveData()
        ConfigurationPanel.SaveData()
        IntegrationShopPanel.SaveData()
        IntegrationAukroPanel.SaveData()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then tsbCancel.PerformClick()
    End Sub

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moves focus so the edited box validates and passes its value on before the form closes.
        ProcessTabKey(False)
        ' Title and description reach the view model on Validated, so after the focus move nothing
        ' else has to be copied here.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub tsbDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDetail.Click
        ' The detail form edits the product itself, so its changes are stored and kept or reverted
        ' with its result.
        Database.StoreChanges()
        ' The dialog edits the same Entity in the same Database and inherits AllowSave from this
        ' form.
        Using Form As New Product.DetailForm With {.Database = Database, .DataSource = Entity, .AllowSave = AllowSave}
            If Form.ShowDialog() = DialogResult.OK Then
                Database.CancelChanges()
            Else
                Database.RevertChanges()
            End If
        End Using
        ' Reloaded after either result, so the panel shows the kept or the reverted state.
        DetailPanel.ReloadData()
    End Sub

    Private Sub tsbBuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbBuy.Click
        RaiseEvent BuyRequest(Me, e)
        DetailPanel.ReloadData()
    End Sub

    Private Sub tsbSell_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSell.Click
        RaiseEvent SellRequest(Me, e)
        DetailPanel.ReloadData()
    End Sub

    ''' <summary>
    ''' Validated comes after focus leaves the box, which tsbOK_Click forces with ProcessTabKey. The
    ''' text goes into the default-language slot that Me_Load read.
    ''' </summary>
    Private Sub TitleTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles TitleTextBox.Validated
        ViewModel.Title.Values(ViewModel.Title.DefaultLanguage) = TitleTextBox.Text
        RaiseEvent TitleChanged(Me, e, TitleTextBox.Text)
    End Sub

    Private Sub DescriptionTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles DescriptionTextBox.Validated
        ViewModel.Description = DescriptionTextBox.Text
        RaiseEvent DescriptionChanged(Me, e, DescriptionTextBox.Text)
    End Sub

    ''' <summary>
    ''' Both the service and the sales panel ask for this; the detail and serial panels are
    ''' refreshed together.
    ''' </summary>
    Private Sub Panel_ReloadDetailRequest() Handles ServisPanel.ReloadDetailRequest, SalesPanel.ReloadDetailRequest
        DetailPanel.ReloadData()
        SerialPanel.ReloadData()
    End Sub

#Region "Aukro"

    ''' <summary>
    ''' Each handler in this region only re-raises the panel event as the form's own, so a listener
    ''' needs only the form.
    ''' </summary>
    Private Sub IntegrationAukroPanel_DealCollectionDisplayRequest(ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.DealCollectionDisplayRequest
        RaiseEvent IntegrationAukroDealCollectionDisplayRequest(Me)
    End Sub

    Private Sub IntegrationAukroPanel_ItemCollectionDisplayRequest(ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.ItemCollectionDisplayRequest
        RaiseEvent IntegrationAukroItemCollectionDisplayRequest(Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferAssignRequest(ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferAssignRequest
        RaiseEvent IntegrationAukroOfferAssignRequest(Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferCreateRequest(ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferCreateRequest
        RaiseEvent IntegrationAukroOfferCreateRequest(Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferDeleteRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferDeleteRequest
        RaiseEvent IntegrationAukroOfferDeleteRequest(OfferViewModel, Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferModifyRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferModifyRequest
        RaiseEvent IntegrationAukroOfferModifyRequest(OfferViewModel, Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferPlayRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferPlayRequest
        RaiseEvent IntegrationAukroOfferPlayRequest(OfferViewModel, Me)
    End Sub

    Private Sub IntegrationAukroPanel_OfferStopRequest(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.OfferStopRequest
        RaiseEvent IntegrationAukroOfferStopRequest(OfferViewModel, Me)
    End Sub

    Private Sub IntegrationAukroPanel_SelectedOfferChanged(ByVal OfferViewModel As OfferRowViewModel, ByVal Sender As Product.IntegrationAukroPanel) Handles IntegrationAukroPanel.SelectedOfferChanged
        RaiseEvent SelectedIntegrationAukroOfferChanged(OfferViewModel, Me)
    End Sub

#End Region

End Class
End Namespace
