' Shows the emails that already belong to the sells in Source. The view rows come from each sell's
' MailCollection, which are gathered into one list. The generic base does the rest of the display
' work.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.Form.Collection.Distribution.Sell
    Friend Class MailDisplayCollectionFormController
        Inherits Distribution.MailDisplayCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return "Emaily k objednávkám"
            End Get
        End Property

#Region "Constructors"
        Public Sub New(DB As Context)
            MyBase.New(DB)
        End Sub
#End Region

#Region "Declarations"
        ''' <summary>
        ''' Mails from all sells are flattened into one list. For example, two sells with 2 and 3
        ''' mails give 5 rows. An empty Source gives an empty list.
        ''' </summary>
        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Mail)
            Return Source.SelectMany(Function(x) x.MailCollection).ToList()
        End Function

        ''' <summary>
        ''' A single sell in Source is returned directly, and several open a dialog restricted to
        ''' their Ids.
        ''' </summary>
        Private Function ResolveSell() As SellBase
            If Source.Count = 1 Then
                Return Source.First()
            End If

            Return New Ralvaro.App.Desktop.Forms.SelectForm("sell", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Source.Select(Function(x) x.Id))))).GetSelectedEntity(Of SellBase)()
        End Function
#End Region
    End Class
End Namespace
