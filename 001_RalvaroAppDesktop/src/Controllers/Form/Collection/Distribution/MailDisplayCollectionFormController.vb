' Shows the Mail records tied to a source entity, supplying only the view name and the row
' mapping. The adapter turns each mail into a MailRowViewModel and is also given the database
' context.
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Distribution

    Friend MustInherit Class MailDisplayCollectionFormController(Of TEntity)
        Inherits DistributionCollectionFormController(Of TEntity, Mail, ViewModels.MailRowViewModel)

        Public Sub New(DB As Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "email"
            End Get
        End Property

        ''' <summary>
        ''' One adapter instance serves every row this controller builds.
        ''' </summary>
        Private MailRowAdapter As New MailRowViewModelAdapter()

        Protected Overrides Function GetViewModel(Model As Mail) As ViewModels.MailRowViewModel
            Return Me.MailRowAdapter.GetViewModel(Model, DB)
        End Function

    End Class

End Namespace
