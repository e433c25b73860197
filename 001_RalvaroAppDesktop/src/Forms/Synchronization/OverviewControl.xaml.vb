' Code-behind for a WPF control that shows customer, order and product data in three grids, each
' inside its own expander. When the control loads, it reads an OverviewViewModel from DataContext.
' Each visible section gets text columns built from its saved WinForms column settings, and each
' hidden section has its expander removed. Mouse-wheel input over a grid is passed up to the
' grid's parent, so the surrounding layout scrolls instead of the grid. Double-clicking a data row
' raises an event with that row's "Id" value, so the host can open the matching record.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Ralvaro.App.Desktop.ViewModels.Synchronization

Namespace Forms.Synchronization
Public Class OverviewControl

    Public Event ShowCustomerRequest(Id As Integer)

    Public Event ShowOrderRequest(Id As Integer)

    Public Event ShowProductRequest(Id As Integer)

    Private Sub OverviewControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded

        ' DataContext must already hold an OverviewViewModel when Loaded fires, or DirectCast
        ' throws; removing a hidden expander means it takes no layout space.
        With DirectCast(Me.DataContext, OverviewViewModel)
            If .CustomerVisible Then
                PopulateColumns(.CustomerColumn, CustomerGrid)
            Else
                StackPanel.Children.Remove(CustomerExpander)
            End If
            If .OrderVisible Then
                PopulateColumns(.OrderColumn, OrderGrid)
            Else
                StackPanel.Children.Remove(OrderExpander)
            End If
            If .ProductVisible Then
                PopulateColumns(.ProductColumn, ProductGrid)
            Else
                StackPanel.Children.Remove(ProductExpander)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies each WinForms column's bound property, header and width into a new WPF text column,
    ''' keeping the saved column order.
    ''' </summary>
    Private Sub PopulateColumns(Setting As GridViewSetting, Grid As DataGrid)
        For Each C As System.Windows.Forms.DataGridViewColumn In Setting.Columns
            Dim Column = New System.Windows.Controls.DataGridTextColumn
            Column.Binding = New System.Windows.Data.Binding(C.DataPropertyName)
            Column.ElementStyle = GetElementStyle()
            Column.Header = C.HeaderText
            ' The integer width becomes an absolute pixel DataGridLength, so a saved width of 120
            ' gives a fixed 120-unit column.
            Column.Width = C.Width
            Grid.Columns.Add(Column)
        Next
    End Sub

    ''' <summary>
    ''' A new style is built on each call; wrapping lets long cell values grow the row height
    ''' instead of being clipped.
    ''' </summary>
    Private Function GetElementStyle() As Windows.Style
        Dim Result As New Style(GetType(TextBlock))
        Result.Setters.Add(New Setter(TextBlock.TextWrappingProperty, TextWrapping.Wrap))
        Return Result
    End Function

    ''' <summary>
    ''' Marks the original event handled so the grid does not scroll itself, then raises a copy of
    ''' the wheel event on the grid's parent. The Handled guard stops the same event from being
    ''' forwarded twice, and the parent must be a UIElement for the cast to succeed.
    ''' </summary>
    Private Sub Grid_PreviewMouseWheel(sender As Object, e As MouseWheelEventArgs) Handles OrderGrid.PreviewMouseWheel, CustomerGrid.PreviewMouseWheel, ProductGrid.PreviewMouseWheel
        If Not e.Handled Then
            e.Handled = True
            Dim eventArg As New MouseWheelEventArgs(e.MouseDevice, e.Timestamp, e.Delta)
            eventArg.RoutedEvent = MouseWheelEvent
            eventArg.Source = sender
            DirectCast(DirectCast(sender, Control).Parent, UIElement).RaiseEvent(eventArg)
        End If
    End Sub

    Private Sub CustomerGrid_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles CustomerGrid.MouseDoubleClick
        ' SelectedItem is a DataRowView only for real rows of a DataView-bound grid, so an empty
        ' selection or a placeholder row is ignored; the row must contain an "Id" column that
        ' converts to Integer.
        If TypeOf Me.CustomerGrid.SelectedItem Is System.Data.DataRowView Then
            RaiseEvent ShowCustomerRequest(CInt(CType(Me.CustomerGrid.SelectedItem, System.Data.DataRowView).Row("Id")))
        End If
    End Sub

    Private Sub OrderGrid_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles OrderGrid.MouseDoubleClick
        If TypeOf Me.OrderGrid.SelectedItem Is System.Data.DataRowView Then
            RaiseEvent ShowOrderRequest(CInt(CType(Me.OrderGrid.SelectedItem, System.Data.DataRowView).Row("Id")))
        End If
    End Sub

    Private Sub ProductGrid_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles ProductGrid.MouseDoubleClick
        If TypeOf Me.ProductGrid.SelectedItem Is System.Data.DataRowView Then
            RaiseEvent ShowProductRequest(CInt(CType(Me.ProductGrid.SelectedItem, System.Data.DataRowView).Row("Id")))
        End If
    End Sub

End Class
End Namespace
