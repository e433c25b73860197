' Holds an account string and a bank name, visible only inside this assembly.
Namespace ViewModels
    Friend Class BankAccountViewModel

        Public Property Account As String
        Public Property Bank As String

    End Class
End Namespace
