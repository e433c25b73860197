''' <summary>
''' Mutable pair of a name string and an untyped model, set after construction.
''' </summary>
Public Class DialogRequest

#Region "Properties"
    Public Property Name As String
    Public Property Model As Object
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub
#End Region

End Class
