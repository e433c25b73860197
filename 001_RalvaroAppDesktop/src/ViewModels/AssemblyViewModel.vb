' Holds an assembly's title, text and bindable product rows, plus the currently selected row.
Imports System.ComponentModel

Namespace ViewModels
Public Class AssemblyViewModel
    Property Title As String
    Property Products As New BindingList(Of Assembly.ProductRowViewModel)
    Property SelectedProduct As Assembly.ProductRowViewModel
    Property Text As String
End Class
End Namespace
