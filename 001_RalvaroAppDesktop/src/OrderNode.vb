''' <summary>
''' Plain data holder for one order: ids, separate invoice and postal address fields, phone and
''' email. Every string property starts as an empty string rather than Nothing.
''' </summary>
Friend Class OrderNode
    Public Property Id As String = ""
    Public Property IdCustomer As String = ""
    Public Property InvCompany As String = ""
    Public Property InvName As String = ""
    Public Property InvSurname As String = ""
    Public Property InvStreet As String = ""
    Public Property InvCity As String = ""
    Public Property InvCountry As String = ""
    Public Property InvZip As String = ""
    Public Property PostCompany As String = ""
    Public Property PostName As String = ""
    Public Property PostSurname As String = ""
    Public Property PostStreet As String = ""
    Public Property PostCity As String = ""
    Public Property PostCountry As String = ""
    Public Property PostZip As String = ""
    Public Property Phone As String = ""
    Public Property Email As String = ""

    ''' <summary>
    ''' Has no initializer, so it stays Nothing until a caller assigns a list.
    ''' </summary>
    Public Property Items As IList(Of OrderItemNode)
End Class
