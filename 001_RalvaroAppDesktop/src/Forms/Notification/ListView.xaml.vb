' Re-raises the clicked item's bound view model as NotificationSelected and takes keyboard focus
' once loaded.
Imports Ralvaro.App.Desktop.ViewModels
Imports System.Windows.Controls
Imports System.Windows.Input

Namespace Forms.Notification
Public Class ListView

    Public Event NotificationSelected(Item As NotificationViewModel)

    Protected Sub ItemClicked(sender As Object, e As MouseButtonEventArgs)
        ' The sender must be a ListViewItem holding a NotificationViewModel, or the casts throw.
        RaiseEvent NotificationSelected(CType(CType(sender, ListViewItem).Content, NotificationViewModel))
    End Sub

    Private Sub UserControl_Loaded(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.Focusable = True
        Me.Focus()
    End Sub

End Class
End Namespace
