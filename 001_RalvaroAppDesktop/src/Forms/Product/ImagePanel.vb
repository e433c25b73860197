' Shows a product's image gallery in a list view and passes its toolbar buttons, double-click,
' drag and Delete key on to ImageHelper, which does the actual loading, uploading, downloading,
' deleting, viewing and dragging. LoadData stores the product and database context that every
' handler then hands to ImageHelper, so LoadData has to run before the user interacts with the
' panel.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database

Namespace Forms.Product
Class ImagePanel
    ''' <summary>
    ''' Both fields stay Nothing until LoadData assigns them, and each handler passes them straight
    ''' to ImageHelper.
    ''' </summary>
    Private DB As Model.Context
    Private Product As Ralvaro.Platform.Database.Product
    Public Event SuppressReturnRequest()
    Public Event ReleaseReturnRequest()

    ''' <summary>
    ''' Loads the images of the given product and displays them.
    ''' </summary> 
    Public Sub LoadData(Product As Model.ProductBase, DB As Model.Context)
        Me.DB = DB
        Me.Product = Product
        ImageHelper.LoadGallery(ImageListView, ImageList, Product)
    End Sub

    Public Sub SaveData()
    End Sub

    Private Sub tsbImageDownload_Click(sender As Object, e As EventArgs) Handles tsbImageDownload.Click
        ImageHelper.DownloadImages(ImageListView, Product, DB)
    End Sub

    Private Sub tsbImageRemove_Click(sender As Object, e As EventArgs) Handles tsbImageRemove.Click
        DeleteImages()
    End Sub

    Private Sub tsbImageUpload_Click(sender As Object, e As EventArgs) Handles tsbImageUpload.Click
        ImageHelper.UploadImages(ImageListView, ImageList, Product, DB)
    End Sub

    ''' <summary>
    ''' Both the remove button and the Delete key go through this method, so the two paths delete
    ''' images the same way.
    ''' </summary>
    Private Sub DeleteImages()
        ImageHelper.DeleteImages(ImageListView, ImageList, Product, DB)
    End Sub

    Private Sub ImageListView_DoubleClick(sender As Object, e As EventArgs) Handles ImageListView.DoubleClick
        ImageHelper.ShowImage(ImageListView, Product.ImageCollection, DB)
    End Sub

    Private Sub ImageListView_DragDrop(sender As Object, e As DragEventArgs) Handles ImageListView.DragDrop
    End Sub

    Private Sub ImageListView_DragEnter(sender As Object, e As DragEventArgs) Handles ImageListView.DragEnter
        ' Only file drops get the copy cursor; any other dragged data gets None, so it cannot be
        ' dropped here.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ImageListView_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles ImageListView.ItemDrag
        ImageHelper.DragImages(ImageListView, Product, DB)
    End Sub

    Private Sub ImageListView_KeyDown(sender As Object, e As KeyEventArgs) Handles ImageListView.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteImages()
        End If
    End Sub
End Class
End Namespace
