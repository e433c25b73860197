' Holds the shared settings for choosing a print template: entries show their "Title" member under
' the "print" setting key.
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model

Namespace Forms.Select
''' <summary>
''' Being MustInherit, it is used only through subclasses, which can supply the GetResult list.
''' </summary>
MustInherit Class TemplatePrintSpecification
    Inherits Specification
    Public Overrides ReadOnly Property Display As String
        Get
            Return "Title"
        End Get
    End Property

    Public Overrides ReadOnly Property Setting As String
        Get
            Return "print"
        End Get
    End Property

    Public Overrides ReadOnly Property Title As String
        Get
            Return "Výběr tiskové šablony"
        End Get
    End Property

    ''' <summary>
    ''' The context goes straight to the base class.
    ''' </summary>
    Public Sub New(DB As Model.Context)
        MyBase.New(DB)
    End Sub
End Class
End Namespace
