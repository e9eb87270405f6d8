' Drives the startup splash, which also serves as the about box. On load it formats the version
' and builds the database path from the current user's registry keys, writing a default when none
' is stored, then runs CheckStartUpOptions. That method checks the database and registration,
' initialises the app and starts a BackgroundWorker to load market data while the UI thread
' updates tables. Timer1 polls shared flags: once startup succeeded and the worker has completed,
' it runs LoadData once and closes the form on a later tick. On close, m_ErrorOccurred decides
' between ending the application and calling frmSplash.SetCaption.
Imports pdu.dataapi
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmMainSplash

    ''' <summary>
    ''' Counts Timer1 ticks; the form closes only once this has reached 2.
    ''' </summary>
    Dim iTimerCount As Short
    ''' <summary>
    ''' Set when CheckStartUpOptions reaches its end; Timer1 clears it after calling LoadData so
    ''' that runs only once.
    ''' </summary>
    Dim b_LoadData As Boolean
    ''' <summary>
    ''' Set by ShowAbout before the dialog loads; it switches Load to the about-box path and is the
    ''' only case in which CloseForm closes the form.
    ''' </summary>
    Dim bIsAbout As Boolean

    ''' <summary>
    ''' Set after LoadData has run; together with iTimerCount it lets Timer1 close the splash.
    ''' </summary>
    Dim bAllLoaded As Boolean

    ''' <summary>
    ''' Set by the worker's completion handler; Timer1 waits for it before calling LoadData.
    ''' </summary>
    Dim AllDataLoaded As Boolean = False

    ''' <summary>
    ''' When True, FormClosed calls OnEnd instead of handing over to frmSplash.
    ''' </summary>
    Dim m_ErrorOccurred As Boolean = False

    Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        m_ErrorOccurred = True ' This is called to make sure we don't start syncing folios with the database
        Me.Close()
    End Sub

    ''' <summary>
    ''' CloseForm ignores the click unless the form is the about box, so clicks on the startup
    ''' splash do nothing; the other picture and label click handlers behave the same way.
    ''' </summary>
    Sub pbabout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pbAbout.Click
        Me.CloseForm()
    End Sub

    Sub frmMainSplash_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
        Me.CloseForm()
    End Sub

    Sub frmMainSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim LastDBLocation As String
        Dim rReg As New RegistryOperation

        Try

            Dim sFullVersion As String
            Dim sVersions() As String
            Dim newFullVersion As String

            lblAppName.Text = "TradeMaster"

            sFullVersion = My.Application.Info.Version.ToString()
            sVersions = sFullVersion.Split(".")

            If sVersions(2).Length < 4 Then
                sVersions(2) = "0" & sVersions(2)
            End If

            newFullVersion = sVersions(0) & "." & sVersions(1) & "." & sVersions(2) & "." & sVersions(3)

            lblVersion.Text = newFullVersion

            ' In about-box mode only the tooltips are set, and none of the startup work runs.
            If bIsAbout Then
                Me.ToolTip1.SetToolTip(Picture1, "Click to close. " & lblVersion.Text)
                Me.ToolTip1.SetToolTip(pbAbout, "Click to close" & lblVersion.Text)
                Exit Sub
            End If

            pbUpdater.Left = 0
            pbUpdater.Width = Me.Width

            g_sAppData = g_ApplicationDataFolder & "\Fabrikam Research\RalsaVel"

            ' The location and name are joined directly, so the stored location must end with a
            ' backslash, as the default written below does.
            LastDBLocation = rReg.ReadValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseLocation")
            LastDBLocation = LastDBLocation & rReg.ReadValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseName")

            ' The default applies only outside in-house mode; otherwise an empty path goes on to
            ' CheckStartUpOptions unchanged.
            If LastDBLocation.Trim = vbNullString And Not g_bInHouse Then
                ' Use the default database.
                LastDBLocation = g_sAppData & "\TradeMaster.mdb"
                rReg.WriteValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseLocation", g_sAppData & "\")
                rReg.WriteValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseName", "TradeMaster.mdb")

            End If

            ' A False result leaves the form open, showing whichever of the DB location or exit
            ' buttons CheckStartUpOptions enabled.
            If Not Me.CheckStartUpOptions(LastDBLocation) Then
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure Form_Load of Form frmMainSplash" & vbLf & vbLf & "Please contact Fabrikam Research with this error message", MsgBoxStyle.Exclamation)

        End Try
    End Sub

    Private Sub frmMainSplash_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If m_ErrorOccurred Then ' This is called to make sure we don't start syncing folios with the database, trigger end appp to run, which it is doing anyway
            OnEnd()
            Exit Sub
        End If
        ' A normal close after loading hands control over to frmSplash.
        frmSplash.SetCaption()

    End Sub



    Private Sub lblAppName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAppName.Click
        Me.CloseForm()
    End Sub


    Private Sub lblCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCompany.Click
        Me.CloseForm()
    End Sub

    Private Sub lblTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblTitle.Click
        Me.CloseForm()
    End Sub

    Private Sub lblVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblVersion.Click
        Me.CloseForm()
    End Sub

    Private Sub lblWebsite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblWebsite.Click
        ' Opens the website in the default browser through the shell.
        Call WindowsShell.Open("http://www.fabrikam.example/")
    End Sub

    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click
        Me.CloseForm()
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' The first tick fires after the 50 ms set in CheckStartUpOptions; later ticks come every
        ' second.
        Timer1.Interval = 1000
        iTimerCount = iTimerCount + 1
        ' This runs once startup has succeeded and the background load has completed; clearing
        ' b_LoadData prevents a second run.
        If b_LoadData And AllDataLoaded Then
            cmdExit.Visible = False
            b_LoadData = False
            Call LoadData()

            lblMessage.Visible = False
            pbUpdater.Visible = False
            bAllLoaded = True

        ElseIf iTimerCount >= 2 And bAllLoaded Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Timer1.Enabled = False
            Me.Close()
        End If

    End Sub

    Public Sub LoadData()

        Try

            cmdExit.Visible = False
            ' A populated database has its portfolio value computed with pbUpdater showing
            ' progress; a blank database only has its remaining settings read.
            If Not g_bBlankDB Then
                lblMessage.Text = "Calculating Portfolio Value..."
                System.Windows.Forms.Application.DoEvents()
                DoCalculatePortfolioValue(pbUpdater, True)
            Else
                GetRestOfSettings()
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure LoadData of Form frmMainSplash" & vbLf & vbLf & "Please contact Fabrikam Research with this error message", MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Public Sub ShowAbout()

        ' This must be set before ShowDialog, because Load checks it to skip startup.
        bIsAbout = True
        pbSplash.Visible = False  ' don't show the splash
        pbAbout.Visible = True    ' but we do show the about
        pbAbout.Top = 288         ' place the about

        ' The title depends on whether the portfolio's market is enabled for leverage.
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
            Me.lblTitle.Text = "GALDEVIO3 TradeMaster CFD"
        Else
            Me.lblTitle.Text = "GALDEVIO3 TradeMaster"
        End If

        Me.lblWebsite.Text = "www.fabrikam.example"
        lblCompany.Text = Chr(169) & " Fabrikam Research."
        Me.ShowDialog()
    End Sub

    Public Sub CloseForm()
        ' In splash mode the form closes only through Timer1, cmdExit or a failed InitApp.
        If bIsAbout Then
            Me.Close()
        End If
    End Sub

    Public Function CheckStartUpOptions(ByVal sDB As String) As Boolean

        Dim sName As String = ""
        Dim ISlash As Short
        Dim bResult As Boolean
        Dim ngUtils As pdu.dataapi.Utils

        ngUtils = New pdu.dataapi.Utils

        Try

            g_NorgateDBLocation = ngUtils.NgdbBinPath


            'Since we store the path and filename in the user settings
            ' we have to break out the name and file into two variables here,
            'and get the correct drive string

            If sDB.Trim <> vbNullString Then

                ' Gives the zero-based index of the last backslash, e.g. for C:\Data\x.mdb (13
                ' characters) the reversed string has the backslash at position 6, so ISlash is 7
                ' and the name below is the rightmost 13-7-1 = 5 characters, x.mdb.
                ISlash = sDB.Length - InStr(1, StrReverse(sDB), "\")

                sName = Strings.Right(sDB, sDB.Length - ISlash - 1)

            End If

            ' Check that the application is running in the correct drive
            If Not IsDBNameOK(sName) Then
                ' A rejected name offers the browse button so the user can pick another database;
                ' the function returns its default of False.
                cmdDBLocation.Visible = True
                cmdDBLocation.Enabled = True
                cmdExit.Visible = True
                Exit Function
            End If

            ' If the database check fails, only the exit button is offered.
            If Not CheckDBIsOK(True, sDB) Then
                cmdExit.Visible = True
                Exit Function
            End If

            ' so we are good so far
            cmdDBLocation.Enabled = False
            ' Timer1 starts now, but it does nothing until b_LoadData is set at the end of this
            ' method, so the failure exits below leave it idle.
            Timer1.Interval = 50
            ' start the timer, this will trig the loaddata subroutine
            Timer1.Enabled = True

            bResult = True

            ' check that the user is registered
            If Not CheckRegistrationInfo() Then

                ' Quits the application when activation is not found, through OnEnd as closing
                ' frmSplash does (Mono's Application.Exit raises no FormClosed).
                MessageBox.Show("GALDEVIO3 TradeMaster is not currently activated on this computer. To enable access to GALDEVIO3 TradeMaster please download, install and activate Beyond Charts.", "Not Registered", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                OnEnd()
                CheckStartUpOptions = False
                Exit Function

            End If

            ' Picks which logo frmSplash shows, based on the user type.
            If clsGALDEVIOLite.IsGALDEVIOLiteUser() Then

                frmSplash.picGALDEVIOLiteLogo.Visible = True
                frmSplash.lblLiteUpgrade.Visible = True

            Else
                frmSplash.picLogo.Visible = True

            End If

            System.Windows.Forms.Application.DoEvents()

            CleanMiscTable()

            ' On failure the flag makes FormClosed end the application.
            If Not InitApp() Then
                m_ErrorOccurred = True     'This is called to make sure we don't start syncing folios with the database
                Me.Close()
                Return False
            End If

            ngDB = New pdu.dataapi.PduApi(g_NorgateDBLocation)

            ' Makes the splash visible before the long steps so the message and progress bar can
            ' be seen.
            Show()

            lblMessage.Text = "Loading Data...."
            System.Windows.Forms.Application.DoEvents()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            pbUpdater.Value = 0
            ' ProgressChanged clamps the worker's reports to this scale of 18 steps.
            pbUpdater.Maximum = 18

            ' The worker loads data off the UI thread while the table updates below run here; it
            ' signals completion through AllDataLoaded.
            bgwLoadData.RunWorkerAsync()

            InsertAssetID(dbRalsaVel)
            ConvertSectorIDToName(dbRalsaVel)

            UpdateProspectsTable(dbRalsaVel)

            If Not g_bBlankDB Then SetAppFormats()

            If bResult Then
                ' bResult is True at this point, so this arms Timer1 to run LoadData once the
                ' worker completes.
                b_LoadData = True
            End If

            If Not tPortSettings.PortfolioName = String.Empty Then
                frmSplash.CheckRenamesOnOpenTrades()
            End If

            CheckStartUpOptions = True

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure CheckStartUpOptions of Module frmMainSplash" & vbLf & vbLf & "Please contact Fabrikam Research with this error message.", MsgBoxStyle.Information)
            ' Any exception is reported, and the method returns False without arming Timer1.
            CheckStartUpOptions = False

        End Try

    End Function

    Private Sub cmdDBLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDBLocation.Click

        Dim bCheckAbort As Boolean
        Dim sPath As String

        ' Get the information and check it.
        sPath = BrowseForDB()

        Dim rReg As New RegistryOperation

        ' A cancelled browse leaves everything unchanged.
        If sPath = vbNullString Then
            If bCheckAbort Then MsgBox("Unable to run the program without a database", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Reruns the full startup check against the chosen path.
        If Not Me.CheckStartUpOptions(sPath) Then
            Exit Sub
        End If

        cmdDBLocation.Enabled = False

        ' Saves the location and name held in the globals so the next Load reads them.
        rReg.WriteValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseLocation", g_sDBLocation)
        rReg.WriteValue(rReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseName", g_sDBName)

    End Sub

    Public Sub bgwLoadData_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwLoadData.ProgressChanged
        ' Reports beyond the maximum pin the bar at full, e.g. 20 becomes 18.
        If e.ProgressPercentage < pbUpdater.Maximum Then
            pbUpdater.Value = e.ProgressPercentage
        Else
            pbUpdater.Value = pbUpdater.Maximum
        End If

        ' Lets the form repaint while the UI thread is busy with the table updates.
        Application.DoEvents()

    End Sub

    Private Sub bgwLoadData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLoadData.DoWork
        ' Runs on the worker thread and passes the worker in so the loader can report progress.
        LoadNorgateData(bgwLoadData)
    End Sub

    Private Sub bgwLoadData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwLoadData.RunWorkerCompleted

        ' Timer1 polls this flag, and it is set however the worker finished.
        AllDataLoaded = True

    End Sub

End Class
