' Abstract tool strip that holds an entity, its grid and a database context for subclasses.
' Because Grid is declared WithEvents, assigning it in a constructor hooks the grid's RowOpen
' event, which is forwarded to the subclass's OpenRow.
Imports System.Runtime.CompilerServices
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
Friend MustInherit Class Toolbar
    Inherits ToolStrip

    Friend Database As Ralvaro.Platform.Database.Context
    Friend Entity As Object

    ''' <summary>
    ''' Reassigning this field moves the RowOpen handler to the new grid.
    ''' </summary>
    Friend WithEvents Grid As BasicGridView

    ''' <summary>
    ''' Akce pro otevření záznamu
    ''' </summary>
    Protected MustOverride Sub OpenRow()

    Public Sub New(ByVal Entity As Object, ByVal Grid As BasicGridView, ByVal Database As Ralvaro.Platform.Database.Context)
        MyBase.New()
        Me.Grid = Grid
        Me.Database = Database
        Me.Entity = Entity
    End Sub

    Public Sub New(ByVal Entity As Object, ByVal Grid As BasicGridView, ByVal Database As Ralvaro.Platform.Database.Context,
                   ByVal ParamArray items() As ToolStripItem)

        MyBase.New(items)

        Me.Grid = Grid
        Me.Database = Database
        Me.Entity = Entity
    End Sub

    'Obsluha otevření řádku
    Private Sub Grid_RowOpen() Handles Grid.RowOpen
        OpenRow()
    End Sub
    'Odebrání posluchače události
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        If Not (Grid Is Nothing) Then
            ' Runs after the base disposal, and only when a grid was set.
            RemoveHandler Me.Grid.RowOpen, AddressOf Grid_RowOpen
        End If
    End Sub
End Class
End Namespace
