' Abstract base entity mapped to the buy table. Derived classes inherit its columns and their
' length limits from the data annotations, and inherit its IExportable implementation.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("buy")>
Public MustInherit Class BuyBase
  Implements IExportable

  Public Property Id As Integer

  ''' <summary>
  ''' Nullable, so a buy row may store no seller id.
  ''' </summary>
  Public Property IdSeller As Integer?

  ''' <summary>
  ''' Stored as a date column, so any time of day is not kept.
  ''' </summary>
  <Column(TypeName:="date")>
  Public Property DateCreated As Date

  ''' <summary>
  ''' Text column with a 65535-character validation limit, defaulting to empty rather than Nothing.
  ''' </summary>
  <Column(TypeName:="text"), StringLength(65535)>
  Public Property Note As String = String.Empty

  <StringLength(50)>
  Public Property Identifier As String = String.Empty

  Public Function GetAttribute(Name As String) As String Implements IExportable.GetAttribute
    Return Nothing
  End Function

  Public Function GetRelatedObject(Name As String) As Object Implements IExportable.GetRelatedObject
    Return Nothing
  End Function

  Public Function GetRelatedObjects(Name As String, DB As Context) As List(Of IExportable) Implements IExportable.GetRelatedObjects
    Return Nothing
  End Function

  Public Function GetValue(Name As String) As Object Implements IExportable.GetValue
    Return Nothing
  End Function

End Class
