''' <summary>
''' Defines a DataGridViewTextBoxCell that supports inserting an image to the left of the text in the cell.
''' </summary>
Public Class TextAndImageCell
    Inherits DataGridViewTextBoxCell

    Dim imageValue As Image
    Dim imageSize As Size

    ''' <summary>
    ''' Overrides Clone to store the relevant Image property
    ''' and return an instance of the new Cell type.
    ''' </summary>
    Public Overrides Function Clone() As Object
        ' The base copy carries no image fields, so they are copied here.
        Dim dataGridViewCell As TextAndImageCell = _
            TryCast(MyBase.Clone(), TextAndImageCell)
        dataGridViewCell.imageValue = Me.imageValue
        dataGridViewCell.imageSize = Me.imageSize
        Return dataGridViewCell
    End Function

    ''' <summary>
    ''' The Image property stores the image that is inserted into the cell.
    ''' </summary>
    ''' <value>Image</value>
    ''' <returns>Image</returns>
    Public Property Image() As Image
        Get
            ' A cell outside a TextAndImageColumn shows only its own image.
            If Me.OwningColumn Is Nothing OrElse _
                Me.OwningTextAndImageColumn Is Nothing Then
                Return imageValue
            Else
                ' Fall back to the image of the owning column
                ' when the cell has no image of its own.
                If Not imageValue Is Nothing Then
                    Return imageValue
                Else
                    Return OwningTextAndImageColumn.Image
                End If
            End If
        End Get
        Set(ByVal value As Image)
            imageValue = value
            ' Value must not be Nothing, since its size is read.
            imageSize = value.Size
            Dim padding As Padding = Me.InheritedStyle.Padding
            ' Left padding equals the image width so the text starts after it; a 16-pixel-wide
            ' image gives 16.
            Me.Style.Padding = New Padding(imageSize.Width, padding.Top, padding.Right, padding.Bottom)
        End Set
    End Property

    ''' <summary>
    ''' Overrides DataGridViewCell.Paint and uses the base class method
    ''' to paint the default cell appearance.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal graphics As Graphics, _
    ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, _
    ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, _
    ByVal value As Object, ByVal formattedValue As Object, _
    ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, _
    ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, _
    ByVal paintParts As DataGridViewPaintParts)

        ' Paint the base class.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
            value, formattedValue, errorText, cellStyle, _
            advancedBorderStyle, paintParts)

        ' DBNull values get no image, only the base text painting.
        If Me.Image IsNot Nothing And Not IsDBNull(value) Then

            Dim height = (cellBounds.Height - 4)
            ' The image is scaled to the cell height keeping its aspect ratio: an 18-pixel cell
            ' and a 32 by 16 image give 14 high and 28 wide.
            Dim width As Integer = CInt(height / Me.Image.Height * Me.Image.Width)
            Dim sizeInfo As New Size(width, height)
            Dim pointInfo As New Point(cellBounds.Location.X + 1, cellBounds.Location.Y + 1)

            ' Draw the image clipped to the cell.
            Dim container As System.Drawing.Drawing2D.GraphicsContainer = _
                graphics.BeginContainer()

            ' The container restores the previous clip at EndContainer, so later painting is not
            ' clipped to this cell.
            graphics.SetClip(cellBounds)
            graphics.DrawImage(Me.Image, New Rectangle(pointInfo, sizeInfo))
            graphics.EndContainer(container)

        End If

    End Sub

    ''' <summary>
    ''' Returns the image column that owns this cell.
    ''' </summary>
    ''' <returns>DataGridViewColumn</returns>
    Private ReadOnly Property OwningTextAndImageColumn() As TextAndImageColumn
        Get
            Return TryCast(Me.OwningColumn, TextAndImageColumn)
        End Get
    End Property
End Class
