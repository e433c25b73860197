' Abstract product entity for the "product" table. It carries parcel, serial-compose and service
' collections, and it derives stock-like counts from service records. Each In/Out pair sums the
' related records' totals, and the net property subtracts out from in. ToXML walks
' GetAttributeList and emits one child element per name, filled from GetAttribute. The base
' GetAttribute returns Nothing, so subclasses supply the actual values.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Xml

<TableAttribute("product")>
Public MustInherit Class ProductBase
    Implements IExportable

    Public Property Id As Integer

    ''' <summary>
    ''' All collections start as empty BindingLists, so the summing properties below return 0 rather
    ''' than failing on a fresh instance.
    ''' </summary>
    Public Overridable Property ParcelCollection As System.ComponentModel.BindingList(Of ProductParcel) = New System.ComponentModel.BindingList(Of ProductParcel)
    Public Overridable Property ProductSerialCompose As System.ComponentModel.BindingList(Of ProductSerialCompose) = New System.ComponentModel.BindingList(Of ProductSerialCompose)

    Public Overridable Property ServisCustomerProductIn As System.ComponentModel.BindingList(Of ServisCustomerBase) = New System.ComponentModel.BindingList(Of ServisCustomerBase)
    Public Overridable Property ServisCustomerProductOut As System.ComponentModel.BindingList(Of ServisCustomerBase) = New System.ComponentModel.BindingList(Of ServisCustomerBase)

    Public Overridable Property ServisDealerProductIn As System.ComponentModel.BindingList(Of ServisDealerBase) = New System.ComponentModel.BindingList(Of ServisDealerBase)
    Public Overridable Property ServisDealerProductOut As System.ComponentModel.BindingList(Of ServisDealerBase) = New System.ComponentModel.BindingList(Of ServisDealerBase)

    ''' <summary>
    ''' Adds up ProductInQuantityTotal over each linked customer service record. An empty list
    ''' yields 0.
    ''' </summary>
    Public ReadOnly Property ServisCustomerInQuantity As Integer
        Get
            Return ServisCustomerProductIn.Sum(Function(x) x.ProductInQuantityTotal)
        End Get
    End Property

    Public ReadOnly Property ServisCustomerOutQuantity As Integer
        Get
            Return ServisCustomerProductOut.Sum(Function(x) x.ProductOutQuantityTotal)
        End Get
    End Property

    ''' <summary>
    ''' Net customer quantity: for example, in 5 and out 3 gives 2. It goes negative when out
    ''' exceeds in.
    ''' </summary>
    Public ReadOnly Property ServisCustomerQuantity As Integer
        Get
            Return ServisCustomerInQuantity - ServisCustomerOutQuantity
        End Get
    End Property

    Public ReadOnly Property ServisDealerInQuantity As Integer
        Get
            Return ServisDealerProductIn.Sum(Function(x) x.ProductInQuantityTotal)
        End Get
    End Property

    Public ReadOnly Property ServisDealerOutQuantity As Integer
        Get
            Return ServisDealerProductOut.Sum(Function(x) x.ProductOutQuantityTotal)
        End Get
    End Property

    ''' <summary>
    ''' Same in-minus-out rule as the customer figures, applied to dealer service records.
    ''' </summary>
    Public ReadOnly Property ServisDealerQuantity As Integer
        Get
            Return ServisDealerInQuantity - ServisDealerOutQuantity
        End Get
    End Property

    ''' <summary>
    ''' Overridden to provide the text that ToXML places inside each attribute element.
    ''' </summary>
    Public Overridable Function GetAttribute(Name As String) As String Implements IExportable.GetAttribute
        Return Nothing
    End Function

    ''' <summary>
    ''' A new list is built on each call. Its order fixes the order of the child elements that ToXML
    ''' writes.
    ''' </summary>
    Public Function GetAttributeList() As System.Collections.Generic.List(Of String)
        Return New List(Of String) From {"id", "title", "model", "price", "note", "date", "aukro_title", "aukro_description"}
    End Function

    Public Function GetRelatedObject(Name As String) As Object Implements IExportable.GetRelatedObject
        Return Nothing
    End Function

    Public Function GetRelatedObjects(Name As String, DB As Context) As System.Collections.Generic.List(Of IExportable) Implements IExportable.GetRelatedObjects
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a "product" element owned by the given document but does not insert it. The caller
    ''' must append the returned node.
    ''' </summary>
    Public Function ToXML(Document As XmlDocument) As XmlNode
        Dim Node As XmlElement
        Dim NodeLine As XmlElement

        Node = Document.CreateElement("product")

        For Each Attribute In GetAttributeList()
            NodeLine = Document.CreateElement(Attribute)
            NodeLine.AppendChild(Document.CreateTextNode(GetAttribute(Attribute)))

            Node.AppendChild(NodeLine)
        Next

        Return Node
    End Function

    Public Function GetValue(Name As String) As Object Implements IExportable.GetValue
        Throw New NotImplementedException
    End Function

End Class
