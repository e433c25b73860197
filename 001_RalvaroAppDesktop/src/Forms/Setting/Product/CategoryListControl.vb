' Settings list for product categories, bound to the Category entities the context tracks locally
' and shown and sorted by Title. Removing a category is never blocked by a usage check.
Imports System.Data.Entity
Imports Ralvaro.Model.Repository
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting.Product
Friend Class CategoryListControl : Inherits ListControl(Of Ralvaro.Platform.Database.Category)

    ' Constructor.
    Public Sub New()
        MyBase.New()
    End Sub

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
            Return "category"
        End Get
    End Property


    ''' <summary>
    ''' Must be called with the context before the buttons are used; the view wraps
    ''' Local.ToBindingList, so categories added to or removed from the local set show up in the
    ''' list.
    ''' </summary>
    Public Overloads Sub Initialize(DB As Context)
        MyBase.Initialize(
            New BindingListView(Of Ralvaro.Platform.Database.Category)(DB.Category.Local.ToBindingList), DB)
    End Sub

    ''' <summary>
    ''' Always False, so EntityUsedMessage is never shown and every selected category goes straight
    ''' to removal.
    ''' </summary>
    Public Overrides Function IsEntityUsed(Entity As Ralvaro.Platform.Database.Category) As Boolean
        Return False
    End Function
End Class
End Namespace
