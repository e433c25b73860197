''' <summary>
''' Defines a DataGridViewColumn type that hosts DataGridViewTextAndImageCell objects.
''' </summary>
Public Class TextAndImageColumn
    Inherits DataGridViewTextBoxColumn

    Dim imageValue As Image
    Dim m_imageSize As Size

    ''' <summary>
    ''' Default CTOR
    ''' </summary>
    Public Sub New()
        ' Construct a DataGridViewCell containing an image.
        Me.CellTemplate = New TextAndImageCell()
    End Sub

    ''' <summary>
    ''' Overrides Clone to copy the relevant Image data when creating a copy of a column.
    ''' </summary>
    Public Overrides Function Clone() As Object
        ' Obtain the base Clone.
        Dim newcol As TextAndImageColumn = TryCast(MyBase.Clone(), TextAndImageColumn)
        ' Base Clone does not copy the image fields.
        newcol.imageValue = Me.imageValue
        newcol.m_imageSize = Me.m_imageSize
        Return newcol
    End Function

    ''' <summary>
    ''' This is the primary property. It stores the image that is inserted in to the cells of the image column.
    ''' </summary>
    ''' <value>Image</value>
    ''' <returns>Image</returns>
    Public Property Image() As Image
        Get
            ' Cells without their own image fall back to this one when painting.
            Return Me.imageValue
        End Get
        Set(ByVal Value As Image)
            ' This method updates you image column.
            Me.imageValue = Value
            ' Value must not be Nothing, since its size is read.
            Me.m_imageSize = Value.Size

            ' Padding goes on DefaultCellStyle, so every cell without its own style inherits the
            ' image gap.
            Dim padding As Padding = Me.DefaultCellStyle.Padding
            Me.DefaultCellStyle.Padding = New Padding(Me.ImageSize.Width, padding.Top, padding.Right, padding.Bottom)
        End Set
    End Property

    ''' <summary>
    ''' CellTemplate objects are used to store and paint values.
    ''' </summary>
    ''' <returns>TextAndImageCell</returns>
    Private ReadOnly Property TextAndImageCellTemplate() As TextAndImageCell
        Get
            ' Nothing when the template was replaced by another cell type.
            Return TryCast(Me.CellTemplate, TextAndImageCell)
        End Get
    End Property


    ''' <summary>
    ''' Public External - Internal property for image size
    ''' </summary>
    ''' <returns>Size</returns>
    Friend ReadOnly Property ImageSize() As Size
        Get
            ' Unscaled size of the image as set, used for the left padding.
            Return Me.m_imageSize
        End Get
    End Property

End Class
