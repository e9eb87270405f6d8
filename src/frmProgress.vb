' Runs one long calculation or export, chosen by the global m_nProcessType, while this progress
' form is open, and then closes itself. Each constructor stores what one kind of job needs (a
' ListView to export, clipboard text to import, or chart export settings) and enables Timer1. The
' first tick disables the timer, runs the job with pbUpdater as the progress bar and closes the
' form. Most jobs set ProgressBarComplete when their routine returns True. Closing disposes the
' form.
Imports STOCKCHARTXLib
Partial Friend Class frmProgress
    Inherits System.Windows.Forms.Form

    Dim frm As System.Windows.Forms.Form
    Dim dStartDate As Date
    Dim dEndDate As Date
    Dim m_LV As System.Windows.Forms.ListView
    ''' <summary>
    ''' Set only by the ListView constructor; it makes the export job write that ListView to CSV
    ''' instead of exporting a chart.
    ''' </summary>
    Dim ExportingLV As Boolean = False
    Dim ClipboardContent As String
    ' The chart export settings that the chart constructor stores for ExportToExcel.
    Private Structure UDTChartExport
        Dim SCX As AxSTOCKCHARTXLib.AxStockChartX
        Dim UpperLimit As Integer
        Dim ExportChart As Integer
    End Structure
    ''' <summary>
    ''' Filled only by the chart constructor; ExportToExcel reads it.
    ''' </summary>
    Dim tCharts As UDTChartExport

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Only this constructor resets ProgressBarComplete before the job runs.
        ProgressBarComplete = False

        ' The job is deferred to the timer tick, so it starts from the message loop after
        ' construction rather than inside New.
        Timer1.Enabled = True
    End Sub

    Public Sub New(ByVal _LV As System.Windows.Forms.ListView)
        MyBase.New()
        InitializeComponent()
        m_LV = _LV
        ExportingLV = True

        Timer1.Enabled = True
    End Sub

    Public Sub New(_ClipboardContent As String)
        MyBase.New()
        InitializeComponent()
        ClipboardContent = _ClipboardContent

        Timer1.Enabled = True
    End Sub


    Public Sub New(ByVal _SCX As AxSTOCKCHARTXLib.AxStockChartX, ByVal _UpperLimit As Integer, ByVal _ExportChart As Integer)
        MyBase.New()

        InitializeComponent()
        tCharts.SCX = _SCX
        tCharts.UpperLimit = _UpperLimit
        tCharts.ExportChart = _ExportChart

        Timer1.Enabled = True
    End Sub

    'process queries

    Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the job runs once per form even if it takes longer than the timer
        ' interval.
        Timer1.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' m_nProcessType is not set in this form. A value that matches no case runs nothing, and
        ' the form simply closes.
        Select Case m_nProcessType
            Case PROCESS_CALC_PORTFOLIO_VALUE
                Me.Text = My.Application.Info.Title & " - Calculating Portfolio Value"

                DoCalculatePortfolioValue(pbUpdater, False)

            Case PROCESS_STATS_ALL_DATES


                FormTagID = 2
                Me.Text = "Preparing data for closed trades ..."
                If StatsAllDates(Me, ClosedInfo.dStartDate, ClosedInfo.dEndDate, ClosedInfo.bFirstLoad, _
                                 ClosedInfo.bClosedTrade, ClosedInfo.iClosedType, pbUpdater) Then ProgressBarComplete = True

            Case PROCESS_STATS_PARTIAL_SELLS

                FormTagID = 2
                Me.Text = "Preparing Data for partial sells ..."
                If StatsPartialSells(Me, ClosedInfo.dStartDate, ClosedInfo.dEndDate, ClosedInfo.iClosedType) Then ProgressBarComplete = True

            Case PROCESS_STATS_CLOSE_TO_CLOSE

                FormTagID = 2
                Me.Text = "Preparing Data for closed trades ..."
                If StatsCloseToClose(Me, ClosedInfo.dStartDate, ClosedInfo.dEndDate, _
                                     ClosedInfo.bClosedTrade, pbUpdater) Then ProgressBarComplete = True

            Case PROCESS_FINANCIAL_STATEMENT

                'calculate values
                If g_bReloadMargins Then

                    ' The flag is cleared before the recalculation, so margins are recomputed once
                    ' until something sets the flag again.
                    g_bReloadMargins = False
                    Me.Text = My.Application.Info.Title & " - Calculating margin values..."

                    CalcMarginForAllTrades(pbUpdater)
                End If

                Me.Text = "Preparing Financial Statement ..."
                If GetFinancialStatementInfo(pbUpdater) Then ProgressBarComplete = True

            Case 99

                Me.Text = "Exporting To Excel...."
                ' Uses the first open form whose Tag is "2" as the export source; frm is a class
                ' field reused as the loop variable.
                For Each frm In My.Application.OpenForms
                    If frm.Tag = "2" Then
                        If ExportingLV Then
                            ExportListViewToCSV(m_LV, pbUpdater)
                        Else
                            ExportToExcel(frm.Name)
                        End If

                        Exit For
                    End If
                Next frm

            Case 55

                Me.Text = My.Application.Info.Title & " - Calculating Current Status Values"
                If DoPortfolioStatusCalcs(pbUpdater) Then ProgressBarComplete = True

            Case PROCESS_SLIPPAGE
                Me.Text = "Calculating Portfolio Slippage..."

                If (CalculateSlippage(pbUpdater)) Then ProgressBarComplete = True

            Case 85
                'modCharts
                'calculate values
                If g_bReloadMargins Then

                    g_bReloadMargins = False
                    Me.Text = My.Application.Info.Title & " - Calculating margin values..."
                    CalcMarginForAllTrades(pbUpdater)
                End If

                Me.Text = My.Application.Info.Title & " - Plotting Chart Values"

                If GetAllTrades(dStartDate, dEndDate, pbUpdater) Then ProgressBarComplete = True


            ' Recalculates margins without checking g_bReloadMargins and, unlike most cases, never
            ' sets ProgressBarComplete.
            Case 39
                'calculate values
                Me.Text = My.Application.Info.Title & " - Calculating margin values..."
                CalcMarginForAllTrades(pbUpdater)
            Case PROCESS_HEDGE_CLOSED_TRADES
                FormTagID = 2
                Me.Text = "Preparing data for closed hedge trades..."
                If GetHedgeClosedTrades(ClosedInfo.bFirstLoad, ClosedInfo.dStartDate, ClosedInfo.dEndDate, pbUpdater) Then ProgressBarComplete = True


            Case PROCESS_GALDEVIO_RESULTS
                Me.Text = "Importing GALDEVIO Scan Results..."
                ' The clipboard text passed to the string constructor is the input for the import.
                If (ProcessGALDEVIOScanResults(pbUpdater, ClipboardContent)) Then
                    ProgressBarComplete = True
                End If

        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Closing raises FormClosed, whose handler disposes the form.
        Me.Close()

    End Sub

    Private Sub frmProgress_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Both chart form names export through the same stored chart settings; any other form name
    ''' exports nothing.
    ''' </summary>
    Private Sub ExportToExcel(ByVal frmName As String)

        Select Case frmName
            Case Is = "frmCharts"

                'modCharts
                ExportChartsToExcel2(tCharts.SCX, tCharts.UpperLimit, tCharts.ExportChart, pbUpdater)

            Case Is = "frmStatistics1"

                'modCharts
                ExportChartsToExcel2(tCharts.SCX, tCharts.UpperLimit, tCharts.ExportChart, pbUpdater)

        End Select

    End Sub
End Class
