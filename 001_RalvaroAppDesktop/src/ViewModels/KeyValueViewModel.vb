' Generic pair holding a key of type TKey and a TValue value.
Namespace ViewModels
    Public Class KeyValueViewModel(Of TKey, TValue)
        Public Property Key As TKey
        Public Property Value As TValue
    End Class
End Namespace
