''' <summary>
''' Reads and writes an integer sequence number through a getter and setter pair.
''' </summary>
Public Interface ISequence
    Function GetSequence() As Integer
    Sub SetSequence(value As Integer)
End Interface
