' Describes a choice of sell order status whose items are the list given to the constructor, not
' anything read through the database context. Entries show their "Value" member, and the choice is
' tied to the "sell" setting key.
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model

Namespace Forms.Select
Class SellStatusChangeSpecification
    Inherits Specification
    Private ReadOnly StatusCollection As IList
    Public Overrides ReadOnly Property Display As String
        Get
            Return "Value"
        End Get
    End Property

    Public Overrides ReadOnly Property Setting As String
        Get
            Return "sell"
        End Get
    End Property

    Public Overrides ReadOnly Property Title As String
        Get
            Return "Výběr stavu objednávky"
        End Get
    End Property

    Public Sub New(DB As Ralvaro.Platform.Database.Context, StatusCollection As IList)
        MyBase.New(DB)
        Me.StatusCollection = StatusCollection
    End Sub

    ''' <summary>
    ''' Returns the very list passed to the constructor, so changes the caller makes to it appear
    ''' here.
    ''' </summary>
    Public Overrides Function GetResult() As IList
        Return StatusCollection
    End Function
End Class
End Namespace
