' Groups a customer's contact data for one form: separate invoice and postage addresses, an email,
' two phone numbers, Ico, Dic and a score. Visible only inside this assembly.
Imports Ralvaro.Model.CustomerBase

Namespace ViewModels
    Friend Class CustomerViewModel

        Public Property InvoiceAddress As AddressViewModel
        Public Property PostageAddress As AddressViewModel
        Public Property Email As String
        Public Property Phone1 As String
        Public Property Phone2 As String
        Public Property Ico As String
        Public Property Dic As String
        ''' <summary>
        ''' ScoreType comes from the imported Ralvaro.Model.CustomerBase namespace.
        ''' </summary>
        Public Property Score As ScoreType

    End Class
End Namespace
