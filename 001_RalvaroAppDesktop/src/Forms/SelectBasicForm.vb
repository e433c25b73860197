' A modal picker that lists a given set of records in a grid and returns the one the user chooses.
' The constructor loads the named grid view and picks the row type and window title from the view
' name. GetSelectedEntity shows the dialog and unwraps the current row's item; the generic
' overload casts it. The grid view is saved whenever the form closes.
Imports Ralvaro.Model
Imports Equin.ApplicationFramework

Namespace Forms
Friend Class SelectBasicForm
    Public Sub New(ByVal ViewName As String, ByVal Data As IList)
        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Přidejte všechny inicializace za InitializeComponent().
        Me.Grid.ViewProvider = New RalvaroViewProvider
        ' The view name must be set before LoadView so the layout for that view is loaded.
        Me.Grid.ViewName = ViewName
        Me.Grid.LoadView()

        ' A view name not listed here leaves the grid without a data source and the title
        ' unchanged.
        Select Case ViewName
            Case "bank_account"
                Me.Text = "Výběr bankovního účtu"
                Me.Grid.DataSource = New BindingListView(Of BankAccount)(Data)

            Case "order_parcel"
                Me.Text = "Výběr zásilky"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.Parcel)(Data)

            Case "order_payment"
                Me.Text = "Výběr platby"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.Payment)(Data)

            Case "product_configuration"
                Me.Text = "Výběr konfigurace zboží"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.Product)(Data)

            Case "sell_item"
                Me.Text = "Výběr položky objednávky"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.SellItem)(Data)

            Case "product_serial"
                Me.Text = "Výběr seriového čísla"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.ProductUnit)(Data)

            Case "integration_aukro_shipment"
                Me.Text = "Výběr způsobu dopravy"
                Me.Grid.DataSource = New BindingListView(Of Ralvaro.Platform.Database.IntegrationAukroShipment)(Data)

        End Select
    End Sub

    Public Function GetSelectedEntity() As Object
        ' Returns Nothing when the dialog ends with anything other than OK or when no row is
        ' current.
        If Me.ShowDialog = Windows.Forms.DialogResult.OK And Me.Grid.CurrentRow IsNot Nothing Then
            ' The bound item is the BindingListView's row wrapper, so its Object property gives
            ' the underlying record.
            Return Me.Grid.CurrentRow.DataBoundItem.Object
        Else
            Return Nothing
        End If
    End Function

    Public Function GetSelectedEntity(Of TModel)() As TModel
        ' The cast throws if the selected record is not a TModel.
        Return DirectCast(GetSelectedEntity(), TModel)
    End Function

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, OK or cancel.
        Me.Grid.SaveView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Me.tsbOK.PerformClick()

            Case Windows.Forms.Keys.Escape
                Me.tsbCancel.PerformClick()

        End Select
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Setting DialogResult on a modal form closes it and ends ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Grid_RowOpen() Handles Grid.RowOpen
        ' Opening a row counts as confirming the selection.
        Me.tsbOK.PerformClick()
    End Sub
End Class
End Namespace
