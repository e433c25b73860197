' A dialog lists imported purchase items beside the stock products they are paired with, and lets
' the user pair the current row with a product picked in a selection form or clear its pairing.
' Title and quantity come from the caller's bound BuyItem list. The stock title column is unbound,
' and RefreshGrid rewrites it on load and after each pairing change. Pairing changes are written
' straight onto the caller's BuyItem objects, and Enter and Escape trigger the OK and Cancel
' buttons.
Imports Ralvaro.Platform.Database

Namespace Forms.Buy
Public Class ItemPairForm
    Private Property ViewName As String
    Private Property Database As Ralvaro.Platform.Database.Context
    Private Property Filter As String

    Public Sub New(Data As ComponentModel.BindingList(Of BuyItem), Database As Context)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Grid.AutoGenerateColumns = False

        Dim ColumnImportTitle As New DataGridViewTextBoxColumn()
        ColumnImportTitle.Name = "ImportTitle"
        ColumnImportTitle.DataPropertyName = "Title"
        ColumnImportTitle.HeaderText = "Název importované položky"
        ColumnImportTitle.Width = 250

        Dim ColumnQuantity As New DataGridViewTextBoxColumn()
        ColumnQuantity.Name = "Quantity"
        ColumnQuantity.DataPropertyName = "Quantity"
        ColumnQuantity.HeaderText = "KS"
        ColumnQuantity.Width = 30

        ' The status column is unbound and shows the same arrow image in every row, whether or not
        ' the item is paired.
        Dim ColumnStatus As New DataGridViewImageColumn()
        ColumnStatus.Image = My.Resources.Resources.right_16
        ColumnStatus.Width = 30

        ' This column has no DataPropertyName, so its cells hold only what RefreshGrid writes, and
        ' its Name must match the "StockTitle" lookup there.
        Dim ColumnStockTitle As New DataGridViewTextBoxColumn()
        ColumnStockTitle.Name = "StockTitle"
        ColumnStockTitle.HeaderText = "Název skladové položky"
        ColumnStockTitle.Width = 250

        Grid.Columns.Add(ColumnImportTitle)
        Grid.Columns.Add(ColumnQuantity)
        Grid.Columns.Add(ColumnStatus)
        Grid.Columns.Add(ColumnStockTitle)

        ' RefreshGrid casts DataSource back to IList(Of BuyItem), so the source must remain a list
        ' of BuyItem.
        Me.Grid.DataSource = Data
        Me.Database = Database
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Answering No leaves DialogResult unset, so the form stays open.
        If MessageBox.Show("Přejete si dokončit import?", "Import z CSV", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tsbPair_Click(sender As Object, e As EventArgs) Handles tsbPair.Click
        If (Me.Grid.CurrentRow IsNot Nothing) Then
            ' A Nothing result means no product was chosen, and the row keeps its pairing;
            ' otherwise the product is fetched again by Id through this form's Context before it
            ' is assigned.
            Dim NewProduct = New Forms.SelectForm("product", Database, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Product)()
            If (NewProduct IsNot Nothing) Then
                With CType(Me.Grid.CurrentRow.DataBoundItem, BuyItem)
                    .Product = Database.Product.Find(NewProduct.Id)
                End With
            End If

            RefreshGrid()
        End If
    End Sub

    Private Sub tsbNotPair_Click(sender As Object, e As EventArgs) Handles tsbNotPair.Click
        If (Me.Grid.CurrentRow IsNot Nothing) Then
            CType(Me.Grid.CurrentRow.DataBoundItem, BuyItem).Product = Nothing

            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Each row is filled from the BuyItem at the same index in the list, so grid rows must stay in
    ''' the same order as the bound list.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim RowIndex As Integer = 0
        For Each Item As Ralvaro.Platform.Database.BuyItem In CType(Me.Grid.DataSource, IList(Of BuyItem))
            If (Item.Product IsNot Nothing) Then
                Me.Grid.Rows(RowIndex).Cells("StockTitle").Value = Item.Product.GetTitle()
            Else
                ' Writing Nothing clears a stock title left over from an earlier pairing after
                ' tsbNotPair removes the product.
                Me.Grid.Rows(RowIndex).Cells("StockTitle").Value = Nothing
            End If
            RowIndex += 1
        Next
    End Sub
End Class
End Namespace
