' Records payments for sells. The constructor keeps the caption and creates a sell payment handler
' on the same context. It also wires the handler's refresh and select requests back to this form.
' Bank and cash toolbar requests each resolve one sell from Source. The handler then creates a
' payment whose kind is given by the type argument.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Distribution.Sell
    Friend Class PaymentCollectionFormController
        Inherits Distribution.PaymentCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return _Text
            End Get
        End Property
        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.PaymentCreateHandler

#Region "Constructors"
        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            _Text = Text
            CreateController = New Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.PaymentCreateHandler(DB)
            AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler CreateController.SelectRequest, AddressOf MyBase.SelectEntity
        End Sub
#End Region
#Region "Event handlers"
        ''' <summary>
        ''' Bound with Handles, so ToolBar must be a WithEvents member of the base class for this
        ''' handler to be attached.
        ''' </summary>
        Private Sub ToolBar_AddBankRequest(sender As Object, e As EventArgs) Handles ToolBar.AddBankRequest
            Dim Sell As Ralvaro.Platform.Database.Sell = ResolveSell()
            If Sell IsNot Nothing Then
                ' BankPayment as the type argument chooses the payment kind that the handler adds
                ' into Collection for the chosen sell.
                CreateController.Create(Of BankPayment)(Collection, Sell)
            End If
        End Sub

        Private Sub ToolBar_AddCashRequest(sender As Object, e As EventArgs) Handles ToolBar.AddCashRequest
            Dim Sell As Ralvaro.Platform.Database.Sell = ResolveSell()
            If Sell IsNot Nothing Then
                ' Same path as the bank request, but CashPayment is the type argument.
                CreateController.Create(Of CashPayment)(Collection, Sell)
            End If
        End Sub
#End Region
#Region "Declarations"
        Private Function ResolveSell() As Ralvaro.Platform.Database.Sell
            ' With a single sell in Source, no dialog is shown.
            If Source.Count = 1 Then
                Return Source.First()
            End If

            ' Several sells open a sell dialog restricted to their Ids, for example 3 and 8 give
            ' "Id IN (3,8)". If no sell is returned, neither payment handler runs.
            Return New Ralvaro.App.Desktop.Forms.SelectForm("sell", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of Ralvaro.Platform.Database.Sell)()
        End Function
#End Region
    End Class
End Namespace
