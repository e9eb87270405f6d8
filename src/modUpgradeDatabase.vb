' Deletes a given directory and everything inside it, discarding any error raised along the way.
Imports System.IO

Module modUpgradeDatabase

    Public Function UpgradeDatabase() As Boolean

    End Function


    Public Sub DeleteCopiedFiles(ByVal path As String)
        Try
            Dim dir As New DirectoryInfo(path)
            ' Passing True deletes all files and subfolders too; a path that does not exist is
            ' skipped.
            If dir.Exists Then dir.Delete(True)
        Catch ex As Exception
        End Try
    End Sub

End Module
