Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

''' <summary>
''' Dialog for managing stored portfolios: it lists the rows of tblPortfolios in List1, and its
''' buttons delete, export, import, save or load profile settings for the selected entry. Handlers
''' turn the displayed name back into an ID, and some of them load another portfolio's settings into
''' the shared tPortSettings for a while and then reload the original. It also builds a catalogue of
''' downloadable portfolios, filtered by enabled exchanges, which cmdSFPort downloads, unzips into
''' the Exports folder and imports. Actions that change data stop while a lock file exists in the
''' database folder, and a successful import refreshes the list and may show a risk warning.
''' </summary>
Friend Class frmPortfolioTools
    Inherits System.Windows.Forms.Form

  Private sExchange As String

#Region "Tortedex Code"
	''' <summary>
	''' The values below are passed to the WinINet calls in UploadTMFile; the port and service
	''' values select an FTP connection.
	''' </summary>
	Const FTP_TRANSFER_TYPE_UNKNOWN As Integer = &H0
	Const INTERNET_DEFAULT_FTP_PORT As Short = 21 '/ Default FTP port
	Const INTERNET_SERVICE_FTP As Short = 1
	Const INTERNET_FLAG_PASSIVE As Integer = &H8000000
	Const INTERNET_OPEN_TYPE_PRECONFIG As Short = 0 '/ use registry configuration
	Const MAX_PATH As Short = 260
	''' <summary>
	''' Because this is True, UploadTMFile asks InternetConnect for a passive-mode FTP session.
	''' </summary>
	Const PassiveConnection As Boolean = True

#End Region


    ''' <summary>
    ''' Exports the selected portfolio to the database Exports folder and then uploads a file by
    ''' FTP. The upload always sends the fixed file named in UploadTMFile, and the message appears
    ''' only when UploadTMFile returns True.
    ''' </summary>
    Private Sub cmdTortedex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTortedex.Click
        Dim lPortID As Integer, sFile As String

        If List1.SelectedIndex = -1 Then
            MsgBox("Please select a portfolio to export", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        sFile = List1.Text
        lPortID = GetPortfolioID(sFile)

        DoExport(lPortID, sFile, False, g_sDBLocation & "Exports\")

        ' The wait cursor covers only the upload, because DoExport has already run.
        Me.Cursor = Cursors.WaitCursor

        If UploadTMFile() = True Then MsgBox("JSX Portfolio TM file successfully uploaded", MsgBoxStyle.Information)

        Me.Cursor = Cursors.Default

    End Sub

	''' <summary>
	''' Deletes the selected portfolio and its data after the user confirms, and refuses while the
	''' lock file exists. If the deleted portfolio was current, its data is cleared and another
	''' portfolio is made current before the splash caption and list are refreshed.
	''' </summary>
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        ' The current portfolio ID is captured before anything changes so it can be restored after
        ' the deleted portfolio's settings are loaded for a while.
        Dim lPortID As Integer, sFile As String, lCurrPortID As Integer = tPortSettings.PortfolioID
        Dim rsInfo As DAO.Recordset
        Dim strSQL As String

        If List1.SelectedIndex = -1 Then
            MsgBox("Please select a portfolio", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If

        If File.Exists(Path.Combine(g_sDBLocation, "TrademasterIsLocked.DoNotDelete")) = True Then
            MessageBox.Show("This action is not permitted due to the existence of a lock file.", "Deleting not permitted", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        sFile = List1.Text

        If MsgBox("Are you sure you want to delete the portfolio..? " & vbCr _
                & vbCr & "'" & sFile & "'" & vbLf & vbLf _
                & "All transactions belonging to this portfolio will be deleted.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            lPortID = GetPortfolioID(sFile)

            ' This only checks that a row exists for the ID. The series name column is not read
            ' here.
            strSQL = "SElECT MMSeriesName as SeriesName from tblPortfolios WHERE ID = " & lPortID
            rsInfo = dbRalsaVel.OpenRecordset(strSQL)

            ' The watch list is built from tPortSettings, so the deleted portfolio's settings are
            ' loaded for it and the current portfolio's put back.
            If rsInfo.EOF = False Then
                GetAllPortfolioValues(lPortID)
                CreateSeriesCurrentHoldings(False, True)
                GetAllPortfolioValues(lCurrPortID)
            End If

            rsInfo.Close()


            ' Runs after the watch-list step, which loads this portfolio's settings by its ID.
            DeletePortfolioData(lPortID)

            ' tPortSettings was restored to lCurrPortID above, so this compares against the
            ' portfolio that was current when the button was clicked.
            If lPortID = tPortSettings.PortfolioID Then
                RemoveCurrPortfolioData()
                AssignNewCurrPortfolio()
            End If

            frmSplash.SetCaption()

            LoadAllPorfolios()
        End If
    End Sub

	''' <summary>
	''' Edit and Load both open the profile XML picker. Edit passes mode 1 and no portfolio name,
	''' while Load passes mode 0 with the selected name.
	''' </summary>
	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        Dim sMsg As String

        sMsg = "Select a Profile to Edit"

        OpenPortfolioProfileXMLFile(1, OpenFileDialog1, False, sMsg, "", False, EntityLayerTM.Enumerators.XMLType.PortfolioAndProfileSettings)
    End Sub

    ''' <summary>
    ''' Writes the selected portfolio as XML through ExportPortfolio into the Exports folder under
    ''' the user's documents folder. Unlike cmdTortedex, it does not write to the database Exports
    ''' folder.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        Dim lPortID As Integer, sFile As String, sm As ExportPortfolio

        If List1.SelectedIndex = -1 Then
            MsgBox("Please select a portfolio to export", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        lPortID = GetPortfolioID(List1.Text)
        sFile = List1.Text

        sm = New ExportPortfolio
        sm.ExportPortfolioToXML(lPortID, sFile, True, g_ALTALIXMyDocsFolder & "RalsaVel\Exports\")
        sm = Nothing

    End Sub

    ''' <summary>
    ''' Checks run in this order: portfolio-count limit, lock file, file pick, then import. A
    ''' cancelled pick or a failed import leaves the list unchanged.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click
        Dim sm As ImportPortfolio
        Dim sFileToImport As String
        Dim iObj As CFDRiskWarning
        Dim frm As frmRiskWarning

        ' Returns before any file dialog opens when the limit is reached.
        If clsGALDEVIOLite.NumberOfPortfoliosExceeded() = True Then Exit Sub

        If File.Exists(Path.Combine(g_sDBLocation, "TrademasterIsLocked.DoNotDelete")) = True Then
            MessageBox.Show("This action is not permitted due to the existence of a lock file.", "Importing not permitted", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        sm = New ImportPortfolio()
        sFileToImport = ""

        If sm.GetImportFile(sFileToImport, OpenFileDialog1) = False Then Exit Sub

        ' Only a successful import refreshes List1, offers the risk warning and updates the menus.
        If sm.ImportPortfolioFromXML(sFileToImport) Then
            LoadAllPorfolios()
            iObj = New CFDRiskWarning
            iObj.FileName = constCFDRiskWarningFileName
            ' The warning is shown only when its file exists and ShowCFDRiskWarning approves it
            ' for the Leveraged and ShowCFDRiskWarning values of the current settings.
            If File.Exists(iObj.FileName) Then
                If iObj.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                    frm = New frmRiskWarning(iObj.FileName, True)
                    frm.ShowDialog()
                End If
            End If
            SetVariableMenuItems()
        End If


    End Sub

	''' <summary>
	''' Needs a selection because the selected name is passed to the picker.
	''' </summary>
	Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
        Dim sMsg As String

        If List1.SelectedIndex = -1 Then
            MsgBox("Please select a portfolio", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        sMsg = "Select a Profile to Load"

        OpenPortfolioProfileXMLFile(0, OpenFileDialog1, False, sMsg, List1.Text, False, EntityLayerTM.Enumerators.XMLType.PortfolioAndProfileSettings)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        MsgBox("Not yet implemented")
    End Sub

    ''' <summary>
    ''' Saves the selected portfolio's settings and risk tables as a version 2.0 PortfolioProfile
    ''' XML file in the Profiles folder under the user's documents. Example: selecting 'Growth'
    ''' writes 'SPATM - Growth.xml', and if that file exists the user must first agree to overwrite
    ''' it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim i As Integer, sFileNameOut As String, m_enumc As System.Collections.IEnumerator, sPortfolios As String
        Dim sm As XmlSerializer
        Dim tw As TextWriter, sFileNameXML As String
        Dim orig_pid As Integer

        Try

            ''----------------------------------------------------------------------------------------------
            ''Save selected portfolio profile to Profiles folder
            ''----------------------------------------------------------------------------------------------
            If List1.SelectedIndex = -1 Then
                MsgBox("Please select a portfolio", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            If Not Directory.Exists(g_ALTALIXMyDocsFolder & "RalsaVel\Profiles\") Then
                Directory.CreateDirectory(g_ALTALIXMyDocsFolder & "RalsaVel\Profiles\")
            End If

            sFileNameXML = "SPATM - " & List1.Text & ".xml"
            sFileNameOut = g_ALTALIXMyDocsFolder & "RalsaVel\Profiles\" & sFileNameXML

            ' The cursor is reset so the prompt does not appear under a wait cursor. Declining
            ' leaves the old file untouched.
            If FileExists(sFileNameOut) Then
                Me.Cursor = Cursors.Default
                If MsgBox("A profile file with the name '" & sFileNameXML & "'already exists." & vbLf & vbLf & "Do you wish to overwrite the existing file?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

                File.Delete(sFileNameOut)
                Me.Cursor = Cursors.WaitCursor

            End If

            ' The settings loader overwrites the shared tPortSettings, so the current ID is kept
            ' here and reloaded in the Finally block, even when serializing fails.
            orig_pid = tPortSettings.PortfolioID


            Try
            '*** Get the portfolio settings for the selected portfolio
            GetAllPortfolioValues((GetPortfolioID(List1.Text)))

            Dim ser As XmlSerializer
            Dim profile As New EntityLayerTM.PortfolioProfile()
            profile.Version = "2.0"
            ' The profile takes tPortSettings as it stands right after the load above, so these
            ' lines must stay between that load and the restore.
            profile.ListPortfolioSettings = tPortSettings
            profile.ListRiskTables = clsRiskTables.GetRiskTabales(tPortSettings.PortfolioID)
            profile.FileType = EntityLayerTM.Enumerators.XMLType.PortfolioAndProfileSettings
            ser = New XmlSerializer(GetType(EntityLayerTM.PortfolioProfile))

            tw = New StreamWriter(sFileNameOut)
            ser.Serialize(tw, profile)
            tw.Flush()
            Finally
                ' tw stays Nothing if the failure came before the writer was opened. Closing it
                ' here releases the file before the outer handler shows its message.
                If tw IsNot Nothing Then tw.Close()

                GetAllPortfolioValues(orig_pid)
            End Try

            Me.Cursor = Cursors.Default
            MsgBox("Portfolio profile has been saved to:" & vbLf & vbLf & sFileNameOut, MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

        Catch ex As Exception
            ' Any failure, including one from the inner block after its Finally has run, resets
            ' the cursor and reports Err.Number with the exception message.
            Me.Cursor = Cursors.Default
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure cmdSave_Click of Form frmPortfolioTools" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads the catalogue entry chosen in the combo into the database Exports folder, unzips
    ''' it there and imports the XML it contains. Each early exit restores the default cursor.
    ''' </summary>
    Private Sub cmdSFPort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSFPort.Click
        Dim sPathToFile As String
        Dim sFullPathToFile As String
        Dim sUnzipPath As String
        Dim sFilesOK As Boolean
        Dim PortfolioIn As PortfolioInfo

        sPathToFile = g_sDBLocation & "Exports\"

        If File.Exists(Path.Combine(g_sDBLocation, "TrademasterIsLocked.DoNotDelete")) = True Then
            MessageBox.Show("This action is not permitted due to the existence of a lock file.", "Importing not permitted", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        ' Matches the combo text against ListPortfolios, which is filled at load. The first entry
        ' with that name wins, and if nothing matches the handler ends without a message.
        PortfolioIn = ListPortfolios.Find(Function(x) x.PortfolioName = cboPortfolioToDownload.Text)

        If PortfolioIn Is Nothing Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        sFullPathToFile = sPathToFile & GetFileNameFromURL(PortfolioIn.URL)

        ' The progress dialog is modal. Its m_DownloadComplete flag is the only check that the
        ' archive reached the Exports folder.
        Dim p As New frmProgressNew(sPathToFile, PortfolioIn.URL)

        p.ShowDialog()

        If p.m_DownloadComplete = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        sFilesOK = UnzipPortfolioFile(sFullPathToFile, sPathToFile)

        If sFilesOK = False Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("There was an error importing the portfolio file. Please try again", "Error Importing", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        Dim sm As ImportPortfolio

        sm = New ImportPortfolio()
        ' The imported file is taken to share the archive's base name. Example: 'Name.zip' becomes
        ' 'Name.xml'. Replace changes every '.zip' in the path, not only the extension.
        sFullPathToFile = sFullPathToFile.Replace(".zip", ".xml")
            If sm.ImportPortfolioFromXML(sFullPathToFile) Then
                LoadAllPorfolios()
                Dim iObj As CFDRiskWarning
                Dim frm As frmRiskWarning
                iObj = New CFDRiskWarning
                iObj.FileName = constCFDRiskWarningFileName
                If File.Exists(iObj.FileName) Then
                    If iObj.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                        frm = New frmRiskWarning(iObj.FileName, True)
                        frm.ShowDialog()
                    End If
                End If
                SetVariableMenuItems()
            End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Escape opens help rather than closing the form.
    ''' </summary>
    Private Sub frmPortfolioTools_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then GetGALDEVIOHelp()
    End Sub

	''' <summary>
	''' The download catalogue is filled before the local list. The cmdTortedex button is shown only
	''' when the licence hard disk ID equals a fixed value or g_bInHouse is set.
	''' </summary>
	Private Sub frmPortfolioTools_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ToolTip1.SetToolTip(cmdSFPort, "Click here to download and import the selected Portfolio")

        PopulatePublicPortfolios()

        LoadAllPorfolios()

        If (QLMLicence.GetHardDiskId() = 1202530344) Or g_bInHouse = True Then cmdTortedex.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds List1 from tblPortfolios in name order. Handlers call it after a delete or an
    ''' import so the list matches the database, and the other handlers turn the displayed name back
    ''' into an ID with GetPortfolioID.
    ''' </summary>
    Public Sub LoadAllPorfolios()
		Dim rsInfo As DAO.Recordset
        Dim strSQL As String

        List1.Items.Clear()

		strSQL = "SELECT * FROM tblPortfolios ORDER BY Name"
		rsInfo = dbRalsaVel.OpenRecordset(strSQL)

		Do While rsInfo.EOF = False
			List1.Items.Add(rsInfo.Fields("Name").Value)
			rsInfo.MoveNext()
		Loop 
		rsInfo.Close()

        rsInfo = Nothing
	End Sub

    ''' <summary>
    ''' Uploads the fixed .tm file from the database Exports folder to a fixed remote folder over
    ''' passive FTP, using WinINet handles. Returns True only when both the directory change and the
    ''' upload return nonzero, which these calls use to signal success. Once the session is open,
    ''' both handles are closed on each exit.
    ''' </summary>
    Public Function UploadTMFile() As Boolean
        Dim b As String
        Dim hInternet As Integer
        Dim hFtpSession As Integer
        Dim tmp, sPassword, sNewRemoteFile, sRemotePath, sUserName, sAgent, sProxyName, sProxyBypass As String
        Dim ret As Integer


        sAgent = "API-Guide sample program"

        hInternet = InternetOpen(sAgent, INTERNET_OPEN_TYPE_PRECONFIG, vbNullString, vbNullString, 0)

        sRemotePath = "www.pridetec.example"
        sUserName = "<FTP_USER_NAME>"
        sPassword = "<FTP_PASSWORD>"

        hFtpSession = InternetConnect(hInternet, sRemotePath, INTERNET_DEFAULT_FTP_PORT, sUserName, sPassword, INTERNET_SERVICE_FTP, IIf(PassiveConnection, INTERNET_FLAG_PASSIVE, 0), 0)

        If hFtpSession = 0 Then
            MsgBox("Could not connect to website. Please try again", MsgBoxStyle.Information)
            InternetCloseHandle(hInternet)
            Return False
        End If

        ' The API writes the directory into this buffer, so it is pre-filled to MAX_PATH
        ' characters.
        tmp = New String(Chr(0), MAX_PATH)

        ret = FtpGetCurrentDirectory(hFtpSession, tmp, Len(tmp))

        sRemotePath = "public_html/members/files/galdevio/"
        ' ret now holds this result, replacing the one from FtpGetCurrentDirectory, and it decides
        ' whether the upload below runs.
        ret = FtpSetCurrentDirectory(hFtpSession, sRemotePath)

        If FileExists(g_sDBLocation & "\Exports\JSX GALDEVIO3 Public Portfolio.tm") = False Then
            MsgBox("Could not locate the JSX portfolio file 'JSX GALDEVIO3 Public Portfolio.tm' so can not continue", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            InternetCloseHandle(hFtpSession)
            InternetCloseHandle(hInternet)
            Return False
        End If

        sNewRemoteFile = "JSX GALDEVIO3 Public Portfolio.tm"

        ' When the directory change fails, ret stays 0, no upload is tried and the function
        ' returns False.
        If ret <> 0 Then ret = FtpPutFile(hFtpSession, g_sDBLocation & "\Exports\JSX GALDEVIO3 Public Portfolio.tm", sNewRemoteFile, FTP_TRANSFER_TYPE_UNKNOWN, 0)

        InternetCloseHandle(hFtpSession)
        InternetCloseHandle(hInternet)


        Return ret <> 0
    End Function

    ''' <summary>
    ''' Extracts each file entry of the archive into UnzipPath, creating subfolders as needed and
    ''' overwriting existing files. Returns False if anything throws, but entries written before the
    ''' error stay on disk.
    ''' </summary>
    Private Function UnzipPortfolioFile(FileToUnzip As String, UnzipPath As String) As Boolean
        Dim bResult As Boolean = True
        Dim zf As ZipFile = Nothing
        Dim fs As FileStream
        Dim zft As ZipEntry

        Try
            ' The base path is resolved and given a trailing separator so the StartsWith test
            ' below cannot match a sibling folder with the same prefix, for example 'C:\Exports2'
            ' against 'C:\Exports'.
            Dim baseFullPath As String = Path.GetFullPath(If(String.IsNullOrEmpty(UnzipPath), ".", UnzipPath))
            If Not baseFullPath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                baseFullPath &= Path.DirectorySeparatorChar
            End If

            fs = File.OpenRead(FileToUnzip)
            zf = New ZipFile(fs)
            If Not String.IsNullOrEmpty("") Then
                zf.Password = "" 'AES encrypted entries are handled automatically
            End If
            ' Directory entries are skipped, because their folders are created from the file paths
            ' instead.
            For Each zipEntry As ZipEntry In zf
                If Not zipEntry.IsFile Then
                    Continue For
                End If

                Dim entryFileName As [String] = zipEntry.Name

                Dim fullZipToPath As [String] = Path.GetFullPath(Path.Combine(UnzipPath, entryFileName))
                ' An entry whose name resolves outside the target folder, such as one containing
                ' '..\', is skipped rather than written.
                If Not fullZipToPath.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                    Continue For
                End If

                ' Each entry gets a new 4 KB buffer, which StreamUtils.Copy uses to copy the entry
                ' stream into the new file.
                Dim buffer As Byte() = New Byte(4095) {}
                Dim zipStream As Stream = zf.GetInputStream(zipEntry)
                Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)

                If directoryName.Length > 0 Then
                    Directory.CreateDirectory(directoryName)
                End If
                Using streamWriter As FileStream = File.Create(fullZipToPath)
                    StreamUtils.Copy(zipStream, streamWriter, buffer)
                End Using
            Next
        Catch ex As Exception
            bResult = False
        Finally
            If zf IsNot Nothing Then
                ' Setting IsStreamOwner makes Close also close the FileStream opened on the
                ' archive.
                zf.IsStreamOwner = True

                zf.Close()
            End If
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Catalogue of downloadable portfolios. cmdSFPort looks entries up here by name, so it must be
    ''' filled before a download.
    ''' </summary>
    Dim ListPortfolios As New List(Of PortfolioInfo)
    Public Class PortfolioInfo
        Public PortfolioName As String
        Public Exchange As String
        Public URL As String
    End Class


    ''' <summary>
    ''' Fills ListPortfolios with the fixed catalogue and adds to the combo only the entries whose
    ''' Exchange equals the name of an enabled entry in ListExchanges. The ETF entries are added to
    ''' both whenever ListETFExchanges is not empty, whichever exchanges are enabled, so they appear
    ''' after the filtered entries.
    ''' </summary>
    Private Sub PopulatePublicPortfolios()
        Dim pi As PortfolioInfo

        pi = New PortfolioInfo
        pi.Exchange = "XASX"
        pi.PortfolioName = "GALDEVIO3 Portfolio - Risk Profile 1"
        pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3 Portfolio - Risk Profile 1.zip"
        ListPortfolios.Add(pi)

        pi = New PortfolioInfo
        pi.Exchange = "XASX"
        pi.PortfolioName = "GALDEVIO3 Portfolio - Risk Profile 2"
        pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3 Portfolio (Revised Edge) - Risk Profile 2.zip"
        ListPortfolios.Add(pi)

        pi = New PortfolioInfo
        pi.Exchange = "XASX"
        pi.PortfolioName = "GALDEVIO3CFD Portfolio"
        pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3CFD Portfolio.zip"
        ListPortfolios.Add(pi)

        pi = New PortfolioInfo
        pi.Exchange = "JSX"
        pi.PortfolioName = "JSX GALDEVIO3 Public Portfolio"
        pi.URL = "http://www.pridetec.example/members/files/galdevio/JSX GALDEVIO3 Public Portfolio.zip"
        ListPortfolios.Add(pi)

        pi = New PortfolioInfo
        pi.Exchange = "XNAS"
        pi.PortfolioName = "GALDEVIO3 NASDAQ Portfolio"
        pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3 NASDAQ Portfolio.zip"
        ListPortfolios.Add(pi)

        For Each exch As EntityLayerTM.ExchangeInformation In ListExchanges
            If exch.ExchangeEnabled = True Then
                Dim [Exchange] = exch.ExchangeName
                Dim ListPortfoliosForExchange As List(Of PortfolioInfo)

                ' Order in the combo follows ListExchanges first, then catalogue order within each
                ' exchange.
                ListPortfoliosForExchange = ListPortfolios.FindAll(Function(x) x.Exchange = [Exchange])

                For Each tp As PortfolioInfo In ListPortfoliosForExchange
                    cboPortfolioToDownload.Items.Add(tp.PortfolioName)
                Next
            End If
        Next

        If ListETFExchanges.Count > 0 Then
            pi = New PortfolioInfo
            pi.Exchange = "XNAS"
            pi.PortfolioName = "GALDEVIO3ETF Portfolio - US Relative Strength"
            pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3ETF Portfolio - US Relative Strength.zip"
            ListPortfolios.Add(pi)
            cboPortfolioToDownload.Items.Add(pi.PortfolioName)

            pi = New PortfolioInfo
            pi.Exchange = "XNAS"
            pi.PortfolioName = "GALDEVIO3ETF Portfolio - US Equal Weighted"
            pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3ETF Portfolio - US Equal Weighted.zip"
            ListPortfolios.Add(pi)
            cboPortfolioToDownload.Items.Add(pi.PortfolioName)

            pi = New PortfolioInfo
            pi.Exchange = "XASX"
            pi.PortfolioName = "GALDEVIO3ETF Portfolio - ASX Relative Strength"
            pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3ETF Portfolio - ASX Relative Strength.zip"
            ListPortfolios.Add(pi)
            cboPortfolioToDownload.Items.Add(pi.PortfolioName)

            pi = New PortfolioInfo
            pi.Exchange = "XASX"
            pi.PortfolioName = "GALDEVIO3ETF Portfolio - ASX Equal Weighted"
            pi.URL = "http://www.pridetec.example/members/files/galdevio/GALDEVIO3ETF Portfolio - ASX Equal Weighted.zip"
            ListPortfolios.Add(pi)
            cboPortfolioToDownload.Items.Add(pi.PortfolioName)

            pi = New PortfolioInfo
            pi.Exchange = "XNAS"
            pi.PortfolioName = "Blueprint To Wealth - Ch16 - Jordans Investment"
            pi.URL = "http://www.pridetec.example/members/files/galdevio/Blueprint To Wealth - Ch16 - Jordans Investment.zip"
            ListPortfolios.Add(pi)
            cboPortfolioToDownload.Items.Add(pi.PortfolioName)
        End If

        ' With nothing to offer, the download button is disabled. Otherwise the first item is
        ' selected so cmdSFPort has a name to look up.
        If cboPortfolioToDownload.Items.Count() = 0 Then
            cmdSFPort.Enabled = False
        Else
            cboPortfolioToDownload.SelectedIndex = 0
        End If

    End Sub

    Private Sub frmPortfolioTools_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)

    End Sub


    Private Sub cboPortfolioToDownload_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPortfolioToDownload.SelectedValueChanged

    End Sub

End Class
