Imports System.IO

<TestClass()> Public Class HedgeTests

    Private Shared ReadOnly Splash As frmSplash = RalsaVel.My.MyProject.Forms.frmSplash
    Private Shared ReadOnly MyDocs As String = g_ALTALIXMyDocsFolder

    <TestCleanup()> Public Sub RestoreDocumentsFolder()
        g_ALTALIXMyDocsFolder = MyDocs
    End Sub

    ''' <summary>
    ''' A new portfolio with 100000 injected on the first day of the prices (Adjustments › New).
    ''' </summary>
    Private Shared Function FundedPortfolio() As String
        Dim dbFile As String = StartProgram()
        NewPortfolio("Hedge One")
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmAdjust)(
            Sub(f)
                f.dtpInjection.Value = #9/14/2026#
                f.txtInjectAmount.Text = "100000"
                f.btnOK.PerformClick()
            End Sub)
            Splash.mmuAdjustNew_Click(Nothing, EventArgs.Empty)
        End Using
        Return dbFile
    End Function

    ''' <summary>
    ''' Hedge › New Entry: $XJO, the first entry signal, the cycle (1 to 4), on 1 December; price if given.
    ''' </summary>
    Private Shared Sub NewHedge(ByVal cycle As Integer, Optional ByVal price As String = Nothing)
        Using WhenShown(Of frmHedgeBuy)(
            Sub(f)
                f.cmbInstrument.SelectedItem = "$XJO"
                f.cmbEntrySignal.SelectedIndex = 0
                f.cmbHedgeCycle.SelectedIndex = cycle - 1
                f.DTPicker1.Value = #12/1/2026#
                If price IsNot Nothing Then f.txtPrice.Text = price
                f.cmdCommit.PerformClick()
            End Sub)
            Splash.mmuHedgeBuy_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' Hedge › New Exit of the open hedge with the first exit signal on 10 December.
    ''' </summary>
    Private Shared Sub NewExit()
        Using WhenShown(Of frmHedgeSell)(
            Sub(f)
                f.cmbExitSignal.SelectedIndex = 0
                f.DTPicker1.Value = #12/10/2026#
                f.cmdCommit.PerformClick()
            End Sub)
            Splash.mmuHedgeSell_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    Private Shared Function Cells(ByVal lv As ListView, ByVal count As Integer) As String
        Return String.Join("|", lv.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(count).Select(Function(s) s.Text))
    End Function

    ''' <summary>
    ''' Hedge › New Entry hedges the portfolio value at the index close times the cycle's
    ''' factor, with CFD brokerage, and stores an open tblHedgeBuys row.
    ''' </summary>
    <TestMethod()> Public Sub NewEntryHedgesThePortfolioValue()
        Dim dbFile As String = FundedPortfolio()
        tPortSettings.MinBrokerageCFD = 10 : tPortSettings.BrokPerCFD = 0.1 : tPortSettings.BrokPerThresholdCFD = 10000
        Dim shown As String = ""
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeBuy)(
            Sub(f)
                f.cmbInstrument.SelectedItem = "$XJO"
                f.cmbEntrySignal.SelectedIndex = 0
                f.cmbHedgeCycle.SelectedIndex = 2
                f.DTPicker1.Value = #12/1/2026#
                shown = String.Join("|", f.lblHedgeValue.Text, f.lblHedgeFactor.Text, f.txtPrice.Text, f.txtQuantity.Text, f.txtBrokerage.Text)
                f.cmdCommit.PerformClick()
            End Sub)
            Splash.mmuHedgeBuy_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        ' Cycle 3 has factor 1.5: 100000 x 1.5 / 8635.3 gives 17 contracts; their 146800.10 is above
        ' 10000, so brokerage is 0.1% of it.
        Assert.AreEqual("$100,000.00|1.5|$8,635.30|17|$146.80", shown)
        Assert.AreEqual("0|" & CLng(#12/1/2026#.ToOADate) & "|$XJO|S&P/ASX 200 Index|100|3|1.5|17|8635.3|146.8|5.0",
                        ReadValue(dbFile, "SELECT AllSold || '|' || CAST(TransDate AS INTEGER) || '|' || ShareCode || '|' || ShareName || '|' || EntrySignalID || '|' || HedgeCycle || '|' || HedgeFactor || '|' || Quantity || '|' || Price || '|' || Brokerage || '|' || MVR FROM tblHedgeBuys WHERE PortfolioID = " & tPortSettings.PortfolioID))
    End Sub

    ''' <summary>
    ''' Rules: Commit without an instrument shows the program's message and keeps the form;
    ''' a second New Entry is refused while a hedge is open.
    ''' </summary>
    <TestMethod()> Public Sub NewEntryNeedsAnInstrumentAndNoOpenHedge()
        Dim dbFile As String = FundedPortfolio()
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmHedgeBuy)(Sub(f) f.cmdCommit.PerformClick())
                Splash.mmuHedgeBuy_Click(Nothing, EventArgs.Empty)
            End Using
            NewHedge(1)
            Splash.mmuHedgeBuy_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual("Please select an instrument|A hedge trade is already open. Only 1 hedge trade can be open at any one time.", String.Join("|", answers.Texts))
        End Using
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblHedgeBuys"))
    End Sub

    ''' <summary>
    ''' Hedge › Open Trade shows the hedge's profit at the latest index close (Current Status
    ''' totals it as its row shows it); Edit changes the entry and the list follows; Sell closes it and
    ''' the form with it.
    ''' </summary>
    <TestMethod()> Public Sub OpenTradeShowsTheProfitAndEditsAndSells()
        Dim dbFile As String = FundedPortfolio()
        NewHedge(1, "9000")
        ' Portfolio › Current Status totals the open hedge as its own row shows it.
        Dim status As String = ""
        Using WhenShown(Of frmPortfolioStatus)(Sub(f) status = String.Join("|", f.lblHedgeOpenRisked.Text, f.lblHedgeOpenRec.Text, f.lblTotalRisked.Text, f.lblTotalRec.Text))
            Splash.mmuPortStatus.PerformClick()
        End Using
        Assert.AreEqual("$94,988.30|$99,000.00 *|$94,988.30|$99,000.00", status)
        Dim before As String = "", edited As String = ""
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeOpenTrade)(
            Sub(f)
                before = Cells(f.lvTransaction, 11) & "|" & f.lblProfitLoss.Text & "|" & f.lblPortfolio.Text
                Using WhenShown(Of frmHedgeBuy)(
                    Sub(b)
                        b.txtQuantity.Text = "20"
                        b.cmdCommit.PerformClick()
                    End Sub)
                    f.cmdEdit.PerformClick()
                End Using
                edited = Cells(f.lvTransaction, 11)
                Using WhenShown(Of frmHedgeSell)(
                    Sub(s)
                        s.cmbExitSignal.SelectedIndex = 0
                        s.DTPicker1.Value = #12/10/2026#
                        s.cmdCommit.PerformClick()
                    End Sub)
                    f.cmdSell.PerformClick()
                End Using
                Assert.IsTrue(f.IsDisposed, "no open hedge is left to show")
            End Sub)
            Splash.mmuHedgeOpen_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        ' 11 contracts (100000 / 9000) cost 99000 and are worth 94988.30 at 8635.30: 4011.70 profit.
        Dim day As String = Format(#12/1/2026#, g_sDateFormat)
        Assert.AreEqual(day & "|$XJO|11|1|1|$9,000.00|$99,000.00|$8,635.30|$94,988.30|$4,011.70|4.05%|$4,011.70|$104,011.70", before)
        Assert.AreEqual(day & "|$XJO|20|1|1|$9,000.00|$180,000.00|$8,635.30|$172,706.00|$7,294.00|4.05%", edited)
        Assert.AreEqual("-1|20", ReadValue(dbFile, "SELECT b.AllSold || '|' || s.Quantity FROM tblHedgeBuys b, tblHedgeSells s WHERE s.BuyID = b.ID"))
    End Sub

    ''' <summary>
    ''' Hedge › New Exit refuses a date before the entry, then stores the exit at the index
    ''' close, marks the buy sold with the interest charged over the holding and revalues.
    ''' </summary>
    <TestMethod()> Public Sub NewExitStoresTheSellAndTheInterest()
        Dim dbFile As String = FundedPortfolio()
        NewHedge(1)
        tPortSettings.InterestCharged = True : tPortSettings.InterestRate = 5
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeSell)(
            Sub(f)
                f.cmbExitSignal.SelectedIndex = 0
                f.DTPicker1.Value = #11/30/2026#
                f.cmdCommit.PerformClick()
                f.DTPicker1.Value = #12/10/2026#
                f.cmdCommit.PerformClick()
            End Sub)
            Splash.mmuHedgeSell_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual("The exit date must be after the entry date", String.Join("|", answers.Texts))
        End Using
        ' 11 contracts over 9 days at 5%, on the mean of the closes of the entry day (8551.30) and of
        ' the day before the exit (8668.80).
        Dim interest As Double = Math.Round((11 * 8551.3 + 11 * 8668.8) / 2 * ((1 + 0.05 / 365) ^ 9 - 1), 2)
        Assert.AreEqual(CLng(#12/10/2026#.ToOADate) & "|100|11|8635.3|0.0|-1|" & interest,
                        ReadValue(dbFile, "SELECT CAST(s.TransDate AS INTEGER) || '|' || s.ExitSignalID || '|' || s.Quantity || '|' || s.Price || '|' || s.Brokerage || '|' || b.AllSold || '|' || b.Interest FROM tblHedgeSells s, tblHedgeBuys b WHERE s.BuyID = b.ID"))
        Assert.AreEqual(100000 + interest, g_fPortfolioValue, 0.001)
    End Sub

    ''' <summary>
    ''' Hedge › Closed Trades sums up the closed hedge and lists it; Export writes the list;
    ''' Apply on a period without closed hedges says so and keeps the figures.
    ''' </summary>
    <TestMethod()> Public Sub ClosedTradesSummariseListAndExport()
        FundedPortfolio()
        NewHedge(3, "9000")
        NewExit()
        Dim export As String = g_sAppData & "\RalsaVel\Temp\exports1.csv"
        g_ALTALIXMyDocsFolder = g_sAppData & "\"
        Dim summary As String = "", listed As String = ""
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeClosed)(
            Sub(f)
                listed = Cells(f.lvTrans, 13)
                f.TabControl1.SelectedIndex = 1
                f.btnPrintForm.PerformClick()
                f.TabControl1.SelectedIndex = 0
                f.dtpFrom.Value = #12/2/2026#
                f.cmdApply.PerformClick()
                summary = String.Join("|", f.lblTotalTradesNumber.Text, f.lblProfTradesNumber.Text, f.lblTotalTradesAmt.Text, f.lblTotalTradesAveHold.Text, f.lblProfitRatio.Text)
            End Sub)
            Splash.mmuHedgeClosed_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual("There are no closed Hedge trades for the selected period", String.Join("|", answers.Texts))
        End Using
        ' Cycle 3 (factor 1.5): 16 contracts bought at 9000 (144000) and closed at 8635.30 (138164.80).
        Dim row As String = Format(#12/1/2026#, g_sDateFormat) & "|" & Format(#12/10/2026#, g_sDateFormat) &
                            "|$XJO|S&P/ASX 200 Index|OMI High Risk|OMI Low Risk|3|1.5|$144,000.00|$138,164.80|$0.00|$5,835.20|4.05%"
        Assert.AreEqual(row, listed)
        Assert.AreEqual("1|1|$5,835.20|9|1.000", summary)
        Assert.AreEqual(row.Replace(",", "").Replace("|", ","), File.ReadAllLines(export.Replace("\", "/"))(1))
        ' A losing hedge, 19 contracts bought at 8000 (152000) and closed at 8635.30: its exposure is
        ' what it cost, as for a profit.
        NewHedge(3, "8000")
        NewExit()
        Dim lossPosition As String = ""
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeClosed)(Sub(f) lossPosition = f.lblLossTradesAvePosition.Text)
            Splash.mmuHedgeClosed_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.AreEqual("$152,000.00", lossPosition)
    End Sub

    ''' <summary>
    ''' Print on the Summary tab (the button shows once a tab is picked) prints the form, as
    ''' Print Form of the entry and exit forms does; there is no printer here.
    ''' </summary>
    <TestMethod()> Public Sub ClosedTradesPrintTheSummary()
        FundedPortfolio()
        NewHedge(1)
        NewExit()
        Dim printed As Exception = Nothing
        Using WhenShown(Of frmHedgeClosed)(
            Sub(f)
                f.TabControl1.SelectedIndex = 1
                f.TabControl1.SelectedIndex = 0
                Try
                    f.btnPrintForm.PerformClick()
                Catch ex As Exception
                    printed = ex
                End Try
            End Sub)
            Splash.mmuHedgeClosed_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.AreEqual("No printers are installed.", printed?.Message)
    End Sub

    ''' <summary>
    ''' Guards: the hedge menus say so when there is no hedge to show or close.
    ''' </summary>
    <TestMethod()> Public Sub HedgeMenusNeedTheirTrades()
        FundedPortfolio()
        Using answers As New MessageBoxAnswerer()
            Splash.mmuHedgeOpen_Click(Nothing, EventArgs.Empty)
            Splash.mmuHedgeSell_Click(Nothing, EventArgs.Empty)
            Splash.mmuHedgeClosed_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual("There is no current open hedge trade.|There is no current open hedge trade.|There are no closed hedge trades.", String.Join("|", answers.Texts))
        End Using
    End Sub

    ''' <summary>
    ''' Hedge › View &amp; Edit lists entries and exits, exports the entries, edits an exit
    ''' (the list follows), and Previous goes back to its entry.
    ''' </summary>
    <TestMethod()> Public Sub ViewAndEditListsExportsAndEdits()
        Dim dbFile As String = FundedPortfolio()
        NewHedge(1)
        NewExit()
        Dim export As String = g_sAppData & "\RalsaVel\Temp\exports1.csv"
        g_ALTALIXMyDocsFolder = g_sAppData & "\"
        Dim entries As String = "", exits As String = "", back As Boolean
        Using answers As New MessageBoxAnswerer(), waiter As IDisposable = WhenShown(Of frmHedgeTrades)(
            Sub(f)
                entries = Cells(f.lvEntry, 9)
                f.cmdExcel.PerformClick()
                f.TabControl1.SelectedIndex = 1
                f.lvExit.Items(0).Selected = True
                Using WhenShown(Of frmHedgeSell)(
                    Sub(s)
                        s.txtPrice.Text = "8500"
                        s.cmdCommit.PerformClick()
                    End Sub)
                    f.cmdEdit.PerformClick()
                End Using
                exits = Cells(f.lvExit, 7)
                f.cmdPrevious.PerformClick()
                back = f.TabControl1.SelectedIndex = 0 AndAlso f.lvEntry.Items(0).Selected
            End Sub)
            Splash.mmuHedgeEdit_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        Dim bought As String = Format(#12/1/2026#, g_sDateFormat)
        Assert.AreEqual(bought & "|$XJO|Y|OMI High Risk|1|1|11|$8,635.30|$94,988.30", entries)
        Assert.AreEqual(entries.Replace(",", "").Replace("|", ","), File.ReadAllLines(export.Replace("\", "/"))(1).TrimEnd(","c, " "c))
        Assert.AreEqual(Format(#12/10/2026#, g_sDateFormat) & "|$XJO|OMI Low Risk|" & bought & "|11|$8,500.00|$93,500.00", exits)
        Assert.AreEqual(8500.0, ReadValue(dbFile, "SELECT Price FROM tblHedgeSells"))
        Assert.IsTrue(back)
    End Sub

    ''' <summary>
    ''' Rules: Apply with From after To shows the program's message; Delete asks first, and a
    ''' confirmed delete of an entry takes its exits with it.
    ''' </summary>
    <TestMethod()> Public Sub DeleteAsksAndTakesTheExits()
        Dim dbFile As String = FundedPortfolio()
        NewHedge(1)
        NewExit()
        Using answers As New MessageBoxAnswerer("OK", "No", "Yes"), waiter As IDisposable = WhenShown(Of frmHedgeTrades)(
            Sub(f)
                f.dtpFrom.Value = #12/11/2026#
                f.dtpTo.Value = #12/10/2026#
                f.cmdApply.PerformClick()
                f.lvEntry.Items(0).Selected = True
                f.cmdDelete.PerformClick()
                Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblHedgeBuys"))
                f.cmdDelete.PerformClick()
            End Sub)
            Splash.mmuHedgeEdit_Click(Nothing, EventArgs.Empty)
            Assert.AreEqual("The 'From' date must be less than the 'To' date", answers.Texts(0))
            Assert.AreEqual("Transaction deleted", answers.Texts.Last())
        End Using
        Assert.AreEqual("0|0", ReadValue(dbFile, "SELECT (SELECT COUNT(*) FROM tblHedgeBuys) || '|' || (SELECT COUNT(*) FROM tblHedgeSells)"))
    End Sub

End Class
