' Shows closed-trade statistics for the current portfolio and lets the user refilter and rerun
' them. Load builds the list-view columns, entry signals, summary labels and the two StockChartX
' charts from shared state such as tPortSettings, ClosedInfo, tProfitByTime and tClosedCharts.
' cmdApply checks the filter, writes the choices into ClosedInfo and m_nProcessType, and runs the
' modal frmProgress; only if ProgressBarComplete is set does it rebuild the same outputs in the
' same order as Load. The chart menu handlers set iEnumType, call SCX.EnumSeries, and then read
' shared values such as bChartExists and sSeriesName before they add or remove a series.
Option Strict Off
Option Explicit On

Imports EntityLayerTM.Enumerators
Imports STOCKCHARTXLib
Partial Friend Class frmStatistics1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents SCXByTime As AxSTOCKCHARTXLib.AxStockChartX
    Friend WithEvents SCXByTrade As AxSTOCKCHARTXLib.AxStockChartX
    Public WithEvents picGraph As System.Windows.Forms.PictureBox
#End Region

    ''' <summary>
    ''' Starts as today's date and is shown in lblFFirstBuy at the end of Load.
    ''' </summary>
    Dim dFirstBuy As Date = Today.Date
    Dim dLastSell As Date = Today.Date
    ''' <summary>
    ''' Reset to 0 between the by-time and by-trade DrawCharts calls, both in Load and in cmdApply.
    ''' </summary>
    Dim iChartCount As Integer = 0
    Dim QuickInfoView As UCQuickView = New UCQuickView()
    ''' <summary>
    ''' The chart that the insert and remove menu handlers act on.
    ''' </summary>
    Dim SCX As AxSTOCKCHARTXLib.AxStockChartX

    Public Sub New()
        ' True only while InitializeComponent runs, so code that reads it can tell designer setup
        ' apart from normal use.
        m_FormLoad = True
        InitializeComponent()
        m_FormLoad = False
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub


    Private Sub btnPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click

        ' Tab 1 exports the summary and tab 3 the analysis, both only if Excel is installed; tab 2
        ' prints lvClosedTrades; any other tab does nothing.
        Select Case TabControl1.SelectedIndex

            Case 1
                If Not IsExcelInstalled() Then Exit Sub
                CopyToExcelSummaryTab()
            Case 2
                ' ePrint is stored before frmProgress is created and shown for lvClosedTrades.
                Functions.m_nProcessType = EnumProcessType.ePrint
                Dim objForm As New frmProgress(lvClosedTrades)
                objForm.ShowDialog()
            Case 3
                If Not IsExcelInstalled() Then Exit Sub
                CopyToExcelAnalysis()
        End Select

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        Dim i As Integer
        If lstEntrySignals.SelectedItems.Count = 0 Then
            MsgBox("Please select at least 1 entry signal or 'All'", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Equal dates pass, so a single-day range is allowed.
        If DTPFrom.Value > DTPTo.Value Then
            MsgBox("The 'From' date must be before the 'To' date.", MsgBoxStyle.Information)
            Exit Sub
        End If
        'so we can now set up a section for the from cols and populate them with
        ' the selected item text

        GetSelectedSignals()
        ' bNoTrades is reset to False here; the check after the progress run reads it, so a stale
        ' True from an earlier empty run cannot hide the analysis tab.
        ClosedInfo.bFirstLoad = False
        ClosedInfo.dStartDate = DTPFrom.Value
        ClosedInfo.dEndDate = DTPTo.Value
        ClosedInfo.bNoTrades = False

        'what category is selected?
        For i = 0 To 3
            ' Option 0 maps to category 5, and options 1 to 3 map to 0, 1 and 2. The first checked
            ' option wins. If none is checked, iCategory keeps its previous value.
            If i = 0 Then
                If optCategory_0.Checked Then
                    ClosedInfo.iCategory = 5
                    Exit For
                End If
            ElseIf i = 1 Then
                If optCategory_1.Checked Then
                    ClosedInfo.iCategory = 0
                    Exit For
                End If
            ElseIf i = 2 Then
                If optCategory_2.Checked Then
                    ClosedInfo.iCategory = 1
                    Exit For
                End If
            Else
                If optCategory_3.Checked Then
                    ClosedInfo.iCategory = 2
                    Exit For
                End If
            End If
        Next i
        'what volaility is selected
        For i = 0 To 2
            ' The volatility code is the option's own index, 0 to 2; with none checked the old
            ' value stays.
            If i = 0 Then
                If optVol_0.Checked Then
                    ClosedInfo.iVolatility = CShort(i)
                    Exit For
                End If
            ElseIf i = 1 Then
                If optVol_1.Checked Then
                    ClosedInfo.iVolatility = CShort(i)
                    Exit For
                End If
            Else
                If optVol_2.Checked Then
                    ClosedInfo.iVolatility = CShort(i)
                    Exit For
                End If
            End If
        Next i

        'get closed type
        If optType_0.Checked Then
            ClosedInfo.bClosedTrade = True
        Else
            ClosedInfo.bClosedTrade = False
        End If

        'display type
        If optDisplay_0.Checked Then
            ClosedInfo.iClosedType = 1
            If optType_0.Checked Then
                m_nProcessType = EnumProcessType.eOpen
            Else
                m_nProcessType = EnumProcessType.eOpenClosed
            End If
        ElseIf optDisplay_1.Checked Then
            ClosedInfo.iClosedType = 4
            If optType_0.Checked Then
                m_nProcessType = EnumProcessType.eOpenAll
            Else
                m_nProcessType = EnumProcessType.eOpenClosed
            End If
        ElseIf optDisplay_2.Checked Then
            ClosedInfo.iClosedType = 3
            If optType_0.Checked Then
                m_nProcessType = EnumProcessType.eOpen
            Else
                m_nProcessType = EnumProcessType.eOpenClosed
            End If
        End If
        ' The dialog is modal; ProgressBarComplete is read only after it closes. It is made only
        ' now, as its timer starts the job as soon as it exists, whether shown or not.
        Dim frmProgressTime As New frmProgress
        ' ShowDialog blocks, so ProgressBarComplete is tested only after the job has finished or
        ' been cancelled.
        frmProgressTime.ShowDialog()

        If ProgressBarComplete = True Then
            WriteSummaryStats()
            SetExcelValues()
            DisplayClosedTrades()

            CheckForXML()
            ' UBound gives the last index of each result array, which DrawCharts takes as its data
            ' range.
            DrawCharts(True, UBound(tProfitByTime), SCXByTime)
            iChartCount = 0
            DrawCharts(False, UBound(tClosedCharts), SCXByTrade)
        End If
        'only load the other tabs if a result was returned else the trader may not
        'realize the first tab was incorrect
        If ClosedInfo.bNoTrades = False And tPortSettings.MoneyManagementRules = 0 Then
            'default TT to lvAnAllTrades when form is first loaded
            opyAnalyse_1.Checked = True
            opyAnalyse_1_CheckedChanged(opyAnalyse_1, New System.EventArgs())
        End If
        ' Records the process type of this run; Load records it the same way.
        iLastProgressType = CShort(m_nProcessType)

    End Sub


    ''' <summary>
    ''' Columns are appended without clearing. A leveraged lvAnAllTrades gets 5 + 3 profit + 2 + 3
    ''' leverage + 3 ratio = 16 columns, while a non-leveraged loss list gets 5 + 1 + 2 = 8. Calling
    ''' this twice on one list view would double them.
    ''' </summary>
    Sub SetAnalysisColumnHeadings(ByVal lv As System.Windows.Forms.ListView)
        Dim bLeverage As Boolean
        'sets cols and cols widths
        bLeverage = ExchangeEnabledForLeverage(CInt(tPortSettings.MarketID))
        clmX = lv.Columns.Add("", "", 100)
        clmX = lv.Columns.Add("", "No", 40, HorizontalAlignment.Center, "")
        clmX = lv.Columns.Add("", "% of All", 65, HorizontalAlignment.Center, "")
        clmX = lv.Columns.Add("", "Total Net Profit", 90, HorizontalAlignment.Center, "")
        clmX = lv.Columns.Add("", "Net Profit", 80, HorizontalAlignment.Center, "")
        ' The leverage columns need both the exchange's leverage support and the portfolio's
        ' Leveraged flag.
        If bLeverage And tPortSettings.Leveraged Then
            clmX = lv.Columns.Add("", "Profit % (R)", 65, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "Profit % (L)", 65, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "Profit % (M)", 65, HorizontalAlignment.Center, "")
        Else
            clmX = lv.Columns.Add("", "Profit %", 65, HorizontalAlignment.Center, "")
        End If

        clmX = lv.Columns.Add("", "Hold Days", 65, HorizontalAlignment.Center, "")
        clmX = lv.Columns.Add("", "Position Size", 75, HorizontalAlignment.Center, "")
        If bLeverage And tPortSettings.Leveraged Then
            clmX = lv.Columns.Add("", "Leverage", 60, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "Initial MV", 75, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "MVR %", 55, HorizontalAlignment.Center, "")
        End If
        ' Matched by control name, so renaming lvAnAllTrades would drop these three columns.
        If lv.Name = "lvAnAllTrades" Then
            clmX = lv.Columns.Add("", "Win Rate", 65, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "Profit Ratio", 65, HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "DSD", 55, HorizontalAlignment.Center, "")
        End If

    End Sub


    Private Sub frmStatistics1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The size saved here is read back by SavedFormSize in Load.
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    Private Sub frmStatistics1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim iwidth As Integer
        Dim iheight As Integer
        Dim FoundSize As Boolean
        Dim pt As Point

        Me.Text = "Closed Trades - " & tPortSettings.PortfolioName
        LoadPeriodOptions(cboPeriod)
        lblProfitTrades.ForeColor = RGB_GREEN

        RegionalizeDatePickers()
        bFirstResize = True

        'sets col headings + widths for analysis listviews based not the search value
        SetAnalysisColumnHeadings(lvAnAllTrades)
        SetAnalysisColumnHeadings(lvAnProfitTrades)
        SetAnalysisColumnHeadings(lvAnLossTrades)

        AddListViewHeaders()

        'ADD POPUP TOOL TIPS OVER BOTTOM RIGHT LABELS
        ToolTip1.SetToolTip(lblExpectancy, " Function of the Profit Ratio and Profit:Loss Ratio ")
        ToolTip1.SetToolTip(lblPRRAmt, " Average Annual Return divided by the Max Drawdown Amount ")
        LoadEntrySignals()
        DisplayClosedTrades()


        'by default oreildaily (lvAnAllTrades) is displays when the form is loaded so the correct report must be generated and 'analysed by win rate' option on
        'this will always be analyse by win_rate for Daily O'Reilly so no change there.
        'The correct report is done in RefineListSearch but the settings here dictate that they are to be for the next condition to the right of the
        'one displayed. So in order to display lvAnAllTrades for example, analyse by win_rate must be on:
        opyAnalyse_1_CheckedChanged(opyAnalyse_1, New System.EventArgs())

        ' Stores the process type of the initial load, as cmdApply does after each run.
        iLastProgressType = CShort(m_nProcessType)

        AddToolbarItems()
        WriteSummaryStats()
        SetExcelValues()
        CheckForXML()

        ' The charts are drawn after the summary stats and CheckForXML, the same order cmdApply
        ' uses.
        DrawCharts(True, UBound(tProfitByTime), SCXByTime)
        iChartCount = 0
        DrawCharts(False, UBound(tClosedCharts), SCXByTrade)

        ' Called directly with 0 as the sender to apply the current period selection once at load.
        cboPeriod_SelectedIndexChanged(0, New System.EventArgs())

        lblFFirstBuy.Text = CStr(dFirstBuy)

        ' Width and height are filled by reference only when a saved size is found. The form is
        ' then centred: a 1200-wide form in a 1920-wide working area gets Left (1920 − 1200) / 2 =
        ' 360.
        FoundSize = SavedFormSize(Me.Name, iwidth, iheight)
        If FoundSize Then
            Me.Height = iheight
            Me.Width = iwidth
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        ' With money-management rules on, category and volatility are hidden, the entry-signal
        ' label and list are centred in fmAdFilter, and analysis is forced to option 0, with the
        ' other two options hidden.
        If tPortSettings.MoneyManagementRules <> 0 Then
            fmCategory.Visible = False
            fmVolatility.Visible = False
            pt = fmAdFilter.DisplayRectangle.Location
            ' Integer division centres the label; a 300-wide display area and a 100-wide label
            ' give an X offset of 100.
            pt.X += (fmAdFilter.DisplayRectangle.Width - lblEntrySignals.Width) \ 2 'centre it
            pt.Y += lblEntrySignals.Location.Y
            lblEntrySignals.Location = pt
            ' The list is placed directly under the relocated label.
            pt.Y += lblEntrySignals.Height
            lstEntrySignals.Location = pt
            fmAdFilter.AutoSize = True
            opyAnalyse_0.Checked = True
            opyAnalyse_0_CheckedChanged(opyAnalyse_0, New System.EventArgs())
            opyAnalyse_1.Visible = False
            opyAnalyse_2.Visible = False
            fmAnalyseBy.AutoSize = True
        End If
    End Sub
    Private Sub RegionalizeDatePickers()
        CultureHelper.RegionalizeDatePicker(DTPFrom)
        CultureHelper.RegionalizeDatePicker(DTPTo)
    End Sub
    Private Sub frmStatistics1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Tag = ""

    End Sub
    Private Sub lstEntrySignals_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstEntrySignals.SelectedIndexChanged
        ' Any change to the signal selection re-enables Apply; the empty-selection check happens
        ' in cmdApply.
        cmdApply.Enabled = True
    End Sub
    Public Sub mmuInsertChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim sSelectedStockName As String = ""
        Dim sSelectedStockID As String = "0"
        Dim bCancel As Boolean

        ' PreOpen returns the cancel flag, stock name and stock ID through its by-reference
        ' arguments.
        frmInsertChart.PreOpen(bCancel, sSelectedStockName, 2, sSelectedStockID)

        If bCancel Then Exit Sub

        ' The series key is built as ID:Name.close, so ID 17 and name ABC give 17:ABC.close.
        sSelectedStock = sSelectedStockID & ":" & sSelectedStockName & ".close"
        ' Cleared before enumeration so that only this EnumSeries pass (iEnumType 3) can mark the
        ' series as already present.
        bChartExists = False
        iEnumType = 3   'series
        SCX.EnumSeries()

        If bChartExists Then
            MsgBox("'" & sSelectedStockName & "' chart already exists. Can not add it again.", MsgBoxStyle.Information)
            Exit Sub
        End If
        iPanel = CShort(SCX.AddChartPanel)   'need to add panel first as it returns the series code
        SCX.AddSeries(sSelectedStock, SeriesType.stLineChart, iPanel)
        PlotData(sSelectedStock)
        SCX.Update()
        ' Panel heights are refreshed after every add or remove so later layout sees the new panel
        ' set.
        GetPanelHeights(SCX)
        UpdateChartTheme(SCX)

    End Sub
    Public Sub mmuRemoveChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        iCurrentPanel = SCX.CurrentPanel
        ' Panel 0 holds the closed-trade profit chart, so it is never removed.
        If iCurrentPanel = 0 Then
            'cant remove profit chart
            MsgBox("Can not remove the Closed Trade Profit chart", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Mode 2 makes EnumSeries supply the current panel's series details; sSeriesName is read
        ' right after it for RemoveSeries.
        iEnumType = 2  'get chart series details
        SCX.EnumSeries()
        SCX.RemoveSeries(sSeriesName)
        SCX.Update()
        GetPanelHeights(SCX)

    End Sub

End Class
