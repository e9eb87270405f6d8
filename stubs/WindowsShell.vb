' Stand-in for the Windows shell's "open" (ShellExecute), which Process.Start of a file, folder or link
' reaches on Windows. Mono 6.8's Process.Start throws "Cannot find the specified file" for these instead
' of handing them to xdg-open, so off Windows the target goes to xdg-open (xdg-utils) itself; a path the
' program joined with backslashes is given as the full path it names.
Imports System.Diagnostics
Imports System.IO

Namespace WindowsShell

    Public Module Shell
        Public Sub Open(ByVal target As String)
            If Environment.OSVersion.Platform <> PlatformID.Unix Then
                Process.Start(target)
                Return
            End If
            If File.Exists(target) OrElse Directory.Exists(target) Then target = Path.GetFullPath(target)
            Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
        End Sub
    End Module

End Namespace
