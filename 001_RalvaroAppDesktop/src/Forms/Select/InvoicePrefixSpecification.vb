Imports Ralvaro.Platform.Database
Imports Ralvaro.Model

Namespace Forms.Select
''' <summary>
''' Feeds the base Specification a fixed display, setting and title, and returns InvoicePrefix rows
''' from the database context handed to the base constructor, filtered by the invoice type given
''' when the object is built.
''' </summary>
Class InvoicePrefixSpecification
    Inherits Specification
    ''' <summary>
    ''' Set only in the constructor; GetResult compares each prefix's Type against it, so one
    ''' instance always lists a single type.
    ''' </summary>
    Private Type As InvoiceType
    Public Overrides ReadOnly Property Display As String
        Get
            Return "Id"
        End Get
    End Property

    Public Overrides ReadOnly Property Setting As String
        Get
            Return "invoice"
        End Get
    End Property

    Public Overrides ReadOnly Property Title As String
        Get
            Return "Výběr číselné řady"
        End Get
    End Property

    Public Sub New(Type As InvoiceType, DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        Me.Type = Type
    End Sub

    Public Overrides Function GetResult() As IList
        ' Only enabled series of the requested type are offered.
        Return _DB.InvoicePrefix.Where(Function(x) x.Type = Type And x.Enabled).ToList
    End Function
End Class
End Namespace
