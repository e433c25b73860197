' Holds a product configuration's stock, to-order and ordered quantities along with its parameters
' as string key-value pairs.
Namespace ViewModels.Product
    Public Class ConfigurationViewModel

        Public Property QuantityStock As Integer
        Public Property QuantityToOrder As Integer
        Public Property QuantityOrdered As Integer

        Public Property ParameterList As IDictionary(Of String, String)

    End Class
End Namespace
