' Maps a product_unit row: a short value string, a byte grade shown as a letter, packaging and a
' free-text note. The unit links to its ProductSerialCompose entries through a collection that
' starts empty.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Jednotka produktu
''' </summary>
<Table("product_unit")>
Public MustInherit Class ProductUnitBase

    Public Sub New()
    End Sub

#Region "Property"

    ''' <summary>
    ''' ID typu
    ''' </summary>
    Property Id As Integer

    ''' <summary>
    ''' Hodnota
    ''' </summary>
    <StringLength(50)>
    Property Value As String = ""

    ''' <summary>
    ''' Stupeň
    ''' </summary>
    Property Grade As Byte

    ''' <summary>
    ''' Balení
    ''' </summary>
    <StringLength(255)>
    Property [Package] As String = ""

    ''' <summary>
    ''' Poznámka
    ''' </summary>
    <StringLength(65535), Column(TypeName:="text")>
    Property Note As String = ""

#End Region

#Region "Relation"

    ''' <summary>
    ''' Created empty with each instance, so code can add to it before any entries are loaded.
    ''' </summary>
    Overridable Property ProductSerialCompose As BindingList(Of ProductSerialCompose) = New BindingList(Of ProductSerialCompose)

#End Region

#Region "Function"

    ReadOnly Property GradeName As String
        Get
            ' Same mapping as the serial usage grade: 0 to 3 give A to D, and anything else gives
            ' the "not defined" text.
            Select Case Grade
                Case 0 : Return "A"
                Case 1 : Return "B"
                Case 2 : Return "C"
                Case 3 : Return "D"
                Case Else : Return "Není definováno"
            End Select
        End Get
    End Property

#End Region

End Class
