Namespace Platform.Drawing
''' <summary>
''' Under Mono, libgdiplus draws a printer page in its default unit (Display, 1/100 inch) but sets
''' DrawString's text at the bare numbers in points while it clips the text's layout box in 1/100
''' inch: text given a box falls outside its own clip and the page prints blank. In points scaled
''' by 0.72 both are in 1/100 inch again; the fonts scale with them (72 % of their size there).
''' The program's print handlers call Prepare first on each page; on .NET it changes nothing.
''' </summary>
Module PrintGraphics

    Sub Prepare(ByVal Graphics As Graphics)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Graphics.PageUnit = GraphicsUnit.Point
            Graphics.ScaleTransform(0.72F, 0.72F)
        End If
    End Sub

End Module
End Namespace
