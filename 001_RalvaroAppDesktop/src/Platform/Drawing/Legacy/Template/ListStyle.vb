' Groups the ListLine settings for a list's four outer borders and its header and body separators;
' each stays Nothing until it is assigned.
Namespace Platform.Drawing.Legacy.Template
    Class ListStyle
        Public Property TopBorder As ListLine
        Public Property LeftBorder As ListLine
        Public Property RightBorder As ListLine
        Public Property BottomBorder As ListLine
        Public Property HeaderSeparator As ListLine
        Public Property BodySeparator As ListLine
    End Class
End Namespace
