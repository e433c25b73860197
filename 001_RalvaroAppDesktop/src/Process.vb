' Stands in for System.Diagnostics.Process.Start(fileName) inside the program: under Mono 6.8 (Debian) a
' shell start of a URL or document finds xdg-open but never runs it and throws Win32Exception. This
' class, in the program's root namespace, takes the program's own Process.Start calls; it starts the
' target as before and, where that fails under Mono, hands it to xdg-open itself.
Friend NotInheritable Class Process

    Public Shared Function Start(ByVal FileName As String) As Diagnostics.Process
        Try
            Return Diagnostics.Process.Start(FileName)
        Catch ex As ComponentModel.Win32Exception When Type.GetType("Mono.Runtime") IsNot Nothing
            Return Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & FileName & """") With {.UseShellExecute = False})
        End Try
    End Function

End Class
