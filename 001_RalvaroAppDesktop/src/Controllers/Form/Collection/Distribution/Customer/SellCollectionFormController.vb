' Creates sells for customers, using CustomerBase as the entity type. The constructor keeps the
' caption and creates a customer sell handler on the shared context. It wires the handler's
' refresh and select requests to this form. The add toolbar request resolves one customer from
' Source, and the handler creates the sell into Collection.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.Form.Collection.Distribution.Customer
    Friend Class SellCollectionFormController
        Inherits Distribution.SellCollectionFormController(Of CustomerBase)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return _Text
            End Get
        End Property
        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Ralvaro.App.Desktop.Controllers.Collection.Entity.Customer.SellCreateHandler

#Region "Constructors"
        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            _Text = Text
            CreateController = New Ralvaro.App.Desktop.Controllers.Collection.Entity.Customer.SellCreateHandler(DB)
            ' Refresh and select requests from the handler come back here, so the form's view
            ' follows whatever the handler creates.
            AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler CreateController.SelectRequest, AddressOf MyBase.SelectEntity
        End Sub
#End Region
#Region "Event handlers"
        Protected Overrides Sub ToolBar_AddRequest(sender As Object, e As EventArgs)
            Dim Customer As CustomerBase = ResolveCustomer()
            If Customer IsNot Nothing Then
                CreateController.Create(Collection, Customer)
            End If
        End Sub
#End Region
#Region "Declarations"
        Private Function ResolveCustomer() As CustomerBase
            ' A single customer in Source skips the dialog.
            If Source.Count = 1 Then
                Return Source.First()
            End If

            ' Several customers open a dialog limited to their Ids, for example Ids 2, 5 and 8
            ' give "Id IN (2,5,8)".
            Return New Ralvaro.App.Desktop.Forms.SelectForm("customer", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of CustomerBase)()
        End Function
#End Region
    End Class
End Namespace
