' Sets up the generic list control for Aukro templates, shown by Title and sorted by Title
' ascending. IsEntityUsed always returns False, so the in-use message stays empty.
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting.Shop.Aukro
Friend Class TemplateListControl
    Inherits ListControl(Of IntegrationAukroTemplate)

    Protected Overrides ReadOnly Property DisplayMember As String
        Get
            Return "Title"
        End Get
    End Property

    Protected Overrides ReadOnly Property EntityUsedMessage As String
        Get
            Return String.Empty
        End Get
    End Property

    Protected Overrides ReadOnly Property Sort As String
        Get
            Return "Title ASC"
        End Get
    End Property

    Protected Overrides ReadOnly Property ViewName As String
        Get
            Return "shop_aukro_template"
        End Get
    End Property
    Public Overloads Sub Initialize(DB As Context)
        ' Only templates already tracked by the context's local cache are listed; the
        ' BindingListView wraps them before the base Initialize gets it.
        Initialize(New BindingListView(Of IntegrationAukroTemplate)(DB.IntegrationAukroTemplate.Local.ToBindingList), DB)
    End Sub

    Public Overrides Function IsEntityUsed(Entity As IntegrationAukroTemplate) As Boolean
        Return False
    End Function

End Class
End Namespace
