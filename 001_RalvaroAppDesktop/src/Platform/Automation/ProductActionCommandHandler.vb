' Applies product actions to products in order. ExecuteAsync walks every action in the dictionary
' and awaits each of its products one at a time. ExecuteActionAsync passes a pair on to
' shop-product creation when the action names a shop in CreateIntegrationShopProductByShop.
Imports Ralvaro.Platform.Database

Namespace Platform.Automation
    Friend Class ProductActionCommandHandler
        Private ReadOnly DB As Ralvaro.Platform.Database.Context

        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            Me.DB = DB
        End Sub

        '===============================================
        Public Async Function ExecuteAsync(ByVal Command As Dictionary(Of ProductAction, IEnumerable(Of Product))) As System.Threading.Tasks.Task
            ' Awaiting inside both loops means no two products are processed at the same time, and
            ' an empty dictionary or product list completes immediately.
            For Each Action In Command
                For Each Product In Action.Value
                    Await ExecuteActionAsync(Action.Key, Product)
                Next
            Next
        End Function
        Private Async Function ExecuteActionAsync(ByVal ProductAction As ProductAction, ByVal Product As Product) As System.Threading.Tasks.Task
            'vytvoření nového produktu na obchodě
            If ProductAction.CreateIntegrationShopProductByShop IsNot Nothing Then
                Await CreateIntegrationShopProductAsync(ProductAction.CreateIntegrationShopProductByShop, Product)
            End If
        End Function
        '===============================================
        'vytvoření nového produktu na obchodě
        Private Async Function CreateIntegrationShopProductAsync(ByVal Shop As IntegrationShop, ByVal Product As Product) As System.Threading.Tasks.Task

        End Function
    End Class
End Namespace
