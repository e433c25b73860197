' Lets a caller hand a form an entity, a database context and editing flags before showing it. The
' entity goes into the form's BindingSource through DataSource, which is how the grid helper's
' EditForm binds it. ResetBinding refreshes the bound controls after the entity changes. AllowSave
' starts as True and NewEntry as False until a caller sets them.
Imports System.ComponentModel
Imports Ralvaro.Platform.Database

Public Class BindingForm

#Region " Fields "

    Private _NewEntry As Boolean
    ''' <summary>
    ''' Saving is allowed unless a caller turns it off.
    ''' </summary>
    Private _AllowSave As Boolean = True
    Private _Database As Context

#End Region

#Region " New Entry "

    Public Property NewEntry() As Boolean
        Get
            Return _NewEntry
        End Get
        Set(ByVal value As Boolean)
            _NewEntry = value
        End Set
    End Property

#End Region

#Region " Allow Save "

    ''' <summary>
    ''' Gets or sets a value that determines, if this editor allows save process.
    ''' </summary>
    Public Property AllowSave() As Boolean
        Get
            Return _AllowSave
        End Get
        Set(ByVal value As Boolean)
            _AllowSave = value
        End Set
    End Property

#End Region

#Region " Database "

    Public Property Database() As Context
        Get
            Return _Database
        End Get
        Set(ByVal value As Context)
            _Database = value
        End Set
    End Property

#End Region

#Region " Data Source "

    Public Overloads Property DataSource() As Object
        Get
            Return BindingSource.DataSource
        End Get
        Set(ByVal value As Object)
            BindingSource.DataSource = value
        End Set
    End Property

    Public Sub ResetBinding()
        ' False tells the binding source that only values changed, not the schema, so bound
        ' controls re-read their values without rebuilding their bindings.
        BindingSource.ResetBindings(False)
    End Sub

    Public Sub ProcessTab()
        ' With False, focus moves to the previous control in tab order, not the next.
        Me.ProcessTabKey(False)
    End Sub

#End Region

End Class
