Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers

''' <summary>
''' A grid page from view_product through ViewController with a filter.
''' </summary>
Public Class ViewControllerTests

    <Fact>
    Public Sub LoadsTheFilteredRowsOfAView()
        TestDatabase.Use()
        Using DB As New RalvaroContext, Window As New System.Windows.Forms.Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
            ' Three products whose codes, also used as their SKUs, share the ZK prefix that the
            ' constraint below selects.
            For Each Code In {"ZK1", "ZK2", "ZK3"}
                DB.Database.ExecuteSqlCommand("INSERT INTO product (Enabled, Code, SKU, Date) VALUES (1, @p0, @p0, NOW())", Code)
            Next
            Try
                Window.Controls.Add(Grid)
                Window.Show()
                TestDatabase.Settings.SearchEnabled = False
                Dim Controller As New ViewController(Grid, False)
                Controller.Load("product")
                ' The constraint narrows the view to the inserted codes before the first page is
                ' loaded.
                Controller.AddConstraint(New Constraint("Code LIKE 'ZK%'"))
                Controller.NavigateFirst()

                Dim Codes = Grid.GridView.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("Code").Value)).ToList()
                ' Sorted first, because the test does not rely on the view's row order.
                Assert.Equal({"ZK1", "ZK2", "ZK3"}, Codes.OrderBy(Function(x) x))
            Finally
                ' Removed by the same prefix even when an assertion fails.
                DB.Database.ExecuteSqlCommand("DELETE FROM product WHERE Code LIKE @p0", "ZK%")
            End Try
        End Using
    End Sub

End Class
