' Stand-in for a Mono defect seen here: Process.Start of a document, folder or address (a shell
' execute) throws on this Mono ("Access denied" for a file, "Cannot find the specified file" for an
' address) instead of handing it to xdg-open. Open hands it to xdg-open under Mono, with the
' backslashes of the program's relative paths turned into slashes, and to Process.Start elsewhere.
Public Module MonoShell
    Public Sub Open(target As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Process.Start(target)
        Else
            Process.Start(New ProcessStartInfo("xdg-open", """" & target.Replace("\", "/") & """") With {.UseShellExecute = False})
        End If
    End Sub
End Module
