' A modal picker over a list of product images. The constructor fills the gallery from the list.
' GetSelectedImages shows the dialog and maps the chosen gallery items back to ProductImage
' objects on OK, and returns Nothing otherwise. Enter and double-click go through the OK button,
' and Escape goes through the cancel button.
Imports Ralvaro.Platform.Database

Namespace Forms
Public Class SelectImageForm

    Private Images As List(Of ProductImage)

    Sub New(Images As List(Of ProductImage))
        InitializeComponent()

        Me.Images = Images

        Helpers.ImageHelper.LoadGallery(ImageListView, ImageList, Images)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Focuses the gallery so keyboard selection starts there.
        ImageListView.Select()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.Return
                tsbOK.PerformClick()

            Case Keys.Escape
                tsbCancel.PerformClick()

        End Select
    End Sub

    Public Function GetSelectedImages() As List(Of ProductImage)

        ' ShowDialog blocks until one of the button handlers sets DialogResult or the form closes.
        If ShowDialog() = DialogResult.OK Then

            Return Helpers.ImageHelper.GetSelectedProductImages(ImageListView, Images)

        End If

        ' Any result other than OK, including closing the window, gives Nothing, so callers must
        ' check for it.
        Return Nothing

    End Function

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click

        DialogResult = DialogResult.OK

    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub ImageListView_DoubleClick(sender As Object, e As EventArgs) Handles ImageListView.DoubleClick

        tsbOK.PerformClick()

    End Sub

End Class
End Namespace
