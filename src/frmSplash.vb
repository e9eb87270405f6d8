' Acts as the application's main window: loading it prepares the culture, checks for two companion
' programs, registers the charting OCX when needed (relaunching the process for that), shows the
' modal splash, then sets the prices-as-at date, caption and menu visibility and validates the
' current portfolio's price database. Most menu handlers gate a dialog behind a recordset
' existence check, a new-trade limit check or a progress run, where the shared m_nProcessType
' selects the work and ProgressBarComplete decides whether the result form opens. Three background
' workers run beside the UI: bgwLoadData reloads the price lists while every top-level menu is
' disabled and later restored from ListMenuStates, bgwStockRename checks renames, and
' bgwPortfolioValue debounces file watcher events before refreshing the prices date and portfolio
' value. State is shared through globals such as tPortSettings, ngDB, g_dPricesDate, g_sDBLocation
' and g_sDBName.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Security
Imports EntityLayerTM
Imports pdu.dataapi
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshot of each top-level menu's Enabled value, refilled by DisableAllMenus and read by
    ''' EnableAllMenus, so a reload restores menus that were already disabled instead of enabling
    ''' all of them.
    ''' </summary>
    Private ListMenuStates As New List(Of MenuStates)
    ''' <summary>
    ''' Set once during load from ngDB.UpdaterMessageID.
    ''' </summary>
    Private umsgid As UInt32
    ''' <summary>
    ''' Number of one-second waits the portfolio-value worker makes after the latest database file
    ''' event; each new event resets FWCounter to this, so a burst of changes is refreshed about 30
    ''' seconds after its last event.
    ''' </summary>
    Private Const FILE_WATCHER_COUNTER As Integer = 30
    ''' <summary>
    ''' Seconds left in the current countdown; DBOnChanged sets it on the UI thread and
    ''' bgwPortfolioValue_DoWork decrements it on the worker thread.
    ''' </summary>
    Private FWCounter As Integer = 0
    ''' <summary>
    ''' True from the start of a debounce cycle until its final completion handler has refreshed the
    ''' prices, so an event arriving while the worker is between runs of the same cycle does not
    ''' start another one.
    ''' </summary>
    Private FWBGWRunOnce As Boolean = False

    ''' <summary>
    ''' One snapshot entry; entries are matched back to menu items by MenuName, so menu item names
    ''' must be unique for the restore to be exact.
    ''' </summary>
    Public Class MenuStates
        Public MenuName As String
        Public MenuStatus As Boolean
    End Class

    Public Sub FileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileExit.Click
        Me.Close()
    End Sub

    Private Sub frmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        OnEnd()
    End Sub

    ''' <summary>
    ''' The size is saved here, while the form still has its dimensions; FormClosed then runs OnEnd.
    ''' </summary>
    Private Sub frmSplash_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    ''' <summary>
    ''' The order matters: the OCX check runs before anything is shown because both of its branches
    ''' end this load, and everything after the modal frmMainSplash reads globals such as
    ''' tPortSettings and ngDB only once that dialog has returned.
    ''' </summary>
    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim lHTop As Integer
        Dim lHeight As Integer
        Dim lwTop As Integer
        Dim lWidth As Integer

        Dim reg As New RegistryOperation
        Dim sGPSInstallPath As String
        Dim sBCInstallPath As String

        'set the current culture and locale
        CultureHelper.InitializeCulture()

        'set the flags for GPS and Beyond Charts
        sGPSInstallPath = reg.ReadValue(reg.HKeyCurrentUser, "GPS\", "InstallPath")
        sBCInstallPath = reg.ReadValue(reg.HKeyCurrentUser, "BeyondCharts\", "InstallPath")

        ' The two found flags are only ever set to True here; a missing exe leaves them at their
        ' previous value.
        If System.IO.File.Exists(sGPSInstallPath & "GPS.exe") Then
            g_GPSFound = True
        End If
        If System.IO.File.Exists(sBCInstallPath & "BeyondCharts.exe") Then
            g_BCFound = True
        End If

        ' When the type library key is missing and the OCX sits beside the executable,
        ' registration is attempted and Load exits in both branches, so the main window is never
        ' shown in that run; a missing OCX file lets loading continue unregistered.
        If NeedToRegisterOCX() Then
            Dim sOCXName As String = System.Windows.Forms.Application.StartupPath & "\StockChartX.ocx"
            If System.IO.File.Exists(sOCXName) Then
                If IsAdmin() Then
                    ' "/s" keeps regsvr32 silent, and the path is wrapped in quote characters so
                    ' spaces in StartupPath survive as one argument.
                    Dim sArgs As String = "/s " & Chr(34) & sOCXName & Chr(34)
                    Dim proc = New Process
                    proc.StartInfo.FileName = "regsvr32.exe"
                    proc.StartInfo.Arguments = sArgs
                    proc.StartInfo.UseShellExecute = False
                    proc.StartInfo.CreateNoWindow = True
                    proc.StartInfo.RedirectStandardOutput = True
                    proc.Start()
                    ' Waiting ensures the restart message and OnEnd follow the finished
                    ' registration; the exit code is not examined.
                    proc.WaitForExit()
                    proc.Close()
                    MessageBox.Show("The charting component within GALDEVIO TradeMaster has been modified. Please restart the program to obtain the changes.", "Restart GALDEVIO TradeMaster", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    OnEnd()
                Else
                    ' Registering needs administrator rights, so a non-admin run relaunches itself
                    ' and kills the current process.
                    ReStartAppAsAdmin()
                End If
                Exit Sub
            End If
        End If

        ' Showing the main window first puts it behind the modal splash dialog opened below.
        Me.Show()

        ' Starts the file watcher whose events drive the bgwPortfolioValue debounce cycle.
        MonitorDBChange()

        ' The in-house flag and the database-change menu are reset first, so they are only on when
        ' IsInHouse returns True in this run.
        g_bInHouse = False
        mmuChangeDB.Visible = False

        If IsInHouse() = True Then
            g_bInHouse = True
            mmuGPSLocation.Visible = True
            mmuChangeDB.Visible = True
        End If

        frmMainSplash.ShowDialog()

        GetPricesAsAtDate()

        umsgid = ngDB.UpdaterMessageID

        ' The saved size is applied only when both height and width differ; for example a saved
        ' 800 x 600 against a current 800 x 700 is ignored because the widths match. When applied,
        ' the window is centred on the primary working area: a 1920-pixel-wide area and an
        ' 800-pixel window give Left = (1920 - 800) / 2 = 560.
        If SavedFormSize(Me.Name, lWidth, lHeight) Then
            If Me.Height <> lHeight And Me.Width <> lWidth Then
                Me.WindowState = FormWindowState.Normal
                Me.Height = lHeight
                Me.Width = lWidth
                Me.Left = CInt(((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2))
                Me.Top = CInt(((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2))
            End If
        End If

        ' The risk warning is considered only when a portfolio is loaded and the warning file
        ' exists; ShowCFDRiskWarning decides from the portfolio's Leveraged and ShowCFDRiskWarning
        ' settings.
        If tPortSettings.PortfolioName <> String.Empty Then
            Dim RiskWarning As New CFDRiskWarning
            RiskWarning.FileName = constCFDRiskWarningFileName

            If System.IO.File.Exists(RiskWarning.FileName) Then
                If RiskWarning.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                    Dim frmRiskWarning As New frmRiskWarning(RiskWarning.FileName, True)
                    frmRiskWarning.ShowDialog()
                End If
            End If
        End If

        SetVariableMenuItems()

        ' The price-database check is skipped for a blank database, which has no portfolio
        ' exchange to test.
        If Not g_bBlankDB Then
            CheckDBExistsForCurrentPortfolio(True)
        End If

        ' Rule 2 hides the hedge and research menus, 0 and 1 show them, and any other value leaves
        ' their visibility as it was; the same block is repeated after changing or creating a
        ' portfolio and has to be kept in step.
        Select Case tPortSettings.MoneyManagementRules
            Case 2
                mmuHedge.Visible = False
                mmuResearch.Visible = False

            Case 1
                mmuHedge.Visible = True
                mmuResearch.Visible = True

            Case 0
                mmuHedge.Visible = True
                mmuResearch.Visible = True
        End Select


    End Sub

    ''' <summary>
    ''' Each pair of twips conversions cancels out, so the net result is (form size - control size)
    ''' / 2; for example a 1000-pixel-wide form and a 200-pixel logo give Left = 400. Outer Width
    ''' and Height are used, not the client area, and the upgrade label is shifted down by 50 twips,
    ''' about 3 pixels at 96 DPI.
    ''' </summary>
    Private Sub frmSplash_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        picLogo.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl((Me.Width))) / 2 - VB6.PixelsToTwipsX(CDbl((picLogo.Width))) / 2))
        picLogo.Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl((Me.Height))) / 2 - VB6.PixelsToTwipsY(CDbl((picLogo.Height))) / 2))
        picGALDEVIOLiteLogo.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl((Me.Width))) / 2 - VB6.PixelsToTwipsX(CDbl((picGALDEVIOLiteLogo.Width))) / 2))
        picGALDEVIOLiteLogo.Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl((Me.Height))) / 2 - VB6.PixelsToTwipsY(CDbl((picGALDEVIOLiteLogo.Height))) / 2))
        lblLiteUpgrade.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl((Me.Width))) / 2 - VB6.PixelsToTwipsX(CDbl((lblLiteUpgrade.Width))) / 2))
        lblLiteUpgrade.Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl((Me.Height))) / 2 - VB6.PixelsToTwipsY(CDbl((lblLiteUpgrade.Height))) / 2 + 50))
    End Sub

    Public Sub mmuActPros_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuActPros.Click
        Dim frmAllPros As New frmAllProspects(3)
        frmAllPros.ShowDialog()
    End Sub

    Public Sub mmuActResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuActResults.Click

        ' The wait cursor stays until the prospects dialog has been closed, because ShowDialog
        ' blocks.
        Cursor = Cursors.WaitCursor

        If MPShowMultipleProspects() Then
            Dim frmAllPros As New frmAllProspects(0)
            frmAllPros.ShowDialog()
        End If

        Cursor = Cursors.Default

    End Sub

    Public Sub mmuActSignal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuActSignal.Click
        ' Passed to CurrentOpenHedgeTrade, IsOpenTrade or IsAnOpenTrade before being handed to the
        ' trade form, so the form receives whatever value that lookup leaves; it stays 0 if none
        ' changes it.
        Dim PortfolioID As Integer

        Dim sClipboardText As String = My.Computer.Clipboard.GetText

        If ClipboardContentAcceptable(sClipboardText, False) = False Then
            MessageBox.Show("No new prospects found. Please copy the details of the GALDEVIO3 signal again.", "No New Prospects", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'At this stage we have a string containing the clipboard contents to deconstruct
        Dim tClipboardInformation As ClipboardInformation = ReadActOnSignalFromClipboard(sClipboardText)

        ' Signals are matched in this order and the first match wins: hedge or OMI, pyramid, sell,
        ' then buy. Among hedges, "DS Hedge" and any "High Risk" signal open a hedge only when
        ' none is open, and every other hedge or OMI signal exits the currently open hedge. New
        ' entries go through clsGALDEVIOLite.CanTakeNewTrade; sells and hedge exits do not.
        If tClipboardInformation.Signal.Contains("Hedge") Or tClipboardInformation.Signal.Contains("OMI") Then
            ' "DS Hedge" must match exactly, while "High Risk" may appear anywhere in the signal
            ' text.
            If tClipboardInformation.Signal = "DS Hedge" Or tClipboardInformation.Signal.Contains("High Risk") Then
                Dim clsHedge As New HedgeCalculations
                clsHedge.DBName = g_sDBLocation & g_sDBName

                ' When a hedge is already open the signal is ignored without any message.
                If Not clsHedge.IsHedgeTradeOpen(True) Then

                    If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

                    Dim frmHedge As New frmHedgeBuy(TransactionType.New_Entry, ConvertClipboardInfoToProspect(tClipboardInformation))
                    frmHedge.ShowDialog()
                End If
            Else
                Dim clsHedge As New HedgeCalculations
                clsHedge.DBName = g_sDBLocation & g_sDBName

                ' With no open hedge to exit, nothing is shown.
                If clsHedge.CurrentOpenHedgeTrade(PortfolioID) Then
                    Dim frmHedge As New frmHedgeSell(TransactionType.New_Entry, PortfolioID, ConvertClipboardInfoToProspect(tClipboardInformation))
                    frmHedge.ShowDialog()
                End If
            End If

        ElseIf IsPyramidSignal(tClipboardInformation.Signal) Then
            If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

            ' A pyramid needs an existing open trade in the asset and must not push the trade past
            ' tPortSettings.MaxPyramids; ExceededTotalPyramids returning True ends the handler
            ' here.
            If IsOpenTrade(tClipboardInformation.AssetID, PortfolioID) Then
                If ExceededTotalPyramids(PortfolioID, tPortSettings.MaxPyramids, True) Then Exit Sub

                Dim frmPyr As New frmPyramid(PortfolioID, TransactionType.New_Entry, ConvertClipboardInfoToProspect(tClipboardInformation))
                frmPyr.ShowDialog()
            Else
                MessageBox.Show("No new prospects found. Please copy the details of the GALDEVIO3 signal again.", "No Prospects", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        ElseIf IsSellSignal(tClipboardInformation.Signal) Then
            ' Sells use IsAnOpenTrade and must also pass GetSellCBArray before the sell form
            ' opens; they skip the new-trade limit because they close positions.
            If IsAnOpenTrade(tClipboardInformation.AssetID, PortfolioID) Then
                If GetSellCBArray(PortfolioID, tClipboardInformation) Then
                    Dim frmSell As New frmSell(TransactionType.New_Entry, PortfolioID, ConvertClipboardInfoToProspect(tClipboardInformation))
                    frmSell.ShowDialog()
                End If
            Else
                MessageBox.Show(tClipboardInformation.StockCode & " is not an open trade in the current portfolio", "Not An Open Trade", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        ElseIf IsBuyPyramidSignal(tClipboardInformation.Signal) Then
            If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

            Dim bCheckForMultiples As Boolean = True

            ' After a failed lookup the message appears only while bCheckForMultiples is still
            ' True once GetProspectCBArray returns; it is set True just before the call.
            If GetProspectCBArray(bCheckForMultiples, tClipboardInformation) Then
                Dim fB As New frmBuy(TransactionType.New_Entry, ConvertClipboardInfoToProspect(tClipboardInformation))
                fB.ShowDialog()
            ElseIf bCheckForMultiples Then
                Call MsgBox("No new prospects found. Please copy the details of the GALDEVIO signal again.", MsgBoxStyle.Exclamation)
            End If
        Else
            ' Reached when the signal text matches none of the four signal families.
            MessageBox.Show("No new prospects found. Please copy the details of the GALDEVIO3 signal again.", "No Prospects", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Public Sub mmuAdjustNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuAdjustNew.Click
        Dim frmADJ As New frmAdjust(0, -1, False)
        frmADJ.ShowDialog()
    End Sub

    Public Sub mmuAdjustView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuAdjustView.Click
        Dim frmADJView As New frmAdjustView
        frmADJView.ShowDialog()
    End Sub

    Public Sub mmuChangeDB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuChangeDB.Click


        Dim sBrowseResult As String

        Dim reg As New RegistryOperation
        ' An empty result means the browse was cancelled, and nothing is changed.
        sBrowseResult = BrowseForDB()

        If sBrowseResult = "" Then Exit Sub

        Dim bIsOPP As Boolean = False

        If Not CheckDBIsOK(bIsOPP, sBrowseResult) Then
            Exit Sub
        End If

        ' The registry receives g_sDBLocation and g_sDBName rather than sBrowseResult, so it
        ' stores whatever those globals hold after CheckDBIsOK returns True.
        reg.WriteValue(reg.HKeyCurrentUser, "GPS\StartUp", "DatabaseLocation", g_sDBLocation)
        reg.WriteValue(reg.HKeyCurrentUser, "GPS\StartUp", "DatabaseName", g_sDBName)

        CleanMiscTable()

        ' A failed InitApp closes the main window, which ends the program through FormClosed and
        ' OnEnd.
        If Not InitApp() Then Me.Close()

        If Not IsBlankDatabase() Then
            SetAppFormats()
        End If

        SetCaption()

        ' Valuation and the rename check need a loaded portfolio, so they are skipped when its
        ' name is empty.
        If tPortSettings.PortfolioName <> String.Empty Then
            CalculatePortfolioValue()

            CheckRenamesOnOpenTrades()
        End If

    End Sub

    Public Sub mmuCharts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCharts.Click

        ' m_nProcessType is a shared selector read by frmProgress, so it must be set before the
        ' dialog opens; ProgressBarComplete is read after the dialog closes to decide whether the
        ' result form appears.
        m_nProcessType = 85

        Dim sw As New Stopwatch
        sw.Start()

        Dim frm As New frmProgress
        frm.ShowDialog()

        sw.Stop()

        If ProgressBarComplete Then
            Dim fCharts As New frmCharts()
            fCharts.ShowDialog()
        End If

    End Sub

    Public Sub mmuDBLocation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuDBLocation.Click

        ' CreateDirectory does nothing when the folder already exists, so the shell is never asked
        ' to open a missing folder.
        System.IO.Directory.CreateDirectory(g_sDBLocation)

        WindowsShell.Open(g_sDBLocation)

    End Sub

    Public Sub mmuDiviView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuDiviView.Click
        frmUpDividends.ShowDialog()
    End Sub

    Public Sub mmuFileChangePort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuFileChangePort.Click

        Dim nNewPortID As Integer
        Dim sPortName As String
        ' The previous portfolio is kept so that CheckDBExistsForCurrentPortfolio can restore it
        ' if the newly chosen one fails its price-database check and the user cancels the
        ' reselection.
        Dim lOldPortID As Integer = tPortSettings.PortfolioID
        Dim sOldPortName As String = tPortSettings.PortfolioName

        Dim frm As New frmSelectPortfolio

        If frm.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        sPortName = CStr(frm.PortfolioName)

        nNewPortID = GetPortfolioID(sPortName)
        SetNewPortfolioDetails(nNewPortID, sPortName)

        Dim RiskWarning As New CFDRiskWarning
        RiskWarning.FileName = constCFDRiskWarningFileName

        If System.IO.File.Exists(RiskWarning.FileName) Then
            If RiskWarning.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                Dim frmRiskWarning As New frmRiskWarning(RiskWarning.FileName, True)
                frmRiskWarning.ShowDialog()
            End If
        End If

        SetVariableMenuItems()

        m_nProcessType = 39
        frmProgress.ShowDialog()
        ' The margins reload flag is cleared only after the progress run has returned.
        g_bReloadMargins = False

        ' False here means that cancelling a reselection restores lOldPortID and sOldPortName
        ' instead of leaving the program with no portfolio.
        CheckDBExistsForCurrentPortfolio(False, lOldPortID, sOldPortName)

        Select Case tPortSettings.MoneyManagementRules
            Case 2
                mmuHedge.Visible = False
                mmuResearch.Visible = False

            Case 1
                mmuHedge.Visible = True
                mmuResearch.Visible = True

            Case 0
                mmuHedge.Visible = True
                mmuResearch.Visible = True
        End Select

    End Sub

    Public Sub mmuFileNewPort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuFileNewPort.Click

        ' Creating a portfolio is blocked when the portfolio count limit has been reached.
        If clsGALDEVIOLite.NumberOfPortfoliosExceeded() Then Exit Sub

        Dim frmPortProfile As New frmPortProfile(TransactionType.New_Entry)
        frmPortProfile.ShowDialog()

        Select Case tPortSettings.MoneyManagementRules
            Case 2
                mmuHedge.Visible = False
                mmuResearch.Visible = False

            Case 1
                mmuHedge.Visible = True
                mmuResearch.Visible = True

            Case 0
                mmuHedge.Visible = True
                mmuResearch.Visible = True
        End Select

    End Sub

    Public Sub mmuFilePortTools_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuFilePortTools.Click
        frmPortfolioTools.ShowDialog()
    End Sub

    Public Sub mmuHedgeBuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHedgeBuy.Click

        If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

        Dim clsHedge As New HedgeCalculations
        clsHedge.DBName = g_sDBLocation & g_sDBName

        ' Only one hedge may be open at a time; when one is open, the menu does nothing.
        If Not clsHedge.IsHedgeTradeOpen(True) Then
            Dim frmHedge As New frmHedgeBuy(TransactionType.New_Entry, -1)
            frmHedge.ShowDialog()
        End If

    End Sub

    Public Sub mmuHedgeClosed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHedgeClosed.Click

        Dim rsClosedTrades As DAO.Recordset
        Dim sSQL As String

        ' PortfolioID is an integer concatenated into the SQL, and the recordset is opened only to
        ' test for at least one row, then closed before the heavier work runs.
        sSQL = "SELECT * FROM tblHedgeBuys WHERE AllSold = true AND PortfolioID = " & tPortSettings.PortfolioID
        rsClosedTrades = dbRalsaVel.OpenRecordset(sSQL)

        If rsClosedTrades.EOF Then
            MsgBox("There are no closed hedge trades.", MsgBoxStyle.Information)
            rsClosedTrades.Close()
            Exit Sub
        End If

        rsClosedTrades.Close()

        ClosedInfo.bFirstLoad = True
        ' The date range covers every closed hedge, from a fixed early start date up to the
        ' current prices date.
        ClosedInfo.dStartDate = CDate("01/01/1901")
        ClosedInfo.dEndDate = g_dPricesDate

        Cursor = Cursors.WaitCursor

        m_nProcessType = PROCESS_HEDGE_CLOSED_TRADES
        frmProgress.ShowDialog()

        If ProgressBarComplete Then
            frmHedgeClosed.ShowDialog()
        End If

        Cursor = Cursors.Default

    End Sub

    Public Sub mmuHedgeEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHedgeEdit.Click
        frmHedgeTrades.ShowDialog()
    End Sub

    Public Sub mmuHedgeOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHedgeOpen.Click

        Dim rsOpenTrades As DAO.Recordset
        Dim sSQL As String

        ' Same existence test as for closed hedges, with AllSold = False selecting the open hedge.
        sSQL = "SELECT * FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID
        rsOpenTrades = dbRalsaVel.OpenRecordset(sSQL)

        If rsOpenTrades.EOF Then
            MsgBox("There is no current open hedge trade.", MsgBoxStyle.Information)
            rsOpenTrades.Close()
            Exit Sub
        End If

        rsOpenTrades.Close()

        frmHedgeOpenTrade.ShowDialog()

    End Sub

    Public Sub mmuHedgeSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHedgeSell.Click

        Dim clsHedge As New HedgeCalculations
        clsHedge.DBName = g_sDBLocation & g_sDBName

        Dim PortfolioID As Integer
        If clsHedge.CurrentOpenHedgeTrade(PortfolioID) Then
            ' Manual hedge exits pass -1 and False where the clipboard path passes a converted
            ' prospect.
            Dim frmHedge As New frmHedgeSell(TransactionType.New_Entry, PortfolioID, -1, False)
            frmHedge.ShowDialog()
        End If

    End Sub

    Public Sub mmuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpAbout.Click
        frmMainSplash.ShowAbout()
    End Sub

    Public Sub mmuHelpCont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpCont.Click
        GetGALDEVIOHelp()
    End Sub
    Public Sub mmuHelpReload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpReload.Click
        ' The menus are disabled before the worker starts so no menu action can use the equity and
        ' index lists while bgwLoadData clears and refills them, and a second reload cannot call
        ' RunWorkerAsync on a busy worker, which would throw.
        DisableAllMenus()

        bgwLoadData.RunWorkerAsync()
    End Sub
    Public Sub mmuImporter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuImporter.Click
        frmScanImporter.ShowDialog()
    End Sub
    Public Sub mmuInstallLocation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInstallLocation.Click
        WindowsShell.Open(My.Application.Info.DirectoryPath)
    End Sub

    Public Sub mmuMM2Location_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuGPSLocation.Click
        Dim openFile As FolderBrowserDialog
        Dim strFileName As String
        Dim iResult As MsgBoxResult

        iResult = MsgBox("The currrent location for loading GPS data is set to:" & vbLf & vbLf & g_NorgateDBLocation & vbLf & vbLf & "Do you wish to change the location from which the GPS data is loaded?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

        If iResult = MsgBoxResult.No Then Exit Sub

        openFile = FolderDialog1
        With openFile
            .Description = "Please select a folder containing a GPS database"
            .RootFolder = Environment.SpecialFolder.Desktop

            If .ShowDialog = DialogResult.OK Then
                strFileName = openFile.SelectedPath
                ' ngDB is replaced before NorgateDBExists runs, so that call tests the newly
                ' chosen folder; on failure ngDB is rebuilt on the old location, and on success
                ' the path is stored with a trailing backslash and a full reload starts.
                ngDB = New pdu.dataapi.PduApi(strFileName & "\")
                If Not NorgateDBExists() Then
                    ngDB = New pdu.dataapi.PduApi(g_NorgateDBLocation)
                Else
                    g_NorgateDBLocation = openFile.SelectedPath & "\"
                    DisableAllMenus()
                    bgwLoadData.RunWorkerAsync()
                End If
            End If
        End With


    End Sub

    Public Sub mmuOpenTradesGlance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuOpenTradesGlance.Click
        ' True accepts any buy, open or closed, because the at-a-glance view is not limited to
        ' open trades.
        If CheckOpenBuys(True) = False Then Exit Sub

        frmOpenTradesGlance.ShowDialog()
    End Sub

    Public Sub mmuPortHold_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuPortHold.Click

        If CheckOpenBuys(False) = False Then Exit Sub

        Cursor = Cursors.WaitCursor

        Dim frmCurrHoldings As New frmCurrHoldings
        frmCurrHoldings.ShowDialog()

        Cursor = Cursors.Default

    End Sub

    Public Sub mmuPortProfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuPortProfile.Click

        Dim frmPortProfile As New frmPortProfile(TransactionType.An_Edit)
        frmPortProfile.ShowDialog()
    End Sub
    Public Sub mmuPortState_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuPortState.Click

        m_nProcessType = PROCESS_FINANCIAL_STATEMENT
        Cursor = Cursors.WaitCursor

        Dim frmProg As New frmProgress
        frmProg.ShowDialog()
        If ProgressBarComplete Then
            ' Processes pending messages, such as repainting after the progress dialog closes,
            ' before the next modal form opens.
            System.Windows.Forms.Application.DoEvents()
            frmTransact.ShowDialog()
        End If

        Cursor = Cursors.Default
    End Sub
    Public Sub mmuPortStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuPortStatus.Click

        m_nProcessType = 55
        Cursor = Cursors.WaitCursor

        Dim frmProg As New frmProgress
        frmProg.ShowDialog()
        If ProgressBarComplete Then
            System.Windows.Forms.Application.DoEvents()
            frmPortfolioStatus.ShowDialog()
        End If

        Cursor = Cursors.Default
    End Sub

    Public Sub mmuSlippage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuSlippage.Click

        Dim rsBuyTrades As DAO.Recordset
        Dim sSQL As String

        ' Slippage needs at least one buy of any state in the current portfolio.
        sSQL = "SELECT * FROM tblbuys WHERE PortfolioID = " & tPortSettings.PortfolioID
        rsBuyTrades = dbRalsaVel.OpenRecordset(sSQL)

        If rsBuyTrades.EOF() Then
            MsgBox("Slippage can not be calculated as there are no transactions for this portfolio", MsgBoxStyle.Information)
            rsBuyTrades.Close()
            Exit Sub
        Else
            rsBuyTrades.Close()

            m_nProcessType = PROCESS_SLIPPAGE
            Cursor = Cursors.WaitCursor

            Dim frmProg As New frmProgress
            frmProg.ShowDialog()
            If ProgressBarComplete Then
                frmSlippage.ShowDialog()
            End If

            Cursor = Cursors.Default
        End If
    End Sub

    Public Sub mmuStatsAllComp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuStatsAllComp.Click

        Dim rsClosedTrades As DAO.Recordset
        Dim sSQL As String

        ' Access stores True as -1, so this matches closed buys in the same way as AllSold = true
        ' does for hedges.
        sSQL = "SELECT * FROM tblBuys WHERE AllSold = -1 AND PortfolioID = " & tPortSettings.PortfolioID
        rsClosedTrades = dbRalsaVel.OpenRecordset(sSQL)

        If rsClosedTrades.EOF Then
            MessageBox.Show("There are no closed trades for the current portfolio", "No Closed Trades", MessageBoxButtons.OK, MessageBoxIcon.Information)
            rsClosedTrades.Close()
            Exit Sub
        End If

        rsClosedTrades.Close()

        ClosedInfo.bFirstLoad = True
        ' The statistics cover every closed trade from the portfolio's first buy to today, with
        ' the signal filter reset to the single entry "All".
        ClosedInfo.dStartDate = GetFirstBuyDate()
        ClosedInfo.dEndDate = Today.Date
        ClosedInfo.bClosedTrade = True
        ClosedInfo.iClosedType = 1
        ClosedInfo.iCategory = 5

        SelectedSignals.Clear()
        SelectedSignals.Add("All")

        Cursor = Cursors.WaitCursor

        m_nProcessType = PROCESS_STATS_ALL_DATES
        Dim frmProg As New frmProgress
        frmProg.ShowDialog()

        If ProgressBarComplete Then
            Dim frm As New frmStatistics1()
            frm.ShowDialog()

        End If

        Cursor = Cursors.Default

    End Sub

    Public Sub mmuTransBuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTransBuy.Click
        If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

        ' Every manual entry path from these transaction menus clears the clipboard, while the
        ' act-on-signal path reads its data from it.
        Clipboard.Clear()

        Dim frmBuy As New frmBuy(TransactionType.New_Entry, 0)
        frmBuy.ShowDialog()

    End Sub

    Public Sub mmuTransEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTransEdit.Click

        Cursor = Cursors.WaitCursor
        frmAllTrades.ShowDialog()
        Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' The light, pyramid and sell menus all open the holdings form after checking for open trades;
    ''' only the pyramid menu also checks the new-trade limit.
    ''' </summary>
    Public Sub mmuTransLight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTransLight.Click
        Clipboard.Clear()

        If CheckOpenBuys(False) = False Then Exit Sub
        Dim frmHold As New frmCurrHoldings
        frmHold.ShowDialog()

    End Sub
    Public Sub mmuTransPyr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTransPyr.Click

        If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

        Clipboard.Clear()

        If CheckOpenBuys(False) = False Then Exit Sub
        Dim frmHold As New frmCurrHoldings
        frmHold.ShowDialog()

    End Sub
    Public Sub mmuTransSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTransSell.Click
        Clipboard.Clear()

        If CheckOpenBuys(False) = False Then Exit Sub
        Dim frmHold As New frmCurrHoldings
        frmHold.ShowDialog()

    End Sub
    ''' <summary>
    ''' For a blank database the caption keeps its previous text; otherwise it joins the title, "
    ''' Lite" for limited users, the portfolio name and the prices date as weekday, two-digit day,
    ''' month name and four-digit year in the current culture.
    ''' </summary>
    Public Sub SetCaption()

        If Not g_bBlankDB Then
            Dim Lite As String = String.Empty
            If clsGALDEVIOLite.IsGALDEVIOLiteUser() Then Lite = " Lite"
            Me.Text = My.Application.Info.Title & Lite & " - " & tPortSettings.PortfolioName & " - Prices as of " & Format(g_dPricesDate, "dddd, dd MMMM yyyy")
            ' Forces the new caption to paint at once; it also lets queued messages, such as
            ' marshalled file watcher events, run at this point.
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    Public Sub mmuTurboDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuTurboDate.Click
    End Sub

    ''' <summary>
    ''' AtAGlance True counts every buy in the portfolio, False only unsold ones; the function shows
    ''' the matching message itself, so callers simply exit on False.
    ''' </summary>
    Public Function CheckOpenBuys(ByVal AtAGlance As Boolean) As Boolean

        ' Purp   : To test recordset ensuring at least 1 open trade exists.
        '          If so, TRUE is returned otherwise FALSE.

        Dim rsOpen As DAO.Recordset
        Dim sSQL As String
        Dim sOpenSQL As String = ""

        If Not AtAGlance Then sOpenSQL = " AND AllSold = FALSE"

        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & sOpenSQL
        rsOpen = dbRalsaVel.OpenRecordset(sSQL)

        If rsOpen.EOF Then
            If Not AtAGlance Then
                MsgBox("There are no open trades in the current portfolio", MsgBoxStyle.Information)
            Else
                MsgBox("There are no buy transactions in the current portfolio", MsgBoxStyle.Information)
            End If

            rsOpen.Close()
            Return False
        Else
            rsOpen.Close()
            Return True
        End If

    End Function

    Private Sub UpgradeDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeDatabaseToolStripMenuItem.Click

        Dim iResult As DialogResult = MessageBox.Show("This will upgrade your existing GALDEVIO3 TradeMaster database. Do you wish to continue?" & vbNewLine & vbNewLine & "Note: The upgrade process may take some time depending on the total number of transactions.", "Upgrade Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If iResult = Windows.Forms.DialogResult.No Then Exit Sub

        ' The UpgradeFiles folder under the database location is created before UpgradeDatabase
        ' runs; a success message appears only when it returns True.
        Dim sUpgradeDir As String = g_sDBLocation & "UpgradeFiles\"
        System.IO.Directory.CreateDirectory(sUpgradeDir)

        Me.Cursor = Cursors.WaitCursor

        If UpgradeDatabase() Then

            Me.Cursor = Cursors.Default
            MessageBox.Show("Your existing database has been successfully upgraded.", "Upgrade complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Unlike the load and portfolio-change paths, this menu shows the warning whatever the
    ''' portfolio settings, and passes False to the form.
    ''' </summary>
    Private Sub menuRiskWarning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRiskWarning.Click

        Dim RiskWarning As New CFDRiskWarning
        RiskWarning.FileName = constCFDRiskWarningFileName

        If Not RiskWarning.RiskWarningFileExists(RiskWarning.FileName) Then
            MessageBox.Show("Could not locate the Risk Warning file", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frmRiskWarning As New frmRiskWarning(RiskWarning.FileName, False)
            frmRiskWarning.ShowDialog()
        End If

    End Sub

    Private Sub MonitorDBChange()
        Dim USNorgPath As New pdu.dataapi.Utils
        Dim NgdbPath As String = USNorgPath.NgdbBinPath

        ' The watcher fires on a thread-pool thread, which is why DBOnChanged marshals itself onto
        ' the UI thread.
        Dim FileWatcher As New IO.FileSystemWatcher

        ' create the directory if it does not exist.
        If Not My.Computer.FileSystem.DirectoryExists(NgdbPath) Then
            My.Computer.FileSystem.CreateDirectory(NgdbPath)
        End If

        FileWatcher.Path = NgdbPath
        ' Only changed, created and deleted .ngdb files are handled; renames raise no handled
        ' event.
        FileWatcher.NotifyFilter = IO.NotifyFilters.LastWrite Or IO.NotifyFilters.CreationTime Or IO.NotifyFilters.FileName
        FileWatcher.Filter = "*.ngdb"

        ' Add event handlers.
        AddHandler FileWatcher.Changed, AddressOf DBOnChanged
        AddHandler FileWatcher.Created, AddressOf DBOnChanged
        AddHandler FileWatcher.Deleted, AddressOf DBOnChanged

        'Set the IO.FileSystemWatcher.EnableRaisingEvents property to true to begin the process of monitoring the folder.
        FileWatcher.EnableRaisingEvents = True
    End Sub

    ''' <summary>
    ''' Each event restarts the 30-second wait. Traced: changes at 0 s, 10 s and 25 s start the
    ''' worker at 0 s, then cancel it at 10 s and 25 s; each cancelled completion restarts it with a
    ''' fresh count, so the refresh happens about 55 s after the first change.
    ''' </summary>
    Private Sub DBOnChanged(ByVal source As Object, ByVal e As IO.FileSystemEventArgs)

        If Me.InvokeRequired Then
            Dim d As New fileWatcherDelegate(AddressOf DBOnChanged)
            ' Invoke blocks the watcher thread until the UI thread has run this handler, so the
            ' counter and worker are only touched from the UI thread here.
            Me.Invoke(d, New Object() {source, e})
        Else
            FWCounter = FILE_WATCHER_COUNTER
            If bgwPortfolioValue.IsBusy Then
                bgwPortfolioValue.CancelAsync()
            Else
                If Not FWBGWRunOnce Then
                    bgwPortfolioValue.RunWorkerAsync()
                    FWBGWRunOnce = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Its signature matches DBOnChanged so the handler can pass itself to Invoke.
    ''' </summary>
    Private Delegate Sub fileWatcherDelegate(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)

    Private Function DoesDBExist(ByVal DB As Database) As Boolean
        If ngDB.DBAvailable(DB) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' The current exchange must have an available price database and be authorised. If not, the
    ''' user picks another portfolio; cancelling clears the portfolio and hides menus when
    ''' DefaultToNoPortfolios is True (the load path) or restores the given portfolio otherwise. A
    ''' valid pick is applied and then re-checked by recursion, so the loop ends only on a passing
    ''' portfolio or a cancel, one call level deeper for each rejected pick.
    ''' </summary>
    Public Sub CheckDBExistsForCurrentPortfolio(ByVal DefaultToNoPortfolios As Boolean, Optional ByVal CurrentPortfolioID As Integer = -1, Optional ByVal CurrentPortfolioName As String = "")

        If (Not ngDB.DBAvailable(ConvertExchangeNameToNorgateDB(tPortSettings.Exchange))) Or (Not IsAuthorisedExchange(tPortSettings.Exchange)) Then
            MessageBox.Show("No price database was found or you are not authorised for the " & tPortSettings.Exchange & " exchange which is also the exchange of the current portfolio." & vbNewLine & vbNewLine & "Please select another portfolio to continue.", "Select New Portfolio", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim frmSelectPortfolio As New frmSelectPortfolio
            frmSelectPortfolio.ShowDialog()

            Dim nNewPortID As Integer
            Dim sPortName As String

            If frmSelectPortfolio.DialogResult <> Windows.Forms.DialogResult.OK Then
                If DefaultToNoPortfolios Then
                    Dim tNoPortfolioSettings As New PortfolioSettings
                    tPortSettings = tNoPortfolioSettings
                    tPortSettings.PortfolioName = ""
                    MenuItemsDisplayed(False)
                Else
                    SetNewPortfolioDetails(CurrentPortfolioID, CurrentPortfolioName)
                End If
                SetCaption()
                Exit Sub
            End If

            sPortName = CStr(frmSelectPortfolio.PortfolioName)
            nNewPortID = GetPortfolioID(sPortName)
            SetNewPortfolioDetails(nNewPortID, sPortName)

            Dim RiskWarning As New CFDRiskWarning
            RiskWarning.FileName = constCFDRiskWarningFileName

            If System.IO.File.Exists(RiskWarning.FileName) Then
                If RiskWarning.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                    Dim frmRiskWarning As New frmRiskWarning(RiskWarning.FileName, True)
                    frmRiskWarning.ShowDialog()
                End If
            End If

            SetVariableMenuItems()

            m_nProcessType = 39
            frmProgress.ShowDialog()
            g_bReloadMargins = False

            CheckDBExistsForCurrentPortfolio(DefaultToNoPortfolios, CurrentPortfolioID, CurrentPortfolioName)

        End If

    End Sub

    ''' <summary>
    ''' Listed US exchange codes and "USA" map to the USA database, and any other name, including an
    ''' empty one, falls through to Australia.
    ''' </summary>
    Private Function ConvertExchangeNameToNorgateDB(ByVal ExchangeName As String) As Database

        Select Case ExchangeName
            Case "XASX"
                Return Database.Australia
            Case "JSX"
                Return Database.Canada
            Case "XNAS", "XNYS", "XASE", "ARCX"
                Return Database.USA
            Case "USA"
                Return Database.USA

        End Select

        Return Database.Australia

    End Function

    ''' <summary>
    ''' "USA" is looked up as "ARCX". Within each list the last entry with a matching name decides,
    ''' and an exchange is authorised when enabled in either list; a name found in neither list
    ''' gives False.
    ''' </summary>
    Private Function IsAuthorisedExchange(ByVal ExchangeName As String) As Boolean

        Dim bEnabledExchange As Boolean
        Dim bEnabledETFExchange As Boolean

        If ExchangeName = "USA" Then ExchangeName = "ARCX"

        For Each tXInfo As ExchangeInformation In ListExchanges
            If tXInfo.ExchangeName = ExchangeName Then bEnabledExchange = tXInfo.ExchangeEnabled
        Next
        For Each tXInfo As ExchangeInformation In ListETFExchanges
            If tXInfo.ExchangeName = ExchangeName Then bEnabledETFExchange = tXInfo.ExchangeEnabled
        Next

        Return (bEnabledExchange Or bEnabledETFExchange)

    End Function

    ''' <summary>
    ''' Only the presence of the type library key under HKCR is tested; its version and registered
    ''' path are not checked.
    ''' </summary>
    Private Function NeedToRegisterOCX() As Boolean

        Dim key As Microsoft.Win32.RegistryKey

        key = Registry.ClassesRoot.OpenSubKey("TypeLib\{6556E667-F828-4D0E-AF3E-C0FC768796CC}")

        If key Is Nothing Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Under UAC a non-elevated token held by an administrator does not report the Administrator
    ''' role, so such users also take the relaunch path.
    ''' </summary>
    Private Function IsAdmin() As Boolean

        Dim id As WindowsIdentity = WindowsIdentity.GetCurrent
        Dim p As WindowsPrincipal = New WindowsPrincipal(id)
        Dim b As Boolean = p.IsInRole(WindowsBuiltInRole.Administrator)

        Return b

    End Function

    ''' <summary>
    ''' On XP the process is restarted without the runas verb; elsewhere the runas verb with shell
    ''' execute asks Windows for elevation. If the user declines that prompt, Process.Start throws
    ''' before Kill is reached and the current process keeps running.
    ''' </summary>
    Private Sub ReStartAppAsAdmin()

        If OperatingSystemInfo.getOSInfo(False) = "XP" Then
            RestartApp()
            Exit Sub
        End If

        ' Restart program and run as admin
        Dim psi As ProcessStartInfo = New ProcessStartInfo

        psi.UseShellExecute = True
        psi.WorkingDirectory = Environment.CurrentDirectory
        psi.Arguments = "F"
        psi.FileName = Application.ExecutablePath
        psi.Verb = "runas"
        Process.Start(psi)
        Process.GetCurrentProcess.Kill()

    End Sub

    Private Sub RestartApp()

        Dim psi As ProcessStartInfo = New ProcessStartInfo
        psi.UseShellExecute = True
        psi.WorkingDirectory = Environment.CurrentDirectory
        psi.FileName = Application.ExecutablePath
        psi.Arguments = "F"
        Process.Start(psi)
        Process.GetCurrentProcess.Kill()

    End Sub

    ''' <summary>
    ''' Picks the first asset of the database that matches the portfolio's market, preferring the
    ''' equity database over the matching MSCI index database, and takes the date of the first
    ''' record returned as the prices date. Market 30 and unlisted markets find no asset, and then
    ''' g_dPricesDate and the caption are left unchanged.
    ''' </summary>
    Public Sub GetPricesAsAtDate()

        Dim NGAssetInfo As pdu.dataapi.AssetInfo = Nothing

        Select Case tPortSettings.MarketID

            Case 10
                If DoesDBExist(Database.Australia) Then
                    NGAssetInfo = CType(g_EquitiesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.Australia), pdu.dataapi.AssetInfo)
                ElseIf DoesDBExist(Database.MSCIAustralia) Then
                    NGAssetInfo = CType(g_IndicesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.MSCIAustralia), pdu.dataapi.AssetInfo)
                End If

            Case 20

                If DoesDBExist(Database.Canada) Then
                    NGAssetInfo = CType(g_EquitiesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.Canada), pdu.dataapi.AssetInfo)
                ElseIf DoesDBExist(Database.MSCICanada) Then
                    NGAssetInfo = CType(g_IndicesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.MSCICanada), pdu.dataapi.AssetInfo)
                End If

            Case 30
                'does not have any prices
            Case 40, 50, 60, 70, 80
                If DoesDBExist(Database.USA) Then
                    NGAssetInfo = CType(g_EquitiesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.USA), pdu.dataapi.AssetInfo)
                ElseIf DoesDBExist(Database.MSCIUSA) Then
                    NGAssetInfo = CType(g_IndicesList.Find(Function(NGai As pdu.dataapi.AssetInfo) NGai.DB = Database.MSCIUSA), pdu.dataapi.AssetInfo)
                End If

        End Select

        If Not NGAssetInfo Is Nothing Then
            Dim NGData As List(Of RecOHLC) = ngDB.GetData(NGAssetInfo, 1)

            If Not NGData Is Nothing Then
                If NGData.Count > 0 Then
                    g_dPricesDate = NGData(0).Date
                    SetCaption()
                End If

            End If
        End If

    End Sub

    Public Sub CheckRenamesOnOpenTrades()

        ' The busy test avoids the exception RunWorkerAsync throws on a running worker; a request
        ' made during a run is dropped rather than queued.
        If Not bgwStockRename.IsBusy Then
            bgwStockRename.RunWorkerAsync()
        End If

    End Sub

    Private Sub bgwStockRename_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwStockRename.DoWork

        Dim fw As New TMOpenTradeRenames
        fw.CheckForOpenTradeReNames()
        fw = Nothing

    End Sub

    Private Sub menuDrawdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDrawdown.Click

        Dim ListAdjustments As New List(Of DDAdjustments)
        Dim ListBuys As New List(Of DDBuys)

        ListAdjustments = clsDrawdown.GetListAdjustments()
        ListBuys = clsDrawdown.GetListBuys()

        ' Both lists must be non-empty, so a portfolio with adjustments but no buys still gets the
        ' message.
        If ListAdjustments.Count = 0 Or ListBuys.Count = 0 Then
            MessageBox.Show("There are no adjustments and/or buy transactions in the current portfolio", "Drawdown", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim frmDrawdown As New frmDrawdown(ListAdjustments, ListBuys)
        frmDrawdown.ShowDialog()

    End Sub

#Region "Background Worker Procedures"

    Private Sub bgwLoadData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLoadData.DoWork

        ' The global lists are emptied here on the worker thread and refilled by LoadNorgateData,
        ' which receives the worker to report through; the disabled menus keep UI code away from
        ' them meanwhile.
        g_EquitiesList.Clear()
        g_IndicesList.Clear()
        LoadNorgateData(Me.bgwLoadData)

    End Sub

    Private Sub bgwLoadData_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwLoadData.ProgressChanged

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends; menus and cursor are restored before the result
    ''' message, whether the reload failed or not.
    ''' </summary>
    Private Sub bgwLoadData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwLoadData.RunWorkerCompleted

        EnableAllMenus()

        'SetCaption needs to be reset at this point
        SetCaption()

        If e.Error IsNot Nothing Then
            MessageBox.Show("The data could not be reloaded." & vbNewLine & vbNewLine & e.Error.Message, "Data Not Reloaded", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("Data successfully reloaded", "Data Reloaded", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Only top-level items are snapshotted and disabled, which is enough to block their submenus;
    ''' the list is cleared first so each reload restores from its own snapshot, and the wait cursor
    ''' stays until EnableAllMenus.
    ''' </summary>
    Private Sub DisableAllMenus()

        Me.Cursor = Cursors.WaitCursor

        Dim MState As MenuStates
        ListMenuStates.Clear()

        For Each tsItem As ToolStripMenuItem In MainMenu1.Items
            MState = New MenuStates
            MState.MenuName = tsItem.Name
            MState.MenuStatus = tsItem.Enabled

            ListMenuStates.Add(MState)

            tsItem.Enabled = False
        Next

    End Sub

    Private Sub EnableAllMenus()

        For Each tsItem As ToolStripMenuItem In MainMenu1.Items
            ' Items with no snapshot entry keep their current Enabled value.
            Dim Mstate As MenuStates = ListMenuStates.Find(Function(menuState As MenuStates) menuState.MenuName = tsItem.Name)
            If Not Mstate Is Nothing Then tsItem.Enabled = Mstate.MenuStatus
        Next

        Me.Cursor = Cursors.Default

    End Sub

#End Region

    Private Sub lblLiteUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLiteUpgrade.Click
        ' Opens the upgrade contact page through the shell.
        WindowsShell.Open("http://www.tradingvendor.example/au/contact")
    End Sub

    Private Sub lblLiteUpgrade_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLiteUpgrade.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lblLiteUpgrade_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLiteUpgrade.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs in two modes: with the argument "update" it returns "Complete" at once; otherwise it
    ''' counts FWCounter down one second at a time, checking for cancellation before each wait, and
    ''' ends with no result once the count reaches zero.
    ''' </summary>
    Private Sub bgwPortfolioValue_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPortfolioValue.DoWork
        'let's wait

        If e.Argument = "update" Then
            e.Result = "Complete"
            Exit Sub
        End If

        While FWCounter > 0
            Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)

            If Worker.CancellationPending = True Then
                e.Cancel = True
                e.Result = "Cancel"
                Exit Sub
            Else
                System.Threading.Thread.Sleep(1000)  ' sleep for 1 second
                FWCounter -= 1
            End If

        End While


    End Sub

    Private Sub bgwPortfolioValue_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPortfolioValue.RunWorkerCompleted
        ' A cancel comes from a new file event, so the countdown restarts in full.
        If e.Cancelled Then
            FWCounter = FILE_WATCHER_COUNTER
            bgwPortfolioValue.RunWorkerAsync()
        Else
            ' A finished countdown has no result, and Nothing compares as an empty string in VB,
            ' so it is not "Complete"; a quick "update" pass is started and this handler runs
            ' again with "Complete".
            If e.Result <> "Complete" Then
                bgwPortfolioValue.RunWorkerAsync("update")

                Return
            End If

            ' The refresh runs here on the UI thread; the portfolio is revalued only when the
            ' prices date has changed, and clearing the flag lets the next file event start a new
            ' cycle.
            Dim LastUpdateDate As Date = g_dPricesDate
            GetPricesAsAtDate()

            If LastUpdateDate <> g_dPricesDate Then
                CalculatePortfolioValue()
            End If

            FWBGWRunOnce = False
        End If
    End Sub

    Private Sub menuFeeGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFeeGroups.Click
        Dim fFeeGroup As New frmFeeGroups
        fFeeGroup.ShowDialog()
    End Sub

    ''' <summary>
    ''' The five handlers from here to the end each open a new TestFees dialog with no arguments, so
    ''' every one of these menu items shows the same form.
    ''' </summary>
    Private Sub TradeValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TradeValueToolStripMenuItem.Click
        Dim fFees As New TestFees
        fFees.ShowDialog()
    End Sub

    Private Sub CMCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMCToolStripMenuItem.Click
        Dim fFees As New TestFees
        fFees.ShowDialog()
    End Sub

    Private Sub DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DToolStripMenuItem.Click
        Dim fFees As New TestFees
        fFees.ShowDialog()
    End Sub

    Private Sub EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EToolStripMenuItem.Click
        Dim fFees As New TestFees
        fFees.ShowDialog()
    End Sub

    Private Sub ADToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADToolStripMenuItem.Click
        Dim fFees As New TestFees
        fFees.ShowDialog()
    End Sub
End Class
