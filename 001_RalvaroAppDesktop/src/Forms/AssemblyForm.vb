' Runs a dialog for editing an assembly view model. On load it restores the grid layout, then
' copies the view model's text, title and product list into the controls. The add, edit and remove
' actions do not change data here: they raise events for a handler to update the view model, then
' reload the view so the grid shows the result. Title edits are reported through TitleChanged once
' the text box validates, and the grid layout is saved when the form closes.
Namespace Forms
Friend Class AssemblyForm
    Implements IForm(Of ViewModels.AssemblyViewModel)
    Public Event TitleChanged(Sender As AssemblyForm, Value As String)
    Public Property ViewModel As ViewModels.AssemblyViewModel Implements IForm(Of ViewModels.AssemblyViewModel).ViewModel
    Public Event AddRequest(Sender As AssemblyForm)
    Public Event EditRequest(Sender As AssemblyForm, ViewModel As ViewModels.Assembly.ProductRowViewModel)
    Public Event RemoveRequest(Sender As AssemblyForm, ViewModel As ViewModels.Assembly.ProductRowViewModel)

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProductBGV.ViewProvider = New RalvaroViewProvider
    End Sub
    ''' <summary> Načte model do controlu </summary>
    Private Sub LoadView()
        With Me.ViewModel
            Me.Text = .Text
            Me.TitleTextBox.Text = .Title
            ' Wrapping Products in a BindingListView makes each grid row's DataBoundItem a wrapper
            ' around the product, which is why the edit and remove handlers read its Object
            ' property.
            Me.ProductBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of Ralvaro.App.Desktop.ViewModels.Assembly.ProductRowViewModel)(.Products)
            Me.ProductBGV.LoadColumnSort()
            Helpers.BasicGridViewHelper.SelectEntity(Me.ProductBGV, .SelectedProduct)
        End With
    End Sub
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus off the current control lets pending validation run, so an edited title
        ' raises TitleChanged before the dialog result closes the form.
        Me.ProcessTabKey(False)
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ProductBGV.SaveView()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Columns are not generated from the data source, so the grid keeps only the columns
        ' restored by its saved layout.
        Me.ProductBGV.AutoGenerateColumns = False
        Me.ProductBGV.LoadView()
        Me.LoadView()
    End Sub
    Private Sub TitleTextBox_Validated(sender As Object, e As EventArgs) Handles TitleTextBox.Validated
        RaiseEvent TitleChanged(Me, Me.TitleTextBox.Text)
    End Sub
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        RaiseEvent AddRequest(Me)
        Me.LoadView()
    End Sub
    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ProductBGV.CellDoubleClick, EditButton.Click
        ' If no row is selected, nothing is raised and the view is not reloaded.
        If Me.ProductBGV.CurrentRow Is Nothing Then Return
        RaiseEvent EditRequest(Me, Me.ProductBGV.CurrentRow.DataBoundItem.Object)
        Me.LoadView()
    End Sub
    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        If Me.ProductBGV.CurrentRow Is Nothing Then Return
        RaiseEvent RemoveRequest(Me, Me.ProductBGV.CurrentRow.DataBoundItem.Object)
        Me.LoadView()
    End Sub

End Class
End Namespace
