''' <summary>
''' Lets exporters read named attributes, values and related objects from an entity, with related
''' collections fetched through a Context.
''' </summary>
Public Interface IExportable
    Function GetAttribute(Name As String) As String
    Function GetValue(Name As String) As Object
    Function GetRelatedObject(Name As String) As Object
    Function GetRelatedObjects(Name As String, DB As Context) As List(Of IExportable)
End Interface
