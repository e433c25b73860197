' Adds parcels for sells, using SellBase. The constructor keeps the caption and creates a sell
' parcel handler on the shared context. It routes the handler's refresh and select requests to
' this form. On the add-parcel toolbar request, one sell is resolved from Source, and the handler
' creates a parcel into Collection. If no sell results, nothing is created.
Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Controllers.Collection
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.Form.Collection.Distribution.Sell
    Friend Class ParcelCollectionFormController
        Inherits Distribution.ParcelCollectionFormController(Of SellBase)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return _Text
            End Get
        End Property
        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.ParcelCreateHandler

#Region "Constructors"
        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            _Text = Text
            CreateController = New Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.ParcelCreateHandler(DB)
            ' Handler requests come back to this form, so after a parcel is created the view is
            ' refreshed and the entity can be selected.
            AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler CreateController.SelectRequest, AddressOf MyBase.SelectEntity
        End Sub
#End Region
#Region "Event handlers"
        Protected Overrides Sub ToolBar_AddParcelRequest(sender As Object, e As EventArgs)
            Dim Sell As SellBase = ResolveSell()
            If Sell IsNot Nothing Then
                CreateController.Create(Collection, Sell)
            End If
        End Sub
#End Region
#Region "Declarations"
        Private Function ResolveSell() As SellBase
            ' One sell in Source is used directly, without a dialog.
            If Source.Count = 1 Then
                Return Source.First()
            End If

            ' Several sells open a selection dialog limited to their Ids, for example 7 and 12
            ' give "Id IN (7,12)".
            Return New Ralvaro.App.Desktop.Forms.SelectForm("sell", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of SellBase)()
        End Function
#End Region
    End Class
End Namespace
