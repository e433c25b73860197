' A WinForms dialog for editing an Aukro offer, bound to an OfferViewModel through IForm. On Load
' it copies the offer's title and description into text boxes. It does not write edits back to the
' ViewModel itself; instead, each edited value is reported through events raised when a text box
' validates, and listeners apply it. Keyboard shortcuts drive the OK and Cancel buttons and tab
' switching, and the shipment grid view's layout is saved when the form closes.
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Models.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform

Namespace Forms.Integration
    Friend Class IntegrationAukroItemForm
        Implements IForm(Of ViewModels.Shop.Aukro.OfferViewModel)

        Private ConfigurationFormController As ShopAukroOfferProductConfigurationFormController
        Private ShipmentBLV As Equin.ApplicationFramework.BindingListView(Of Ralvaro.Platform.Database.IntegrationAukroOfferShipment)


        ''' <summary>
        ''' ViewModel must be assigned before the form loads, because the With block dereferences it
        ''' and a Nothing ViewModel throws a NullReferenceException here.
        ''' </summary>
        Private Sub LoadView()
            With Me.ViewModel
                TitleTextBox.Text = .Title
                DescriptionTextBox.Text = .Description
            End With
        End Sub


        ''' <summary>
        ''' Every event passes the form itself as sender, so one listener can serve several open
        ''' offer forms.
        ''' </summary>
        Public Event AccountChanged(ByVal ViewModel As Ralvaro.App.Desktop.ViewModels.ComboBoxItemViewModel, ByVal Sender As IntegrationAukroItemForm)
        Public Property ViewModel As Ralvaro.App.Desktop.ViewModels.Shop.Aukro.OfferViewModel Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Shop.Aukro.OfferViewModel).ViewModel
        Public Event TitleChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As String)
        Public Event DescriptionChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As String)
        Public Event PropagationBoldChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As Boolean)
        Public Event PropagationCategoryPageChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As Boolean)
        Public Event PropagationHighlightChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As Boolean)
        Public Event PropagationMainPageChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As Boolean)
        Public Event PropagationPriorChanged(ByVal Sender As IntegrationAukroItemForm, ByVal Value As Boolean)
        Public Event ShowProductRequest(ByVal Sender As IntegrationAukroItemForm)

        ''' <summary>
        ''' ShipmentBGV is created inside InitializeComponent, so its ViewProvider can only be
        ''' assigned after that call.
        ''' </summary>
        Public Sub New()

            ' This call is required by the designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            Me.ShipmentBGV.ViewProvider = New RalvaroViewProvider
        End Sub
        Private Sub SaveData()
            SaveCategoryFields()
        End Sub

        ''' <summary>
        ''' ProcessTabKey(False) moves focus to the previous control, so the control being edited
        ''' loses focus and fires Validated. That raises any pending TitleChanged or
        ''' DescriptionChanged before DialogResult closes the modal dialog; without it, the last
        ''' edit would go unreported.
        ''' </summary>
        Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
            Me.ProcessTabKey(False)
            SaveData()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End Sub

        ''' <summary>
        ''' Focus is moved here too, so a text box being edited still raises its change event even
        ''' when the dialog is cancelled.
        ''' </summary>
        Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
            Me.ProcessTabKey(False)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Sub

        Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            LoadView()
            ShowCategory()

            LoadGallery()
        End Sub

        ''' <summary>
        ''' The grid layout is saved on every close, whether the dialog ended with OK or Cancel.
        ''' </summary>
        Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ShipmentBGV.SaveView()
        End Sub

        Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter is left alone while the description box has focus, so it can take line
                    ' breaks there instead of confirming the dialog.
                    If Not DescriptionTextBox.Focused Then
                        tsbOK.PerformClick()
                    End If
                Case Keys.Escape
                    cmdCancel.PerformClick()
            End Select
            ' Alt+1 to Alt+9 select tabs 0 to 8, since Keys.D1 to Keys.D9 are consecutive. For
            ' example, Alt+3 gives D3 - D1 = 2, the third tab. A digit beyond the tab count is
            ' ignored and left unhandled.
            If e.Alt AndAlso (e.KeyCode >= Keys.D1 And e.KeyCode <= Keys.D9) Then
                Dim TabIndex As Byte = CByte(e.KeyCode - Keys.D1)
                If TabIndex < MainTabControl.TabPages.Count Then
                    MainTabControl.SelectedIndex = TabIndex
                    e.Handled = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Validated fires only after focus leaves and validation succeeds, so listeners receive
        ''' the committed text rather than every keystroke.
        ''' </summary>
        Private Sub TitleTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleTextBox.Validated
            RaiseEvent TitleChanged(Me, Me.TitleTextBox.Text)
        End Sub

        Private Sub DescriptionTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.Validated
            RaiseEvent DescriptionChanged(Me, Me.DescriptionTextBox.Text)
        End Sub

        Private Sub ChooseCategoryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseCategoryButton.Click

        End Sub


        Private Sub ShowCategory()

        End Sub

        ''' <summary>
        ''' Builds the full category path recursively by walking Parent up to the root, with Nothing
        ''' as the end of the chain. For example, a root "Electronics" with a child "Phones" gives
        ''' "Electronics &gt; Phones". A Nothing category gives an empty string. An ancestor whose
        ''' path resolves to an empty string is left out without a separator.
        ''' </summary>
        Private Function GetCategoryName(ByVal Category As Ralvaro.Platform.Database.IntegrationAukroCategory) As String
            If Not Category Is Nothing Then
                Dim ParentsName As String = GetCategoryName(Category.Parent)
                If ParentsName = String.Empty Then
                    Return Category.Name
                Else
                    Return ParentsName & " > " & Category.Name
                End If
            Else
                Return String.Empty
            End If
        End Function

        Private Sub LoadCategoryFields()

        End Sub

        Public Sub SaveCategoryFields()

        End Sub


#Region " Obrázky "
        Private Sub tsbImageChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImageChoose.Click

        End Sub

        Private Sub tsbImageDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImageDownload.Click

        End Sub

        Private Sub tsbImageUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImageUpload.Click

        End Sub

        Private Sub tsbImageUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImageUp.Click

        End Sub

        Private Sub tsbImageDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImageDown.Click

        End Sub


        Private Sub ImageListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageListView.DoubleClick

        End Sub

        Private Sub ImageListView_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ImageListView.DragDrop

        End Sub

        Private Sub ImageListView_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ImageListView.DragEnter
            ' Only file drops are accepted, shown with the copy cursor; any other data gets the
            ' no-drop cursor.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End Sub

        Private Sub ImageListView_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ImageListView.ItemDrag

        End Sub

        Private Sub LoadGallery()

        End Sub

        ''' <summary>
        ''' Each item is selected if its text exactly matches one of the names and deselected
        ''' otherwise, so earlier selections are replaced. Passing Nothing throws.
        ''' </summary>
        Private Sub SelectImages(ByVal FileNames As List(Of String))
            For Each Item As ListViewItem In Me.ImageListView.Items
                Item.Selected = FileNames.Contains(Item.Text)
            Next
        End Sub

        Private Function GetImagesToChoose() As List(Of Ralvaro.Platform.Database.ProductImage)

        End Function

#End Region

    End Class

End Namespace
