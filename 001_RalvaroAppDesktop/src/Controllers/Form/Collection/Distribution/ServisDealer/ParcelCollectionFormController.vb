' Lists the parcels for DealerServis sources, creating new ones through a dealer-specific create
' handler whose events refresh and reselect this list. The parcel is created for a single source
' entity: the only one in Source, or otherwise the one chosen in a selection form restricted to
' the source ids.
Imports Ralvaro.App.Desktop.Controllers.Form.Collection
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Distribution
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Extensions

Namespace Controllers.Form.Collection.Distribution.ServisDealer
    Friend Class ParcelCollectionFormController
        Inherits Form.Collection.Distribution.ParcelCollectionFormController(Of DealerServis)

        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Controllers.Collection.Entity.ServisDealer.ParcelCreateHandler

        Protected Overrides ReadOnly Property Text As String
            Get
                Return Me._Text
            End Get
        End Property

        Public Sub New(Text As String, DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            Me._Text = Text
            Me.CreateController = New Controllers.Collection.Entity.ServisDealer.ParcelCreateHandler(DB)
            AddHandler Me.CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler Me.CreateController.SelectRequest, AddressOf Me.SelectEntity
        End Sub

        Protected Overrides Sub ToolBar_AddParcelRequest(sender As Object, e As EventArgs)
            Dim Entity As DealerServis = Me.ResolveServisDealer()
            If Entity Is Nothing Then Return

            Me.CreateController.Create(Me.Collection, Entity)
        End Sub

        ''' <summary>
        ''' With Source ids 3 and 8, the form is opened with "Id IN (3,8)". Only a count of exactly
        ''' 1 skips the form. When this returns Nothing, the add request returns without creating
        ''' anything.
        ''' </summary>
        Private Function ResolveServisDealer() As DealerServis
            Select Case Me.Source.Count
                Case 1
                    Return Me.Source.First
                Case Else
                    Return New SelectForm("servis_dealer", Me.DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Me.Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of DealerServis)()
            End Select
        End Function

    End Class

End Namespace
