' Abstract sell-line entity mapped to "v_entity_sell_item". It holds title, price, quantity, date
' and a sequence position. ISequence and IQuantity are thin accessors over Sequence and
' QuantityWithoutUnit, so generic code can reorder lines and change quantities without knowing the
' concrete type. Load, GetAttribute and GetRelatedObject are overridable no-ops for subclasses to
' fill in.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<TableAttribute("v_entity_sell_item")>
Public MustInherit Class SellItemBase
    Implements ILoadable, IExportable, ISequence, IQuantity, IDate

    Public Property Id As Integer

    <StringLength(255)>
    Public Property Title As String = String.Empty

    Public Property Price As Decimal

    ''' <summary>
    ''' Stored in the "Quantity" column as a Short and defaults to 1.
    ''' </summary>
    <Column("Quantity")>
    Public Property QuantityWithoutUnit As Short = 1

    ''' <summary>
    ''' The column type is date, so only the day is persisted, although the default captures the
    ''' current time.
    ''' </summary>
    <Column("Date", TypeName:="date")>
    Public Property [Date] As Date = System.DateTime.Now Implements IDate.Date

    Public Property Sequence As Integer

    Public Overridable Sub Load(EntityType As String, Entity As Object, DB As Context) Implements ILoadable.Load
    End Sub

    Public Overridable Function GetAttribute(Name As String) As String Implements IExportable.GetAttribute
        Return Nothing
    End Function

    Public Overridable Function GetRelatedObject(Name As String) As Object Implements IExportable.GetRelatedObject
        Return Nothing
    End Function

    Public Function GetRelatedObjects(Name As String, DB As Context) As System.Collections.Generic.List(Of IExportable) Implements IExportable.GetRelatedObjects
        Return Nothing
    End Function

    Public Function GetSequence() As Integer Implements ISequence.GetSequence
        Return Sequence
    End Function

    Public Sub SetSequence(value As Integer) Implements ISequence.SetSequence
        Sequence = value
    End Sub

    ''' <summary>
    ''' The Type argument is ignored. The Short value widens to Integer.
    ''' </summary>
    Public Function GetQuantity(Optional Type As String = Nothing) As Integer Implements IQuantity.GetQuantity
        Return QuantityWithoutUnit
    End Function

    ''' <summary>
    ''' Value is narrowed to Short, so quantities beyond that range cannot be stored. Type is
    ''' ignored.
    ''' </summary>
    Public Sub SetQuantity(Value As Integer, Optional Type As String = Nothing) Implements IQuantity.SetQuantity
        QuantityWithoutUnit = Value
    End Sub

    Public Function GetAttributeList() As System.Collections.Generic.List(Of String)
        Return New List(Of String) From {"id", "title", "price", "quantity", "date", "sum", "model"}
    End Function

    ''' <summary>
    ''' Only "date", matched case-insensitively, yields a value, and any other name returns Nothing.
    ''' A Nothing name fails at ToLower.
    ''' </summary>
    Public Function GetValue(Name As String) As Object Implements IExportable.GetValue
        Select Case Name.ToLower
            Case "date"
                Return [Date]
            Case Else
                Return Nothing
        End Select
    End Function

End Class
