' Settings list for bank accounts, bound to the BankAccount entities the context tracks locally
' and shown and sorted by Name. Apart from building the view in Initialize, it takes all its
' behaviour from the base list control.
Imports System.Data.Entity
Imports Ralvaro.Model
Imports Ralvaro.Model.Repository
Imports Equin.ApplicationFramework

Namespace Forms.Setting.Payment
Friend Class BankAccountListControl : Inherits ListControl(Of BankAccount)

    ' Constructor.
    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides ReadOnly Property DisplayMember As String
        Get
            Return "Name"
        End Get
    End Property

    Protected Overrides ReadOnly Property EntityUsedMessage As String
        Get
            ' Never displayed, because IsEntityUsed always returns False and removal never stops
            ' at the usage check.
            Return String.Empty
        End Get
    End Property

    Protected Overrides ReadOnly Property Sort As String
        Get
            Return "Name ASC"
        End Get
    End Property

    Protected Overrides ReadOnly Property ViewName As String
        Get
            Return "bank_account"
        End Get
    End Property

    Public Overloads Sub Initialize(DB As Context)
        ' ToBindingList from System.Data.Entity keeps the list in step with DbSet.Local, so only
        ' entities already loaded into or added to the context appear.
        MyBase.Initialize(
            New BindingListView(Of BankAccount)(DB.BankAccount.Local.ToBindingList), DB)
    End Sub

    Public Overrides Function IsEntityUsed(Entity As BankAccount) As Boolean
        Return False
    End Function
End Class
End Namespace
