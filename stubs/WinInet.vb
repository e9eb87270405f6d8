' Stand-in for the FTP functions of wininet.dll (the Windows Internet library) that frmPortfolioTools
' calls to upload: the same calls, done with System.Net.FtpWebRequest. As in wininet, InternetConnect logs in
' to the server and returns 0 when it can't; a handle is a number kept for its session.
Imports System.IO
Imports System.Net

''' <summary>
''' Keeps each FTP connection as an FtpSession under an integer handle and tracks its current
''' directory here, making each call as a new FtpWebRequest.
''' </summary>
Public Module WinInet

    Private Class FtpSession
        Public Server As String
        Public Credentials As NetworkCredential
        Public Passive As Boolean
        Public Directory As String = "/"
    End Class

    Private ReadOnly Sessions As New Dictionary(Of Integer, FtpSession)
    Private LastHandle As Integer

    Private Function NewHandle(ByVal session As FtpSession) As Integer
        LastHandle += 1
        Sessions(LastHandle) = session
        Return LastHandle
    End Function

    ' A request for name (relative to the session's current directory; "" for the directory itself).
    Private Function Request(ByVal session As FtpSession, ByVal directory As String, ByVal name As String, ByVal method As String) As FtpWebRequest
        Dim req As FtpWebRequest = CType(WebRequest.Create(New Uri(New Uri(session.Server & directory), name)), FtpWebRequest)
        req.Credentials = session.Credentials
        req.UsePassive = session.Passive
        req.Method = method
        Return req
    End Function

    ''' <summary>
    ''' All arguments are ignored here, unlike wininet, which uses the agent, proxy and flags.
    ''' </summary>
    Public Function InternetOpen(ByVal sAgent As String, ByVal lAccessType As Integer, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Integer) As Integer
        Return NewHandle(Nothing)
    End Function

    Public Function InternetConnect(ByVal hInternetSession As Integer, ByVal sServerName As String, ByVal nServerPort As Short, ByVal sUserName As String, ByVal sPassword As String, ByVal lService As Integer, ByVal lFlags As Integer, ByVal lContext As Integer) As Integer
        Dim session As New FtpSession With {.Server = "ftp://" & sServerName & ":" & nServerPort,
            .Credentials = New NetworkCredential(sUserName, sPassword), .Passive = (lFlags And &H8000000) <> 0}
        Try
            Request(session, session.Directory, "", WebRequestMethods.Ftp.PrintWorkingDirectory).GetResponse().Close()
        Catch ex As WebException
            Return 0
        End Try
        Return NewHandle(session)
    End Function

    Public Function FtpGetCurrentDirectory(ByVal hFtpSession As Integer, ByRef lpszCurrentDirectory As String, ByRef lpdwCurrentDirectory As Integer) As Integer
        lpszCurrentDirectory = Sessions(hFtpSession).Directory
        lpdwCurrentDirectory = lpszCurrentDirectory.Length
        Return 1
    End Function

    Public Function FtpSetCurrentDirectory(ByVal hFtpSession As Integer, ByVal lpszDirectory As String) As Boolean
        Dim session As FtpSession = Sessions(hFtpSession)
        Dim folder As String = New Uri(New Uri(session.Server & session.Directory), lpszDirectory).AbsolutePath
        Try
            Request(session, folder, "", WebRequestMethods.Ftp.ListDirectory).GetResponse().Close()
        Catch ex As WebException
            Return False
        End Try
        session.Directory = folder
        Return True
    End Function

    ''' <summary>
    ''' dwFlags is ignored, so uploads are always binary; wininet lets the flags choose an ASCII
    ''' transfer.
    ''' </summary>
    Public Function FtpPutFile(ByVal hConnect As Integer, ByVal lpszLocalFile As String, ByVal lpszNewRemoteFile As String, ByVal dwFlags As Integer, ByVal dwContext As Integer) As Boolean
        Dim session As FtpSession = Sessions(hConnect)
        Dim req As FtpWebRequest = Request(session, session.Directory, lpszNewRemoteFile, WebRequestMethods.Ftp.UploadFile)
        Try
            Dim data() As Byte = File.ReadAllBytes(lpszLocalFile)
            Using target As Stream = req.GetRequestStream()
                target.Write(data, 0, data.Length)
            End Using
            req.GetResponse().Close()
        Catch ex As Exception When TypeOf ex Is WebException OrElse TypeOf ex Is IOException
            Return False
        End Try
        Return True
    End Function

    Public Function InternetCloseHandle(ByVal hInet As Integer) As Short
        Return If(Sessions.Remove(hInet), 1S, 0S)
    End Function

End Module
