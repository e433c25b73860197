Namespace ViewModels
    ''' <summary>
    ''' Holds one address as plain text fields plus a country entity, and checks none of the values
    ''' it is given.
    ''' </summary>
    Public Class AddressViewModel

        Public Property Company As String
        Public Property Name As String
        Public Property Surname As String
        Public Property Street As String
        ''' <summary>
        ''' Zip is text, so leading zeros and spaces stay exactly as entered.
        ''' </summary>
        Public Property Zip As String
        Public Property City As String
        Public Property Country As Ralvaro.Platform.Database.Country
        ''' <summary>
        ''' The countries the country list offers.
        ''' </summary>
        Public Property Countries As IList(Of Ralvaro.Platform.Database.Country)

    End Class
End Namespace
