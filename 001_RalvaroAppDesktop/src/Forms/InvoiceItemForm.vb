Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
''' <summary>
''' Edits one invoice line; title and quantity go to the view model on save, while price changes
''' reach the caller only through the re-raised events.
''' </summary>
Friend Class InvoiceItemForm
    Implements IForm(Of InvoiceItemViewModel)
    Public Event TitleChanged(Sender As InvoiceItemForm, Value As String)
    Public Event QuantityChanged(Sender As InvoiceItemForm, Value As Short)
    Public Event ValueChangeRequest(Sender As InvoiceItemForm, e As EventArgs, Value As Decimal)
    Public Event VatInclusionChangeRequest(Sender As InvoiceItemForm, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean)
    Public Event VatRateChangeRequest(Sender As InvoiceItemForm, e As EventArgs, Price As Decimal, Value As Byte)
    ''' <summary>
    ''' Must be set before the form loads, because LoadView and SaveView read it without a null
    ''' check.
    ''' </summary>
    Public Property ViewModel As InvoiceItemViewModel Implements IForm(Of InvoiceItemViewModel).ViewModel
    ''' <summary>
    ''' Naplní texty
    ''' </summary>
    Private Sub LoadView()
        With ViewModel
            ' Title
            TitleTextBox.Text = .Title
            ' Quantity
            QuantityTextBox.Text = .Quantity.ToString
        End With
        ' Price
        PriceControl.LoadViewModel(ViewModel.Price)
    End Sub ' LoadView
    ''' <summary>
    ''' Znovu načte zobrazené texty
    ''' </summary>
    Private Sub ReloadView()
        ' Saves first, so text typed but not yet saved is not overwritten by the reload.
        SaveView()
        LoadView()
    End Sub ' ReloadView
    ''' <summary>
    ''' Zobrazení se uloží do view modelu
    ''' </summary>
    Private Sub SaveView()
        ' Only title and quantity are written back; the price is never read back from PriceControl
        ' here.
        With ViewModel
            ' Name
            .Title = TitleTextBox.Text
            ' Quantity
            ' The quantity is written back only when the text parses as Short.
            Dim Quantity As Short
            If Short.TryParse(QuantityTextBox.Text, Quantity) Then
                .Quantity = Quantity
            End If
        End With
    End Sub ' SaveView
#Region " Form Events "
    ''' <summary>
    ''' Při načtení formuláře načte data
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadView()
    End Sub ' Me_Load
    ''' <summary>
    ''' Zavření formuláře
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Reakce na zadání klávesy
        Select Case e.KeyCode
            ' Needs KeyPreview, set in the designer; going through OK moves focus on, so the last
            ' edited box validates and raises its change event before saving.
            Case Keys.Enter
                ' Enter - uloží data
                tsbOK.PerformClick()
            Case Keys.Escape
                ' Escape - zavře formulář
                tsbCancel.PerformClick()
        End Select ' Switch e.KeyCode
    End Sub ' Me_KeyDown
#End Region ' Form Events
#Region " Toolbar Events "
    ''' <summary>
    ''' Potvrzení editace + zavření formuláře
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Last validations ...
        ' Perform validation event
        ProcessTabKey(True)
        ' Save data
        SaveView()
        ' Close form
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub 'tsbOK_Click
    ''' <summary>
    ''' Zrušení editace + zavření formuláře 
    ''' </summary>
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ' Close form
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub 'tsbCancel_Click
#End Region ' Toolbar Events
#Region " Local Events "
#Region " Title "
    ''' <summary>
    ''' Při vstupu do textového políčka ho označí 
    ''' </summary>
    Private Sub TitleTextBox_GotFocus(sender As Object, e As EventArgs) Handles TitleTextBox.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub ' TitleTextBox_GotFocus
    ''' <summary>
    ''' Potvrzení zadání textu v políčku
    ''' </summary>
    Private Sub TitleTextBox_Validated(sender As Object, e As EventArgs) Handles TitleTextBox.Validated
        ' Thread-Safe
        RaiseEvent TitleChanged(Me, TitleTextBox.Text)
    End Sub ' TitleTextBox_Validated
#End Region ' Title
#Region " Quantity "
    ''' <summary>
    ''' Při vstupu do textového políčka ho označí 
    ''' </summary>
    Private Sub QuantityTextBox_GotFocus(sender As Object, e As EventArgs) Handles QuantityTextBox.GotFocus
        DirectCast(sender, MaskedTextBox).SelectAll()
    End Sub ' QuantityTextBox_GotFocus
    ''' <summary>
    ''' Potvrzení zadání textu v políčku
    ''' </summary>
    Private Sub QuantityTextBox_Validated(sender As Object, e As EventArgs) Handles QuantityTextBox.Validated
        ' Thread-safe
        Dim Quantity As Short
        ' The event fires only for text that parses as Short: "12" gives 12, while "40000" (above
        ' 32767) or empty text raises nothing.
        If Short.TryParse(QuantityTextBox.Text, Quantity) Then
            RaiseEvent QuantityChanged(Me, Quantity)
        End If
    End Sub ' QuantityTextBox_Validated
#End Region ' Quantity
#Region " Price "
    ''' <summary>
    ''' Re-raised with the form as sender; e and the values pass through unchanged.
    ''' </summary>
    Private Sub PriceControl_ValueChangeRequest(Sender As Controls.PriceControl, e As EventArgs, Value As Decimal) Handles PriceControl.ValueChangeRequest
        RaiseEvent ValueChangeRequest(Me, e, Value)
    End Sub ' PriceControl_ValueChangeRequest
    Private Sub PriceControl_VatInclusionChangeRequest(Sender As Controls.PriceControl, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean) Handles PriceControl.VatInclusionChangeRequest
        RaiseEvent VatInclusionChangeRequest(Me, e, Price, IsVatIncluded)
    End Sub ' PriceControl_VatInclusionChangeRequest
    Private Sub PriceControl_VatRateChangeRequest(Sender As Controls.PriceControl, e As EventArgs, Price As Decimal, Value As Byte) Handles PriceControl.VatRateChangeRequest
        RaiseEvent VatRateChangeRequest(Me, e, Price, Value)
    End Sub ' PriceControl_VatRateChangeRequest
#End Region ' Price
#End Region ' Local Events
End Class ' InvoiceItemForm
End Namespace
