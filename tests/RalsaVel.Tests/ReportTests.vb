Imports System.IO

''' <summary>
''' The portfolio status, open trades, snapshot, financial statement,
''' drawdown and slippage reports, opened from the main window's menus.
''' </summary>
<TestClass()> Public Class ReportTests

    Private Shared ReadOnly Splash As frmSplash = RalsaVel.My.MyProject.Forms.frmSplash
    Private Shared ReadOnly MyDocs As String = g_ALTALIXMyDocsFolder

    <TestCleanup()> Public Sub RestoreDocumentsFolder()
        g_ALTALIXMyDocsFolder = MyDocs
    End Sub

    ''' <summary>
    ''' The portfolio the reports read (prices to 11 Dec 2026): $50,000 injected on 2 Nov besides the
    ''' $100,000 of today, 92 FBK bought on 1 Dec at $120 and 3,368 NWT on 2 Dec at $3.30 (New Buy),
    ''' 30 FBK lightened on 9 Dec at $117 (the sell form); exports go to the test's own folder.
    ''' </summary>
    Private Shared Function StartWithTrades() As String
        Dim dbFile As String = TradeTests.StartTrading()
        Using New MessageBoxAnswerer()
            Dim adjust As New frmAdjust(0, -1, False)
            adjust.Show()
            adjust.dtpInjection.Value = #11/2/2026#
            adjust.txtInjectAmount.Text = "50000"
            adjust.btnOK.PerformClick()
        End Using
        TradeTests.NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        TradeTests.NewBuy("NWT", "WCB2", "3", "3.3", #12/2/2026#)
        Using New MessageBoxAnswerer()
            Dim sell As New frmSell(TransactionType.Add, CInt(ReadValue(dbFile, "SELECT ID FROM tblBuys WHERE ShareCode = 'FBK'")), -1, -1)
            sell.Show()
            sell.DTPicker1.Value = #12/9/2026#
            sell.cmbExitSignal.SelectedItem = "TSL"
            sell.txtPrice.Text = "117"
            sell.txtQuantity.Text = "30"
            sell.cmdCommit.PerformClick()
        End Using
        Assert.AreEqual("92 3368 30", ReadValue(dbFile, "SELECT group_concat(Quantity, ' ') FROM (SELECT Quantity FROM tblBuys UNION ALL SELECT Quantity FROM tblSells)"))
        g_ALTALIXMyDocsFolder = g_sAppData & "\"
        Return dbFile
    End Function

    Private Shared Function Rows(ByVal lv As ListView, ByVal ParamArray columns() As Integer) As String
        Return String.Join("; ", lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", columns.Select(Function(c) i.SubItems(c).Text))))
    End Function

    ''' <summary>
    ''' Colours in a grid of the image's pixels: a blank capture of a form has one.
    ''' </summary>
    Private Shared Function Colours(ByVal img As Drawing.Bitmap) As Integer
        Return (From x In Enumerable.Range(0, img.Width \ 8) From y In Enumerable.Range(0, img.Height \ 8) Select img.GetPixel(x * 8, y * 8).ToArgb()).Distinct().Count()
    End Function

    Private Shared Function ExportedLines() As String()
        Return File.ReadAllLines(g_sAppData.Replace("\", "/") & "/RalsaVel/Temp/exports1.csv")
    End Function

    ''' <summary>
    ''' Current Status sums the capital, the partial sell and the open trades at the last
    ''' close; Print captures the form as on the screen and hands it to the printer (there is none here).
    ''' </summary>
    <TestMethod()> Public Sub CurrentStatusSummarisesTradesAndPrints()
        StartWithTrades()
        Dim shown As String = "", capture As Drawing.Bitmap = Nothing
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmPortfolioStatus)(Sub(frm)
                                                            frm.Refresh()
                                                            Application.DoEvents()
                                                            capture = frm.CaptureForm()
                                                            shown = String.Join(" ", frm.lblICapInv.Text, frm.lblCAddInv.Text, frm.lblPSellsQty.Text, frm.lblPSellsRec.Text, frm.lblCHoldQty.Text, frm.lblCHoldRec.Text, frm.lblCHoldMargin.Text)
                                                            frm.cmdPrint.PerformClick()
                                                        End Sub)
                Splash.mmuPortStatus.PerformClick()
            End Using
            CollectionAssert.AreEqual({"No printers are installed."}, answers.Texts)
        End Using
        ' Open: 62 x 116.85 + 3,368 x 3.855 at the close of 11 Dec, against 62 x 120 + 3,368 x 3.30.
        Assert.AreEqual("$50,000.00 $100,000.00 1 $3,510.00 2 $20,228.34 * $18,554.40", shown)
        Assert.IsTrue(Colours(capture) > 20, "the capture shows the form")
    End Sub

    ''' <summary>
    ''' Open Trades lists the holdings valued at the last close with the chosen trade's
    ''' transactions, draws the pie on its tab (Save writes the form as a JPEG), and Export writes the
    ''' list to a CSV.
    ''' </summary>
    <TestMethod()> Public Sub OpenTradesShowHoldingsTransactionsPieAndExport()
        StartWithTrades()
        Dim holdings As String = "", transactions As String = "", pie As Drawing.Image = Nothing
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmCurrHoldings)(Sub(frm)
                                                         holdings = Rows(frm.lvTradeDetails, 2, 6, 9, 10) & " " & frm.lblProfitLoss.Text
                                                         transactions = Rows(frm.lvTransactions, 1, 3, 4)
                                                         frm.TabControl1.SelectedIndex = 1
                                                         pie = frm.picBoxPieChart.Image
                                                         ChooseFile(frm.dlgCHartSAve, "pie.jpg")
                                                         frm.cmdSave.PerformClick()
                                                         frm.TabControl1.SelectedIndex = 0
                                                         frm.btnCopyToExcel.PerformClick()
                                                     End Sub)
                Splash.mmuPortHold.PerformClick()
            End Using
            StringAssert.StartsWith(answers.Texts.Single(), "Chart successfully saved to:")
        End Using
        ' FBK: 62 x (116.85 - 120) less the brokerage of the buy and the lighten; NWT: 3,368 x (3.855 - 3.30) - 20.
        Assert.AreEqual("FBK 62 $116.85 $7,244.70; NWT 3368 $3.855 $12,983.64 $1,613.94", holdings)
        Assert.AreEqual("Buy 92 $120.00; Lighten 30 $117.00", transactions)
        Assert.IsNotNull(pie)
        Assert.IsTrue(Colours(New Drawing.Bitmap(g_sAppData & "/RalsaVel/Charts/pie.jpg")) > 20, "the JPEG shows the form")
        CollectionAssert.AreEqual({"FBK", "NWT"}, ExportedLines().Skip(1).Select(Function(l) l.Split(","c)(1)).ToArray())
    End Sub

    ''' <summary>
    ''' (pie tab): the pie splits market value and cash by share, by sector and by risk; an
    ''' unknown kind is refused with the program's message.
    ''' </summary>
    <TestMethod()> Public Sub PieSlicesBySharesSectorsAndRisk()
        StartWithTrades()
        Dim cash As Double = New CurrentHoldings().GetCashAvailable()
        ' The portfolio's $151,523.94 less the open trades' market value.
        Assert.AreEqual(151523.94 - 20228.34, cash, 0.001)
        Dim total As Double = 62 * 116.85 + 3368 * 3.855
        Dim slices() As tPieChartData = Nothing
        Dim cashShare As Double
        Dim slicesOf = Function(kind As Short) As String
                           Assert.IsTrue(DevelopPieChartData(slices, kind, cashShare, 2, cash, total))
                           Return String.Join(" ", slices.OrderBy(Function(s) s.nIndex).Select(Function(s) s.sName & "=" & Math.Round(s.fPerc * (total + cash), 2)))
                       End Function
        Assert.AreEqual("CASH=131295.6 NWT=12983.64 FBK=7244.7", slicesOf(1))
        Assert.AreEqual(cash / (total + cash), cashShare, 0.000001)
        ' Holdings worth more than the whole (cash below zero) leave no cash share.
        Assert.IsTrue(DevelopPieChartData(slices, 1, cashShare, 2, -10000, total))
        Assert.IsTrue(bZeroCash)
        ' Sectors and risks have no cash slice; sector names are upper-cased and cut to 15 characters.
        Assert.AreEqual("CONSUMER STAPLE=12983.64 FINANCIALS=7244.7", slicesOf(2))
        Assert.AreEqual("LOW=20228.34", slicesOf(3))
        Using answers As New MessageBoxAnswerer()
            Assert.IsFalse(DevelopPieChartData(slices, 4, 0, 2, cash, total))
            CollectionAssert.AreEqual({"Unknown Pie Chart Type receiven in 'DevelopPieChartData' : 4"}, answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' The snapshot lists the trades open on the date applied (before the lighten), priced
    ''' at that day's close; a weekend date is ignored; Export writes the list.
    ''' </summary>
    <TestMethod()> Public Sub SnapshotShowsTradesOpenOnAPastDate()
        Dim dbFile As String = StartWithTrades()
        Dim onTheDay As String = "", afterWeekend As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmOpenTradesGlance)(Sub(frm)
                                                             frm.DTPicker1.Value = #12/8/2026#
                                                             frm.cmdApply.PerformClick()
                                                             onTheDay = Rows(frm.lvTrades, 2, 6, 9, 10) & " " & frm.lblProfitLoss.Text
                                                             frm.DTPicker1.Value = #12/5/2026#
                                                             frm.cmdApply.PerformClick()
                                                             afterWeekend = Rows(frm.lvTrades, 2, 6, 9, 10) & " " & frm.lblProfitLoss.Text
                                                             frm.btnCopyToExcel.PerformClick()
                                                         End Sub)
                Splash.mmuOpenTradesGlance.PerformClick()
            End Using
        End Using
        ' 92 x (119.35 - 120) - 20 + 3,368 x (3.741 - 3.30) - 20.
        Assert.AreEqual("NWT 3368 $3.741 $12,599.69; FBK 92 $119.35 $10,980.20 $1,385.49", onTheDay)
        Assert.AreEqual(onTheDay, afterWeekend)
        Assert.AreEqual(2L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblAtGlance"))
        Assert.AreEqual(3, ExportedLines().Length)
    End Sub

    ''' <summary>
    ''' The snapshot opens at the prices' date, and the chosen trade's transactions go up to
    ''' it (the FBK lighten of 9 Dec is one).
    ''' </summary>
    <TestMethod()> Public Sub SnapshotOpensAtThePricesDate()
        StartWithTrades()
        Dim shown As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmOpenTradesGlance)(Sub(frm) shown = frm.DTPicker1.Value.ToShortDateString() & " " & Rows(frm.lvTransactions, 1, 3, 4))
                Splash.mmuOpenTradesGlance.PerformClick()
            End Using
        End Using
        Assert.AreEqual(CDate(#12/11/2026#).ToShortDateString() & " Buy 92 $120.00; Lighten 30 $117.00", shown)
    End Sub

    ''' <summary>
    ''' The Financial Statement rebuilds tblTransactions and shows the statement from the
    ''' first injection to the last prices; Apply narrows the period (a From date after the To date
    ''' is refused); Export writes the summary and the lines.
    ''' </summary>
    <TestMethod()> Public Sub FinancialStatementForThePortfolioAndAPeriod()
        Dim dbFile As String = StartWithTrades()
        Dim whole As String = "", period As String = ""
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmTransact)(Sub(frm)
                                                     whole = Rows(frm.ListView1, 1, 2) & " " & String.Join(" ", frm.lblOpening.Text, frm.lblClosing.Text, frm.lblProfit.Text, frm.lblInject.Text, frm.lblBrokerage.Text)
                                                     frm.dtpFrom.Value = #12/11/2026#
                                                     frm.dtpTo.Value = #12/2/2026#
                                                     frm.cmdApply.PerformClick()
                                                     frm.dtpFrom.Value = #12/2/2026#
                                                     frm.dtpTo.Value = #12/11/2026#
                                                     frm.cmdApply.PerformClick()
                                                     period = Rows(frm.ListView1, 1, 2) & " " & String.Join(" ", frm.lblOpening.Text, frm.lblClosing.Text, frm.lblProfit.Text, frm.lblInject.Text, frm.lblBrokerage.Text)
                                                     frm.btnCopyToExcel.PerformClick()
                                                 End Sub)
                Splash.mmuPortState.PerformClick()
            End Using
            CollectionAssert.AreEqual({"The 'From' date must be less than or equal to the 'To' date"}, answers.Texts)
        End Using
        Assert.AreEqual("Inject Buy Buy Lighten Inject", ReadValue(dbFile, "SELECT group_concat(Type, ' ') FROM (SELECT Type FROM tblTransactions ORDER BY Date, Type DESC)"))
        ' 50,000 - 11,060 - 11,134.40 + 3,490 + 62 x 116.85 + 3,368 x 3.855; on 1 Dec 49,788.64.
        Assert.AreEqual("Inject  ; Buy FBK; Buy NWT; Lighten FBK $0.00 $51,523.94 $1,523.94 $50,000.00 $60.00", whole)
        Assert.AreEqual("Buy NWT; Lighten FBK $49,788.64 $51,523.94 $1,735.30 $0.00 $40.00", period)
        Dim lines() As String = ExportedLines()
        Assert.AreEqual("Portfolio Name:,Trades", lines(0))
        CollectionAssert.Contains(lines, "Closing Balance:,$51523.94")
    End Sub

    ''' <summary>
    ''' Drawdown replays every trading day from the first injection and finds the deepest
    ''' fall from the peak: 51,765.54 on 2 Dec to 51,164.18 on 4 Dec.
    ''' </summary>
    <TestMethod()> Public Sub DrawdownFindsTheDeepestFallAndItsDate()
        StartWithTrades()
        Dim shown As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmDrawdown)(Sub(frm)
                                                     Dim watch As Stopwatch = Stopwatch.StartNew()
                                                     Do While frm.pbDrawdown.Visible AndAlso watch.ElapsedMilliseconds < 60000
                                                         Application.DoEvents()
                                                     Loop
                                                     shown = String.Join(" ", frm.lblPortfolioMaxDDValue.Text, CDate(frm.lblPortfolioMaxDDDate.Text).ToString("yyyy-MM-dd"),
                                                                         CDate(frm.lblPeriodStartDate.Text).ToString("yyyy-MM-dd"), CDate(frm.lblPeriodEndDate.Text).ToString("yyyy-MM-dd"))
                                                 End Sub)
                Splash.menuDrawdown.PerformClick()
            End Using
        End Using
        Assert.AreEqual(((51164.18 - 51765.54) / 51765.54).ToString("P2") & " 2026-12-04 2026-12-01 2026-12-11", shown)
    End Sub

    ''' <summary>
    ''' Slippage compares each buy and lighten price with that day's close and totals the
    ''' percentages per kind of trade.
    ''' </summary>
    <TestMethod()> Public Sub SlippageComparesPricesWithTheClose()
        StartWithTrades()
        Dim trades As String = "", totals As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmSlippage)(Sub(frm)
                                                     trades = Rows(frm.lvSlippage, 0, 2, 3, 4, 5, 6)
                                                     totals = Rows(frm.lvTotals, 0, 1, 2)
                                                 End Sub)
                Splash.mmuSlippage.PerformClick()
            End Using
        End Using
        Assert.AreEqual("Buy FBK $120.00 $117.92 -$2.08 -1.73%; Buy NWT $3.30 $3.897 $0.597 18.09%; Lighten FBK $117.00 $117.79 -$0.79 -0.68%", trades)
        Assert.AreEqual("Buys 2 16.36%; Pyramids 0 0.00%; Lightens 1 -0.68%; Sells 0 0.00%; All Trades 3 15.68%", totals)
    End Sub

    ''' <summary>
    ''' Open trades, snapshot, drawdown and slippage on a portfolio without trades: each menu item says why it shows nothing.
    ''' </summary>
    <TestMethod()> Public Sub ReportsOnAPortfolioWithoutTradesSayWhy()
        StartProgram()
        NewPortfolio("Empty")
        Using answers As New MessageBoxAnswerer()
            Splash.mmuPortHold.PerformClick()
            Splash.mmuOpenTradesGlance.PerformClick()
            Splash.menuDrawdown.PerformClick()
            Splash.mmuSlippage.PerformClick()
            CollectionAssert.AreEqual({"There are no open trades in the current portfolio", "There are no buy transactions in the current portfolio",
                                       "There are no adjustments and/or buy transactions in the current portfolio",
                                       "Slippage can not be calculated as there are no transactions for this portfolio"}, answers.Texts)
        End Using
    End Sub

End Class
