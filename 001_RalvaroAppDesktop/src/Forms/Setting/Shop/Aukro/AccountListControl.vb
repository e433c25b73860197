' Sets up the generic list control for Aukro accounts: shown by Login, sorted by Login ascending.
' IsEntityUsed always returns False, so the in-use message is left empty.
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting.Shop.Aukro
Friend Class AccountListControl
    Inherits ListControl(Of IntegrationAukroAccount)

    Protected Overrides ReadOnly Property DisplayMember As String
        Get
            Return "Login"
        End Get
    End Property

    Protected Overrides ReadOnly Property EntityUsedMessage As String
        Get
            Return String.Empty
        End Get
    End Property

    Protected Overrides ReadOnly Property Sort As String
        Get
            Return "Login ASC"
        End Get
    End Property

    Protected Overrides ReadOnly Property ViewName As String
        Get
            Return "shop_aukro_account"
        End Get
    End Property
    Public Overloads Sub Initialize(DB As Context)
        ' Only accounts already tracked in the context's local cache are wrapped. The
        ' BindingListView and the context go to the base Initialize.
        Initialize(New BindingListView(Of IntegrationAukroAccount)(DB.IntegrationAukroAccount.Local.ToBindingList), DB)
    End Sub

    Public Overrides Function IsEntityUsed(Entity As IntegrationAukroAccount) As Boolean
        Return False
    End Function

End Class
End Namespace
