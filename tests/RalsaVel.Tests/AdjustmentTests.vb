Imports System.IO

<TestClass()> Public Class AdjustmentTests

    Private Shared ReadOnly Splash As frmSplash = RalsaVel.My.MyProject.Forms.frmSplash
    Private Shared ReadOnly MyDocs As String = g_ALTALIXMyDocsFolder

    <TestCleanup()> Public Sub RestoreDocumentsFolder()
        g_ALTALIXMyDocsFolder = MyDocs
    End Sub

    ''' <summary>
    ''' The CSV the next export writes, with the documents folder moved into the test's own folder.
    ''' </summary>
    Private Shared Function NextExport() As String
        g_ALTALIXMyDocsFolder = g_sAppData & "\"
        Return g_sAppData & "\RalsaVel\Temp\exports1.csv"
    End Function

    ''' <summary>
    ''' Adjustments › New: fills the form through fill and presses Save.
    ''' </summary>
    Private Shared Sub NewAdjustment(ByVal fill As Action(Of frmAdjust))
        Using WhenShown(Of frmAdjust)(Sub(f)
                                          fill(f)
                                          f.btnOK.PerformClick()
                                      End Sub)
            Splash.mmuAdjustNew_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' Transactions › Buy: quantity shares of code on day at price, brokerage 20, committed.
    ''' </summary>
    Private Shared Sub Buy(ByVal code As String, ByVal day As Date, ByVal quantity As Integer, ByVal price As Double)
        Using WhenShown(Of frmBuy)(Sub(b)
                                       b.DTPicker1.Value = day
                                       b.cmbShareCode.SelectedItem = code
                                       b.cmbEntryCode.SelectedIndex = 0
                                       b.txtATRVE.Text = "3"
                                       b.txtQuantity.Text = CStr(quantity)
                                       b.txtPrice.Text = CStr(price)
                                       b.txtBrokerage.Text = "20"
                                       b.cmdCommit.PerformClick()
                                   End Sub)
            Splash.mmuTransBuy_Click(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' A new portfolio with 100000 injected on the first day of the prices.
    ''' </summary>
    Private Shared Function FundedPortfolio() As String
        Dim dbFile As String = StartProgram()
        NewPortfolio("Dividend One")
        Using New MessageBoxAnswerer()
            NewAdjustment(Sub(f)
                              f.dtpInjection.Value = New Date(2026, 9, 14)
                              f.txtInjectAmount.Text = "100000"
                          End Sub)
        End Using
        Return dbFile
    End Function

    Private Shared Function Rows(ByVal lv As ListView) As String
        Return String.Join(";", lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
    End Function

    ''' <summary>
    ''' Adjustments › New, Injection tab: a type-10 row with amount and comment, and the
    ''' portfolio revalued.
    ''' </summary>
    <TestMethod()> Public Sub NewInjectionIsStoredAndRevalued()
        Dim dbFile As String = StartProgram()
        Dim id As Integer = NewPortfolio("Adjust One")
        Using answers As New MessageBoxAnswerer()
            NewAdjustment(Sub(f)
                              f.txtInjectAmount.Text = "1000"
                              f.txtInjectComments.Text = "Opening cash"
                          End Sub)
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        Assert.AreEqual("10|1000|Opening cash|" & id & "|" & CLng(Today.ToOADate),
                        ReadValue(dbFile, "SELECT TypeID || '|' || Amount || '|' || Comments || '|' || PortfolioID || '|' || CAST([Date] AS INTEGER) FROM tblAdjustments"))
        Assert.AreEqual(1000.0, g_fPortfolioValue)
    End Sub

    ''' <summary>
    ''' Rule: each tab writes its own type; withdrawals, interest paid and fees come off the
    ''' value; interest received with no share code chosen is refused.
    ''' </summary>
    <TestMethod()> Public Sub EachTabWritesItsTypeAndSign()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Adjust One")
        Using answers As New MessageBoxAnswerer()
            NewAdjustment(Sub(f) f.txtInjectAmount.Text = "1000")
            For Each page As Integer In {1, 3, 4, 5}
                Dim index As Integer = page
                NewAdjustment(Sub(f)
                                  f.TabControl1.SelectedIndex = index
                                  f.txtWithdrawalAmount.Text = "100"
                                  f.txtIntRecAmount.Text = "5"
                                  f.txtIntPaidAmount.Text = "7"
                                  f.txtFeesAmount.Text = "9"
                              End Sub)
            Next
            CollectionAssert.AreEqual({"Please select a Share Code from the drop down list"}, answers.Texts)
        End Using
        Assert.AreEqual("10:1000,20:100,60:7,70:9", ReadValue(dbFile, "SELECT group_concat(TypeID || ':' || Amount) FROM (SELECT * FROM tblAdjustments ORDER BY ID)"))
        Assert.AreEqual(884.0, g_fPortfolioValue)
    End Sub

    ''' <summary>
    ''' Error path: Save with no amount shows the program's message and writes nothing.
    ''' </summary>
    <TestMethod()> Public Sub EmptyAmountIsRefused()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Adjust One")
        Using answers As New MessageBoxAnswerer()
            NewAdjustment(Sub(f) f.txtInjectComments.Text = "no amount")
            CollectionAssert.AreEqual({"Please enter an adjustment amount"}, answers.Texts)
        End Using
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblAdjustments"))
    End Sub

    ''' <summary>
    ''' Rules, dividend tab: a share code from the portfolio's buys is required, and on XASX the
    ''' franking credit may not exceed the amount; then code, franking and tax withheld are stored.
    ''' Interest received with a code chosen is stored with it.
    ''' </summary>
    <TestMethod()> Public Sub DividendTabNeedsCodeAndFrankingWithinAmount()
        Dim dbFile As String = FundedPortfolio()
        Dim codes As String = Nothing
        Using answers As New MessageBoxAnswerer()
            Buy("FBK", New Date(2026, 11, 20), 100, 118)
            answers.Texts.Clear()
            NewAdjustment(Sub(f)
                              codes = String.Join(",", f.cboDiviShares.Items.Cast(Of Object))
                              f.TabControl1.SelectedIndex = 2
                              f.txtDiviAmount.Text = "83"
                              f.btnOK.PerformClick()
                              f.cboDiviShares.SelectedItem = "FBK"
                              f.txtFranking.Text = "90"
                              f.btnOK.PerformClick()
                              f.txtFranking.Text = "35.57"
                              f.txtTax.Text = "4"
                          End Sub)
            CollectionAssert.AreEqual({"Please select a Share Code from the drop down list",
                                       "The Franking Credit amount must be equal or less than the Dividend Amount"}, answers.Texts)
            NewAdjustment(Sub(f)
                              f.TabControl1.SelectedIndex = 3
                              f.txtIntRecAmount.Text = "5"
                              f.cboIntRecCode.SelectedItem = "FBK"
                          End Sub)
        End Using
        Assert.AreEqual("40|5|FBK", ReadValue(dbFile, "SELECT TypeID || '|' || Amount || '|' || [Share Code] FROM tblAdjustments WHERE TypeID = 40"))
        Assert.AreEqual("FBK", codes)
        Assert.AreEqual("30|83|35.57|4.0|FBK", ReadValue(dbFile, "SELECT TypeID || '|' || Amount || '|' || Imputation || '|' || TaxWithheld || '|' || [Share Code] FROM tblAdjustments WHERE TypeID = 30"))
    End Sub

    ''' <summary>
    ''' Adjustments › View &amp; Edit lists the portfolio's adjustments; Edit changes an amount
    ''' and Delete (confirmed) removes a row, each revaluing the portfolio.
    ''' </summary>
    <TestMethod()> Public Sub ViewEditAndDeleteAdjustments()
        Dim dbFile As String = StartProgram()
        NewPortfolio("Adjust One")
        Dim listed As String = Nothing, edited As String = Nothing, editTab As Integer = -1
        Using answers As New MessageBoxAnswerer("Yes")
            NewAdjustment(Sub(f) f.txtInjectAmount.Text = "1000")
            NewAdjustment(Sub(f)
                              f.TabControl1.SelectedIndex = 1
                              f.txtWithdrawalAmount.Text = "100"
                              f.txtWithdrawalComments.Text = "Rent"
                          End Sub)
            Using WhenShown(Of frmAdjustView)(
                Sub(v)
                    listed = Rows(v.ListView1)
                    v.ListView1.Items(1).Selected = True
                    Using WhenShown(Of frmAdjust)(Sub(f)
                                                      editTab = f.TabControl1.SelectedIndex
                                                      f.txtWithdrawalAmount.Text = "150"
                                                      f.btnOK.PerformClick()
                                                  End Sub)
                        v.cmdEdit.PerformClick()
                    End Using
                    edited = Rows(v.ListView1)
                    v.ListView1.Items(0).Selected = True
                    v.ListView1.Items(0).Focused = True
                    v.cmdDelete.PerformClick()
                    v.cmdCancel.PerformClick()
                End Sub)
                Splash.mmuAdjustView_Click(Nothing, EventArgs.Empty)
            End Using
            Dim today As String = Format(Date.Today, g_sDateFormat)
            Assert.AreEqual(today & "|Inject||$1,000.00|$0.00|$0.00|;" & today & "|Withdraw||$100.00|$0.00|$0.00|Rent", listed)
            Assert.AreEqual(1, editTab, "an edit opens on the tab of the stored type")
            StringAssert.Contains(edited, "|Withdraw||$150.00|")
            CollectionAssert.AreEqual({"Please confirm your request to delete the adjustment of '" & today & "' "}, answers.Texts)
        End Using
        Assert.AreEqual("20:150:Rent", ReadValue(dbFile, "SELECT group_concat(TypeID || ':' || Amount || ':' || Comments) FROM tblAdjustments"))
        Assert.AreEqual(-150.0, g_fPortfolioValue)
    End Sub

    ''' <summary>
    ''' Rules: New from the view with an earlier date widens the "All" period to it; the type
    ''' filter and the period filter (applied with Apply) narrow the list; a From date after the To
    ''' date is refused with the program's message.
    ''' </summary>
    <TestMethod()> Public Sub NewFromViewAndFiltersByTypeAndPeriod()
        StartProgram()
        NewPortfolio("Adjust One")
        Dim lastYear As New Date(Today.Year - 1, 6, 30)
        Dim byType As String = Nothing, byPeriod As String = Nothing, all As String = Nothing, afterNew As String = Nothing
        Using answers As New MessageBoxAnswerer()
            NewAdjustment(Sub(f) f.txtInjectAmount.Text = "1000")
            Using WhenShown(Of frmAdjustView)(
                Sub(v)
                    Using WhenShown(Of frmAdjust)(Sub(f)
                                                      f.TabControl1.SelectedIndex = 5
                                                      f.dtpFees.Value = lastYear
                                                      f.txtFeesAmount.Text = "9"
                                                      f.btnOK.PerformClick()
                                                  End Sub)
                        v.cmdNew.PerformClick()
                    End Using
                    afterNew = Rows(v.ListView1)
                    v.cboPeriod.SelectedIndex = 6
                    v.cmdApply.PerformClick()
                    byPeriod = Rows(v.ListView1)
                    v.cboPeriod.SelectedIndex = 0
                    v.cmdApply.PerformClick()
                    all = Rows(v.ListView1)
                    v.optInjections.Checked = True
                    byType = Rows(v.ListView1)
                    v.dtpFrom.Value = Today
                    v.dtpTo.Value = lastYear
                    v.cmdApply.PerformClick()
                    v.cmdCancel.PerformClick()
                End Sub)
                Splash.mmuAdjustView_Click(Nothing, EventArgs.Empty)
            End Using
            CollectionAssert.AreEqual({"The 'From' date must be less than the 'To' date"}, answers.Texts)
        End Using
        Dim injection As String = Format(Today, g_sDateFormat) & "|Inject||$1,000.00|$0.00|$0.00|"
        Dim fees As String = Format(lastYear, g_sDateFormat) & "|Fees||$9.00|$0.00|$0.00|"
        CollectionAssert.AreEquivalent({fees, injection}, all.Split(";"c))
        Assert.AreEqual(all, afterNew, "under All, New lists the earlier adjustment")
        Assert.AreEqual(injection, byType)
        Assert.AreEqual(fees, byPeriod)
    End Sub

    ''' <summary>
    ''' Export writes the list as shown to a CSV file (sort mark kept, commas dropped);
    ''' Edit and Delete with no row selected ask for one.
    ''' </summary>
    <TestMethod()> Public Sub ExportWritesCsvAndEditNeedsASelection()
        StartProgram()
        NewPortfolio("Adjust One")
        Dim csv As String = NextExport()
        Using answers As New MessageBoxAnswerer()
            NewAdjustment(Sub(f)
                              f.txtInjectAmount.Text = "1000"
                              f.txtInjectComments.Text = "Opening cash"
                          End Sub)
            Using WhenShown(Of frmAdjustView)(Sub(v)
                                                  v.cmdEdit.PerformClick()
                                                  v.cmdDelete.PerformClick()
                                                  v.cmdExcel.PerformClick()
                                                  v.cmdCancel.PerformClick()
                                              End Sub)
                Splash.mmuAdjustView_Click(Nothing, EventArgs.Empty)
            End Using
            CollectionAssert.AreEqual({"Please select an item", "Please select an item"}, answers.Texts)
        End Using
        CollectionAssert.AreEqual({"> Date,Type,Share Code,Amount,Franking Credits,Tax Withheld,Comments",
                                   Format(Today, g_sDateFormat) & ",Inject,,$1000.00,$0.00,$0.00,Opening cash"}, File.ReadAllLines(csv))
    End Sub

    ''' <summary>
    ''' The revaluation after buying a share held over a paid dividend reports it as gone
    ''' ex-dividend and as paid and flags the buy; the next revaluation reports nothing.
    ''' </summary>
    <TestMethod()> Public Sub DividendNoticesFlagTheBuy()
        Dim dbFile As String = FundedPortfolio()
        Using answers As New MessageBoxAnswerer()
            Buy("NWT", New Date(2026, 9, 15), 1000, 10)
            CollectionAssert.AreEqual({"The following stock(s) in your portfolio have gone Ex-Dividend:" & vbLf & vbLf & "NWT on " & CStr(New Date(2026, 9, 24)) & vbLf,
                                       "The following stock(s) in your portfolio have paid a dividend:" & vbLf & vbLf & "NWT on " & CStr(New Date(2026, 10, 15)) & vbLf}, answers.Texts)
            answers.Texts.Clear()
            CalculatePortfolioValue()
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        Assert.AreEqual("-1|-1", ReadValue(dbFile, "SELECT ExDivFlag || '|' || DivPaidFlag FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' Rule: a share bought after its ex-date, or whose ex-date is still to come, gets no
    ''' notice and no flags.
    ''' </summary>
    <TestMethod()> Public Sub NoNoticeForBuysAfterTheExDate()
        Dim dbFile As String = FundedPortfolio()
        Using answers As New MessageBoxAnswerer()
            Buy("FBK", New Date(2026, 11, 20), 100, 118)
            Buy("CTM", New Date(2026, 9, 15), 100, 42)
            Assert.AreEqual(0, answers.Texts.Count, String.Join(vbLf, answers.Texts))
        End Using
        Assert.AreEqual("0|0,0|0", ReadValue(dbFile, "SELECT group_concat(ExDivFlag || '|' || DivPaidFlag) FROM tblBuys"))
    End Sub

    ''' <summary>
    ''' Act On › Upcoming Dividends lists the dividends from two months before to four months
    ''' after the prices' date, marks held shares (paid and still to pay apart), and Act On records the
    ''' dividend on the shares held before the ex-date, with its franking credit.
    ''' </summary>
    <TestMethod()> Public Sub UpcomingDividendActOnRecordsTheDividend()
        Dim dbFile As String = FundedPortfolio()
        Dim listed As String = Nothing, filled As String = Nothing, marks() As Integer = Nothing
        Using answers As New MessageBoxAnswerer()
            Buy("FBK", New Date(2026, 9, 15), 100, 118)
            Buy("CTM", New Date(2026, 9, 15), 100, 42)
            Using WhenShown(Of frmUpDividends)(
                Sub(u)
                    listed = String.Join(";", u.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex & String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))
                    marks = {0, 1}.Select(Function(i) CType(u.ListView1.SmallImageList.Images(i), Drawing.Bitmap).GetPixel(8, 8).ToArgb()).ToArray()
                    u.ListView1.Items(0).Selected = True
                    Using WhenShown(Of frmAdjust)(Sub(f)
                                                      filled = String.Join("|", f.TabControl1.SelectedIndex, f.cboDiviShares.Text, f.txtDiviAmount.Text, f.txtFranking.Text, f.dtpDividends.Value.ToString("yyyy-MM-dd"))
                                                      f.btnOK.PerformClick()
                                                  End Sub)
                        u.cmdAct.PerformClick()
                    End Using
                    u.cmdCancel.PerformClick()
                End Sub)
                Splash.mmuDiviView_Click(Nothing, EventArgs.Empty)
            End Using
        End Using
        Assert.AreEqual("1|FBK|" & Format(#11/12/2026#, g_sDateFormat) & "|" & Format(#12/10/2026#, g_sDateFormat) & "|0.83|100.00;" &
                        "0|CTM|" & Format(#2/26/2027#, g_sDateFormat) & "|" & Format(#3/24/2027#, g_sDateFormat) & "|0.45|100.00", listed)
        Assert.AreNotEqual(marks(0), marks(1), "held and paid dividends get the same mark")
        Assert.AreEqual("2|FBK|$83.00|$35.57|2026-12-10", filled)
        Assert.AreEqual("30|83|35.57|FBK|" & CLng(#12/10/2026#.ToOADate), ReadValue(dbFile, "SELECT TypeID || '|' || Amount || '|' || Imputation || '|' || [Share Code] || '|' || CAST([Date] AS INTEGER) FROM tblAdjustments WHERE TypeID = 30"))
    End Sub

    ''' <summary>
    ''' Rules: with no share held nothing is marked; Act On needs a selected dividend; shares
    ''' bought on or after the ex-date earn nothing, so Save asks for an amount; Export writes a CSV.
    ''' </summary>
    <TestMethod()> Public Sub UpcomingDividendsRules()
        FundedPortfolio()
        Dim csv As String = NextExport()
        Dim iconWidth As Integer = -1, amount As String = Nothing
        Using answers As New MessageBoxAnswerer()
            Using WhenShown(Of frmUpDividends)(
                Sub(u)
                    iconWidth = u.ListView1.Columns(0).Width
                    u.ListView1.Items(0).Selected = False
                    u.cmdAct.PerformClick()
                    u.cmdExcel.PerformClick()
                    u.cmdCancel.PerformClick()
                End Sub)
                Splash.mmuDiviView_Click(Nothing, EventArgs.Empty)
            End Using
            CollectionAssert.AreEqual({"Please select a dividend"}, answers.Texts)
            answers.Texts.Clear()
            Buy("FBK", New Date(2026, 11, 20), 100, 118)
            answers.Texts.Clear()
            Using WhenShown(Of frmUpDividends)(
                Sub(u)
                    Using WhenShown(Of frmAdjust)(Sub(f)
                                                      amount = f.cboDiviShares.Text & "|" & f.txtDiviAmount.Text
                                                      f.btnOK.PerformClick()
                                                      f.btnCancel.PerformClick()
                                                  End Sub)
                        u.cmdAct.PerformClick()
                    End Using
                    u.cmdCancel.PerformClick()
                End Sub)
                Splash.mmuDiviView_Click(Nothing, EventArgs.Empty)
            End Using
            CollectionAssert.AreEqual({"Please enter an adjustment amount"}, answers.Texts)
        End Using
        Assert.AreEqual(0, iconWidth)
        Assert.AreEqual("FBK|$0.00", amount)
        CollectionAssert.AreEqual({"Code,Ex-Div Date,Payment Date,Div Amount,Franking %",
                                   "FBK," & Format(#11/12/2026#, g_sDateFormat) & "," & Format(#12/10/2026#, g_sDateFormat) & ",0.83,100.00"}, File.ReadAllLines(csv).Take(2).ToArray())
    End Sub

End Class
