' Edits a parcel carrier's title, abbreviation and type list in a dialog. LoadView copies
' everything from ViewModel into the controls, so ViewModel must be set before the form loads. The
' form does not write back to ViewModel. Instead it raises events: the text boxes' Validated
' handlers raise the title and abbreviation events, and the buttons raise add, edit and remove
' requests. After each request it calls LoadView again, so handlers should update ViewModel before
' they return.
Namespace Forms
Friend Class ParcelCarrierForm
    Implements IForm(Of ViewModels.ParcelCarrierViewModel)

    Event TitleChanged(ByVal Sender As ParcelCarrierForm, ByVal Value As String)
    Event AbbreviationChanged(ByVal Sender As ParcelCarrierForm, ByVal Value As String)
    Event AddRequest(ByVal Sender As ParcelCarrierForm)
    Event EditRequest(ByVal Sender As ParcelCarrierForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)
    Event RemoveRequest(ByVal Sender As ParcelCarrierForm, ByVal ViewModel As ViewModels.ComboBoxItemViewModel)

    ' Properties
    Public Property ViewModel As ViewModels.ParcelCarrierViewModel Implements IForm(Of ViewModels.ParcelCarrierViewModel).ViewModel
    ' Constructors
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        TypeBGV.ViewProvider = New RalvaroViewProvider
    End Sub
    ' Methods
    Private Sub LoadView()
        With Me.ViewModel
            Me.TitleTextBox.Text = .Title
            Me.TitleAbbreviationTextBox.Text = .TitleAbbreviation

            ' A new BindingListView is wrapped around TypeList on every call, so the grid shows
            ' the list as the handlers left it. The saved column sort has to be reapplied because
            ' the data source is new.
            Me.TypeBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of ViewModels.ComboBoxItemViewModel)(.TypeList)
            Me.TypeBGV.LoadColumnSort()

            Helpers.BasicGridViewHelper.SelectEntity(Me.TypeBGV, .SelectedType)
        End With
    End Sub
    ' Event handlers
    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moving focus away makes a text box that is still being edited fire Validated. Its change
        ' event is then raised before the dialog closes.
        Me.ProcessTabKey(False)
        Me.TypeBGV.SaveColumnSort()

        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including Cancel, whereas the column sort is saved only on OK.
        Me.TypeBGV.SaveView()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Turning off generated columns before the saved view loads keeps the grid limited to the
        ' columns that view defines.
        Me.TypeBGV.AutoGenerateColumns = False
        Me.TypeBGV.LoadView()
        Me.LoadView()
    End Sub
    Private Sub TitleTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles TitleTextBox.Validated
        RaiseEvent TitleChanged(Me, Me.TitleTextBox.Text)
    End Sub
    Private Sub TitleAbbreviationTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles TitleAbbreviationTextBox.Validated
        RaiseEvent AbbreviationChanged(Me, Me.TitleAbbreviationTextBox.Text)
    End Sub
    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        RaiseEvent AddRequest(Me)
        LoadView()
    End Sub
    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditButton.Click, TypeBGV.CellMouseDoubleClick
        If Me.TypeBGV.CurrentRow Is Nothing Then Return
        ' DataBoundItem is the BindingListView's wrapper, and its Object property is the
        ' underlying ComboBoxItemViewModel.
        RaiseEvent EditRequest(Me, CType(Me.TypeBGV.CurrentRow.DataBoundItem.Object, ViewModels.ComboBoxItemViewModel))
        LoadView()
    End Sub
    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveButton.Click
        If Me.TypeBGV.CurrentRow Is Nothing Then Return
        RaiseEvent RemoveRequest(Me, CType(Me.TypeBGV.CurrentRow.DataBoundItem.Object, ViewModels.ComboBoxItemViewModel))
        LoadView()
    End Sub
End Class
End Namespace
