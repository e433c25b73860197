' Adds parcels for customers. The constructor stores the caption and creates a customer parcel
' handler on the same database context. It also routes the handler's refresh and select requests
' back to this form. When the toolbar asks for a new parcel, one customer is taken from Source,
' and the handler builds the parcel into Collection. If no customer results, nothing is created.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Distribution.Customer
    Friend Class ParcelCollectionFormController
        Inherits Distribution.ParcelCollectionFormController(Of Ralvaro.Platform.Database.Customer)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return _Text
            End Get
        End Property
        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Ralvaro.App.Desktop.Controllers.Collection.Entity.Customer.ParcelCreateHandler

#Region "Constructors"
        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            _Text = Text
            CreateController = New Ralvaro.App.Desktop.Controllers.Collection.Entity.Customer.ParcelCreateHandler(DB)
            ' The handler shares this form's view, so its refresh request re-reads the form and
            ' its select request goes to the base SelectEntity.
            AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler CreateController.SelectRequest, AddressOf MyBase.SelectEntity
        End Sub
#End Region
#Region "Event handlers"
        Protected Overrides Sub ToolBar_AddParcelRequest(sender As Object, e As EventArgs)
            Dim Customer As Ralvaro.Platform.Database.Customer = ResolveCustomer()
            If Customer IsNot Nothing Then
                CreateController.Create(Collection, Customer)
            End If
        End Sub
#End Region
#Region "Declarations"
        Private Function ResolveCustomer() As Ralvaro.Platform.Database.Customer
            ' With exactly one customer in Source, that customer is used and no dialog opens.
            If Source.Count = 1 Then
                Return Source.First()
            End If

            ' Otherwise a selection dialog lists only Source's customers, for example Ids 4 and 9
            ' give "Id IN (4,9)".
            Return New Ralvaro.App.Desktop.Forms.SelectForm("customer", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of Ralvaro.Platform.Database.Customer)()
        End Function
#End Region
    End Class
End Namespace
