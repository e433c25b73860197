''' <summary>
''' Rozhrani pro implementaci poskytovatele dat konkretniho zobrazeni.
''' </summary>
Public Interface IGridDataProvider

    ''' <summary>
    ''' Returns one page of rows for the named view, shaped by Limit and Offset.
    ''' </summary>
    Function GetData(ByVal ViewName As String, ByVal Limit As Integer, ByVal Offset As Integer, ByVal Sort As String, ByVal Ascending As Boolean, ByVal Filter As String) As DataTable
    ''' <summary>
    ''' Row is passed ByRef, so an implementation may replace the caller's reference.
    ''' </summary>
    Function GetPrimaryKey(ByVal ViewName As String, ByRef Row As DataRow) As Object()

End Interface
