' Lets the user map each shop category to an Aukro category in a modal list, with the edits kept
' or dropped as a batch. ShowDialog calls StoreChanges first. It then builds one row per category
' in tree order, showing the category's own path and the path of its mapped Aukro category, and
' links each row to its category through a mapper. Picking a row opens a selection dialog that
' starts on the current mapping, or on the last one chosen. Removing a row's mapping clears it. On
' OK the controller calls CancelChanges, and on any other result RevertChanges.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Forms.Integration
Imports Ralvaro.App.Desktop.Forms.Integration.Aukro
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Public Class IntegrationAukroCategoryMappingFormController
        Implements IDisposable

        Private ReadOnly DB As Context

#Region "Attributes"

        ''' <summary>
        ''' Two-way link between categories and their list rows. It is filled while building rows
        ''' and read back in the event handlers.
        ''' </summary>
        Private ReadOnly CategoryViewModelMapper As New WinFormToolkit.ViewModelMapper(Of Category, ListViewItem)
        ''' <summary>
        ''' Holds the last Aukro category chosen for any row, for as long as this controller lives.
        ''' </summary>
        Private LastSelectedCategory As IntegrationAukroCategory

#End Region

        Public Sub New(ByVal DB As Context)
            Me.DB = DB
        End Sub

        Public Function ShowDialog() As DialogResult
            DB.StoreChanges()

            Using Form As New IntegrationAukroCategoryMappingForm()
                AddHandler Form.ItemSelected, AddressOf Form_ItemSelected
                AddHandler Form.RemoveClicked, AddressOf Form_RemoveClicked

                Dim Result As DialogResult = Form.ShowDialog(GetViewModel)

                ' Which context call runs depends only on how the dialog closed.
                If Result = DialogResult.OK Then
                    DB.CancelChanges()
                Else
                    DB.RevertChanges()
                End If

                Return Result
            End Using
        End Function

        Private Function GetViewModel() As IEnumerable(Of ListViewItem)
            Dim Result As New List(Of ListViewItem)

            ' Both tables are loaded up front. With lazy loading off, Entity Framework's
            ' relationship fixup then fills Parent, ChildCollection and IntegrationAukroCategory
            ' from entities that are already tracked.
            DB.Category.Load()
            DB.IntegrationAukroCategory.Load()

            DB.Configuration.LazyLoadingEnabled = False

            ' ToList brings the root categories into memory before the recursion walks their
            ' children.
            PopulateViewModel(DB.Category.Where(Function(x) x.Parent Is Nothing).ToList, Result)

            DB.Configuration.LazyLoadingEnabled = True

            Return Result
        End Function

        ''' <summary>
        ''' Walks depth-first and adds each category before its children. For example, roots A and
        ''' D, with B under A and C under B, give the rows A, A &gt; B, A &gt; B &gt; C, D.
        ''' </summary>
        Private Sub PopulateViewModel(ByVal CategoryCollection As IEnumerable(Of Category), ByVal Result As IList(Of ListViewItem))
            For Each Category As Category In CategoryCollection
                Dim ViewModel As New ListViewItem({GetCategoryPath(Category), GetIntegrationCategoryPath(Category)})

                CategoryViewModelMapper.SetViewModel(Category, ViewModel)
                Result.Add(ViewModel)

                If Category.ChildCollection.Any Then
                    PopulateViewModel(Category.ChildCollection, Result)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Returns an empty string for an unmapped category. Otherwise it delegates to the overload
        ''' that builds the mapped Aukro category's full path.
        ''' </summary>
        Private Function GetIntegrationCategoryPath(ByVal Category As Category) As String
            If Category.IntegrationAukroCategory Is Nothing Then
                Return String.Empty
            End If

            Return GetIntegrationCategoryPath(Category.IntegrationAukroCategory)
        End Function

        ''' <summary>
        ''' Prefixes the path with each ancestor in turn. For example, "Shirts" under "Clothes"
        ''' gives "Clothes &gt; Shirts".
        ''' </summary>
        Private Function GetCategoryPath(ByVal Category As Category) As String
            If Category.Parent IsNot Nothing Then
                Return String.Format("{0} > {1}", GetCategoryPath(Category.Parent), Category.Title)
            Else
                Return Category.Title
            End If
        End Function

        ''' <summary>
        ''' Builds the path the same way as GetCategoryPath, but uses Name and walks the Aukro
        ''' parent chain.
        ''' </summary>
        Private Function GetIntegrationCategoryPath(ByVal IntegrationCategory As IntegrationAukroCategory) As String
            If IntegrationCategory.Parent IsNot Nothing Then
                Return String.Format("{0} > {1}", GetIntegrationCategoryPath(IntegrationCategory.Parent), IntegrationCategory.Name)
            Else
                Return IntegrationCategory.Name
            End If
        End Function

#Region "Event Handlers"

        Private Sub Form_ItemSelected(ByVal Sender As IntegrationAukroCategoryMappingForm, ByVal ViewModel As ListViewItem)
            ' Looks up the category behind the clicked row through the mapper that
            ' PopulateViewModel filled.
            Dim Category As Ralvaro.Platform.Database.Category = CategoryViewModelMapper.GetModel(ViewModel)

            Using Form As New IntegrationAukroCategorySelectionFormController(DB)
                ' Starts on the category's current mapping; when there is none, it starts on the
                ' last Aukro category picked in this dialog.
                Dim Model As New IntegrationAukroCategoryFormModel() With {
                    .SelectedCategory = If(Category.IntegrationAukroCategory, LastSelectedCategory)
                }
                If Form.ShowDialog(Model) = DialogResult.OK Then
                    ' Only the tracked entity changes here. Whether the change is kept depends on
                    ' how the mapping dialog closes.
                    Category.IntegrationAukroCategory = Model.SelectedCategory

                    ' SubItems(1) is the second column, set in PopulateViewModel to the Aukro
                    ' path.
                    ViewModel.SubItems(1).Text = GetIntegrationCategoryPath(Category)

                    LastSelectedCategory = Model.SelectedCategory
                End If
            End Using
        End Sub

        Private Sub Form_RemoveClicked(ByVal Sender As IntegrationAukroCategoryMappingForm, ByVal ViewModel As ListViewItem)
            ' Clearing the navigation property removes the mapping, and the row's Aukro column is
            ' blanked to match.
            CategoryViewModelMapper.GetModel(ViewModel).IntegrationAukroCategory = Nothing

            ViewModel.SubItems(1).Text = String.Empty
        End Sub

#End Region

#Region "Dispose"

        ''' <summary>
        ''' Nothing is released here. The context comes in through the constructor and is not
        ''' disposed by this class.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

#End Region

    End Class
End Namespace
