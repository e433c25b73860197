''' <summary>
''' Holds one customer as string properties: id and code, invoice and postal addresses (company,
''' street, city, country, zip), plus phone and email. Each property starts as an empty string, so a
''' new instance has no Nothing values until one is assigned.
''' </summary>
Class CustomerNode

    Public Property Id As String = ""
    Public Property Code As String = ""
    Public Property InvCompany As String = ""
    Public Property InvStreet As String = ""
    Public Property InvCity As String = ""
    Public Property InvCountry As String = ""
    Public Property InvZip As String = ""
    Public Property PostCompany As String = ""
    Public Property PostStreet As String = ""
    Public Property PostCity As String = ""
    Public Property PostCountry As String = ""
    Public Property PostZip As String = ""
    Public Property Phone As String = ""
    Public Property Email As String = ""

End Class
