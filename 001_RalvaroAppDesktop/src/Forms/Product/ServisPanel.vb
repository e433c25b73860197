' Lists the customer and dealer service records linked to one product, where a record matches if
' the product is either its incoming or its outgoing item. LoadData must run before any
' double-click, because it stores the context and product that the handlers rely on.
Imports Ralvaro.Model
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework
Imports Context = Ralvaro.Platform.Database.Context

Namespace Forms.Product
Class ServisPanel

    Private DB As Context
    Private Product As ProductBase

    Public Event SuppressReturnRequest()
    Public Event ReleaseReturnRequest()
    ''' <summary>
    ''' Služí těm, kdo reloadují svoje podkomponenty, aby se nemuseli znovu ptát na rodiče, tj. jednotlivé formuláře
    ''' </summary>
    Public Event ReloadDetailRequest()

    Public Sub LoadData(ByVal Product As ProductBase, ByVal DB As Context)
        Me.DB = DB
        Me.Product = Product

        ' A single view provider instance is shared by both grids, and turning off
        ' AutoGenerateColumns limits them to their predefined columns.
        Dim ViewProvider As New RalvaroViewProvider
        ServisCustomerDGV.ViewProvider = ViewProvider
        ServisDealerDGV.ViewProvider = ViewProvider

        ServisCustomerDGV.AutoGenerateColumns = False
        ' ToList runs the query at once, so the grid holds a fixed snapshot that changes only when
        ' LoadData is called again.
        ServisCustomerDGV.DataSource = New BindingListView(Of CustomerServis)((From S As CustomerServis In DB.CustomerServis Where (S.IdProductIn = Product.Id) Or (S.IdProductOut = Product.Id)).ToList)
        ServisDealerDGV.AutoGenerateColumns = False
        ServisDealerDGV.DataSource = New BindingListView(Of DealerServis)((From S As DealerServis In DB.DealerServis Where (S.IdProductIn = Product.Id) Or (S.IdProductOut = Product.Id)).ToList)
        ServisCustomerDGV.LoadView()
        ServisDealerDGV.LoadView()
    End Sub

    Public Sub SaveData()
        ServisCustomerDGV.SaveView()
        ServisDealerDGV.SaveView()
    End Sub

    ''' <summary>
    ''' ReloadDetailRequest is raised unconditionally after the related edit form returns, so the
    ''' parent reloads even when nothing was changed.
    ''' </summary>
    Private Sub ServisCustomerDGV_DoubleClick(sender As Object, e As System.EventArgs) Handles ServisCustomerDGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("servis_customer", DB, ServisCustomerDGV)
        RaiseEvent ReloadDetailRequest()
    End Sub

    Private Sub ServisDealerDGV_DoubleClick(sender As Object, e As System.EventArgs) Handles ServisDealerDGV.DoubleClick
        BasicGridViewHelper.EditRelatedForm("servis_dealer", DB, ServisDealerDGV)
        RaiseEvent ReloadDetailRequest()
    End Sub

End Class
End Namespace
