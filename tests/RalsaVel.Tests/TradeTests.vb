Imports System.IO

''' <summary>
''' Buying, pyramiding, selling, prospects and signals, driven through the
''' menus and forms the user clicks.
''' </summary>
<TestClass()> Public Class TradeTests

    ''' <summary>
    ''' A new portfolio (money management for shares, risk table 1, 1% risk) given $100,000 through
    ''' Adjustments › New; the blank database ships the standard signals (WCB2 is ID 135).
    ''' </summary>
    Friend Shared Function StartTrading() As String
        Dim dbFile As String = StartProgram()
        NewPortfolio("Trades")
        Using New MessageBoxAnswerer()
            Dim adjust As New frmAdjust(0, -1, False)
            adjust.Show()
            adjust.txtInjectAmount.Text = "100000"
            adjust.btnOK.PerformClick()
        End Using
        Return dbFile
    End Function

    Friend Shared Sub FillBuy(ByVal frm As frmBuy, ByVal code As String, ByVal signal As String, ByVal atrve As String, ByVal price As String, ByVal day As Date)
        frm.DTPicker1.Value = day
        frm.cmbShareCode.Text = code
        frm.cmbEntryCode.SelectedItem = signal
        frm.txtATRVE.Text = atrve
        frm.txtPrice.Text = price
    End Sub

    ''' <summary>
    ''' Transactions › New Buy, filled in and committed (or saved as a prospect); returns the
    ''' quantity the form worked out.
    ''' </summary>
    Friend Shared Function NewBuy(ByVal code As String, ByVal signal As String, ByVal atrve As String, ByVal price As String, ByVal day As Date, Optional ByVal save As Boolean = False) As String
        Dim quantity As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmBuy)(Sub(frm)
                                           FillBuy(frm, code, signal, atrve, price, day)
                                           quantity = frm.txtQuantity.Text
                                           If save Then frm.cmdSave.PerformClick() Else frm.cmdCommit.PerformClick()
                                       End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuTransBuy_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        Return quantity
    End Function

    ''' <summary>
    ''' Sixteen tab-separated fields, as the signal tool copies one signal (dates and prices as the
    ''' price lists hold them).
    ''' </summary>
    Friend Shared Function SignalLine(ByVal assetID As Integer, ByVal code As String, ByVal signal As String, ByVal price As String, ByVal atrve As String, ByVal liquidity As String) As String
        Return String.Join(vbTab, {CStr(assetID), "0", "2026-12-10", code, code & " Ltd", "Banks", signal, price, "LOW", "LOW", atrve, "2000000000", liquidity, "0", "False", "0"}) & vbCr
    End Function

    ''' <summary>
    ''' New Buy sizes the position from the portfolio value, the signal's risk and the price,
    ''' writes tblBuys and revalues the portfolio at the latest close.
    ''' </summary>
    <TestMethod()> Public Sub NewBuySizesAndCommitsTheBuy()
        Dim dbFile As String = StartTrading()
        ' 1% of $100,000 over a risk of |-3.5364 - 3.7078 x 3 + 0.2019 x 9| % of $120 a share.
        Assert.AreEqual("64", NewBuy("FBK", "WCB4", "3", "120", #12/1/2026#))
        Assert.AreEqual("FBK 64 120.0 20.0 1000.0 170 ", ReadValue(dbFile, "SELECT ShareCode || ' ' || Quantity || ' ' || Price || ' ' || Brokerage || ' ' || DollarRisk || ' ' || GALDEVIOEntryID || ' ' || Comments FROM tblBuys"))
        Assert.AreEqual(100000 - 64 * 120 - 20 + 64 * 116.85, g_fPortfolioValue, 0.001)
    End Sub

    ''' <summary>
    ''' Available on New Buy is the portfolio value less the margin allocated to the
    ''' open buy (its cost is taken off once).
    ''' </summary>
    <TestMethod()> Public Sub AvailableIsPortfolioValueLessMarginAllocated()
        StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        Dim available As String = ""
        Using WhenShown(Of frmBuy)(Sub(buy) available = buy.lblMarginAvail.Text)
            RalsaVel.My.MyProject.Forms.frmSplash.mmuTransBuy_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.AreEqual(Format(g_fPortfolioValue - 61 * 120, g_sFormatCurrency), available)
    End Sub

    ''' <summary>
    ''' Commit without a share code shows the program's message and writes nothing.
    ''' </summary>
    <TestMethod()> Public Sub NewBuyWithoutShareCodeIsRefused()
        Dim dbFile As String = StartTrading()
        Using answers As New MessageBoxAnswerer()
            Dim frm As New frmBuy(TransactionType.New_Entry, 0)
            frm.Show()
            frm.cmdCommit.PerformClick()
            Application.DoEvents()
            CollectionAssert.Contains(answers.Texts, "You must select a Share Code")
            Assert.IsTrue(frm.Visible)
            frm.Close()
        End Using
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' New Pyramid › Open Trades › Pyramid offers the DB pyramid signals (a portfolio taking
    ''' DB pyramids only) and adds the planned 50% of the units held, with its brokerage worked out
    ''' (1% of 30 x $118 here). Interest on a full sale runs over each holding period in date
    ''' order at the prices of the buy's database, and a lighten after the pyramid counts towards the
    ''' maximum of one, so a second lighten is refused.
    ''' </summary>
    <TestMethod()> Public Sub PyramidAddsHalfTheHolding()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        tPortSettings.MaxPyramids = 2
        tPortSettings.BrokPer = 1
        tPortSettings.DBPyrOnly = True
        Dim quantity As String = "", offered As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmCurrHoldings)(Sub(hold)
                                                    Using WhenShown(Of frmPyramid)(Sub(pyr)
                                                                                       pyr.DTPicker1.Value = #12/8/2026#
                                                                                       offered = String.Join(",", pyr.cmbPyrCode.Items.Cast(Of String))
                                                                                       pyr.cmbPyrCode.SelectedItem = "DB1 Pyramid"
                                                                                       pyr.txtPrice.Text = "118"
                                                                                       quantity = pyr.txtQuantity.Text
                                                                                       pyr.cmdCommit.PerformClick()
                                                                                   End Sub)
                                                        hold.cmdPyramid.PerformClick()
                                                    End Using
                                                End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuTransPyr_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        Assert.AreEqual("DB1 Pyramid,DB2 Pyramid,Other", offered)
        Assert.AreEqual("30", quantity)
        Assert.AreEqual("30 118.0 280 35.4", ReadValue(dbFile, "SELECT p.Quantity || ' ' || p.Price || ' ' || p.PyramidSignalID || ' ' || p.Brokerage FROM tblPyramids p JOIN tblBuys b ON b.ID = p.BuyID"))

        Dim buyID As Integer = CInt(ReadValue(dbFile, "SELECT ID FROM tblBuys"))

        ' Interest at 5% on selling all 91 on 12/11: 61 held from 12/1 to 12/8, then 91 to 12/11.
        tPortSettings.InterestRate = 5
        Dim daily As Double = 1 + 0.05 / 365
        Assert.AreEqual(61 * (117.92 + 118.42) / 2 * (daily ^ 7 - 1) + 91 * (119.35 + 117.27) / 2 * (daily ^ 3 - 1), GetInterest(buyID, #12/11/2026#, 91), 0.000001)

        tPortSettings.MaxLightens = 1
        Using answers As New MessageBoxAnswerer()
            For Each day As Date In {#12/9/2026#, #12/10/2026#}
                Dim sell As New frmSell(TransactionType.Add, buyID, -1, -1)
                sell.Show()
                sell.DTPicker1.Value = day
                sell.cmbExitSignal.SelectedItem = "TSL"
                sell.txtPrice.Text = "117"
                sell.txtQuantity.Text = "10"
                sell.cmdCommit.PerformClick()
                sell.Close()
            Next
            CollectionAssert.Contains(answers.Texts, "The maximum number of lightens for this trade (FBK) has been reached")
        End Using
        Assert.AreEqual("10 -1", ReadValue(dbFile, "SELECT group_concat(Quantity || ' ' || IsLighten) FROM tblSells"))
    End Sub

    ''' <summary>
    ''' New Lighten sells 30 of 61 (a lighten), New Sell the rest, which closes the trade;
    ''' an edit that raises the buy but is not saved leaves it closed.
    ''' </summary>
    <TestMethod()> Public Sub LightenThenSellClosesTheTrade()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        tPortSettings.MaxLightens = 1
        For Each sale In {(#12/9/2026#, "30"), (#12/11/2026#, "")}
            Dim day As Date = sale.Item1, quantity As String = sale.Item2
            Using New MessageBoxAnswerer()
                Using WhenShown(Of frmCurrHoldings)(Sub(hold)
                                                        Using WhenShown(Of frmSell)(Sub(sell)
                                                                                        sell.DTPicker1.Value = day
                                                                                        sell.cmbExitSignal.SelectedItem = "TSL"
                                                                                        sell.txtPrice.Text = "117"
                                                                                        If quantity <> "" Then sell.txtQuantity.Text = quantity
                                                                                        sell.cmdCommit.PerformClick()
                                                                                    End Sub)
                                                            hold.cmdSell.PerformClick()
                                                        End Using
                                                    End Sub)
                    If quantity <> "" Then
                        RalsaVel.My.MyProject.Forms.frmSplash.mmuTransLight_Click(Nothing, EventArgs.Empty)
                    Else
                        RalsaVel.My.MyProject.Forms.frmSplash.mmuTransSell_Click(Nothing, EventArgs.Empty)
                    End If
                End Using
            End Using
        Next
        Assert.AreEqual("30 -1, 31 0", ReadValue(dbFile, "SELECT group_concat(Quantity || ' ' || IsLighten, ', ') FROM (SELECT * FROM tblSells ORDER BY TransactionDate)"))
        Assert.AreEqual(True, ReadValue(dbFile, "SELECT AllSold FROM tblBuys"))
        ' Raising the closed buy's quantity (reopen confirmed) with the MVR left empty saves nothing.
        Using New MessageBoxAnswerer("Yes")
            Dim buy As New frmBuy(TransactionType.Edit, CInt(ReadValue(dbFile, "SELECT ID FROM tblBuys")))
            buy.Show()
            buy.txtQuantity.Text = "70"
            buy.txtMVRPerc.Text = ""
            buy.cmdCommit.PerformClick()
            buy.Close()
        End Using
        Assert.AreEqual("61 -1 -1,0", ReadValue(dbFile, "SELECT Quantity || ' ' || AllSold || ' ' || (SELECT group_concat(IsLighten) FROM (SELECT * FROM tblSells ORDER BY TransactionDate)) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' Save on the buy form stores a buy prospect and no trade.
    ''' </summary>
    <TestMethod()> Public Sub SaveOnBuyFormStoresAProspect()
        Dim dbFile As String = StartTrading()
        NewBuy("NWT", "WCB2", "3", "3.3", #12/1/2026#, save:=True)
        Assert.AreEqual("1003 2250 100 135", ReadValue(dbFile, "SELECT AssetID || ' ' || Quantity || ' ' || TradeType || ' ' || GALDEVIOEntryID FROM tblProspects"))
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' View &amp; Edit lists the buy, edits it through the buy form, steps to its pyramid
    ''' with Next, and Delete takes the buy with its pyramid and sell.
    ''' </summary>
    <TestMethod()> Public Sub ViewEditNextAndDeleteTrades()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        tPortSettings.MaxPyramids = 1
        Dim buyID As Integer = CInt(ReadValue(dbFile, "SELECT ID FROM tblBuys"))
        Using New MessageBoxAnswerer()
            Dim pyr As New frmPyramid(buyID, TransactionType.Add, -1)
            pyr.Show()
            pyr.DTPicker1.Value = #12/8/2026#
            pyr.cmbPyrCode.SelectedItem = "WCB2"
            pyr.txtPrice.Text = "118"
            pyr.cmdCommit.PerformClick()
            Dim sell As New frmSell(TransactionType.Add, buyID, -1, -1)
            sell.Show()
            sell.DTPicker1.Value = #12/11/2026#
            sell.cmbExitSignal.SelectedItem = "TSL"
            sell.txtPrice.Text = "117"
            sell.cmdCommit.PerformClick()
        End Using
        Dim listed As Integer, afterNext As Integer, afterDelete As Integer, edited As Object = Nothing
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmAllTrades)(Sub(all)
                                                 all.cboPeriod.SelectedIndex = 0
                                                 all.cmdApply.PerformClick()
                                                 listed = all.lvBuys.Items.Count
                                                 all.lvBuys.Items(0).Selected = True
                                                 Using WhenShown(Of frmBuy)(Sub(buy)
                                                                                buy.txtComments.Text = "edited"
                                                                                buy.cmdCommit.PerformClick()
                                                                            End Sub)
                                                     all.cmdEdit.PerformClick()
                                                 End Using
                                                 edited = ReadValue(dbFile, "SELECT Comments FROM tblBuys")
                                                 all.cmdNext.PerformClick()
                                                 afterNext = all.TabControl1.SelectedIndex
                                                 all.TabControl1.SelectedIndex = 0
                                                 all.lvBuys.Items(0).Selected = True
                                                 all.cmdDelete.PerformClick()
                                                 afterDelete = all.lvBuys.Items.Count
                                             End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuTransEdit_Click(Nothing, EventArgs.Empty)
            End Using
            Assert.AreEqual("Transaction deleted", answers.Texts.Last())
        End Using
        Assert.AreEqual(1, listed)
        Assert.AreEqual("edited", edited)
        Assert.AreEqual(1, afterNext, "Next goes to the pyramid tab")
        Assert.AreEqual(0, afterDelete)
        Assert.AreEqual("0 0 0", ReadValue(dbFile, "SELECT (SELECT COUNT(*) FROM tblBuys) || ' ' || (SELECT COUNT(*) FROM tblPyramids) || ' ' || (SELECT COUNT(*) FROM tblSells)"))
    End Sub

    ''' <summary>
    ''' A buy signal on the clipboard opens New Buy filled in for the next trading day; Commit
    ''' writes the buy.
    ''' </summary>
    <TestMethod()> Public Sub ActOnSignalOpensTheFilledBuy()
        Dim dbFile As String = StartTrading()
        Clipboard.SetText(SignalLine(1002, "FBK", "WCB4", "120", "3", "50000000"))
        Dim shown As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmBuy)(Sub(buy)
                                           shown = String.Join(" ", buy.cmbShareCode.Text, buy.cmbEntryCode.Text, buy.DTPicker1.Value.ToString("yyyy-MM-dd"), buy.txtQuantity.Text)
                                           buy.cmdCommit.PerformClick()
                                       End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuActSignal_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        Assert.AreEqual("FBK WCB4 2026-12-11 64", shown)
        Assert.AreEqual("FBK 64 120.0", ReadValue(dbFile, "SELECT ShareCode || ' ' || Quantity || ' ' || Price FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' Scan results become sized prospects (a pyramid for the share held, buys for the
    ''' others, NO TRADE sizing as 0); Act On commits one buy, Save stores another.
    ''' </summary>
    <TestMethod()> Public Sub ScanResultsAreSizedActedOnAndSaved()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        Clipboard.SetText(SignalLine(1002, "FBK", "WCB2", "121", "3", "0") & vbLf & SignalLine(1003, "NWT", "WCB2", "3.3", "3", "0") & vbLf & SignalLine(1001, "CTM", "WCB2", "42", "12", "0"))
        Dim sizes As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmAllProspects)(Sub(scan)
                                                    sizes = String.Join(" ", scan.lvPyramids.Items.Cast(Of ListViewItem).Concat(scan.lvBuys.Items.Cast(Of ListViewItem)).Select(
                                                        Function(i) DirectCast(i.Tag, ProspectInformation).ShareCode & "=" & DirectCast(i.Tag, ProspectInformation).Quantity))
                                                    scan.lvBuys.Items(0).Selected = True
                                                    Using WhenShown(Of frmBuy)(Sub(buy) buy.cmdCommit.PerformClick())
                                                        scan.cmdAct.PerformClick()
                                                    End Using
                                                    scan.lvBuys.Items(0).Selected = True
                                                    scan.cmdDelete.PerformClick()
                                                End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuActResults_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        ' PV 99,787.85 after the first buy: 1% over 13.4675% of $3.30; FBK pyramids half of 61.
        Assert.AreEqual("FBK=30 NWT=2245 CTM=0", sizes)
        Assert.AreEqual("NWT 2245", ReadValue(dbFile, "SELECT ShareCode || ' ' || Quantity FROM tblBuys WHERE AssetID = 1003"))
        Assert.AreEqual("1001 0 The ATRVE of 12 is outside the portfolio's range of 1 to 10", ReadValue(dbFile, "SELECT AssetID || ' ' || Quantity || ' ' || Comments FROM tblProspects"))
        ' A sell signal's trade value is the proceeds less the costs shown (1% of 61 x $117).
        tPortSettings.BrokPer = 1
        Clipboard.SetText(SignalLine(1002, "FBK", "TSL", "117", "3", "0"))
        Dim sell As String = ""
        Using New MessageBoxAnswerer()
            Using WhenShown(Of frmAllProspects)(Sub(scan) sell = String.Join(" ", scan.lvSells.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(9).Take(3).Select(Function(s) s.Text)))
                RalsaVel.My.MyProject.Forms.frmSplash.mmuActResults_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        Assert.AreEqual("61 $71.37 $7,065.63", sell)
    End Sub

    ''' <summary>
    ''' Saved Prospects › Act On commits the prospect as a buy and removes it; Delete removes
    ''' another after confirmation.
    ''' </summary>
    <TestMethod()> Public Sub SavedProspectsActOnAndDelete()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#, save:=True)
        NewBuy("NWT", "WCB2", "3", "3.3", #12/1/2026#, save:=True)
        Dim listed As Integer
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmAllProspects)(Sub(saved)
                                                    listed = saved.lvBuys.Items.Count
                                                    saved.lvBuys.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "FBK").Selected = True
                                                    Using WhenShown(Of frmBuy)(Sub(buy) buy.cmdCommit.PerformClick())
                                                        saved.cmdAct.PerformClick()
                                                    End Using
                                                    saved.lvBuys.Items(0).Selected = True
                                                    saved.cmdDelete.PerformClick()
                                                End Sub)
                RalsaVel.My.MyProject.Forms.frmSplash.mmuActPros_Click(Nothing, EventArgs.Empty)
            End Using
            CollectionAssert.Contains(answers.Texts, "Please confirm your request to delete 1 prospects")
        End Using
        Assert.AreEqual(2, listed)
        Assert.AreEqual("FBK 61", ReadValue(dbFile, "SELECT ShareCode || ' ' || Quantity FROM tblBuys"))
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblProspects"))
    End Sub

    ''' <summary>
    ''' With GPS installed, Create Watch List on the open trades and on the saved prospects
    ''' writes the .watch files into the GPS watch-list folder.
    ''' </summary>
    <TestMethod()> Public Sub CreateWatchListsWritesWatchFiles()
        Dim dbFile As String = StartTrading()
        NewBuy("FBK", "WCB2", "3", "120", #12/1/2026#)
        NewBuy("NWT", "WCB2", "3", "3.3", #12/1/2026#, save:=True)
        Dim config As String = Path.Combine(Path.GetDirectoryName(dbFile.Replace("\", "/")), "config")
        Dim oldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", config)
        g_GPSFound = True
        Try
            Using answers As New MessageBoxAnswerer()
                Dim hold As New frmCurrHoldings
                hold.Show()
                hold.btnCreateSeries.PerformClick()
                hold.Close()
                Dim pros As New frmAllProspects(3)
                pros.Show()
                pros.lvBuys.Items(0).Selected = True
                pros.cmdSeries.PerformClick()
                pros.Close()
                CollectionAssert.AreEqual({"A watch list called 'SPATM - Trades' has been created.", "A watch list called 'SPATM - Prospects_Buys' has been created."}, answers.Texts)
            End Using
        Finally
            g_GPSFound = False
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig)
        End Try
        CollectionAssert.AreEqual({"[SECURITIES]", "1002", "[SECTORS]"}, File.ReadAllLines(Path.Combine(config, "GPS", "WatchLists", "SPATM - Trades.watch")).Skip(1).Take(3).ToArray())
        CollectionAssert.AreEqual({"[SECURITIES]", "1003", "[SECTORS]"}, File.ReadAllLines(Path.Combine(config, "GPS", "WatchLists", "SPATM - Prospects_Buys.watch")).Skip(1).Take(3).ToArray())
    End Sub

End Class
