' Shows a snapshot of the portfolio's trades that are still open on a chosen date, with a
' per-trade valuation and a total profit figure. LoadCurrentHoldings rebuilds the tblAtGlance
' scratch table from buys, pyramids and sells, and finds the buy IDs whose net quantity is above
' zero. It then calls GetSummary once per ID. GetSummary replays each trade's events and adds one
' list row, accumulating into fTotalPL and fTotalAllocated. After each load the form selects a
' row, and ShowLinkedTransactions fills the lower list for it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmOpenTradesGlance
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running totals built up by GetSummary; LoadCurrentHoldings must zero them before each
    ''' rebuild, or totals from earlier loads carry over.
    ''' </summary>
    Dim fTotalPL As Double
    Dim fTotalAllocated As Double
    Dim m_SortingColumn As ColumnHeader


    ''' <summary>
    ''' Refuses to export an empty list; otherwise it shows the progress dialog modally over
    ''' lvTrades, with a wait cursor while it runs.
    ''' </summary>
    Private Sub btnCopyToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCopyToExcel.Click
        If lvTrades.Items.Count = 0 Then
            MessageBox.Show("There are no open trades to export", "No Trades", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        m_nProcessType = 99
        Me.Cursor = Cursors.WaitCursor
        Dim frmProg As New frmProgress(lvTrades)
        frmProg.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ' Weekend dates are ignored, so Apply on a Saturday or Sunday leaves the lists unchanged.
        If Not VB.Weekday(DTPicker1.Value) = vbSaturday And Not VB.Weekday(DTPicker1.Value) = vbSunday Then
            ' The picker value is passed through g_sDateFormat text and back, so the date used
            ' matches that format's form. Reloading clears both lists, so a row is reselected and
            ' its linked transactions are reloaded.
            LoadCurrentHoldings(CDate(VB.Format(DTPicker1.Value, g_sDateFormat)))
            SelectFirstItem()
            ShowLinkedTransactions(lvTrades, lvTransactions, DTPicker1.Value)
        End If
    End Sub

    Private Sub frmOpenTradesGlance_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the Tag value set in Load before the form is disposed.
        Me.Tag = ""
        Me.Dispose(True)
    End Sub

    Private Sub frmOpenTradesGlance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    ''' <summary>
    ''' Sets up headings and the date picker, loads holdings at g_dPricesDate and sorts on column 1.
    ''' It then restores any saved size, centred on the primary screen's working area.
    ''' </summary>
    Private Sub frmOpenTradesGlance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Me.Text = "Open Trades Snap Shot - " & tPortSettings.PortfolioName
        SetLVColumnHeadings(lvTrades, lvTransactions, False)
        Dim lWidth As Integer
        Dim lHeight As Integer

        CultureHelper.RegionalizeDatePicker(DTPicker1)
        DTPicker1.Value = g_dPricesDate

        LoadCurrentHoldings(g_dPricesDate)
        SortListView(1, lvTrades, m_SortingColumn)
        ShowLinkedTransactions(lvTrades, lvTransactions, DTPicker1.Value)
        Me.Tag = 2
        If SavedFormSize(Me.Name, lWidth, lHeight) Then
            Me.Height = lHeight
            Me.Width = lWidth
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds both lists and the totals for dDate. Quantities are netted per buy ID, and only
    ''' buys still holding shares get a row.
    ''' </summary>
    Public Sub LoadCurrentHoldings(ByVal dDate As Date)
        Dim rsBuys As DAO.Recordset
        Dim SQL As String

        Me.Cursor = Cursors.WaitCursor
        lvTrades.Items.Clear()
        lvTransactions.Items.Clear()

        fTotalPL = 0
        fTotalAllocated = 0

        ' tblAtGlance is a scratch table, so it is emptied first to stop rows from an earlier date
        ' being counted twice.
        dbRalsaVel.Execute("DELETE FROM tblAtGlance")

        ' The date is truncated to a whole-day serial number. Buys are limited to the current
        ' portfolio on or before that day.
        SQL = "INSERT INTO tblAtGlance (ID, Quantity) " & _
                "SELECT tblBuys.ID, tblBuys.Quantity " & _
                "FROM tblBuys " & _
                "WHERE tblBuys.TransactionDate <= " & CLng(dDate.ToOADate) & " AND tblBuys.PortfolioID = " & tPortSettings.PortfolioID

        dbRalsaVel.Execute(SQL)

        ' Pyramid adds are inserted under their parent BuyID; the join keeps only those whose buy
        ' row exists.
        SQL = "INSERT INTO tblAtGlance (ID, Quantity) " & _
              "SELECT tblPyramids.BuyID, tblPyramids.Quantity " & _
              "FROM tblPyramids, tblBuys " & _
              "WHERE tblPyramids.TransactionDate<= " & CLng(dDate.ToOADate) & " AND tblPyramids.BuyID = tblBuys.ID AND tblPyramids.PortfolioID = " & tPortSettings.PortfolioID

        dbRalsaVel.Execute(SQL)

        ' Sell quantities are negated so that summing per ID gives the quantity still held.
        SQL = "INSERT INTO tblAtGlance (ID, Quantity) " & _
              "SELECT tblSells.BuyID, tblSells.Quantity *-1 " & _
              "FROM tblSells, tblBuys " & _
              "WHERE tblSells.TransactionDate<= " & CLng(dDate.ToOADate) & " AND tblSells.BuyID = tblBuys.ID AND tblSells.PortfolioID = " & tPortSettings.PortfolioID

        dbRalsaVel.Execute(SQL)

        ' Net quantity per buy decides which trades are open: buy 1000 and sell 400 sums to 600
        ' and is listed, while buy 1000, pyramid 500 and sell 1500 sums to 0 and is left out.
        SQL = "SELECT ID" & " FROM tblAtGlance GROUP BY ID HAVING Sum(tblAtGlance.Quantity)>0"

        rsBuys = dbRalsaVel.OpenRecordset(SQL)

        ' BeginUpdate/EndUpdate holds off repainting while GetSummary appends one row per open
        ' buy.
        lvTrades.BeginUpdate()
        Do While Not rsBuys.EOF
            GetSummary(rsBuys.Fields("ID").Value, dDate)
            rsBuys.MoveNext()
        Loop
        lvTrades.EndUpdate()
        rsBuys.Close()
        rsBuys = Nothing

        'Output results
        lblProfitLoss.Text = VB.Format(fTotalPL, g_sFormatPrice)


        ' Return on allocated margin; with nothing allocated it shows 0% rather than dividing by
        ' zero.
        If fTotalAllocated <> 0 Then
            lblProfitLossPerc.Text = VB.Format(fTotalPL / fTotalAllocated, "#0.00%;-#0.00% ")
        Else
            lblProfitLossPerc.Text = VB.Format(0, "#0.00%;-#0.00% ")
        End If
        ' Zero profit counts as a loss and is shown in red.
        If fTotalPL > 0 Then
            lblProfitLoss.ForeColor = RGB_GREEN
            lblProfitLossPerc.ForeColor = RGB_GREEN
        Else
            lblProfitLoss.ForeColor = RGB_RED
            lblProfitLossPerc.ForeColor = RGB_RED
        End If

        ' When MoneyManagementRules is non-zero, the Risk column is hidden by setting its width to
        ' 0.
        If tPortSettings.MoneyManagementRules <> 0 Then
            lvTrades.Columns("Risk").Width = 0
        End If

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Replays one buy's pyramids and sells up to dDate, values the remaining position at the close
    ''' price for dDate, and appends a row. It also adds to the form-level totals. No row is added
    ''' if the buy has no matching tblRiskNames entry.
    ''' </summary>
    Public Sub GetSummary(ByVal lBuyID As Integer, ByVal dDate As Date)

        Dim rsBuys As DAO.Recordset
        Dim rsPyramids As DAO.Recordset
        Dim rsSells As DAO.Recordset

        Dim lQty As Integer
        Dim fCommission As Double
        Dim fMarginAllocated As Double
        Dim fTransValue As Double
        Dim fTransCost As Double
        Dim fTransQty As Double
        Dim dEventDate As Date
        Dim bPyramiding As Boolean
        Dim fMarketValue As Double
        Dim fPurchaseValue As Double
        Dim fAvgPrice As Double
        Dim fCurrPrice As Double
        Dim fROI As Double
        Dim SQL As String
        Dim fTransCommission As Double

        Dim fExposure As Double
        Dim fCurrPos As Double
        Dim fPL As Double
        Dim fPLPercExp As Double
        Dim fBuyPrice As Double
        Dim fAnnLev As Double
        Dim fPLPerc As Double
        Dim fEquityPerc As Double

        Dim LevExch As Boolean

        LevExch = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        dEventDate = dDate


        SQL = "SELECT tblBuys.AssetID as Asset_ID, tblBuys.DB as Asset_DB, tblBuys.ShareCode AS Share_Code, tblBuys.ShareName AS Share_Name, tblRiskNames.Name as Entry_Risk, tblBuys!Quantity as Qty, tblBuys.Price as Price, tblBuys.Brokerage as Brokerage, tblBuys.MVR as MVR, tblBuys.LevFactor as LevFactor, tblBuys.TransactionDate as BuyDate, tblBuys.SectorName as SectorName, tblBuys.ID as ID FROM tblbuys, tblRiskNames WHERE tblBuys.ID = " & lBuyID & " AND tblRiskNames.ID = tblBuys.TradeRiskID"
        rsBuys = dbRalsaVel.OpenRecordset(SQL)
        If Not rsBuys.EOF Then

            lQty = rsBuys.Fields("Qty").Value
            fCommission = rsBuys.Fields("BROKERAGE").Value
            ' Margin is exposure scaled by MVR percent: 1000 shares at 2.00 with MVR 50 gives 2000
            ' / (100/50) = 1000.
            fMarginAllocated = rsBuys.Fields("Qty").Value * rsBuys.Fields("Price").Value / (100 / rsBuys.Fields("MVR").Value)
            fTransValue = rsBuys.Fields("Price").Value * rsBuys.Fields("Qty").Value
            fAvgPrice = GetAvgPrice(rsBuys.Fields("MVR").Value, fMarginAllocated, lQty)
            ' These queries keep the fractional date serial, unlike the truncated one in
            ' LoadCurrentHoldings. Both are ordered by date so the loop below can merge them.
            SQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & " AND tblPyramids.TransactionDate <= " & dDate.ToOADate & " ORDER BY TransactionDate ASC"

            rsPyramids = dbRalsaVel.OpenRecordset(SQL)

            SQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " AND tblSells.TransactionDate <= " & dDate.ToOADate & " ORDER BY TransactionDate ASC"

            rsSells = dbRalsaVel.OpenRecordset(SQL)

            ' Merges the two date-ordered sets, taking the earlier event each pass. On equal dates
            ' the pyramid goes first, because a sell replaces it only when strictly earlier.
            Do While Not rsPyramids.EOF Or Not rsSells.EOF
                bPyramiding = False
                If Not rsPyramids.EOF Then
                    bPyramiding = True
                    dEventDate = rsPyramids.Fields("TransactionDate").Value
                End If
                If Not rsSells.EOF Then
                    If Not bPyramiding Then
                        dEventDate = rsSells.Fields("TransactionDate").Value
                    Else
                        If rsSells.Fields("TransactionDate").Value < dEventDate Then
                            dEventDate = rsSells.Fields("TransactionDate").Value
                            bPyramiding = False
                        End If
                    End If
                End If
                If bPyramiding Then
                    ' A pyramid adds its own margin, quantity, cost and commission, and the
                    ' average price is recomputed from the new totals.
                    fMarginAllocated = fMarginAllocated + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) / (100 / rsBuys.Fields("MVR").Value)

                    lQty = lQty + rsPyramids.Fields("Quantity").Value
                    fExposure = rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value
                    fTransValue = fTransValue + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value)
                    fCommission = fCommission + rsPyramids.Fields("BROKERAGE").Value
                    fAvgPrice = GetAvgPrice(rsBuys.Fields("MVR").Value, fMarginAllocated, lQty)
                    rsPyramids.MoveNext()
                Else

                    ' A sell releases margin and cost in proportion to the share of the position
                    ' sold. Selling 400 of 1000 with margin 1000 and cost 2000 leaves margin 600,
                    ' cost 1200 and 600 shares. The average price is not recomputed here, and
                    ' since both figures shrink by the same fraction it stays the same.
                    fTransQty = rsSells.Fields("Quantity").Value / lQty 'stock
                    fTransQty = fMarginAllocated * fTransQty 'rand
                    fMarginAllocated = fMarginAllocated - fTransQty
                    fCurrPos = fTransValue * (rsSells.Fields("Quantity").Value / lQty)
                    fTransValue = fTransValue - fCurrPos 'fCurrPos rand
                    fCommission = fCommission + rsSells.Fields("BROKERAGE").Value
                    lQty = lQty - rsSells.Fields("Quantity").Value
                    rsSells.MoveNext()
                End If
            Loop

            fCurrPrice = GetClosePrice(rsBuys.Fields("Asset_ID").Value, ConvertNGDatabase(rsBuys.Fields("Asset_DB").Value), True, dDate)
            fMarketValue = lQty * fCurrPrice 'fCurrPrice rand
            ' Profit is current market value less remaining cost and all commissions so far. For
            ' example, 600 shares at 2.50 = 1500, so 1500 - 1200 - commissions.
            fPL = fMarketValue - fTransValue - fCommission


            fTotalAllocated = fTotalAllocated + fMarginAllocated

            fTotalPL = fTotalPL + fPL

            ' Profit on margin is computed only for leveraged portfolios on exchanges enabled for
            ' leverage; otherwise it stays 0.
            If tPortSettings.Leveraged And LevExch Then
                If fMarginAllocated <> 0 Then
                    fPLPercExp = fPL / fMarginAllocated
                End If
            End If

            ' A LevFactor of zero falls back to 1, so the next line divides by the full remaining
            ' cost.
            If rsBuys.Fields("LevFactor").Value <> 0 Then
                fAnnLev = rsBuys.Fields("LevFactor").Value
            ElseIf rsBuys.Fields("LevFactor").Value <> 0 Then
                fAnnLev = rsBuys.Fields("LevFactor").Value
            Else
                fAnnLev = 1
            End If
            fAnnLev = fPL / (fTransValue / fAnnLev)
            fPLPerc = (fPL / (lQty * fAvgPrice))
            ' The item text is left blank, the buy ID is kept in Tag for later lookups, and
            ' sub-items fill the columns by position.
            itmX = lvTrades.Items.Add("")
            itmX.Tag = rsBuys.Fields("ID").Value
            ' Per-sub-item colours are needed for the profit cells to show green or red.
            itmX.UseItemStyleForSubItems = False
            itmX.SubItems.Add(VB.Format(rsBuys.Fields("BuyDate").Value, g_sDateFormat))
            itmX.SubItems.Add(rsBuys.Fields("Share_Code").Value)
            itmX.SubItems.Add(rsBuys.Fields("Share_Name").Value)
            itmX.SubItems.Add(rsBuys.Fields("Sectorname").Value)
            itmX.SubItems.Add(rsBuys.Fields("ENTRY_RISK").Value)
            itmX.SubItems.Add(VB.Format(lQty, "0"))
            itmX.SubItems.Add(VB.Format(fAvgPrice, g_sFormatPrice3Dec))
            itmX.SubItems.Add(VB.Format(fMarginAllocated, g_sFormatPrice))
            ' The equity share cell exists only in leveraged mode, so the later cells shift one
            ' column right when it is added. With margin 600 and MVR 50, exposure is 1200 and
            ' borrowed is 600; at market value 1500 this gives 1 - 600/1500 = 60%.
            If tPortSettings.Leveraged And LevExch Then
                If fMarketValue <> 0 Then
                    fEquityPerc = 1 - (((fMarginAllocated / (rsBuys.Fields("MVR").Value / 100)) - fMarginAllocated) / fMarketValue)
                    itmX.SubItems.Add(VB.Format(fEquityPerc, "percent"))
                Else
                    itmX.SubItems.Add(VB.Format(0, "percent"))
                End If
            End If

            itmX.SubItems.Add(VB.Format(fCurrPrice, g_sFormatPrice3Dec))
            itmX.SubItems.Add(VB.Format(fMarketValue, g_sFormatPrice))
            itmX.SubItems.Add(VB.Format(fPL, g_sFormatPrice))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fPL)
            itmX.SubItems.Add(VB.Format(fPLPerc, "#,##0.00%;-#,##0.00%"))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fPLPerc)
            If tPortSettings.Leveraged And LevExch Then
                itmX.SubItems.Add(VB.Format(fAnnLev, "#,##0.00%;-#,##0.00%"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fPLPercExp)
                itmX.SubItems.Add(VB.Format(fPLPercExp, "#,##0.00%;-#,##0.00%"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fPLPercExp)
            End If


            lvTrades.Items(0).Selected = True
            ' The first column holds only the blank item text and is hidden.
            lvTrades.Columns(0).Width = 0

            rsPyramids.Close()
            rsPyramids = Nothing

            rsSells.Close()
            rsSells = Nothing


        End If

        rsBuys.Close()
        rsBuys = Nothing

    End Sub

    ''' <summary>
    ''' Grosses margin per share back up to a price using MVR, and returns 0 when no shares remain.
    ''' </summary>
    Private Function GetAvgPrice(ByVal fMVR As Double, ByVal fMarginAllocated As Double, ByVal lQty As Integer) As Double

        'Formula = (Investment amount/quantity)/(MVR/100)

        ' MVR = 50%, margin = 100, Qty 1000, Exposure = 200 price = 0.2(20C)
        ' MVR = 10%, margin = 100, Qty 1000, Exposure = 1000 price = 1

        If lQty <> 0 Then
            GetAvgPrice = (fMarginAllocated / lQty) / (fMVR / 100)
        Else
            GetAvgPrice = 0
        End If

        GetAvgPrice = GetAvgPrice
    End Function


    ''' <summary>
    ''' Refreshes the lower list for the current selection, using the picker's date.
    ''' </summary>
    Private Sub lvTrades_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvTrades.Click
        ShowLinkedTransactions(lvTrades, lvTransactions, DTPicker1.Value)
    End Sub

    Private Sub lvTrades_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvTrades.ColumnClick
        SortListView(e.Column, lvTrades, m_SortingColumn)
    End Sub

    ''' <summary>
    ''' Moves the selection itself and reloads linked transactions. If no row is selected the search
    ''' ends at Count, and neither branch acts.
    ''' </summary>
    Private Sub lvTrades_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvTrades.KeyDown

        Dim lIndex As Integer


        '*****************Load highlighted item below *****************
        For lIndex = 0 To lvTrades.Items.Count - 1
            If lvTrades.Items(lIndex).Selected Then
                Exit For
            End If
        Next
        ' Down moves only if a later row exists, and Up only if the selected row is not the first.
        If e.KeyCode = Keys.Down And lIndex < lvTrades.Items.Count - 1 Then
            'Select next item
            lvTrades.Items(lIndex).Selected = False
            lvTrades.Items(lIndex + 1).Selected = True
            ShowLinkedTransactions(lvTrades, lvTransactions, DTPicker1.Value)
        ElseIf e.KeyCode = Keys.Up And lIndex <> 0 And lIndex < lvTrades.Items.Count Then
            'Select previous item
            lvTrades.Items(lIndex).Selected = False
            lvTrades.Items(lIndex - 1).Selected = True
            ShowLinkedTransactions(lvTrades, lvTransactions, DTPicker1.Value)
        End If
    End Sub

    ''' <summary>
    ''' Clears every selection and then selects row 0, if any, so ShowLinkedTransactions has exactly
    ''' one row to work from after a reload.
    ''' </summary>
    Private Sub SelectFirstItem()
        Dim lIndex As Integer
        For lIndex = 0 To lvTrades.Items.Count - 1
            lvTrades.Items(lIndex).Selected = False
        Next

        If lvTrades.Items.Count > 0 Then
            lvTrades.Items(0).Selected = True

        End If
    End Sub

End Class
