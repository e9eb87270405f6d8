Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>
''' Portfolio › Chart, Theme Manager and Portfolio › Closed Trades, on a portfolio
''' with two closed trades (CTM at a loss, FBK at a profit) and one open (NWT).
''' </summary>
<TestClass()> Public Class ChartTests

    Private Shared ReadOnly Splash As frmSplash = RalsaVel.My.MyProject.Forms.frmSplash
    Private Shared ReadOnly MyDocs As String = g_ALTALIXMyDocsFolder

    <TestCleanup()> Public Sub RestoreDocumentsFolder()
        g_ALTALIXMyDocsFolder = MyDocs
    End Sub

    ''' <summary>
    ''' A new portfolio given $100,000 on the first price day (or on startDay) through Adjustments ›
    ''' New; then buys (FBK under the generic signal 'Other', the others under WCB2) and sells through
    ''' the buy and sell forms. Exports and saved charts go to the test's own folder.
    ''' </summary>
    Private Shared Function Trading(Optional ByVal startDay As Date = #9/14/2026#, Optional ByVal trades As Boolean = True) As String
        Dim dbFile As String = StartProgram()
        g_ALTALIXMyDocsFolder = g_sAppData & "\"
        NewPortfolio("Charts")
        If Not trades Then Return dbFile
        Using New MessageBoxAnswerer()
            Dim adjust As New frmAdjust(0, -1, False)
            adjust.Show()
            adjust.dtpInjection.Value = startDay
            adjust.txtInjectAmount.Text = "100000"
            adjust.btnOK.PerformClick()
            For Each trade In {("CTM", #9/15/2026#, "42.18"), ("FBK", #9/16/2026#, "118.53"), ("NWT", #10/1/2026#, "3.536")}
                Dim buy As New frmBuy(TransactionType.New_Entry, 0)
                buy.Show()
                buy.DTPicker1.Value = trade.Item2
                buy.cmbShareCode.Text = trade.Item1
                buy.cmbEntryCode.SelectedItem = If(trade.Item1 = "FBK", g_GenericEntrySignal, "WCB2")
                buy.txtATRVE.Text = "3"
                buy.txtPrice.Text = trade.Item3
                If trade.Item1 = "FBK" Then buy.txtQuantity.Text = "61"
                buy.cmdCommit.PerformClick()
            Next
            For Each trade In {(1, #10/20/2026#, "37.82"), (2, #11/10/2026#, "119.30")}
                Dim sell As New frmSell(TransactionType.Add, trade.Item1, -1, -1)
                sell.Show()
                sell.DTPicker1.Value = trade.Item2
                sell.cmbExitSignal.SelectedItem = "TSL"
                sell.txtPrice.Text = trade.Item3
                sell.cmdCommit.PerformClick()
            Next
        End Using
        Return dbFile
    End Function

    ' The steps of the window opened last; the dialogs it opens are further steps.
    Private Shared Steps As DialogSteps

    ''' <summary>
    ''' Portfolio › Chart, with act run on the chart window; the pointer is moved off the chart, whose
    ''' current panel follows it.
    ''' </summary>
    Private Shared Sub OpenChart(ByVal act As Action(Of frmCharts))
        Cursor.Position = Point.Empty
        Using chart As DialogSteps = WhenShown(act)
            Steps = chart
            Splash.mmuCharts_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>Portfolio › Closed Trades, with act run on the statistics window.</summary>
    Private Shared Sub OpenClosedTrades(ByVal act As Action(Of frmStatistics1))
        Using stats As DialogSteps = WhenShown(act)
            Steps = stats
            Splash.mmuStatsAllComp_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>Types text into the next InputBox (a plain Form under Mono) and presses OK.</summary>
    Private Shared Sub AnswerInputBox(ByVal text As String)
        Steps.Then(Of Form)(Sub(f)
            f.Controls.OfType(Of TextBox)().First().Text = text
            CType(f.AcceptButton, Button).PerformClick()
        End Sub)
    End Sub

    ''' <summary>Picks item in the next chart/index list (frmInsertChart) and presses OK.</summary>
    Private Shared Sub PickChart(ByVal item As String)
        Steps.Then(Of frmInsertChart)(Sub(frm)
            frm.lvwChart.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = item).Selected = True
            frm.cmdOK.PerformClick()
        End Sub)
    End Sub

    ''' <summary>Picks colour in the next colour dialog and presses OK.</summary>
    Private Shared Sub PickColour(ByVal dialog As ColorDialog, ByVal colour As Color)
        Steps.Then(Function(f) f.GetType().Name = "DialogForm", Sub(f)
            dialog.Color = colour
            f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        End Sub)
    End Sub

    ''' <summary>Clicks the toolbar button with that tag (ToolStrip raises ItemClicked on a click).</summary>
    Private Shared Sub ClickTool(ByVal strip As ToolStrip, ByVal tag As String)
        Dim item As ToolStripItem = strip.Items.Cast(Of ToolStripItem)().First(Function(i) CStr(i.Tag) = tag)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(strip, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ''' <summary>The mouse moved over the chart at x (the left edge is the first record shown).</summary>
    Private Shared Sub MoveMouse(ByVal chart As Control, ByVal x As Integer)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chart, {New MouseEventArgs(MouseButtons.None, 0, x, 10, 0)})
    End Sub

    ''' <summary>The chart's series as "panel|name", in the order the chart enumerates them.</summary>
    Private Shared Function SeriesOf(ByVal chart As AxSTOCKCHARTXLib.AxStockChartX) As String
        Dim names As New List(Of String)
        Dim collect As AxSTOCKCHARTXLib.AxStockChartX.EnumSeriesEventEventHandler = Sub(s, e) names.Add(e.panel & "|" & e.name)
        AddHandler chart.EnumSeriesEvent, collect
        chart.EnumSeries()
        RemoveHandler chart.EnumSeriesEvent, collect
        Return String.Join(", ", names)
    End Function

    ''' <summary>The colour a series is drawn in (the chart stand-in keeps it with the series).</summary>
    Private Shared Function SeriesColour(ByVal chart As AxSTOCKCHARTXLib.AxStockChartX, ByVal name As String) As Integer
        Dim series = CType(chart.GetType().GetField("m_Series", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(chart), IEnumerable).Cast(Of Object)().First(Function(o) CStr(o.GetType().GetField("Name").GetValue(o)) = name)
        Return CType(series.GetType().GetField("Color").GetValue(series), Color).ToArgb()
    End Function

    Private Const DefaultCharts As String = "0|1:Charts.close, 0|2:Collateral.close, 0|3:Allocated.close, 1|4:Invested %.close, 2|5:Open Trades.close"

    ''' <summary>
    ''' The chart plots the portfolio from its first deposit to the price date, ending at the
    ''' portfolio value; an inserted chart and an index overlay are kept by Save Layout, reloaded on
    ''' the next opening and brought back by Restore Layout; Delete Layout removes the file.
    ''' </summary>
    <TestMethod()> Public Sub ChartPlotsThePortfolioAndKeepsItsLayout()
        Trading()
        Dim saved As String = DefaultCharts.Replace("0|3:Allocated.close", "0|3:Allocated.close, 0|1:0:$XJO.close") & ", 3|6:Open Trade Profit.close"
        Dim layout As String = g_sDBLocation & "Charts\Charts_layout.scx"
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                Dim chart As AxSTOCKCHARTXLib.AxStockChartX = frm.StockChartX1
                Assert.AreEqual(DefaultCharts, SeriesOf(chart))
                Assert.AreEqual("Charts Chart From " & CStr(#9/14/2026#) & " to " & CStr(#12/11/2026#), frm.Text)
                Assert.AreEqual(65, chart.RecordCount, "the weekdays from 14/9 to 11/12")
                Assert.AreEqual(100000, chart.GetValue("1:Charts.close", 1))
                Assert.AreEqual(g_fPortfolioValue, chart.GetValue("1:Charts.close", 65), 0.005)
                PickChart("Open Trade Profit")
                frm.mInsertChart.PerformClick()
                frm.GetSeriesDetails("1:Charts.close")
                PickChart("$XJO")
                frm.mOverlayIndices.PerformClick()
                Assert.AreEqual(100000.0, chart.GetValue("1:0:$XJO.close", 1), "the deposit follows the index")
                ClickTool(frm.ToolStrip1, "save_layout")
            End Sub)
            Assert.AreEqual("Chart layout successfully saved", answers.Texts.Single())
            OpenChart(Sub(frm)
                Assert.AreEqual(saved, SeriesOf(frm.StockChartX1))
                frm.GetSeriesDetails("6:Open Trade Profit.close")
                frm.mRemoveChart.PerformClick()
                ClickTool(frm.ToolStrip1, "restore_layout")
                Assert.AreEqual(saved, SeriesOf(frm.StockChartX1))
                ClickTool(frm.ToolStrip1, "delete_layout")
            End Sub)
        End Using
        Assert.IsFalse(File.Exists(layout))
    End Sub

    ''' <summary>
    ''' On a leveraged portfolio, Margin Allocated removed and inserted again is plotted as before,
    ''' and an inserted Open Trades - Med chart is kept by Save Layout and reloaded on the next opening.
    ''' </summary>
    <TestMethod()> Public Sub LeveragedChartsAreInsertedAndKeptInTheLayout()
        Dim dbFile As String = Trading()
        ReadValue(dbFile, "UPDATE tblPortfolios SET IsLeverage = 1")
        ListExchanges(0).LeveragedEnabled = True
        GetGlobalSettings()
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                Dim margin As Double = frm.StockChartX1.GetValue("3:Margin Allocated.close", 65)
                frm.GetSeriesDetails("3:Margin Allocated.close")
                frm.mRemoveChart.PerformClick()
                PickChart("Margin Allocated")
                frm.mInsertChart.PerformClick()
                Assert.AreEqual(margin, frm.StockChartX1.GetValue("3:Margin Allocated.close", 65))
                PickChart("Open Trades - Med")
                frm.mInsertChart.PerformClick()
                ClickTool(frm.ToolStrip1, "save_layout")
            End Sub)
            OpenChart(Sub(frm)
                StringAssert.Contains(SeriesOf(frm.StockChartX1), "|11:Open Trades - Med.close")
                ClickTool(frm.ToolStrip1, "delete_layout")
            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A moving average is drawn on the selected chart; without a selection, or with more
    ''' days than the chart has, the program says so and adds nothing.
    ''' </summary>
    <TestMethod()> Public Sub MovingAverageNeedsAChartAndEnoughDays()
        Trading()
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                frm.mInsertMovingAverage.PerformClick()
                frm.GetSeriesDetails("1:Charts.close")
                AnswerInputBox("100")
                frm.mInsertMovingAverage.PerformClick()
                Assert.AreEqual(DefaultCharts, SeriesOf(frm.StockChartX1))
                frm.GetSeriesDetails("1:Charts.close")
                AnswerInputBox("5")
                frm.mInsertMovingAverage.PerformClick()
                Assert.AreEqual(65, frm.StockChartX1.RecordCount)
                StringAssert.Contains(SeriesOf(frm.StockChartX1), "0|1:0: EMA5")
            End Sub)
            CollectionAssert.AreEqual({"Please select a chart before inserting a moving average",
                                       "There are not enough plot points to add a 100 day moving average"}, answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Remove Chart needs a selected chart, the portfolio series can not be deleted from its panel,
    ''' and removing a chart takes its overlay with it.
    ''' </summary>
    <TestMethod()> Public Sub RemoveChartTakesItsOverlays()
        Trading()
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                frm.mRemoveChart.PerformClick()
                sSeriesName = "1:Charts.close"
                frm.mnuDeleteSeries_Click(Nothing, EventArgs.Empty)
                Assert.AreEqual(DefaultCharts, SeriesOf(frm.StockChartX1))
                frm.GetSeriesDetails("1:Charts.close")
                PickChart("$XJO")
                frm.mOverlayIndices.PerformClick()
                frm.GetSeriesDetails("1:Charts.close")
                frm.mRemoveChart.PerformClick()
                Assert.AreEqual("0|2:Collateral.close, 0|3:Allocated.close, 1|4:Invested %.close, 2|5:Open Trades.close", SeriesOf(frm.StockChartX1))
            End Sub)
            CollectionAssert.AreEqual({"Please select a chart to remove", "You can not remove the Charts chart"}, answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' An index whose prices start after the portfolio's first deposit can not be overlaid.
    ''' </summary>
    <TestMethod()> Public Sub OverlayNeedsIndexPricesFromThePortfolioStart()
        Trading(#9/1/2026#)
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                frm.GetSeriesDetails("1:Charts.close")
                PickChart("$XJO")
                frm.mOverlayIndices.PerformClick()
                Assert.AreEqual(DefaultCharts, SeriesOf(frm.StockChartX1))
            End Sub)
            Assert.AreEqual("Can not overlay the 'S&P/ASX 200 Index' chart as the portfolio start date is before the first day of data for the 'S&P/ASX 200 Index'.", answers.Texts.Single())
        End Using
    End Sub

    ''' <summary>
    ''' Quick Info shows the record under the mouse; Log Mode switches the scale to semi-log
    ''' and back.
    ''' </summary>
    <TestMethod()> Public Sub QuickInfoAndLogMode()
        Trading()
        OpenChart(Sub(frm)
            frm.mQuickInfo.PerformClick()
            Assert.IsTrue(frm.UcQuickView1.Visible)
            MoveMouse(frm.StockChartX1, frm.StockChartX1.Width - 76)
            Assert.AreEqual("1:Charts", frm.UcQuickView1.lblName.Text)
            Assert.AreEqual("Date: " & CDate(#12/11/2026#).ToShortDateString(), frm.UcQuickView1.lblDate.Text)
            Assert.AreEqual("Close: " & Format(g_fPortfolioValue, g_sFormatPrice), frm.UcQuickView1.lblClose.Text)
            frm.mLogMode.PerformClick()
            Assert.AreEqual(STOCKCHARTXLib.ScaleType.stSemiLogScale, frm.StockChartX1.ScaleType)
            frm.mLogMode.PerformClick()
            Assert.AreEqual(STOCKCHARTXLib.ScaleType.stLinearScale, frm.StockChartX1.ScaleType)
        End Sub)
    End Sub

    ''' <summary>
    ''' Export writes one CSV row per plotted day with every chart's value; Save Chart writes
    ''' the chart as a JPEG in the documents folder.
    ''' </summary>
    <TestMethod()> Public Sub ExportValuesAndSaveChart()
        Trading()
        Dim last As Double
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                last = frm.StockChartX1.GetValue("1:Charts.close", 65)
                ClickTool(frm.ToolStrip1, "export_excel")
                ClickTool(frm.ToolStrip1, "save_chart")
            End Sub)
            StringAssert.StartsWith(answers.Texts.Single(), "Charts chart successfully saved to ")
        End Using
        Dim rows() As String = File.ReadAllLines(g_sAppData & "\RalsaVel\Temp\exports1.csv")
        Assert.AreEqual("Date,1:Charts,2:Collateral,3:Allocated,4:Invested %,5:Open Trades,", rows(0))
        Assert.AreEqual(66, rows.Length)
        StringAssert.StartsWith(rows(65), Format(#12/11/2026#, g_sDateFormat) & "," & Format(last, "0.00") & ",")
        Assert.IsTrue(File.Exists(g_sAppData & "\RalsaVel\Charts\Charts.jpg"))
    End Sub

    ''' <summary>
    ''' A new theme gets its own Themes.xml; a colour picked and applied colours the chart, and
    ''' OK saves the colours and makes the theme the portfolio's (tblPortfolios.Theme).
    ''' </summary>
    <TestMethod()> Public Sub NewThemeColoursTheChartAndIsSaved()
        Dim dbFile As String = Trading()
        OpenChart(Sub(chart)
            Steps.Then(Of frmThemes)(Sub(frm)
                AnswerInputBox("Dark")
                frm.cmdNewTheme.PerformClick()
                Assert.AreEqual("Dark", frm.lstThemes.Text)
                PickColour(frm.CD1Color, Color.Orange)
                frm.cmdColor_3.PerformClick()
                frm.cmdApply.PerformClick()
                Assert.AreEqual(Color.Orange.ToArgb(), chart.StockChartX1.ChartBackColor.ToArgb())
                frm.cmdOK.PerformClick()
            End Sub)
            chart.mThemeManager.PerformClick()
        End Sub)
        Assert.AreEqual("Dark", ReadValue(dbFile, "SELECT Theme FROM tblPortfolios"))
        StringAssert.Contains(File.ReadAllText(g_sDBLocation & "Themes\Dark\Themes.xml"), "<Chart_Background_Color>" & Color.Orange.ToArgb() & "<")
    End Sub

    ''' <summary>
    ''' A theme name already listed and the Default theme are refused; another theme is
    ''' deleted with its folder once confirmed; Cancel keeps the portfolio's theme.
    ''' </summary>
    <TestMethod()> Public Sub ThemesAreDeletedButNotDefault()
        Dim dbFile As String = Trading()
        Using answers As New MessageBoxAnswerer("OK", "OK", "Yes")
            OpenChart(Sub(chart)
                Steps.Then(Of frmThemes)(Sub(frm)
                    AnswerInputBox("Default")
                    frm.cmdNewTheme.PerformClick()
                    AnswerInputBox("Old")
                    frm.cmdNewTheme.PerformClick()
                    Assert.IsTrue(Directory.Exists(g_sDBLocation & "Themes\Old"))
                    frm.lstThemes.SelectedItem = "Default"
                    frm.cmdDeleteTheme.PerformClick()
                    frm.lstThemes.SelectedItem = "Old"
                    frm.cmdDeleteTheme.PerformClick()
                    Assert.AreEqual("Default", String.Join(",", frm.lstThemes.Items.Cast(Of String)()))
                    frm.cmdCancel.PerformClick()
                End Sub)
                chart.mThemeManager.PerformClick()
            End Sub)
            Assert.AreEqual("A theme with the name 'Default' already exists." & vbLf & vbLf & "Please enter a different theme name.", answers.Texts(0))
            Assert.AreEqual("You can not delete the 'Default' theme", answers.Texts(1))
            Assert.AreEqual("Old theme deleted", answers.Texts.Last())
        End Using
        Assert.IsFalse(Directory.Exists(g_sDBLocation & "Themes\Old"))
        Assert.AreEqual("Default", ReadValue(dbFile, "SELECT Theme FROM tblPortfolios"))
    End Sub

    ''' <summary>
    ''' The index overlay and its exported values move with the index on the same day: on
    ''' 11 Dec the deposit grown from the $XJO close of 14 Sep (8708.1) to that of 11 Dec (8635.3).
    ''' </summary>
    <TestMethod()> Public Sub OverlayFollowsTheIndexOnTheSameDay()
        Trading()
        OpenChart(Sub(frm)
            frm.GetSeriesDetails("1:Charts.close")
            PickChart("$XJO")
            frm.mOverlayIndices.PerformClick()
            ClickTool(frm.ToolStrip1, "export_excel")
        End Sub)
        Dim rows() As String = File.ReadAllLines(g_sAppData & "\RalsaVel\Temp\exports1.csv")
        Dim column As Integer = Array.IndexOf(rows(0).Split(","c), "1:0:$XJO")
        Assert.AreEqual(Format(100000 * 8635.3 / 8708.1, "0.00"), rows(65).Split(","c)(column))
    End Sub

    ''' <summary>
    ''' A portfolio whose only deposit is on the price date (after its trades) gets the index
    ''' overlay to its last day, where it is the deposit, without an error.
    ''' </summary>
    <TestMethod()> Public Sub OverlayOfAPortfolioWithOneDeposit()
        Trading(#12/11/2026#)
        Using answers As New MessageBoxAnswerer()
            OpenChart(Sub(frm)
                frm.GetSeriesDetails("1:Charts.close")
                PickChart("$XJO")
                frm.mOverlayIndices.PerformClick()
                Assert.AreEqual(100000.0, frm.StockChartX1.GetValue("1:0:$XJO.close", frm.StockChartX1.RecordCount))
            End Sub)
            Assert.AreEqual(0, answers.Texts.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Apply again keeps each series in its colour (the portfolio line in the primary one).
    ''' </summary>
    <TestMethod()> Public Sub ApplyAgainKeepsTheSeriesColours()
        Trading()
        OpenChart(Sub(chart)
            Steps.Then(Of frmThemes)(Sub(frm)
                frm.cmdApply.PerformClick()
                frm.cmdApply.PerformClick()
                Assert.AreEqual(ColorTranslator.FromOle(CInt(tThemes.PrimaryColor)).ToArgb(), SeriesColour(chart.StockChartX1, "1:Charts.close"))
                frm.cmdOK.PerformClick()
            End Sub)
            chart.mThemeManager.PerformClick()
        End Sub)
    End Sub

    ''' <summary>
    ''' The analysis's position size of unleveraged trades (LevFactor 0) is their exposure.
    ''' </summary>
    <TestMethod()> Public Sub AnalysisPositionSizeOfUnleveragedTrades()
        Dim dbFile As String = Trading()
        Assert.AreEqual(0.0, ReadValue(dbFile, "SELECT MAX(LevFactor) FROM tblBuys"))
        OpenClosedTrades(Sub(frm)
            ' All, profit (FBK 61 x 118.53) and loss (CTM 176 x 42.18).
            Assert.AreEqual(String.Join(" ", {(7230.33 + 7423.68) / 2, 7230.33, 7423.68}.Select(Function(v) Format(v, g_sFormatPrice))),
                            String.Join(" ", {frm.lvAnAllTrades, frm.lvAnProfitTrades, frm.lvAnLossTrades}.Select(Function(lv) lv.Items(0).SubItems(7).Text)))
        End Sub)
    End Sub

    ''' <summary>
    ''' Closed Trades lists the two closed trades with their transactions, sums them in the
    ''' summary and analysis, and charts the profit by time and trade by trade.
    ''' </summary>
    <TestMethod()> Public Sub ClosedTradesSummariseTheClosedTrades()
        Trading()
        OpenClosedTrades(Sub(frm)
            Assert.AreEqual("CTM,FBK", String.Join(",", frm.lvClosedTrades.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text)))
            ' CTM 176 x (37.82 - 42.18) and FBK 61 x (119.30 - 118.53), less $20 a trade.
            Assert.AreEqual(Format(-807.36, g_sFormatPrice), frm.lvClosedTrades.Items(0).SubItems(11).Text)
            Assert.AreEqual(2, frm.lvTradeSeq.Items.Count, "the CTM buy and sell")
            Assert.AreEqual("1 1 " & Format(-800.39, g_sFormatPrice), frm.lblProfTradesNumber.Text & " " & frm.lblLossTradesNumber.Text & " " & frm.lblTotalTradesAmt.Text)
            Assert.AreEqual("All Trades 2, WCB2 1, Other 1", String.Join(", ", frm.lvAnAllTrades.Items.Cast(Of ListViewItem)().Where(Function(i) i.SubItems(1).Text <> "0").Select(Function(i) i.Text & " " & i.SubItems(1).Text)))
            Assert.AreEqual(-800.39, frm.SCXByTime.GetValue("1:Closed Trade Profit.close", frm.SCXByTime.RecordCount), 0.001)
            Assert.AreEqual(16, frm.SCXByTime.RecordCount, "the weekdays from the first sell to the last")
            Assert.AreEqual(-800.39, frm.SCXByTrade.GetValue("1:Closed Trade Profit.close", 2), 0.001)
            Assert.AreEqual(50, frm.SCXByTrade.GetValue("2:Win Rate.close", 2))
        End Sub)
    End Sub

    ''' <summary>
    ''' Apply runs the frmProgress job the filter asks for (7 all dates, 10 close to close, 11
    ''' partial sells) over the dates chosen.
    ''' </summary>
    <TestMethod()> Public Sub ApplyRunsTheJobOfTheFilter()
        Trading()
        Using answers As New MessageBoxAnswerer()
            OpenClosedTrades(Sub(frm)
                Dim first As Date = frm.DTPFrom.Value
                frm.DTPFrom.Value = #11/1/2026#
                frm.cmdApply.PerformClick()
                Assert.AreEqual("", frm.lblProfitRatio.Text, "only FBK, a profit, was sold from 1/11: no profit ratio")
                frm.DTPFrom.Value = first
                frm.DTPTo.Value = #10/31/2026#
                frm.cmdApply.PerformClick()
                Assert.AreEqual(7, m_nProcessType)
                Assert.AreEqual(1, frm.lvClosedTrades.Items.Count, "only CTM was sold by 31/10")
                frm.DTPTo.Value = #12/11/2026#
                frm.optDisplay_1.Checked = True
                frm.cmdApply.PerformClick()
                Assert.AreEqual(10, m_nProcessType)
                Assert.AreEqual(2, frm.lvClosedTrades.Items.Count)
                frm.optType_1.Checked = True
                frm.cmdApply.PerformClick()
                Assert.AreEqual(11, m_nProcessType)
            End Sub)
            Assert.AreEqual("There are no partial Sell transactions for the period specified", answers.Texts.Single())
        End Using
    End Sub

    ''' <summary>
    ''' Apply refuses a 'From' date after the 'To' date and an empty signal choice, also
    ''' after an export (whose job code frmProgress still holds).
    ''' </summary>
    <TestMethod()> Public Sub ApplyChecksTheFilter()
        Trading()
        Using answers As New MessageBoxAnswerer()
            OpenClosedTrades(Sub(frm)
                frm.TabControl1.SelectedIndex = 5
                frm.mnuExportValues.PerformClick()
                frm.TabControl1.SelectedIndex = 0
                frm.DTPFrom.Value = #12/1/2026#
                frm.DTPTo.Value = #11/1/2026#
                frm.cmdApply.PerformClick()
                frm.lstEntrySignals.ClearSelected()
                frm.cmdApply.PerformClick()
                Assert.AreEqual(2, frm.lvClosedTrades.Items.Count)
            End Sub)
            CollectionAssert.AreEqual({"The 'From' date must be before the 'To' date.", "Please select at least 1 entry signal or 'All'"}, answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' The summary and analysis go to Excel, the trade details and the chart values to CSV.
    ''' </summary>
    <TestMethod()> Public Sub ClosedTradesExportToExcelAndCsv()
        Trading()
        OpenClosedTrades(Sub(frm)
            frm.TabControl1.SelectedIndex = 1
            frm.cmdExport.PerformClick()
            Dim sheet As Excel.Worksheet = Excel.Application.Running.Last().ActiveSheet
            Assert.AreEqual("1 1 2 " & Format(-800.39, g_sFormatPrice), String.Join(" ", {"C3", "D3", "E3", "E4"}.Select(Function(c) CStr(sheet.Range(c).Value))))
            frm.TabControl1.SelectedIndex = 3
            frm.cmdExport.PerformClick()
            Assert.AreEqual("All Trades", Excel.Application.Running.Last().ActiveSheet.Range("A1").Value)
            frm.TabControl1.SelectedIndex = 2
            frm.cmdExport.PerformClick()
            frm.TabControl1.SelectedIndex = 5
            frm.mnuExportValues.PerformClick()
        End Sub)
        Dim details() As String = File.ReadAllLines(g_sAppData & "\RalsaVel\Temp\exports1.csv")
        Assert.AreEqual(3, details.Length)
        StringAssert.StartsWith(details(1), Format(#9/15/2026#, g_sDateFormat) & "," & Format(#10/20/2026#, g_sDateFormat) & ",CTM,")
        CollectionAssert.AreEqual({"Trade Number,1:Closed Trade Profit,2:Win Rate,3:Profit Ratio,", "1,-807.36,0.00,0.000", "2,-800.39,50.00,0.009"},
                                  File.ReadAllLines(g_sAppData & "\RalsaVel\Temp\exports2.csv"))
    End Sub

    ''' <summary>
    ''' Chart and Closed Trades on a portfolio without trades: neither window opens, and the program says why.
    ''' </summary>
    <TestMethod()> Public Sub NoTradesNoChartOrStatistics()
        Trading(trades:=False)
        Using answers As New MessageBoxAnswerer()
            Splash.mmuCharts_Click(Nothing, EventArgs.Empty)
            Splash.mmuStatsAllComp_Click(Nothing, EventArgs.Empty)
            CollectionAssert.AreEqual({"Can not load this feature as there are no transactions for this portfolio", "There are no closed trades for the current portfolio"}, answers.Texts)
        End Using
    End Sub

End Class
