Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

''' <summary>
''' Stavy reklamací zákazníků
''' </summary>
<Table("servis_customer_status")>
Public Class ServisCustomerStatus
    Implements ISequence, ILoadable

    ''' <summary>
    ''' Identifikační číslo
    ''' </summary>
    <DatabaseGenerated(DatabaseGeneratedOption.Identity)>
    Public Property Id As Byte

    ''' <summary>
    ''' Text statusu
    ''' </summary>
    <StringLength(20)>
    Public Property Value As String = String.Empty

    ''' <summary>
    ''' Finální status?
    ''' </summary>
    Public Property Final As Boolean

    ''' <summary>
    ''' Pořadí
    ''' </summary>
    Public Property Sequence As Byte

    ''' <summary>
    ''' Barevné označení. Color je int z důvodu serializace nebo selectu do dataGridView, kde se musí použít
    ''' funkce jako SQL. U Color.Value
    ''' </summary>
    Public Property Color As Integer
    Public Property ColorRgb As Drawing.Color
        Get
            ' Color holds packed ARGB with alpha in the top byte, so opaque red is stored as
            ' -65536 (0xFFFF0000).
            Return Drawing.Color.FromArgb(Color)
        End Get
        Set(rgb As Drawing.Color)
            ' Only the ARGB value survives the round trip, so a named colour read back compares
            ' unequal to the named original.
            Color = rgb.ToArgb()
        End Set
    End Property

    ''' <summary>
    ''' Vrátí pořadí záznamu. Z důvodu použití importu v Excelu.
    ''' </summary>
    Public Function GetSequence() As Integer Implements ISequence.GetSequence
        Return Sequence
    End Function

    ''' <summary>
    ''' Nastaví pořadí záznamu. Z důvodu použití importu v Excelu.
    ''' </summary>
    Public Sub SetSequence(value As Integer) Implements ISequence.SetSequence
        ' Sequence is a Byte, so the value must lie in 0–255 or the conversion throws
        ' OverflowException.
        Sequence = value
    End Sub

    ''' <summary>
    ''' Načtení entity
    ''' </summary>
    Public Sub Load(EntityType As String, Entity As Object, DB As Context) Implements ILoadable.Load
        ' Only this type name copies anything, and Id is not copied, so the target keeps its own
        ' key.
        Select Case EntityType
            Case "servis_customer_status"
                With CType(Entity, ServisCustomerStatus)
                    Value = .Value
                    Sequence = .Sequence
                    Final = .Final
                    Color = .Color
                End With
        End Select
    End Sub
End Class
