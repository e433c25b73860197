' Edits invoice settings: the proforma percentage and the invoice prefixes held in the context's
' local cache. LoadData must run first, because it stores the context and creates the dialog
' controller that the other members use. LoadViewModel rebuilds the list each time and refills
' ModelMapping, which lets a selected row be turned back into its prefix. It then refreshes the
' Edit and Remove buttons. Add, edit and remove change only the local cache, and SaveData writes
' back only the percentage.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controllers

Namespace Forms.Setting
Friend Class InvoicePanel

#Region " Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Maps each list row to the prefix it shows.
        Me.ModelMapping = New Dictionary(Of ListViewItem, InvoicePrefix)

    End Sub

#End Region

#Region " Data"

    Public Sub LoadData(ByVal DB As Ralvaro.Platform.Database.Context)

        Me.DB = DB
        Me.FormController = New Form.InvoicePrefixFormController(DB)

        ' Setting.First requires at least one settings row.
        ProformaPercentTextBox.Text = DB.Setting.First.InvoiceProformaPercent.ToString

        Call Me.LoadViewModel()

    End Sub

    Public Sub SaveData()

        Dim number As SByte

        ' Text that is not a signed byte (-128 to 127), such as "200" or an empty box, leaves the
        ' stored percentage unchanged.
        If SByte.TryParse(ProformaPercentTextBox.Text, number) Then
            DB.Setting.First.InvoiceProformaPercent = number
        End If

    End Sub

#End Region

#Region " Invoice Prefix"

    Private ReadOnly ModelMapping As IDictionary(Of ListViewItem, InvoicePrefix)
    Private ReadOnly TypeAdapter As New Adapters.InvoiceTypeViewModelAdapter

    Private DB As Ralvaro.Platform.Database.Context
    Private FormController As Form.InvoicePrefixFormController

    Private Sub LoadViewModel()

        ' Rows and mapping are cleared together, so the old selection is lost and callers reselect
        ' afterwards.
        Me.ModelMapping.Clear()
        Me.PrefixListView.Items.Clear()

        For Each Model As InvoicePrefix In Me.DB.InvoicePrefix.Local.ToList
            Dim item As New ListViewItem({Model.Id, Me.TypeAdapter.GetViewModel(Model.Type)})
            Me.ModelMapping(item) = Model
            Me.PrefixListView.Items.Add(item)
        Next

        Call Me.LoadViewModelButton()

    End Sub

    Private Sub LoadViewModelButton()

        Me.EditButton.Enabled = Me.IsEditButtonEnabled
        Me.RemoveButton.Enabled = Me.IsRemoveButtonEnabled

    End Sub

    Private Function IsEditButtonEnabled() As Boolean

        Dim prefix = Me.GetSelectedPrefix

        If Not prefix Is Nothing Then
            ' A prefix that any invoice in the database already uses can't be edited. This query
            ' runs on every selection change.
            Return Not Me.DB.Invoice.Any(Function(x) x.IdPrefix = prefix.Id)
        Else
            Return False
        End If

    End Function

    Private Function IsRemoveButtonEnabled() As Boolean

        Dim prefix = Me.GetSelectedPrefix

        If Not prefix Is Nothing Then
            Return Not Me.DB.Invoice.Any(Function(x) x.IdPrefix = prefix.Id)
        Else
            Return False
        End If

    End Function

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        ' The new prefix defaults to the Invoice type and joins the local cache only when the
        ' dialog returns OK.
        Dim Model = Me.DB.InvoicePrefix.Create
        Model.Type = InvoiceType.Invoice

        If Me.FormController.ShowDialog(Model) = DialogResult.OK Then
            Me.DB.InvoicePrefix.Local.Add(Model)
            Me.LoadViewModel()
            Me.SelectPrefix(Model)
        End If

    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles PrefixListView.MouseDoubleClick, EditButton.Click

        Dim prefix = Me.GetSelectedPrefix

        ' The check is repeated because a double-click on the list does not go through the
        ' button's enabled state.
        If Not prefix Is Nothing AndAlso Me.IsEditButtonEnabled AndAlso Me.FormController.ShowDialog(prefix) = DialogResult.OK Then
            Call Me.LoadViewModel()
            Call Me.SelectPrefix(prefix)
        End If

    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click

        Dim prefix = Me.GetSelectedPrefix

        If Not prefix Is Nothing Then
            ' Usage is not rechecked here, so this relies on the Remove button being disabled.
            Me.DB.InvoicePrefix.Local.Remove(prefix)
            Me.LoadViewModel()
        End If

    End Sub

    Private Sub PrefixListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PrefixListView.SelectedIndexChanged
        Me.LoadViewModelButton()
    End Sub

    Private Function GetSelectedPrefix() As InvoicePrefix

        If Me.PrefixListView.SelectedItems.Count > 0 Then
            Return Me.ModelMapping(Me.PrefixListView.SelectedItems(0))
        Else
            Return Nothing
        End If

    End Function

    Private Sub SelectPrefix(ByVal Model As InvoicePrefix)
        ' Single matches by reference and needs exactly one matching row, so it must follow
        ' LoadViewModel.
        Dim item = Me.ModelMapping.Single(Function(x) x.Value Is Model).Key
        item.Selected = True
    End Sub

#End Region

End Class
End Namespace
