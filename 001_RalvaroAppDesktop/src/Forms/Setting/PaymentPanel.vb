Namespace Forms.Setting
''' <summary>
''' The bank accounts, edited in BankAccountForm through the list.
''' </summary>
Friend Class PaymentPanel

    Public Sub LoadData(DB As RalvaroContext)
        BankAccountListControl.Initialize(DB)
    End Sub

End Class
End Namespace
