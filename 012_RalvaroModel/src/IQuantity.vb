''' <summary>
''' Gets and sets an integer quantity, optionally selected by a type name.
''' </summary>
Public Interface IQuantity
    Function GetQuantity(Optional Type As String = Nothing) As Integer
    Sub SetQuantity(Value As Integer, Optional Type As String = Nothing)
End Interface
