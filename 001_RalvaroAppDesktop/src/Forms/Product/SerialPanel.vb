' Shows a product's units that have a positive quantity in a grid, saves the grid's view on
' request, and opens a related edit form on double-click. LoadData must run first: it stores the
' context and product that ReloadData and the double-click handler use.
Imports Ralvaro.App.Desktop.Helpers
Imports Task.Base
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports System.Windows.Forms
Imports Ralvaro.Platform.Database.Helpers
Imports Equin.ApplicationFramework

Namespace Forms.Product
Friend Class SerialPanel

    Private DB As Model.Context
    Private Product As Ralvaro.Platform.Database.Product

    Public Delegate Sub SuppressReturnRequestEventHandler()
    Public Event SuppressReturnRequest As SuppressReturnRequestEventHandler

    Public Delegate Sub ReleaseReturnRequestEventHandler()
    Public Event ReleaseReturnRequest As ReleaseReturnRequestEventHandler

    Sub New()
        Me.InitializeComponent()
    End Sub

    Public Sub LoadData(Product As Model.ProductBase, DB As Model.Context)

        Me.DB = DB
        ' CType throws InvalidCastException if the given product is not the database Product type.
        Me.Product = CType(Product, Ralvaro.Platform.Database.Product)

        Me.SerialBGV.ViewProvider = New RalvaroViewProvider
        Me.SerialBGV.AutoGenerateColumns = False

        ' ReloadData reads Product, so the assignment above must come first.
        Me.ReloadData()

        Me.SerialBGV.LoadView()

    End Sub

    Public Sub ReloadData()
        Dim SerialList As New List(Of Ralvaro.Platform.Database.ProductUnit)
        For Each Item In Product.ProductUnitCollection
            ' A unit with quantity 0 or below is left out of the grid.
            If Item.Quantity > 0 Then SerialList.Add(Item)
        Next
        ' Each call replaces the grid's data source with a new view over a fresh list.
        Me.SerialBGV.DataSource = New BindingListView(Of Model.ProductUnitBase)(SerialList)
    End Sub

    Sub SaveData()
        Me.SerialBGV.SaveView()
    End Sub

    Private Sub SerialBGV_DoubleClick(sender As Object, e As EventArgs) Handles SerialBGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("product_serial", DB, Me.SerialBGV)
    End Sub

End Class
End Namespace
