' Maps a product_serial_usage row, which can tie one product unit to up to four service records:
' customer service incoming or outgoing, and dealer service incoming or outgoing. Each link is a
' nullable integer column beside a navigation property of matching name. Grade is stored as a
' byte, and GradeName turns it into a letter for display.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Jednotka produktu
''' </summary>
<Table("product_serial_usage")>
Public MustInherit Class ProductSerialUsageBase

#Region "Property"

    ''' <summary>
    ''' ID pozice
    ''' </summary>
    Property Id As Integer

    ''' <summary>
    ''' Nullable, so a usage row can exist with none, some or all of the four links set.
    ''' </summary>
    Property IdServisCustomerItemIn As Integer?

    Property IdServisCustomerItemOut As Integer?

    Property IdServisDealerItemIn As Integer?

    Property IdServisDealerItemOut As Integer?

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

    Overridable Property ServisCustomerItemIn As ServisCustomerBase

    Overridable Property ServisCustomerItemOut As ServisCustomerBase

    Overridable Property ServisDealerItemIn As ServisDealerBase

    Overridable Property ServisDealerItemOut As ServisDealerBase

#End Region

#Region "Function"

    ReadOnly Property GradeName As String
        Get
            ' Grades 0 to 3 map to A to D; any other byte, such as 7, returns the Czech "not
            ' defined" text instead of failing.
            Select Case Grade
                Case 0 : Return "A"
                Case 1 : Return "B"
                Case 2 : Return "C"
                Case 3 : Return "D"
                Case Else : Return "Není definováno"
            End Select
        End Get
    End Property

    Overridable Function Copy() As ProductSerialUsageBase

    End Function

#End Region

End Class
