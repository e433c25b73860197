' Holds one line width setting, which starts at 1.
Namespace Platform.Drawing.Legacy.Template
Class ListLine

    Public Property Width As Integer = 1

End Class
End Namespace
