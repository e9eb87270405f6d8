' Fills the trade statistics form from shared module state such as tPortSettings, tClosedCharts
' and tProfitByTime. It builds the closed-trade and trade-sequence list view columns, reloads the
' data and charts under a progress dialog, and fills the entry-signal list from the database. It
' also copies the three analysis list views into a new Excel sheet and appends one closed-trade
' measure per trade to the SCX chart. The column layout depends on the leverage and
' money-management settings, so AddListViewHeaders has to run before rows are written.
Imports System.Math
Imports EntityLayerTM
Imports MoneyManagement
Imports AxSTOCKCHARTXLib


Partial Friend Class frmStatistics1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes three list view blocks one under another on a single sheet through late-bound Excel
    ''' COM calls. Each block has a bold title row, then a header row, then one row per item, with
    ''' one blank row between blocks.
    ''' </summary>
    Private Sub CopyToExcelAnalysis()
        Dim iCount As Integer
        Dim iRow, iCol As Integer
        Dim xlsheet As Object
        Dim iColumn, iItem As Integer
        Dim lvListView As System.Windows.Forms.ListView

        Me.Cursor = Cursors.WaitCursor

        ' Late binding through CreateObject means Excel must be installed, and every call on xlapp
        ' and xlsheet is resolved at run time.
        xlapp = CreateObject("excel.application")
        xlapp.Workbooks.Add()
        xlapp.Caption = Me.Text

        iRow = 1
        iCol = 1

        xlsheet = xlapp.ActiveSheet

        For iCount = 0 To 2

            If iCount = 0 Then
                xlsheet.Cells(iRow, iCol).Value = "All Trades"
                xlsheet.Cells(iRow, iCol).Font.bold = True
                lvListView = lvAnAllTrades
            ElseIf iCount = 1 Then
                ' The row is bumped here, and once more at the header step, so a blank row
                ' separates each block from the previous one.
                iCol = 1
                iRow = iRow + 1
                xlsheet.Cells(iRow, iCol).Value = "Profit Trades"
                xlsheet.Cells(iRow, iCol).Font.bold = True
                lvListView = lvAnProfitTrades
            ElseIf iCount = 2 Then
                iCol = 1
                iRow = iRow + 1
                xlsheet.Cells(iRow, iCol).Value = "Loss Trades"
                xlsheet.Cells(iRow, iCol).Font.bold = True
                lvListView = lvAnLossTrades
            End If

            iRow = iRow + 1
            ' Headers start in column B because column 0's header is skipped, so they line up over
            ' subitems 1 onward. With four columns, headers 1 to 3 go to B to D, and each row puts
            ' item text in A and subitems 1 to 3 in B to D.
            iCol = iCol + 1

            For iColumn = 1 To lvListView.Columns.Count - 1
                xlsheet.Cells(iRow, iCol).Value = lvListView.Columns.Item(iColumn).Text
                iCol = iCol + 1
            Next

            iRow = iRow + 1
            iCol = 1
            For iItem = 0 To lvListView.Items.Count - 1
                xlsheet.Cells(iRow, iCol).Value = lvListView.Items.Item(iItem).Text
                iCol = iCol + 1
                ' The loop runs from 2 to Count and reads SubItems(iColumn - 1), which visits
                ' subitems 1 to Count - 1.
                For iColumn = 2 To lvListView.Columns.Count
                    xlsheet.Cells(iRow, iCol).Value = lvListView.Items.Item(iItem).SubItems(iColumn - 1).Text
                    iCol = iCol + 1
                Next iColumn
                iRow = iRow + 1
                iCol = 1
            Next iItem

        Next iCount

        ' Only columns A to K are auto-fitted, so any wider list view leaves its later columns at
        ' the default width.
        xlsheet.Range("A2", "K125").EntireColumn.AutoFit()
        xlsheet = Nothing

        ' Excel is shown only after every cell is written, and the references are then dropped so
        ' the workbook stays open for the user.
        xlapp.Visible = True
        Me.Cursor = Cursors.Default

        xlapp = Nothing

    End Sub

    ''' <summary>
    ''' Only the Sector and Risk columns are given keys, and the lookups by key further down depend
    ''' on those keys.
    ''' </summary>
    Sub AddListViewHeaders()
        Dim bIsExchangeEnabled As Boolean

        bIsExchangeEnabled = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        clmX = lvClosedTrades.Columns.Add("", "First Buy", 75)

        clmX = lvClosedTrades.Columns.Add("", "Last Sell", 75)

        clmX = lvClosedTrades.Columns.Add("", "Code", 50, HorizontalAlignment.Center, "")

        clmX = lvClosedTrades.Columns.Add("Sector", "Sector", 120)

        clmX = lvClosedTrades.Columns.Add("Risk", "Risk", 50, HorizontalAlignment.Center, "")

        clmX = lvClosedTrades.Columns.Add("", "ATRVE", 50, HorizontalAlignment.Center, "")

        clmX = lvClosedTrades.Columns.Add("", "Entry Signal", 100, HorizontalAlignment.Left, "")

        clmX = lvClosedTrades.Columns.Add("", "Exit Signal", 100, HorizontalAlignment.Left, "")

        clmX = lvClosedTrades.Columns.Add("", "Total Buys", 70, HorizontalAlignment.Right, "")

        clmX = lvClosedTrades.Columns.Add("", "Total Sells", 70, HorizontalAlignment.Right, "")

        clmX = lvClosedTrades.Columns.Add("", "Costs", 55, HorizontalAlignment.Right, "")

        clmX = lvClosedTrades.Columns.Add("", "Net Profit", 65, HorizontalAlignment.Right, "")

        ' Leveraged portfolios on an enabled exchange get three profit percentage columns (R, L,
        ' M) in place of one, and the summary label is renamed to match.
        If tPortSettings.Leveraged And bIsExchangeEnabled Then
            clmX = lvClosedTrades.Columns.Add("", "Profit % (R)", 65, HorizontalAlignment.Right, "")
            clmX = lvClosedTrades.Columns.Add("", "Profit % (L)", 65, HorizontalAlignment.Right, "")
            clmX = lvClosedTrades.Columns.Add("", "Profit % (M)", 65, HorizontalAlignment.Right, "")
            lblProfitPerc.Text = "Profit % (R)"
        Else
            clmX = lvClosedTrades.Columns.Add("", "Profit %", 65, HorizontalAlignment.Right, "")
        End If

        ' Not used now
        If g_bInHouse Then clmX = lvClosedTrades.Columns.Add("", "MarketCap", 0, HorizontalAlignment.Center, "")

        clmX = lvTradeSeq.Columns.Add("", "Date", 75)

        clmX = lvTradeSeq.Columns.Add("", "Transaction", 80, HorizontalAlignment.Center, "")

        clmX = lvTradeSeq.Columns.Add("", "Signal", 100)

        clmX = lvTradeSeq.Columns.Add("", "Qty", 55)

        clmX = lvTradeSeq.Columns.Add("", "Price", 55, HorizontalAlignment.Right, "")

        clmX = lvTradeSeq.Columns.Add("", "Costs", 55, HorizontalAlignment.Right, "")

        clmX = lvTradeSeq.Columns.Add("", "Trade Value", 85, HorizontalAlignment.Right, "")

        ' The margin columns are added before Comments so that Comments stays the last column.
        If tPortSettings.Leveraged And bIsExchangeEnabled Then
            clmX = lvTradeSeq.Columns.Add("", "MVR", 50, HorizontalAlignment.Center, "")
            clmX = lvTradeSeq.Columns.Add("", "Margin Value", 85, HorizontalAlignment.Right, "")
            clmX = lvTradeSeq.Columns.Add("", "Margin Balance", 90, HorizontalAlignment.Right, "")
        End If

        clmX = lvTradeSeq.Columns.Add("", "Comments", 400)

        If tPortSettings.MoneyManagementRules Then
            ' Risk is hidden by setting its width to zero rather than removed, which keeps the
            ' column count and order the same. Sector is widened to take up the space.
            lvClosedTrades.Columns.Item("Risk").Width = 0
            lvClosedTrades.Columns.Item("Sector").Width = 170
        End If

    End Sub

    Public Sub ReloadInformation(lBuyID As Integer)
        Dim iLoop As Integer

        ' The process type is set before the progress dialog opens.
        m_nProcessType = iLastProgressType
        frmProgress.ShowDialog()

        DisplayClosedTrades()
        WriteSummaryStats()
        SetExcelValues()

        ' iChartCount is reset between the two DrawCharts calls, which draw the by-time chart and
        ' then the by-trade chart.
        DrawCharts(True, UBound(tProfitByTime), SCXByTime)
        iChartCount = 0

        DrawCharts(False, UBound(tClosedCharts), SCXByTrade)

        ' Only the first row whose Tag equals lBuyID is selected and scrolled into view.
        For iLoop = 0 To lvClosedTrades.Items.Count - 1
            If lBuyID = lvClosedTrades.Items(iLoop).Tag Then
                lvClosedTrades.Items(iLoop).Selected = True
                ' select the item
                lvClosedTrades.Focus()
                lvClosedTrades.Items(iLoop).EnsureVisible()
                Exit For
            End If
        Next

        ' The click handler is passed the first row as sender, even when the matched row is a
        ' different one.
        If lvClosedTrades.Items.Count > 0 Then lvClosedTrades_Click(lvClosedTrades.Items(0), New System.EventArgs())

        Me.Cursor = Cursors.Default
        frmProgress.Close()
    End Sub

    Public Sub LoadEntrySignals()
        Dim sSQL As String
        Dim rsSignals As DAO.Recordset

        sSQL = "SELECT * FROM tblGALDEVIOEntrySignals ORDER BY ID"
        rsSignals = dbRalsaVel.OpenRecordset(sSQL)

        ' "All" is put at index 0, so selecting index 0 at the end chooses it.
        lstEntrySignals.Items.Add("All")

        While Not rsSignals.EOF
            ' Rows are kept when their ID is at most 250 or their name matches the generic entry
            ' signal. They are added in ID order.
            If rsSignals.Fields.Item("ID").Value <= 250 Or rsSignals.Fields.Item("Name").Value = g_GenericEntrySignal Then
                lstEntrySignals.Items.Add(rsSignals.Fields.Item("Name").Value)
            End If
            rsSignals.MoveNext()
        End While

        rsSignals.Close()
        lstEntrySignals.SelectedIndex = 0
    End Sub

    Public Sub PlotData(ByRef sSeriesName As String)
        Dim iLoop As Integer
        Dim dtFirstBuy As Date = CDate("01/01/2008")


        ' Each trade takes the next day from 1 January 2008, the dates DrawCharts gives the
        ' other closed-trade charts.
        For iLoop = 0 To UBound(tClosedCharts)
            ' The day is added before the value is appended, so the first point falls one day
            ' after the start date.
            dtFirstBuy = DateAdd(DateInterval.Day, 1, dtFirstBuy)
            ' A series name that matches none of the cases appends nothing, but the loop still
            ' runs over every trade.
            Select Case sSeriesName
                Case "1:Closed Trade Profit.close"
                    SCX.AppendValue(sSeriesName, GetJDate(dtFirstBuy, SCX), tClosedCharts(iLoop).fProfitLoss)
                Case "2:Win Rate.close"
                    SCX.AppendValue(sSeriesName, GetJDate(dtFirstBuy, SCX), tClosedCharts(iLoop).fWinRate)
                Case "3:Profit Ratio.close"
                    SCX.AppendValue(sSeriesName, GetJDate(dtFirstBuy, SCX), tClosedCharts(iLoop).fProfitRatio)
            End Select
        Next
    End Sub

End Class
