''' <summary>
''' Downloads one file from a web address into a local folder while showing progress. Loading
''' creates the folder and starts a one-second timer, and only its first tick checks connectivity
''' and creates the downloader. The downloader's events then drive the progress bar: the size event
''' sets the maximum, progress events set the value and label, and completion sets the public
''' completion flag and closes the form. On every failure path the flag stays False.
''' </summary>
Public Class frmProgressNew

    ''' <summary>
    ''' The save path is this folder joined directly to the file name taken from the URL, so the
    ''' value needs its own trailing separator.
    ''' </summary>
    Private m_DownloadLocation As String
    Private m_DownloadFile As String

    Public m_DownloadComplete As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal _DownloadLocation As String, ByVal _DownloadFile As String)
        MyBase.New()
        InitializeComponent()

        m_DownloadLocation = _DownloadLocation
        m_DownloadFile = _DownloadFile
    End Sub

    Private Sub frmProgressNew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmProgressNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set path for file to be dowloaded
        System.IO.Directory.CreateDirectory(m_DownloadLocation)

        Me.Text = "Connecting to the Internet...."
        Me.Cursor = Cursors.WaitCursor
        ' Running the check and download from the timer lets Load finish first, so the form can be
        ' shown before the network calls run.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub

#Region "Progress - Downloader methods and event handlers"

    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained

        PB1.Value = 0
        PB1.Maximum = CInt(iFileSize)

    End Sub

    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete

        PB1.Value = PB1.Maximum

        m_DownloadComplete = True

        Me.Close()

    End Sub

    Private Sub _Downloader_FileDownloadFailed(ByVal ex As Exception) Handles _Downloader.FileDownloadFailed

        ' A 404 status in the message gets a file-not-available notice, and any other error shows
        ' its raw text. Neither branch closes the form.
        If InStr(ex.Message, "(404)") <> 0 Then
            MessageBox.Show("The portfolio file is not currently available." & vbCrLf & _
                            "Contact PrideTec for assistance.", "Error Downloading File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("An error has occured during download: " & ex.Message & vbLf & vbLf & "Please contact PrideTec of this message.", "Error Downloading File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged

        PB1.Value = CInt(iNewProgress)
        ' The fraction of the maximum is shown as a percentage: 512 of 2048 bytes gives 0.25,
        ' shown as 25.00%.
        lblUpdate.Text = "Download progress - " & Format((iNewProgress / PB1.Maximum), "percent")
        ' Processes pending window messages so the bar and label repaint between progress events.
        Application.DoEvents()

    End Sub

#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabled first so the tick fires only once, even while DoEvents pumps messages during
        ' the download.
        Timer1.Enabled = False

        If IsConnectedToInternet() = False Then
            MessageBox.Show("No Internet connection found. Please ensure you are connected to the Internet and try again.", "No Internet Connection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            Try

                PB1.Visible = True
                Me.Text = "Downloading file...."

                _Downloader = New WebFileDownloader
                ' A False result closes the form without setting the completion flag.
                If _Downloader.DownloadFileWithProgress(m_DownloadFile, m_DownloadLocation & GetFileNameFromURL(m_DownloadFile)) = False Then
                    Me.Cursor = Cursors.Default
                    Me.Close()
                End If

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Returns True only if a request to one fixed web address gets a response. Any exception,
    ''' including an HTTP error status thrown as a WebException, counts as no connection.
    ''' </summary>
    Public Function IsConnectedToInternet() As Boolean

        Dim objURL As New System.Uri("http://www.pridetec.com")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objURL)

        Dim objResp As System.Net.WebResponse
        Try
            objResp = objWebReq.GetResponse
            objResp.Close()
            objWebReq = Nothing
            Return True
        Catch ex As Exception
            objWebReq = Nothing
            Return False
        End Try

    End Function

End Class
