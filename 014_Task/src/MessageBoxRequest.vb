''' <summary>
''' Bundles a message box's text, title, options and icon into one object.
''' </summary>
Public Class MessageBoxRequest

#Region "Properties"
    Public Property Message As String
    Public Property Title As String
    Public Property Options As MessageBoxOptions
    Public Property Icon As MessageBoxIcon
#End Region

End Class
