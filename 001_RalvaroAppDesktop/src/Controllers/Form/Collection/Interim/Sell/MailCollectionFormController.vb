' Lists the emails of one order: the base mail collection controller supplies the view and
' toolbar, and this class only sets the title and hands back the order's own mail collection.
Namespace Controllers.Form.Collection.Interim.Sell
    Friend Class MailCollectionFormController
        Inherits Controllers.Form.Collection.Interim.MailCollectionFormController(Of Ralvaro.Platform.Database.Sell)

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Emaily k objednávce"
            End Get
        End Property

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Platform.Database.Mail)
            Return Source.MailCollection
        End Function
    End Class
End Namespace
