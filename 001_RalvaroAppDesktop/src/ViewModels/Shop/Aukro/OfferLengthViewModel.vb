' Immutable pair of an integer ID and a title, both set once in the constructor.
Namespace ViewModels.Shop.Aukro
Public Class OfferLengthViewModel
    Public ReadOnly Property ID As Integer
    Public ReadOnly Property Title As String

    Public Sub New(ID As Integer, Title As String)
        Me.ID = ID
        Me.Title = Title
    End Sub 'New


End Class 'OfferLengthViewModel
End Namespace
