Imports System.IO
Imports System.Net

''' <summary>
''' Downloads a file from a URL to a local file, reporting its progress through events.
''' </summary>
Public Class WebFileDownloader

    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    ''' <summary>
    ''' Carries the running total of bytes written so far, not the size of the last chunk, and is
    ''' raised once for each read of up to 8192 bytes.
    ''' </summary>
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)

    ''' <summary>
    ''' Returns False, after raising FileDownloadFailed, when the download fails.
    ''' </summary>
    Public Function DownloadFileWithProgress(ByVal URL As String, ByVal Location As String) As Boolean
        Try
            Using response As WebResponse = WebRequest.Create(URL).GetResponse()
                RaiseEvent FileDownloadSizeObtained(response.ContentLength)
                ' FileMode.Create overwrites any existing file at Location.
                Using source As Stream = response.GetResponseStream(), target As New FileStream(Location, FileMode.Create)
                    Dim buffer(8191) As Byte
                    Dim total As Long = 0
                    Dim count As Integer = source.Read(buffer, 0, buffer.Length)
                    ' A read that returns 0 marks the end of the stream and ends the loop.
                    Do While count > 0
                        target.Write(buffer, 0, count)
                        total += count
                        RaiseEvent AmountDownloadedChanged(total)
                        count = source.Read(buffer, 0, buffer.Length)
                    Loop
                End Using
            End Using
            ' This is raised only after both Using blocks have disposed the streams, so the file
            ' is closed when handlers run.
            RaiseEvent FileDownloadComplete()
            Return True
        Catch ex As Exception
            ' Exceptions thrown by handlers of the events above, including FileDownloadComplete,
            ' also end up here and make the result False.
            RaiseEvent FileDownloadFailed(ex)
            Return False
        End Try
    End Function

End Class
