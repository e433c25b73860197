' Base user control for a settings list. A derived class builds a BindingListView over its entity
' set and passes it, with the context, to Initialize. Initialize must run before any button
' handler, because every handler hands the stored context and list box to ListBoxHelper.
' Subclasses supply the view name, display column, sort expression and usage check. Add, copy and
' edit go straight to the helper, while remove first calls IsEntityUsed and stops with an error
' box.
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting

Friend MustInherit Class ListControl(Of TEntity) : Inherits UserControl

    ' Displayed members
    Protected MustOverride ReadOnly Property DisplayMember As String

    ' Entity used.
    Protected MustOverride ReadOnly Property EntityUsedMessage As String

    ' Returns, if the entity is used.
    Public MustOverride Function IsEntityUsed(Entity As TEntity) As Boolean

    ' View sort.
    Protected MustOverride ReadOnly Property Sort As String

    ' View name.
    Protected MustOverride ReadOnly Property ViewName As String

    ' Constructor.
    Protected Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected DB As Context
    Protected BLV As BindingListView(Of TEntity)

    ''' <summary>
    ''' Protected and marked Overloads, so a subclass can expose a public Initialize(Context) that
    ''' builds its own view and forwards here.
    ''' </summary>
    Protected Overloads Sub Initialize(BLV As BindingListView(Of TEntity), DB As Context)
        Me.DB = DB
        Me.BLV = BLV
        Me.BLV.Sort = Me.Sort
        Me.ListBox.DataSource = Me.BLV
        Me.ListBox.DisplayMember = Me.DisplayMember
    End Sub

#Region "Events"

    Protected Overridable Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.ButtonClick
        ListBoxHelper.AddForm(Me.ViewName, Me.ListBox, Me.DB)
    End Sub

    Protected Overridable Sub CopyButton_Click(sender As Object, e As EventArgs) Handles CopyButton.Click
        ListBoxHelper.CopyForm(Me.ViewName, Me.ListBox, Me.DB)
    End Sub

    ''' <summary>
    ''' Double-clicking the list box opens the same edit form as the Edit button.
    ''' </summary>
    Protected Overridable Sub EditButton_Click(sender As Object, e As EventArgs) Handles ListBox.DoubleClick, EditButton.Click
        ListBoxHelper.EditForm(Me.ViewName, Me.ListBox, Me.DB)
    End Sub

    Protected Overridable Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        ' With no selection the handler ends silently; an entity in use is refused with
        ' EntityUsedMessage under the caption "Chyba" and is not removed.
        Dim Entity As TEntity = ListBoxHelper.GetSelectedEntity(Of TEntity)(Me.ListBox)
        If Entity Is Nothing Then Exit Sub
        If Me.IsEntityUsed(Entity) Then
            MessageBox.Show(Me.EntityUsedMessage, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ListBoxHelper.Remove(Me.ViewName, Me.ListBox, Me.DB)
    End Sub
#End Region ' Events.
End Class
End Namespace
