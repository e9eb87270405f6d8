' Computes closed-trade and partial-sell statistics for the current portfolio from the DAO
' database and leaves them in module-level arrays for forms to show. Each Stats function clears
' m_tTrades, loads one ClosedTradeInfo record per trade with a parallel m_tTrades row through
' AddTrade, sorts ClosedTradeInfo with clsArraySort, then calls GetSummaryAndChartValues. That
' pass follows each record's arrPos into m_tTrades. It feeds running totals into tSummary, the
' chart series, drawdown tracking, the daily profit series and the volatility, entry-risk and
' signal buckets. The Display routines read those buckets afterwards, so they depend on a
' completed load.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.text
Imports EntityLayerTM.Entities

Module modStatistics1
    ''' <summary>
    ''' Running cost and volume totals for the latest load; both loaders zero them before
    ''' accumulating brokerage, interest, trade counts and exposure.
    ''' </summary>
    Public tCosts As UDTCosts
    ''' <summary>
    ''' Status flags shared with the calling form: loaders set bNoTrades when no sells are found,
    ''' and StatsAllDates clears bFirstLoad after a form-load run.
    ''' </summary>
    Public ClosedInfo As UDTClosedTradeInfo
    Public SelectedSignals As New System.Collections.ArrayList
    ''' <summary>
    ''' Holds the statistics mode of the current run; GetPartialSellsRecords compares it with 3
    ''' (DATES_OPEN_CLOSED) to decide whether its date window applies.
    ''' </summary>
    Private m_lStatsType As Integer

    ''' <summary>
    ''' Mode codes passed in as iClosedType or iDisplay and stored in m_lStatsType;
    ''' StatsPartialSells acts only on ALL_DATES and DATES_OPEN_CLOSED.
    ''' </summary>
    Public Const ALL_DATES As Short = 1
    Public Const DATES_OPEN_OPEN As Short = 2
    Public Const DATES_OPEN_CLOSED As Short = 3
    Public Const DATES_CLOSED_CLOSED As Short = 4
    Public Const PARTIAL_SELLS As Short = 5

    ''' <summary>
    ''' One row per loaded trade, filled in load order by AddTrade; ClosedTradeInfo(i).arrPos points
    ''' back into it after sorting, so the two arrays must be filled in step.
    ''' </summary>
    Public m_tTrades() As typeTrades
    Public m_tTradesSum As typeTradesSum
    ''' <summary>
    ''' A hundred two-point profit-percentage buckets, built in GetSummaryAndChartValues and counted
    ''' by FillDistributionGraph.
    ''' </summary>
    Private m_tDistr() As typeDistribution
    ''' <summary>
    ''' Index of the last filled m_tTrades row; AddTrade restarts it at 0 whenever m_tTrades is
    ''' Nothing.
    ''' </summary>
    Public m_ltTradesIndex As Integer
    ''' <summary>
    ''' Earliest buy date seen by GetPartialSellsRecords, which seeds it with a date 20 days ahead
    ''' so that any real buy date replaces it.
    ''' </summary>
    Public g_dFirstBuyDate As Date
    Private m_dFirstSellDate As Date
    Public g_dLastSellDate As Date
    Public g_sExpectancy As String
    ''' <summary>
    ''' Forty-two values that CopyToExcelSummaryTab writes into fixed worksheet cells by index; they
    ''' must hold their values before the export is called.
    ''' </summary>
    Public m_sExcel(41) As String

    ''' <summary>
    ''' Progress counters: GetClosedRecords and GetPartialSellsRecords set the maximum, and the
    ''' loaders and the summary pass increment lCurrentProgress.
    ''' </summary>
    Public lMaxProgress As Integer
    Public lCurrentProgress As Integer
    ''' <summary>
    ''' Cumulative chart series: tClosedCharts gains one point per trade in sorted order, and
    ''' tProfitByTime holds one point per trading day with a spare trailing slot while it is being
    ''' built.
    ''' </summary>
    Public tClosedCharts() As UDTClosedCharts
    Public tProfitByTime() As UDTClosedCharts
    Public tSummary As UDTClosedSummary
    ''' <summary>
    ''' Bucket arrays for the analysis lists, each with index 0 as the total row: volatility uses 1
    ''' for low and 2 for high, entry risk uses 1 to 3, and entry signals use slots 1 to 17 computed
    ''' from the signal ID.
    ''' </summary>
    Public tAllVolAnalysis() As UDTClosedAnalysis
    Public tProfitVolAnalysis() As UDTClosedAnalysis
    Public tLossVolAnalysis() As UDTClosedAnalysis
    Public tAllEntryAnalysis() As UDTClosedAnalysis
    Public tProfitEntryAnalysis() As UDTClosedAnalysis
    Public tLossEntryAnalysis() As UDTClosedAnalysis
    Public tAllSignalAnalysis() As UDTClosedAnalysis
    Public tProfitSignalAnalysis() As UDTClosedAnalysis
    Public tLossSignalAnalysis() As UDTClosedAnalysis
    ''' <summary>
    ''' One summary record per loaded trade; this is the array that gets sorted, and its arrPos
    ''' field links each record to its m_tTrades row.
    ''' </summary>
    Public ClosedTradeInfo() As UDTClosedTrades

    ''' <summary>
    ''' Loads closed trades for the date range and builds all statistics from them; returns False,
    ''' leaving the summary arrays untouched, when GetClosedRecords reports no usable trades.
    ''' </summary>
    Public Function StatsAllDates(ByVal frm As Form, ByVal dStartDate As Date, ByVal dEndDate As Date, ByVal bIsFormLoad As Boolean, ByVal bClosedTrade As Boolean, ByVal iClosedType As Integer, ByVal pb As ProgressBar) As Boolean

        'Reset these to have correct array values
        m_tTrades = Nothing
        m_tDistr = Nothing
        m_lStatsType = iClosedType

        ' Order matters: records must be loaded and then sorted before GetSummaryAndChartValues,
        ' which walks the sorted ClosedTradeInfo and builds running totals.
        If GetClosedRecords(frm, dStartDate, dEndDate, bClosedTrade, pb) Then
            Dim q As New clsArraySort
            Array.Sort(ClosedTradeInfo, q)
            GetSummaryAndChartValues()
            ' Only a form-load run clears bFirstLoad; reloads triggered later leave the flag as it
            ' was.
            If bIsFormLoad Then ClosedInfo.bFirstLoad = False
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same load, sort and summarise sequence as StatsAllDates with the mode fixed to
    ''' DATES_CLOSED_CLOSED; it returns True whether or not records were found, and the summary step
    ''' runs only after a successful load.
    ''' </summary>
    Public Function StatsCloseToClose(ByVal frm As Form, ByVal dStartDate As Date, ByVal dEndDate As Date, ByVal bClosedTrade As Boolean, ByVal pb As ProgressBar) As Boolean
        'Used to get partial sells in close to close trades

        'Reset these to have correct array values
        m_tTrades = Nothing
        m_tDistr = Nothing
        m_lStatsType = DATES_CLOSED_CLOSED

        If GetClosedRecords(frm, dStartDate, dEndDate, bClosedTrade, pb) Then
            Dim q As New clsArraySort
            Array.Sort(ClosedTradeInfo, q)
            GetSummaryAndChartValues()
        End If
        Return True

    End Function

    ''' <summary>
    ''' Loads partial sells instead of whole closed trades and stores iDisplay as the mode; for
    ''' values other than ALL_DATES and DATES_OPEN_CLOSED nothing is loaded and the function returns
    ''' its default False.
    ''' </summary>
    Public Function StatsPartialSells(ByVal frm As Form, ByVal dStartDate As Date, ByVal dEndDate As Date, ByVal iDisplay As Integer) As Boolean

        Dim bOK As Boolean = False
        Dim iType As Short
        iType = iDisplay

        'Reset these to have correct array values
        m_tTrades = Nothing
        m_tDistr = Nothing
        m_lStatsType = iDisplay

        ' Under DATES_OPEN_CLOSED, GetPartialSellsRecords keeps only sells whose buy date and sell
        ' date both lie in the range; under ALL_DATES it keeps every sell returned for the range.
        If iType = ALL_DATES Or iType = DATES_OPEN_CLOSED Then
            If GetPartialSellsRecords(dStartDate, dEndDate) Then
                Dim q As New clsArraySort
                Array.Sort(ClosedTradeInfo, q)
                GetSummaryAndChartValues()
                Return True
            Else
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Looks up an exit signal's name by ID in tblGALDEVIOExitSignals, returning "Unknown" when no
    ''' row matches; the recordset is closed before returning.
    ''' </summary>
    Public Function GetGALDEVIOExitSignal(ByVal ExitSignalID As Integer) As String
        Dim dbGALDEVIO As dao.Database
        Dim dbGALDEVIORecSet As dao.Recordset
        dbGALDEVIO = modUtil.dbRalsaVel
        dbGALDEVIORecSet = dbGALDEVIO.OpenRecordset("SELECT * FROM tblGALDEVIOExitSignals WHERE ID = " & ExitSignalID)

        If Not dbGALDEVIORecSet.EOF Then
            GetGALDEVIOExitSignal = dbGALDEVIORecSet.Fields("Name").Value
        Else
            GetGALDEVIOExitSignal = "Unknown"
        End If
        dbGALDEVIORecSet.Close()
        dbGALDEVIORecSet = Nothing
        dbGALDEVIO = Nothing
    End Function

    ''' <summary>
    ''' Appends one trade row to m_tTrades and stores its position in ClosedTradeInfo.arrPos. The
    ''' caller must already have sized ClosedTradeInfo to include index m_ltTradesIndex + 1, or 0 on
    ''' the first call, because arrPos is written there without growing that array.
    ''' </summary>
    Public Sub AddTrade(ByVal lBuyID As Integer, ByVal sShareName As String, ByVal dDate As Date, ByVal fOutAmt As Double, ByVal fInAmt As Double, ByVal fTradeAmt As Double, ByVal nDays As Short, ByVal lGALDEVIOEntryID As Integer, ByVal lTradeRiskID As Integer, ByVal fATRVE As Double, ByVal fMargin As Double, ByVal fBrokerage As Double, ByVal fTotalMargin As Double, ByVal fExposure As Double, ByVal fCosts As Double, ByVal fLeverage As Double)
        Dim lUB As Integer = -1

        ' UBound raises an error on a Nothing array; resuming leaves lUB at -1, which marks the
        ' first trade of a fresh load.
        On Error Resume Next
        lUB = UBound(m_tTrades)
        On Error GoTo 0

        If lUB < 0 Then
            m_ltTradesIndex = 0
            ReDim m_tTrades(0)
        Else
            ' Grows by exactly one slot per call: with the array at (0) and index 0 it becomes (1)
            ' and the new row goes at index 1, so the array length always equals the number of
            ' trades added.
            If m_ltTradesIndex >= UBound(m_tTrades) Then
                ReDim Preserve m_tTrades(UBound(m_tTrades) + 1)
            End If
            m_ltTradesIndex = m_ltTradesIndex + 1
        End If

        m_tTrades(m_ltTradesIndex).lBuyID = lBuyID
        m_tTrades(m_ltTradesIndex).sShareName = sShareName
        m_tTrades(m_ltTradesIndex).dDate = dDate
        m_tTrades(m_ltTradesIndex).fOutAmt = fOutAmt
        m_tTrades(m_ltTradesIndex).fInAmt = fInAmt
        m_tTrades(m_ltTradesIndex).fTradeAmt = fTradeAmt
        m_tTrades(m_ltTradesIndex).nDays = nDays
        m_tTrades(m_ltTradesIndex).lGALDEVIOEntryID = lGALDEVIOEntryID
        m_tTrades(m_ltTradesIndex).lTradeRiskID = lTradeRiskID
        m_tTrades(m_ltTradesIndex).fATRVE = fATRVE
        m_tTrades(m_ltTradesIndex).fMargin = fMargin
        m_tTrades(m_ltTradesIndex).fBrokerage = fBrokerage
        m_tTrades(m_ltTradesIndex).fTotalMargin = fTotalMargin
        m_tTrades(m_ltTradesIndex).fExposure = fExposure
        m_tTrades(m_ltTradesIndex).fCosts = fCosts
        m_tTrades(m_ltTradesIndex).fLeverage = fLeverage

        ' arrPos survives the later sort of ClosedTradeInfo, which is how GetSummaryAndChartValues
        ' finds the matching m_tTrades row for each sorted record.
        ClosedTradeInfo(m_ltTradesIndex).arrPos = m_ltTradesIndex

    End Sub
    ''' <summary>
    ''' Returns the largest bucket count rounded up to a multiple of 10. An empty array shows a
    ''' message and the function returns the Short default 0.
    ''' </summary>
    Private Function GetMaxTrades(ByRef m_tDistr() As typeDistribution) As Short
        Dim lUB As Short = -1
        Dim i As Short
        Dim sMax As Short
        Dim iRem As Short

        On Error Resume Next
        lUB = UBound(m_tDistr)
        On Error GoTo 0

        If lUB < 0 Then
            MsgBox("Empty array m_tDistr received in GetMaxTrades", MsgBoxStyle.Critical)
        Else
            sMax = 0
            For i = 0 To UBound(m_tDistr)
                If m_tDistr(i).nCount > sMax Then sMax = m_tDistr(i).nCount
            Next i

            'Round up to the nearest 10
            sMax = sMax + 9   'make it the next number
            i = sMax Mod 10   'get the remainder
            sMax = sMax - i   'remove remainder

            GetMaxTrades = sMax
        End If

    End Function

    ''' <summary>
    ''' Builds one record per buy transaction from tblSells rows in the date range, grouped by
    ''' BuyID. A buy is included when any of its sells is dated in range, its AllSold flag matches
    ''' bClosedTrade, and its latest sell is not after dEndDate. Buy, pyramid and sell amounts and
    ''' costs are totalled per trade, written to ClosedTradeInfo and passed to AddTrade. Returns
    ''' False after a message when no sell or no qualifying trade is found.
    ''' </summary>
    Private Function GetClosedRecords(ByRef frm As Form, ByVal dStartDate As Date, ByVal dEndDate As Date, ByVal bClosedTrade As Boolean, ByVal pb As ProgressBar) As Boolean
        'This function is used to get Closed Trades between the start and end dates

        Dim rsBuys As dao.Recordset
        Dim rsSells As dao.Recordset
        Dim rsPurchases As dao.Recordset
        Dim rsPyramids As dao.Recordset
        Dim sSQL As String
        Dim fInAmt As Double
        Dim fTradeAmt As Double
        Dim lSaveID As Integer
        Dim fSaveMargin As Double
        Dim fSaveLeverage As Double
        Dim fExposure As Double
        Dim fTotalMargin As Double
        Dim dDate As Date
        Dim dSellDate As Date
        Dim arrIndex As Short 'index of the ClosedTradeInfo array
        Dim sExitSignal As String = ""
        Dim fProfitLoss As Double
        Dim bFirstTime As Boolean = True
        Dim fMargin As Double
        Dim lTotalBuys As Double
        Dim lTotalSells As Double
        Dim lBuyDetailCosts As Double
        Dim lTotPartialSellCosts As Double
        Dim fInterest As Double
        Dim fLeverage As Double

        fMargin = 1000

        lCurrentProgress = 0

        'Reset some totals to 0
        fTotalMargin = 0
        fExposure = 0
        bFirstTime = True

        'Get all completed buy transaction details
        sSQL = "SELECT * FROM tblSells WHERE PortfolioID= " & tPortSettings.PortfolioID & " AND tblSells.TransactionDate >= " & CLng(dStartDate.ToOADate) & " And tblSells.TransactionDate <= " & CLng(dEndDate.ToOADate) & " ORDER BY tblSells.BuyID"
        rsSells = dbRalsaVel.OpenRecordset(sSQL)

        ' An empty sell range sets bNoTrades and returns False, with the message worded for closed
        ' trades or partial sells according to bClosedTrade.
        If rsSells.EOF Then
            If bClosedTrade Then
                MsgBox("No closed trades between " & dStartDate & " and " & dEndDate, MsgBoxStyle.Information)
            Else
                MsgBox("No partial sells trades between " & dStartDate & " and " & dEndDate, MsgBoxStyle.Information)
            End If
            rsSells.Close()
            ClosedInfo.bNoTrades = True
            rsSells = Nothing
            GetClosedRecords = False
            Exit Function
        End If

        ' DAO reports a full RecordCount only after moving to the last record, so the cursor goes
        ' to the end and back before the count is used as the progress maximum.
        rsSells.MoveLast()
        lMaxProgress = rsSells.RecordCount
        pb.Maximum = lMaxProgress
        rsSells.MoveFirst()
        ' Cost totals are zeroed per load, and everything added below comes only from trades
        ' accepted in this run.
        arrIndex = 0
        tCosts.fTotalBrokerage = 0
        tCosts.fTotalInterest = 0
        tCosts.lTotalTrades = 0
        tCosts.lTotalTransactions = 0
        tCosts.fTotalExposure = 0
        Do Until rsSells.EOF
            ' Both cost accumulators restart for each buy group.
            lBuyDetailCosts = 0
            lTotPartialSellCosts = 0

            ' Remembers the current group's BuyID; the skip loop at the end of the iteration
            ' advances past every sell row with this ID, so each buy is processed once.
            lSaveID = rsSells.Fields("BuyID").Value

            'Get the buy transaction details
            '*NOTE 4-14-18 I have added fInterest to this query to calculate SMS interest charges 
            '            This field will only be populated for margin loan accounts.
            sSQL = "SELECT tblBuys.ID AS ID, tblBuys.TransactionDate AS DATE1, tblBuys.ShareCode AS SHARE_CODE, " &
                                          "tblBuys.ShareName AS SHARE_NAME, tblBuys.ATRVE AS ATRVE, " &
                                          "tblBuys.Quantity AS QUANTITY, tblBuys.Price AS PRICE, " &
                                          "tblBuys.Brokerage AS BROKERAGE, tblRiskNames.Name AS ENTRY_RISK, " &
                                          "tblBuys.SectorName AS SECTOR_NAME, tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE," &
                                          "tblBuys.AllSold AS ALL_SOLD, tblBuys.TradeRiskID AS TRADE_RISK_ID , " &
                                          "tblBuys.GALDEVIOEntryID AS GALDEVIO_ENTRY_ID, tblBuys.MVR AS Margin, tblBuys!LevFactor as TradeLeverage, " &
                                          "tblBuys.MarketCap as MarketCap, tblBuys!Interest AS fInterest " &
                                          "From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals " &
                                          "WHERE " &
                                          "tblBuys.TradeRiskID=tblRiskNames.ID And " &
                                          "tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID And " &
                                          "tblBuys.ID = " & lSaveID & " AND " &
                                          "AllSold = " & bClosedTrade

            ' The joins need matching tblRiskNames and tblGALDEVIOEntrySignals rows, and AllSold
            ' is compared with bClosedTrade's text, True or False, so a closed run sees only fully
            ' sold buys and a partial run only buys still held; any other buy yields an empty
            ' recordset and is passed over.
            rsBuys = dbRalsaVel.OpenRecordset(sSQL)

            If Not rsBuys.EOF() Then
                ' A null or zero MVR is treated as 100 percent; margin later scales exposure as
                ' value / (100 / margin), so an MVR of 50 halves it.
                If IsDBNull(rsBuys.Fields("Margin").Value()) Then
                    fSaveMargin = 100
                ElseIf rsBuys.Fields("Margin").Value = 0 Then
                    fSaveMargin = 100
                Else
                    fSaveMargin = rsBuys.Fields("Margin").Value
                End If

                If IsDBNull(rsBuys.Fields("fInterest").Value()) Then
                    fInterest = 0
                Else
                    fInterest = rsBuys.Fields("fInterest").Value
                End If

                ' A zero leverage factor is treated as 1 so the later divisions by fLeverage leave
                ' values unchanged.
                fLeverage = 1
                If rsBuys.Fields("TradeLeverage").Value <> 0 Then fLeverage = rsBuys.Fields("TradeLeverage").Value
                ' dDate is never assigned in this function, so dSellDate starts at the Date
                ' default and the first sell's date always replaces it.
                dSellDate = dDate

                'get the partial sell details associated with this buy transaction
                sSQL = "SELECT * FROM tblSells WHERE tblSells.BuyID = " & rsBuys.Fields("ID").Value

                ' Every sell of this buy is read, whatever its date, to find the last sell date
                ' and that sell's exit signal; the trade counts as closed on its last sell.
                rsPurchases = dbRalsaVel.OpenRecordset(sSQL)
                If Not rsPurchases.EOF() Then
                    Do Until rsPurchases.EOF()
                        ' Only strictly later dates replace the current one, so among several
                        ' sells on the same last date the first one read supplies the exit signal.
                        If rsPurchases.Fields("TransactionDate").Value > dSellDate Then
                            dSellDate = rsPurchases.Fields("TransactionDate").Value
                            sExitSignal = GetGALDEVIOExitSignal(rsPurchases.Fields("GALDEVIOExitID").Value)
                        End If

                        rsPurchases.MoveNext()
                    Loop
                Else
                    MsgBox("Error In Data. " & vbCrLf & "No Sales recorded for " & rsBuys.Fields("Share_Code").Value & " up to " & dEndDate, MsgBoxStyle.Exclamation, "Statistics")
                    GetClosedRecords = False
                    Exit Function
                End If

                ' A trade whose last sell falls after dEndDate is left out entirely, even when
                ' earlier sells are in range, and arrIndex does not advance.
                If dSellDate > dEndDate Then
                    'Skip this parent trade if the last sell date is after the end date showing.
                Else
                    lTotalBuys = 0
                    lTotalSells = 0
                    fProfitLoss = 0

                    ' ClosedTradeInfo grows by one slot per accepted trade, starting fresh at (0)
                    ' for the first, so arrIndex always addresses the new last slot, the same
                    ' index AddTrade will use.
                    If Not bFirstTime Then
                        ReDim Preserve ClosedTradeInfo(UBound(ClosedTradeInfo) + 1)
                    Else
                        ReDim ClosedTradeInfo(0)
                        bFirstTime = False
                    End If

                    'Add details from the buy transaction
                    fTradeAmt = rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value
                    lTotalBuys = fTradeAmt
                    fInAmt = fTradeAmt   'Purchase cost
                    lBuyDetailCosts = rsBuys.Fields("BROKERAGE").Value
                    ' lTotPartialSellCosts carries the buy's interest charge here, while
                    ' lBuyDetailCosts gathers all brokerage for the trade; together they make the
                    ' trade's total costs.
                    lTotPartialSellCosts = fInterest

                    ' In tCosts, exposure and brokerage include the buy, the pyramids and every
                    ' sell; lTotalTrades counts the buy, one for all pyramids together and one per
                    ' sell, while lTotalTransactions counts one per trade.
                    tCosts.fTotalExposure = tCosts.fTotalExposure + (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value)
                    tCosts.fTotalBrokerage = tCosts.fTotalBrokerage + rsBuys.Fields("BROKERAGE").Value
                    tCosts.fTotalInterest = tCosts.fTotalInterest + fInterest
                    tCosts.lTotalTrades = tCosts.lTotalTrades + 1
                    tCosts.lTotalTransactions = tCosts.lTotalTransactions + 1

                    'Initialise these
                    fTotalMargin = (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value) / (100 / fSaveMargin)
                    fExposure = rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value
                    fSaveLeverage = rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value / fLeverage

                    'Add details of the Total Sells and balance of stock
                    sSQL = "SELECT Count(*) as TotalTrades, Sum(tblPyramids.Brokerage) as TotalBrokerage, Sum(tblPyramids.Quantity * tblPyramids.Price) as TotalValue " &
                                             "FROM tblPyramids WHERE tblPyramids.BuyID = " & rsBuys.Fields("ID").Value
                    ' An aggregate query without GROUP BY always returns one row; with no pyramids
                    ' TotalTrades is 0 and the sums are Null, so the sums are read only under the
                    ' count check.
                    rsPyramids = dbRalsaVel.OpenRecordset(sSQL)

                    'Add the portion of the Buy transaction sold with this sell to the Buy price
                    If rsPyramids.Fields("TotalTrades").Value <> 0 Then
                        fTradeAmt = rsPyramids.Fields("TotalValue").Value
                        lTotalBuys = lTotalBuys + fTradeAmt
                        fSaveLeverage = fSaveLeverage + (rsPyramids.Fields("TotalValue").Value / fLeverage)
                        fTotalMargin = fTotalMargin + (rsPyramids.Fields("TotalValue").Value / (100 / fSaveMargin))
                        fExposure = fExposure + rsPyramids.Fields("TotalValue").Value
                        tCosts.fTotalExposure = tCosts.fTotalExposure + rsPyramids.Fields("TotalValue").Value
                        tCosts.fTotalBrokerage = tCosts.fTotalBrokerage + rsPyramids.Fields("TotalBrokerage").Value
                        tCosts.lTotalTrades = tCosts.lTotalTrades + 1
                        lBuyDetailCosts = lBuyDetailCosts + rsPyramids.Fields("TotalBrokerage").Value
                    End If
                    rsPyramids.Close()

                    ' The sell recordset was already read to its end while finding the last sell,
                    ' so it is rewound before summing proceeds and brokerage.
                    rsPurchases.MoveFirst()
                    Do Until rsPurchases.EOF

                        tCosts.lTotalTrades = tCosts.lTotalTrades + 1
                        tCosts.fTotalBrokerage = tCosts.fTotalBrokerage + rsPurchases.Fields("BROKERAGE").Value
                        tCosts.fTotalExposure = tCosts.fTotalExposure + rsPurchases.Fields("Quantity").Value * rsPurchases.Fields("Price").Value
                        lBuyDetailCosts = lBuyDetailCosts + rsPurchases.Fields("BROKERAGE").Value

                        fTradeAmt = rsPurchases.Fields("Quantity").Value * rsPurchases.Fields("Price").Value
                        lTotalSells = lTotalSells + fTradeAmt

                        rsPurchases.MoveNext()
                    Loop

                    'Get the details for the closed trades
                    ClosedTradeInfo(arrIndex).BuyDate = rsBuys.Fields("Date1").Value
                    ClosedTradeInfo(arrIndex).SellDate = dSellDate
                    ClosedTradeInfo(arrIndex).Code = rsBuys.Fields("Share_Code").Value
                    ClosedTradeInfo(arrIndex).Sector = rsBuys.Fields("SECTOR_NAME").Value
                    ClosedTradeInfo(arrIndex).EntryRisk = rsBuys.Fields("ENTRY_RISK").Value
                    ClosedTradeInfo(arrIndex).ATRVE = rsBuys.Fields("ATRVE").Value
                    ClosedTradeInfo(arrIndex).EntrySignal = rsBuys.Fields("GALDEVIO_ENTRY_CODE").Value
                    ClosedTradeInfo(arrIndex).ExitSignal = sExitSignal
                    ClosedTradeInfo(arrIndex).TotalBuys = lTotalBuys
                    ClosedTradeInfo(arrIndex).TotalSells = lTotalSells
                    ClosedTradeInfo(arrIndex).Costs = lTotPartialSellCosts + lBuyDetailCosts
                    ' Worked example: a 10,000 buy with 20 brokerage, a 5,000 pyramid with 15,
                    ' sells of 16,000 with 25 and interest of 40 give costs of 100 and a net
                    ' profit of 16,000 - 15,000 - 100 = 900.
                    ClosedTradeInfo(arrIndex).NetProfit = lTotalSells - lTotalBuys - lTotPartialSellCosts - lBuyDetailCosts
                    ' With MVR 50 and leverage 1 in that example, ProfitR is 900 / 15,000 = 6
                    ' percent of exposure, ProfitL is the same against position size, and ProfitM
                    ' is 900 / 7,500 = 12 percent of margin.
                    ClosedTradeInfo(arrIndex).ProfitR = ClosedTradeInfo(arrIndex).NetProfit / fExposure
                    ClosedTradeInfo(arrIndex).ProfitL = ClosedTradeInfo(arrIndex).NetProfit / fSaveLeverage
                    ClosedTradeInfo(arrIndex).ProfitM = ClosedTradeInfo(arrIndex).NetProfit / fTotalMargin
                    ClosedTradeInfo(arrIndex).MarketCap = rsBuys.Fields("MarketCap").Value
                    ClosedTradeInfo(arrIndex).BuyID = rsBuys.Fields("ID").Value

                    ' fOutAmt receives total buys and fInAmt total sells, so the summary pass
                    ' reads fInAmt - fOutAmt - fCosts as the net result. fTradeAmt gets only the
                    ' first buy's cost, nDays the calendar days from buy to last sell, and
                    ' leverage the stored TradeLeverage value as read rather than the defaulted
                    ' fLeverage.
                    AddTrade(rsBuys.Fields("ID").Value,
                             rsBuys.Fields("Share_Name").Value, dSellDate,
                             lTotalBuys, lTotalSells,
                             fInAmt,
                             DateDiff(DateInterval.Day, rsBuys.Fields("Date1").Value, dSellDate),
                             rsBuys.Fields("GALDEVIO_ENTRY_ID").Value,
                             rsBuys.Fields("TRADE_RISK_ID").Value,
                             rsBuys.Fields("ATRVE").Value,
                             fSaveMargin,
                             rsBuys.Fields("BROKERAGE").Value,
                             fTotalMargin,
                             fExposure,
                             lBuyDetailCosts + lTotPartialSellCosts,
                             rsBuys.Fields("TradeLeverage").Value)

                    ' arrIndex counts accepted trades and advances in step with AddTrade's
                    ' m_ltTradesIndex, keeping ClosedTradeInfo and m_tTrades aligned.
                    arrIndex = arrIndex + 1

                    rsPurchases.Close()
                    rsPurchases = Nothing

                End If

            ElseIf bClosedTrade Then
                If Not rsBuys.EOF() Then
                    If rsBuys.Fields("ALL_SOLD").Value = True Then
                        MsgBox("Error in program" & vbCrLf & "Unable to obtain the Buy details For: " & vbCrLf & "Date: " & rsSells.Fields("TransactionDate").Value & " Qty: " & rsSells.Fields("Quantity").Value & " Price: " & rsSells.Fields("Price").Value)
                    End If
                End If

            End If

            ' Skips the remaining sell rows of the same BuyID; because the recordset is ordered by
            ' BuyID, the next iteration starts on the next buy or ends at EOF.
            Do
                rsSells.MoveNext()
                If rsSells.EOF Then Exit Do
            Loop Until rsSells.Fields("BuyID").Value <> lSaveID

            'Update progress bar value
            lCurrentProgress = lCurrentProgress + 1
            pb.Value = lCurrentProgress

        Loop
        ' Sells existed but none produced a trade, for example because every last sell fell after
        ' dEndDate or no buy matched the AllSold filter.
        If arrIndex = 0 Then
            If bClosedTrade Then
                MsgBox("No closed trades between " & dStartDate & " and " & dEndDate, MsgBoxStyle.Information)
            Else
                MsgBox("No partial sells trades between " & dStartDate & " and " & dEndDate, MsgBoxStyle.Information)
            End If
            GetClosedRecords = False
        Else
            ' Sets m_tTrades' upper bound to the last filled index before the sort and the summary
            ' pass use it.
            ReDim Preserve m_tTrades(m_ltTradesIndex)
            GetClosedRecords = True
        End If
    End Function

    ''' <summary>
    ''' Exports the summary to a new Excel workbook through late-bound automation: it writes fixed
    ''' labels, places the 42 m_sExcel values into their cells, aligns and autofits, and then makes
    ''' Excel visible. CreateObject fails when Excel is not installed.
    ''' </summary>
    Public Sub CopyToExcelSummaryTab()
        xlapp = CreateObject("excel.application")
        xlapp.Workbooks.Add()
        ' The workbook stays hidden while cells are written and is shown once the sheet is
        ' complete.
        xlapp.Visible = False

        'Tidy up summary tab
        With xlapp.ActiveSheet
            .Range("A1", "F1").Merge()
            .Range("C2", "C2") = "Profit Trades"
            .Range("D2", "D2") = "Loss Trades"
            .Range("E2", "E2") = "All Trades"
            ' Row labels sit in merged A:B cells with the profit, loss and all-trades headers in
            ' row 2; the drawdown and cost blocks below follow the same pattern.
            .Range("A2", "B2").Merge()
            .Range("A2", "B2") = "Trades : "
            .Range("A3", "B3").Merge()
            .Range("A3", "B3") = "Count : "
            .Range("A4", "B4").Merge()
            .Range("A4", "B4") = "Profit or Loss : "
            .Range("A5", "B5").Merge()
            .Range("A5", "B5") = "Ave Profit or Loss : "
            .Range("A6", "B6").Merge()
            .Range("A6", "B6") = "Profit or Loss % : "
            .Range("A7", "B7").Merge()
            .Range("A7", "B7") = "Ave Holding Days : "
            .Range("A8", "B8").Merge()
            .Range("A8", "B8") = "Ave Position Size : "
            .Range("A9", "B9").Merge()
            .Range("A9", "B9") = "Profit / Total Trades : "
            .Range("A10", "B10").Merge()
            .Range("A10", "B10") = "Profit Ratio : "
            .Range("D9", "E9").Merge()
            .Range("D9", "E9") = "Max Consecutive Profit Trades : "
            .Range("D10", "E10").Merge()
            .Range("D10", "E10") = "Max Consecutive Loss Trades : "
            .Range("A13", "F13").Merge()
            .Range("A13", "F13") = "DrawDown"
            .Range("B14", "C14").Merge()
            .Range("B14", "C14") = "Total Profit or Loss : "
            .Range("A15", "B15").Merge()
            .Range("A15", "B15") = "Max Drawdown Amt : "
            .Range("A16", "B16").Merge()
            .Range("A16", "B16") = "Drawdown % : "
            .Range("A17", "B17").Merge()
            .Range("A17", "B17") = "Date of Max Drawdown : "
            .Range("D15", "E15").Merge()
            .Range("D15", "E15") = "Max Drawdown % : "
            .Range("D16", "E16").Merge()
            .Range("D16", "E16") = "Drawdown Amt : "
            .Range("D17", "E17").Merge()
            .Range("D17", "E17") = "Date of Max Drawdown % : "
            .Range("B20", "B20") = "Costs"
            .Range("C21", "C21") = "Brokerage"
            .Range("D21", "D21") = "Intrest"
            .Range("E21", "E21") = "All"
            .Range("B22", "B22") = "Total:"
            .Range("B23", "B23") = "Average $:"
            .Range("B24", "B24") = "Average %:"
            .Range("B26", "B26") = "Costs Per Transaction"
            .Range("C27", "C27") = "Brokerage"
            .Range("B28", "B28") = "Average $:"
            .Range("B29", "B29") = "Average %:"

            ' m_sExcel maps by position: 0 to 17 fill rows 3 to 8 in columns C, D and E, 18 to 23
            ' fill columns C and F of rows 9 to 11, 24 to 30 the drawdown block, 31 to 39 the cost
            ' rows 22 to 24, and 40 and 41 rows 28 and 29. Reordering m_sExcel means moving these
            ' cells too.
            .Range("C3") = m_sExcel(0)
            .Range("D3") = m_sExcel(1)
            .Range("E3") = m_sExcel(2)
            .Range("C4") = m_sExcel(3)
            .Range("D4") = m_sExcel(4)
            .Range("E4") = m_sExcel(5)
            .Range("C5") = m_sExcel(6)
            .Range("D5") = m_sExcel(7)
            .Range("E5") = m_sExcel(8)
            .Range("C6") = m_sExcel(9)
            .Range("D6") = m_sExcel(10)
            .Range("E6") = m_sExcel(11)
            .Range("C7") = m_sExcel(12)
            .Range("D7") = m_sExcel(13)
            .Range("E7") = m_sExcel(14)
            .Range("C8") = m_sExcel(15)
            .Range("D8") = m_sExcel(16)
            .Range("E8") = m_sExcel(17)
            .Range("C9") = m_sExcel(18)
            .Range("F9") = m_sExcel(19)
            .Range("C10") = m_sExcel(20)
            .Range("F10") = m_sExcel(21)
            .Range("C11") = m_sExcel(22)
            .Range("F11") = m_sExcel(23)

            .Range("D14") = m_sExcel(24)
            .Range("C15") = m_sExcel(25)
            .Range("F15") = m_sExcel(26)
            .Range("C16") = m_sExcel(27)
            .Range("F16") = m_sExcel(28)
            .Range("C17") = m_sExcel(29)
            .Range("F17") = m_sExcel(30)

            .Range("C22") = m_sExcel(31)
            .Range("D22") = m_sExcel(32)
            .Range("E22") = m_sExcel(33)
            .Range("C23") = m_sExcel(34)
            .Range("D23") = m_sExcel(35)
            .Range("E23") = m_sExcel(36)
            .Range("C24") = m_sExcel(37)
            .Range("D24") = m_sExcel(38)
            .Range("E24") = m_sExcel(39)

            .Range("C28") = m_sExcel(40)
            .Range("C29") = m_sExcel(41)

            'Formatting
            .Range("A1", "Z1").HorizontalAlignment = -4108
            .Range("A2", "B12").HorizontalAlignment = -4152
            .Range("D9", "E18").HorizontalAlignment = -4152
            .Columns("A:Z").EntireColumn.AutoFit()
        End With
        xlapp.Visible = True

    End Sub
    ''' <summary>
    ''' Builds one record per partial sell returned by GetPartialSells for the range, rather than
    ''' one per buy. For each sell it reads the sell row and its buy, applies the DATES_OPEN_CLOSED
    ''' window when that mode is active, and stores the buy amount, sell proceeds, interest and sell
    ''' brokerage in ClosedTradeInfo before calling AddTrade. Returns False after a message when
    ''' there are no partial sells or a sell or buy row cannot be found.
    ''' </summary>
    Private Function GetPartialSellsRecords(ByVal dStartDate As Date, ByVal dEndDate As Date) As Boolean
        'This Function populates the following array from the database.
        'with the variables from after the From. to the end before the To.
        Dim rsBuys As dao.Recordset
        Dim rsSells As dao.Recordset
        Dim lSellCount As Integer
        Dim tPartialSells() As tPSellsDetails
        Dim i As Short
        Dim tp As tPyrDetails
        Dim fBrokerageClosed As Double
        Dim lTrade As Integer
        Dim fTotalBuys As Double
        Dim fTotalSells As Double
        Dim fTotalBrokerage As Double
        Dim lTotalTransactions As Integer
        Dim fNetProceeds As Double
        Dim dFirstTime As Boolean
        Dim dSellDate As Date
        Dim dBuyDate As Date
        Dim fMargin As Double
        Dim fTotalMargin As Double
        Dim fExposure As Double
        Dim nHoldDays As Short
        Dim fTradeAmt As Double
        Dim fTotalExposure As Double
        Dim fMargin2 As Double
        Dim fInterest As Double
        Dim fInAmt As Double
        Dim fSellBrokerage As Double
        Dim bFirstTime As Boolean = True

        lCurrentProgress = 0

        ' Seeded 20 days after now so the first real buy date is always earlier and replaces it in
        ' the minimum search below.
        g_dFirstBuyDate = DateAdd(DateInterval.Day, 20, Now())

        ReDim tPartialSells(0)

        'Get the partial sells between the start and end dates
        Call GetPartialSells(lSellCount, tPartialSells, tp, fBrokerageClosed, 0, dStartDate, dEndDate, True)

        If lSellCount = 0 Then
            frmProgress.Close()
            MsgBox("There are no partial Sell transactions for the period specified", MsgBoxStyle.Information)
            ClosedInfo.bNoTrades = True
            GetPartialSellsRecords = False
            Exit Function
        End If

        i = 0
        tCosts.fTotalBrokerage = 0
        tCosts.fTotalInterest = 0
        tCosts.lTotalTrades = 0
        tCosts.lTotalTransactions = 0
        tCosts.fTotalExposure = 0

        ' Brokerage starts from fBrokerageClosed rather than zero, and this loader adds no
        ' per-sell brokerage to tCosts.
        tCosts.fTotalBrokerage = fBrokerageClosed

        lMaxProgress = UBound(tPartialSells) * 2

        ' Indices 0 to UBound - 1 are processed; the last element of tPartialSells is not read by
        ' this loop.
        Do While i < UBound(tPartialSells)
            dFirstTime = True

            rsSells = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells WHERE ID = " & tPartialSells(i).lSellID)
            If rsSells.EOF Then
                MsgBox("Error in program, unable to locate SellID", MsgBoxStyle.Critical)
                rsSells.Close()
                GetPartialSellsRecords = False
                Exit Function
            End If

            dSellDate = rsSells.Fields("TransactionDate").Value

            'Get the buy transaction details
            '*NOTE 4-14-18 I have added fInterest to this query to calculate SMS interest charges 
            '            This field will only be populated for margin loan accounts.
            Dim sSQL As String = "SELECT tblBuys.TransactionDate AS DATE1, tblBuys.ID AS ID, tblBuys!LevFactor AS TradeLeverage, " &
                                         "tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, " &
                                         "tblBuys.Quantity AS QUANTITY, tblBuys.Price AS PRICE, " &
                                         "tblBuys.TradeRiskID AS TRADE_RISK_ID , tblBuys.ATRVE AS ATRVE, " &
                                         "tblBuys.GALDEVIOEntryID AS GALDEVIO_ENTRY_ID, " &
                                         "tblBuys.MVR AS MARGIN, tblBuys.Brokerage AS BROKERAGE, " &
                                         "tblBuys!Interest as INTEREST, " &
                                         "tblRiskNames.Name AS ENTRY_RISK, " &
                                         "tblBuys.MarketCap as MarketCap, tblBuys.SectorName AS SECTOR_NAME, tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE " &
                                  "From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals " &
                                  "WHERE " &
                                         "tblBuys.TradeRiskID=tblRiskNames.ID And " &
                                         "tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID And " &
                                         "tblBuys.ID = " & rsSells.Fields("BuyID").Value
            rsBuys = dbRalsaVel.OpenRecordset(sSQL)

            If rsBuys.BOF Then
                MsgBox("Error in program, unable to locate BuyID", MsgBoxStyle.Critical)
                GetPartialSellsRecords = False
                Exit Function
            End If

            dBuyDate = rsBuys.Fields("Date1").Value

            ' In DATES_OPEN_CLOSED mode a sell counts only if its buy is dated on or after
            ' dStartDate and the sell on or before dEndDate, compared as whole day numbers; in
            ' other modes the test below passes regardless of dFirstTime.
            If m_lStatsType = 3 Then
                If ((CLng(dBuyDate.ToOADate) >= CLng(dStartDate.ToOADate)) And (CLng(dSellDate.ToOADate) <= CLng(dEndDate.ToOADate))) Then
                    dFirstTime = True
                Else
                    dFirstTime = False
                End If
            End If

            If m_lStatsType <> 3 Or dFirstTime Then
                ' ClosedTradeInfo grows one slot per accepted sell and lTrade, starting at the
                ' Integer default 0, indexes the new slot in step with AddTrade's own index.
                If Not bFirstTime Then
                    ReDim Preserve ClosedTradeInfo(UBound(ClosedTradeInfo) + 1)
                Else
                    ReDim ClosedTradeInfo(0)
                    bFirstTime = False
                End If


                ' A null or zero MVR is treated as 100 percent, as in GetClosedRecords.
                If IsDBNull(rsBuys.Fields("Margin").Value()) Then
                    fMargin2 = 100
                ElseIf rsBuys.Fields("Margin").Value = 0 Then
                    fMargin2 = 100
                Else
                    fMargin2 = rsBuys.Fields("Margin").Value
                End If

                If IsDBNull(rsBuys.Fields("Interest").Value()) Then
                    fInterest = 0
                Else
                    fInterest = rsBuys.Fields("Interest").Value
                End If

                tCosts.fTotalInterest = tCosts.fTotalInterest + fInterest
                tCosts.lTotalTrades = tCosts.lTotalTrades + 1
                ' lTotalTransactions adds the transaction count carried in the partial-sell
                ' record, while lTotalTrades counts one per accepted sell.
                tCosts.lTotalTransactions = tCosts.lTotalTransactions + tPartialSells(i).lTotalTransactions

                ' Keeps the earliest buy date among accepted sells.
                If g_dFirstBuyDate > rsBuys.Fields("Date1").Value Then
                    g_dFirstBuyDate = rsBuys.Fields("Date1").Value
                End If

                fTotalBuys = 0
                fTotalSells = 0
                fTotalBrokerage = 0

                'Get Buy Amount by adding the amount traded on the closed buy.
                fTotalBuys = tPartialSells(i).fTotalMargin

                'Get the sell value
                fTotalSells = rsSells.Fields("Quantity").Value * rsSells.Fields("Price").Value

                ' The buy side of a partial sell is the margin amount carried in its tPartialSells
                ' record, not the full buy value; proceeds are quantity times price of this one
                ' sell, and its brokerage is kept apart as a cost.
                fSellBrokerage = rsSells.Fields("BROKERAGE").Value

                'Get Buy brokerage and add to what was traded on that parcel of stock
                fTradeAmt = (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value) / (100 / fMargin2) + rsBuys.Fields("BROKERAGE").Value

                ' fTradeAmt, passed to AddTrade, is the buy's margin share plus buy brokerage:
                ' 1,000 shares at 10 with MVR 50 and brokerage 20 give 10,000 / 2 + 20 = 5,020.
                fTotalMargin = tPartialSells(i).fTotalMargin
                fExposure = tPartialSells(i).fExposure

                ' Interest becomes a cost of the sell: costs are interest plus this sell's
                ' brokerage, and net profit is proceeds minus the margin-based buy amount minus
                ' both.
                fInAmt = fInterest

                tCosts.fTotalExposure = fExposure


                ClosedTradeInfo(lTrade).BuyDate = rsBuys.Fields("Date1").Value
                ClosedTradeInfo(lTrade).SellDate = dSellDate
                ClosedTradeInfo(lTrade).Code = rsBuys.Fields("Share_Code").Value
                ClosedTradeInfo(lTrade).Sector = rsBuys.Fields("SECTOR_NAME").Value
                ClosedTradeInfo(lTrade).EntryRisk = rsBuys.Fields("ENTRY_RISK").Value
                ClosedTradeInfo(lTrade).ATRVE = rsBuys.Fields("ATRVE").Value
                ClosedTradeInfo(lTrade).EntrySignal = rsBuys.Fields("GALDEVIO_ENTRY_CODE").Value
                ClosedTradeInfo(lTrade).ExitSignal = GetGALDEVIOExitSignal(rsSells.Fields("GALDEVIOExitID").Value)
                ClosedTradeInfo(lTrade).TotalBuys = fTotalBuys
                ClosedTradeInfo(lTrade).TotalSells = fTotalSells
                ClosedTradeInfo(lTrade).Costs = fInAmt + fSellBrokerage
                ' Example: proceeds of 6,000 against a buy amount of 5,000, with interest 30 and
                ' brokerage 20, give a net profit of 950.
                ClosedTradeInfo(lTrade).NetProfit = fTotalSells - fTotalBuys - fInAmt - fSellBrokerage
                ClosedTradeInfo(lTrade).ProfitR = ClosedTradeInfo(lTrade).NetProfit / fExposure
                ' ProfitL divides by the TotalPosSize from the partial-sell record, while ProfitR
                ' and ProfitM use its exposure and margin.
                ClosedTradeInfo(lTrade).ProfitL = ClosedTradeInfo(lTrade).NetProfit / tPartialSells(i).TotalPosSize
                ClosedTradeInfo(lTrade).ProfitM = ClosedTradeInfo(lTrade).NetProfit / fTotalMargin
                ClosedTradeInfo(lTrade).MarketCap = rsBuys.Fields("MarketCap").Value
                ClosedTradeInfo(lTrade).BuyID = rsBuys.Fields("ID").Value

                ' The record's fields are written at lTrade before it advances; AddTrade then
                ' writes arrPos into that same slot through its own index.
                lTrade = lTrade + 1

                'Sub to add trade info to the m_tTrades array
                'This is passed through to the api and screen to sort, then this same sub
                'is used to add the array info to the database for future use.
                AddTrade(rsBuys.Fields("ID").Value,
                         rsBuys.Fields("Share_Name").Value,
                         rsSells.Fields("TransactionDate").Value,
                         fTotalBuys, fTotalSells, fTradeAmt,
                         DateDiff(DateInterval.Day, rsBuys.Fields("Date1").Value, rsSells.Fields("TransactionDate").Value),
                         rsBuys.Fields("GALDEVIO_ENTRY_ID").Value,
                         rsBuys.Fields("TRADE_RISK_ID").Value,
                         rsBuys.Fields("ATRVE").Value,
                         fMargin2,
                         rsBuys.Fields("BROKERAGE").Value,
                         fTotalMargin,
                         fExposure,
                         fSellBrokerage + fInAmt,
                         rsBuys.Fields("TradeLeverage").Value)
                rsBuys.Close()
                rsSells.Close()
            End If
            i = i + 1
        Loop
        GetPartialSellsRecords = True
    End Function

    ''' <summary>
    ''' Walks ClosedTradeInfo in sorted order, reading each trade's m_tTrades row through arrPos,
    ''' and accumulates profit and loss counts, totals, exposure, margin, holding days and longest
    ''' runs into tSummary. After each trade it appends a cumulative chart point, updates the three
    ''' bucket sets, extends the daily profit series and checks drawdown. Afterwards it derives
    ''' averages and percentages, drops the spare slot of tProfitByTime and fills signal names
    ''' through AddAllEntrySignals.
    ''' </summary>
    Public Sub GetSummaryAndChartValues()

        'Get totals for profit and los trades (number and amount
        'and create an array for chartting
        Dim i As Integer
        Dim a As Integer
        Dim lSaveProfitTrades As Integer
        Dim lSaveLossTrades As Integer
        Dim fTotalProfit As Double
        Dim fTotalLoss As Double
        Dim fTrading As Double
        Dim fTotalInfo As Double
        Dim lProfitHoldDays As Integer
        Dim lLossHoldDays As Integer
        Dim lConsProftTrades As Integer
        Dim lConsLossTrades As Integer
        Dim g_DAvgLoss As Double
        Dim g_DAvgProft As Double
        Dim dMaxDDAmt As Double
        Dim dMaxDDAmt2 As Double
        Dim dSellDate As Date
        Dim nVolType As Integer
        Dim sSignal As Byte

        'Initialise total value
        tSummary.fMaxDDAmt = 0
        tSummary.fMaxDDPer = -10000

        ' tSummary is replaced with a default record, so every summary field, the drawdown maxima
        ' included, starts this pass at zero.
        Dim NullSummary1 As UDTClosedSummary
        tSummary = NullSummary1

        ' ReDim without Preserve clears every bucket; index 0 of each array is the total row, and
        ' the upper bounds give 2 volatility groups, 3 risk levels and 17 signal slots.
        ReDim tProfitVolAnalysis(2)
        ReDim tLossVolAnalysis(2)
        ReDim tAllVolAnalysis(2)
        ReDim tAllEntryAnalysis(3)
        ReDim tProfitEntryAnalysis(3)
        ReDim tLossEntryAnalysis(3)
        ReDim tAllSignalAnalysis(17)
        ReDim tProfitSignalAnalysis(17)
        ReDim tLossSignalAnalysis(17)

        'Initialise
        ReDim m_tDistr(99)
        Dim sStart As Short = -98
        Dim sEnd As Integer = UBound(m_tDistr)
        For i = 0 To sEnd
            m_tDistr(i).nMin = sStart - 2
            m_tDistr(i).nMax = sStart
            sStart = sStart + 2
        Next i

        m_tDistr(0).nMin = -2000
        m_tDistr(UBound(m_tDistr)).nMax = 1000

        ' The first pass restarts tClosedCharts and tProfitByTime at a single slot; later passes
        ' add one chart point each.
        For i = 0 To UBound(ClosedTradeInfo)
            If i = 0 Then
                ReDim tClosedCharts(0)
                ReDim tProfitByTime(0)
            Else
                ReDim Preserve tClosedCharts(UBound(tClosedCharts) + 1)
            End If
            a = ClosedTradeInfo(i).arrPos

            ' A trade is a profit only when sell proceeds exceed buys plus costs, and both
            ' branches compute the same net value. Example: buys 10,000, sells 10,500 and costs 60
            ' give 440; sells of 10,030 give -30; proceeds exactly equal to buys plus costs give 0
            ' and count as a loss.
            If m_tTrades(a).fInAmt > (m_tTrades(a).fOutAmt + m_tTrades(a).fCosts) Then
                'We are adding a Profit Trade
                fTrading = (m_tTrades(a).fInAmt - m_tTrades(a).fOutAmt) - m_tTrades(a).fCosts
                lSaveProfitTrades = lSaveProfitTrades + 1
                fTotalProfit = fTotalProfit + fTrading

                fTotalInfo = fTotalInfo + fTrading

                ' Exposure and margin are totalled per side for the percentage and position-size
                ' averages worked out after the loop.
                tSummary.fTotalExposureProfit += m_tTrades(a).fExposure
                tSummary.fTotalMarginProfit += m_tTrades(a).fTotalMargin

                lProfitHoldDays = lProfitHoldDays + m_tTrades(a).nDays
                ' Each profit extends the current winning run and ends any losing run; tSummary
                ' keeps the longest run of each kind.
                lConsProftTrades = lConsProftTrades + 1
                If lConsProftTrades > tSummary.lConsProftTrades Then tSummary.lConsProftTrades = lConsProftTrades
                lConsLossTrades = 0
            Else
                'We are adding a Loss Trade
                fTrading = (m_tTrades(a).fInAmt - m_tTrades(a).fCosts) - m_tTrades(a).fOutAmt
                lSaveLossTrades = lSaveLossTrades + 1
                fTotalLoss = fTotalLoss + fTrading
                fTotalInfo = fTotalInfo + fTrading

                tSummary.fTotalExposureLoss += m_tTrades(a).fExposure
                tSummary.fTotalMarginLoss += m_tTrades(a).fTotalMargin

                lLossHoldDays = lLossHoldDays + m_tTrades(a).nDays
                lConsLossTrades = lConsLossTrades + 1
                If lConsLossTrades > tSummary.lConsLossTrades Then
                    tSummary.lConsLossTrades = lConsLossTrades
                End If
                lConsProftTrades = 0
            End If

            ' Running averages are recomputed after every trade so each chart point reflects the
            ' trades up to and including this one.
            If lSaveProfitTrades > 0 Then
                g_DAvgProft = fTotalProfit / lSaveProfitTrades
            Else
                g_DAvgProft = 0
            End If
            ' With no losses yet, the average loss is set to the average profit, so the ratio
            ' below is 1 when that average is nonzero and 0 otherwise.
            If lSaveLossTrades > 0 Then
                g_DAvgLoss = fTotalLoss / lSaveLossTrades
            Else
                g_DAvgLoss = g_DAvgProft
            End If

            'Add to array for chartting
            tClosedCharts(UBound(tClosedCharts)).fProfitLoss = fTotalInfo
            ' The profit ratio is average profit over absolute average loss, kept to three
            ' decimals: wins averaging 300 against losses averaging -200 give 1.500.
            If g_DAvgLoss = 0 Then
                tClosedCharts(UBound(tClosedCharts)).fProfitRatio = Format(0, "0.000")
            Else
                tClosedCharts(UBound(tClosedCharts)).fProfitRatio = Format((g_DAvgProft / System.Math.Abs(g_DAvgLoss)), "0.000")
            End If
            ' Win rate in percent after this trade: 3 wins out of 5 trades give 60.000.
            tClosedCharts(UBound(tClosedCharts)).fWinRate = Format((lSaveProfitTrades / (lSaveProfitTrades + lSaveLossTrades)) * 100, "0.000")

            'Volatility Analysis
            GetVolatilityAnalyis(m_tTrades(a).fATRVE, fTrading, m_tTrades(a).nDays, m_tTrades(a).fExposure, m_tTrades(a).fTotalMargin, m_tTrades(a).fLeverage)

            'Entry risk analysis
            GetEntryAnalyis(m_tTrades(a).lTradeRiskID, fTrading, m_tTrades(a).nDays, m_tTrades(a).fExposure, m_tTrades(a).fTotalMargin, m_tTrades(a).fLeverage)

            'Get Signal analysis
            GetSignalAnalyis(m_tTrades(a).lGALDEVIOEntryID, fTrading, m_tTrades(a).nDays, m_tTrades(a).fExposure, m_tTrades(a).fTotalMargin, m_tTrades(a).fLeverage)

            ' The first trade, or any trade dated after the latest date seen, opens a new day and
            ' the daily series is backfilled up to it. dSellDate starts at the Date default, which
            ' equals CDate("12:00:00 AM"), so the first trade always takes this branch.
            If m_tTrades(a).dDate > dSellDate Or dSellDate = CDate("12:00:00 AM") Then
                dSellDate = m_tTrades(a).dDate

                'Backfill 
                BackFillProfitLoss(fTotalInfo, m_tTrades(a).dDate)
                ' Drawdown is measured once per sell date so it sees that day's final total: while
                ' the next sorted trade shares this date the check waits, and when the index test
                ' fails it is taken at once.
                If i + 1 < UBound(ClosedTradeInfo) Then
                    nVolType = ClosedTradeInfo(i + 1).arrPos
                    ' nVolType here holds the next sorted record's m_tTrades index, used only to
                    ' compare dates.
                    If m_tTrades(nVolType).dDate <> dSellDate Then
                        GetMaxDrawDown(fTotalInfo, dMaxDDAmt, dMaxDDAmt2, m_tTrades(a).dDate)
                    End If
                Else
                    GetMaxDrawDown(fTotalInfo, dMaxDDAmt, dMaxDDAmt2, m_tTrades(a).dDate)
                End If

            Else
                ' A trade dated no later than the latest one folds into the last filled daily
                ' point, which sits at UBound - 1 because the series keeps a spare slot at the
                ' end.
                tProfitByTime(UBound(tProfitByTime) - 1).fProfitLoss = fTotalInfo
                tProfitByTime(UBound(tProfitByTime) - 1).dDate = m_tTrades(a).dDate
                If i + 1 < UBound(ClosedTradeInfo) Then
                    nVolType = ClosedTradeInfo(i + 1).arrPos
                    If m_tTrades(nVolType).dDate <> dSellDate Then
                        GetMaxDrawDown(fTotalInfo, dMaxDDAmt, dMaxDDAmt2, m_tTrades(a).dDate)
                    End If
                Else
                    GetMaxDrawDown(fTotalInfo, dMaxDDAmt, dMaxDDAmt2, m_tTrades(a).dDate)
                End If

            End If

            ' DoEvents runs on iterations 1, 101, 201 and so on, letting the interface respond
            ' during long passes.
            If i Mod 100 = 1 Then
                Application.DoEvents()
            End If

            lCurrentProgress = lCurrentProgress + 1
        Next i

        tSummary.lProfitTrades = lSaveProfitTrades
        tSummary.lLossTrades = lSaveLossTrades
        tSummary.fTotalProfit = fTotalProfit
        tSummary.fTotalLoss = fTotalLoss

        ' Averages stay at 0 for a side with no trades.
        If tSummary.lProfitTrades <> 0 Then tSummary.fAvgProft = tSummary.fTotalProfit / tSummary.lProfitTrades
        If tSummary.lLossTrades <> 0 Then tSummary.fAvgLoss = tSummary.fTotalLoss / tSummary.lLossTrades

        ' Percentages are total result over total exposure for each side; zero exposure leaves the
        ' field at 0.
        If Not tSummary.fTotalExposureProfit = 0 Then tSummary.fProfitPer = tSummary.fTotalProfit / tSummary.fTotalExposureProfit
        If Not tSummary.fTotalExposureLoss = 0 Then tSummary.fLossPer = tSummary.fTotalLoss / tSummary.fTotalExposureLoss

        If tSummary.lProfitTrades <> 0 Then tSummary.fAvgPosSizeProfit = tSummary.fTotalExposureProfit / tSummary.lProfitTrades
        If tSummary.lLossTrades <> 0 Then tSummary.fAvgPosSizeLoss = tSummary.fTotalExposureLoss / tSummary.lLossTrades

        If lSaveProfitTrades <> 0 Then tSummary.lAvgHoldDaysProfit = lProfitHoldDays / lSaveProfitTrades
        If lSaveLossTrades <> 0 Then tSummary.lAvgHoldDaysLoss = lLossHoldDays / lSaveLossTrades
        tSummary.lAvgHoldDaysAll = (lLossHoldDays + lProfitHoldDays) / (lSaveProfitTrades + lSaveLossTrades)

        'Get Profit/Loss by Time for Account Size chart
        ReDim Preserve tProfitByTime(UBound(tProfitByTime) - 1)

        'Add all entry signals even if there are no trades
        AddAllEntrySignals()
    End Sub

    ''' <summary>
    ''' Tracks the peak cumulative result and the lowest result since that peak, recording the
    ''' largest fall in amount and in percent of the peak with their dates. The caller keeps
    ''' fMaxAmount and fMinAmount between calls, both starting at 0. Example: totals 100, 150, 90,
    ''' 120, 60 set the peak to 150, then record a fall of 60 (40 percent), then 90 (60 percent);
    ''' 120 is neither a new peak nor a new low and changes nothing.
    ''' </summary>
    Public Sub GetMaxDrawDown(ByRef fTotalProfitLoss As Double, ByRef fMaxAmount As Double, ByRef fMinAmount As Double, ByRef dSellDate As Date)
        'fMaxAmount is the Max amount gained, still retain the Max amount even if currently less.
        'fMin Amount is the Min amount over the fMaxAmount mount.
        'If Min is then greater than Max mount then set fMaxAmount to the Min amount.
        Try
            ' A new peak resets the low to the same value, so the next fall is measured from this
            ' peak.
            If fTotalProfitLoss > fMaxAmount Then
                fMaxAmount = fTotalProfitLoss
                fMinAmount = fTotalProfitLoss
            ElseIf fTotalProfitLoss < fMinAmount Then
                fMinAmount = fTotalProfitLoss
                If fMaxAmount - fMinAmount > tSummary.fMaxDDAmt Then
                    tSummary.fMaxDDAmt = fMaxAmount - fMinAmount
                    If fMaxAmount > 0 Then tSummary.fMaxDDAmtPerc = (fMaxAmount - fMinAmount) / fMaxAmount
                    tSummary.dMaxDDAmtDate = dSellDate
                End If
                ' Percentages need a positive peak: while the cumulative result has never risen
                ' above 0, a fall is recorded as an amount only.
                If fMaxAmount > 0 Then
                    If (fMaxAmount - fMinAmount) / fMaxAmount > tSummary.fMaxDDPer Then
                        tSummary.fMaxDDPer = (fMaxAmount - fMinAmount) / fMaxAmount
                        tSummary.dMaxDDPercDate = dSellDate
                        tSummary.fMaxDDPercAmt = fMaxAmount - fMinAmount
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetMaxDrawDown of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Extends tProfitByTime so every day GetNextTradingDay steps through, from the last filled
    ''' point up to dCurrentSellDate, has an entry carrying the previous total, then sets the last
    ''' point to fTotalProfitLoss. Example: a Monday point at 500, GetNextTradingDay giving Tuesday
    ''' then Wednesday, and a Wednesday total of 700 add Tuesday and Wednesday at 500, then set
    ''' Wednesday to 700.
    ''' </summary>
    Public Sub BackFillProfitLoss(ByRef fTotalProfitLoss As Double, ByRef dCurrentSellDate As Date)
        Dim dDate As Date
        Dim lErr As Integer

        Try
            ' The first call only fills slot 0 and opens the spare slot, since there is no earlier
            ' point to copy from.
            If UBound(tProfitByTime) = 0 Then
                tProfitByTime(UBound(tProfitByTime)).fProfitLoss = fTotalProfitLoss
                lErr = 50
                tProfitByTime(UBound(tProfitByTime)).dDate = dCurrentSellDate
                ReDim Preserve tProfitByTime(UBound(tProfitByTime) + 1)
            Else
                lErr = 80
                ' The walk starts from the day GetNextTradingDay gives after the last filled date
                ' and repeats from each newly added date.
                dDate = GetNextTradingDay(tProfitByTime(UBound(tProfitByTime) - 1).dDate)

                lErr = 90
                ' When the next day given is already after dCurrentSellDate, nothing is added and
                ' only the last existing point takes the new total.
                Do While dDate <= dCurrentSellDate
                    lErr = 100
                    tProfitByTime(UBound(tProfitByTime)).fProfitLoss = tProfitByTime(UBound(tProfitByTime) - 1).fProfitLoss

                    tProfitByTime(UBound(tProfitByTime)).dDate = dDate

                    ' Each added point grows the array, keeping one unfilled slot at the end.
                    ReDim Preserve tProfitByTime(UBound(tProfitByTime) + 1)
                    dDate = GetNextTradingDay(tProfitByTime(UBound(tProfitByTime) - 1).dDate)
                Loop

                lErr = 150
                tProfitByTime(UBound(tProfitByTime) - 1).fProfitLoss = fTotalProfitLoss
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure BackFillProfitLoss of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Adds one trade to the volatility buckets: bucket 1 when its ATRVE is below the portfolio's
    ''' ATRVE setting, bucket 2 otherwise, equality included. The figures go to total slot 0 and the
    ''' bucket in tAllVolAnalysis, and to slot 0 and the bucket of the loss or profit array; a
    ''' result of zero counts as a loss. Any exception is caught and shown in a message box, leaving
    ''' that trade's totals partly updated.
    ''' </summary>
    Public Sub GetVolatilityAnalyis(ByRef fATRVE As Double, ByRef fProfitLoss As Double, ByRef iHoldDays As Short, ByRef fExposure As Double, ByRef fMargin As Double, ByRef fLeverage As Double)
        Dim iArrPos As Short
        Dim iPosStart As Short
        Dim iPos As Short
        Dim sSignal As Object
        Dim fDSDNum As Double
        Dim lErr As Integer

        'Get index of trade restults
        Try
            If fATRVE < tPortSettings.ATRVE Then
                iPos = 1
                sSignal = "Low Volatility"
                lErr = 50
            Else
                iPos = 2
                sSignal = "High Volatility"
                lErr = 80
            End If

            lErr = 90
            tAllVolAnalysis(0).lTrades = tAllVolAnalysis(0).lTrades + 1
            lErr = 100
            tAllVolAnalysis(0).fTotalProfitLoss = tAllVolAnalysis(0).fTotalProfitLoss + fProfitLoss
            tAllVolAnalysis(0).lHoldDays = tAllVolAnalysis(0).lHoldDays + iHoldDays
            tAllVolAnalysis(0).fTotalExposure = tAllVolAnalysis(0).fTotalExposure + fExposure
            tAllVolAnalysis(0).fTotalMargin = tAllVolAnalysis(0).fTotalMargin + fMargin
            ' Position size is exposure divided by the trade's leverage, so 10,000 at leverage 4
            ' adds 2,500.
            tAllVolAnalysis(0).fTotalPosSize = tAllVolAnalysis(0).fTotalPosSize + (fExposure / fLeverage)

            lErr = 150
            If fProfitLoss <= 0 Then
                ' Two passes add the same figures first to the side's total slot 0 and then to its
                ' bucket; after the loop iArrPos equals iPos.
                For iPosStart = 0 To 1
                    If iPosStart = 0 Then
                        lErr = 180
                        iArrPos = 0
                        lErr = 190
                    Else
                        lErr = 200
                        iArrPos = iPos
                    End If
                    tLossVolAnalysis(iArrPos).lTrades = tLossVolAnalysis(iArrPos).lTrades + 1
                    tLossVolAnalysis(iArrPos).fTotalProfitLoss = tLossVolAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    tLossVolAnalysis(iArrPos).lHoldDays = tLossVolAnalysis(iArrPos).lHoldDays + iHoldDays

                    lErr = 250
                    tLossVolAnalysis(iArrPos).fTotalExposure = tLossVolAnalysis(iArrPos).fTotalExposure + fExposure
                    tLossVolAnalysis(iArrPos).fTotalMargin = tLossVolAnalysis(iArrPos).fTotalMargin + fMargin
                    tLossVolAnalysis(iArrPos).sSignal = sSignal
                    lErr = 280

                    tLossVolAnalysis(iArrPos).fTotalPosSize = tLossVolAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                    lErr = 290
                Next iPosStart
                lErr = 300
            Else
                For X = 0 To 1
                    If X = 0 Then
                        iArrPos = 0
                    Else
                        lErr = 350
                        iArrPos = iPos
                    End If
                    tProfitVolAnalysis(iArrPos).lTrades = tProfitVolAnalysis(iArrPos).lTrades + 1
                    lErr = 380
                    tProfitVolAnalysis(iArrPos).fTotalProfitLoss = tProfitVolAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    lErr = 390
                    tProfitVolAnalysis(iArrPos).lHoldDays = tProfitVolAnalysis(iArrPos).lHoldDays + iHoldDays
                    lErr = 400
                    tProfitVolAnalysis(iArrPos).fTotalExposure = tProfitVolAnalysis(iArrPos).fTotalExposure + fExposure
                    tProfitVolAnalysis(iArrPos).fTotalMargin = tProfitVolAnalysis(iArrPos).fTotalMargin + fMargin
                    tProfitVolAnalysis(iArrPos).sSignal = sSignal
                    tProfitVolAnalysis(iArrPos).fTotalPosSize = tProfitVolAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                    lErr = 4
                Next X
                lErr = 450
            End If

            'Add totals for all trades
            tAllVolAnalysis(iPos).lTrades = tAllVolAnalysis(iPos).lTrades + 1
            tAllVolAnalysis(iPos).fTotalProfitLoss = tAllVolAnalysis(iPos).fTotalProfitLoss + fProfitLoss
            lErr = 480
            tAllVolAnalysis(iPos).lHoldDays = tAllVolAnalysis(iPos).lHoldDays + iHoldDays
            lErr = 490
            tAllVolAnalysis(iPos).fTotalExposure = tAllVolAnalysis(iPos).fTotalExposure + fExposure
            lErr = 500
            tAllVolAnalysis(iPos).fTotalMargin = tAllVolAnalysis(iPos).fTotalMargin + fMargin
            ' sSignal labels the bucket; both Display routines skip buckets whose label is still
            ' empty.
            tAllVolAnalysis(iPos).sSignal = sSignal
            tAllVolAnalysis(iPos).fTotalPosSize = tAllVolAnalysis(iPos).fTotalPosSize + (fExposure / fLeverage)

            'Get DSD
            If fProfitLoss <= 0 Then
                lErr = 5
                fDSDNum = fProfitLoss / fExposure
                lErr = 550
                tAllVolAnalysis(iArrPos).fDSDSum = tAllVolAnalysis(iArrPos).fDSDSum + (fDSDNum * fDSDNum)
                tAllVolAnalysis(0).fDSDSum = tAllVolAnalysis(0).fDSDSum + (fDSDNum * fDSDNum)
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetVolatilityAnalyis of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Same accumulation as GetVolatilityAnalyis, keyed by trade risk ID: 100 goes to bucket 1 as
    ''' Low Risk, 200 to bucket 2 as Med Risk, 300 to bucket 3 as High Risk. Any other ID leaves the
    ''' sub before anything is counted, so such trades appear in no entry bucket, the totals
    ''' included.
    ''' </summary>
    Public Sub GetEntryAnalyis(ByRef lTradeRiskID As Integer, ByRef fProfitLoss As Double, ByRef iHoldDays As Short, ByRef fExposure As Double, ByRef fMargin As Double, ByRef fLeverage As Double)
        Dim iArrPos As Short
        Dim iPosStart As Short
        Dim iPos As Short
        Dim sSignal As String
        Dim fDSDNum As Double
        Dim lErr As Integer

        'Get index of trade restults
        Try
            Select Case lTradeRiskID
                Case 100
                    iPos = 1
                    sSignal = "Low Risk"
                    lErr = 50
                Case 200
                    iPos = 2
                    sSignal = "Med Risk"
                    lErr = 80
                Case 300
                    lErr = 90
                    iPos = 3
                    sSignal = "High Risk"
                Case Else
                    Exit Sub
            End Select

            tAllEntryAnalysis(0).lTrades = tAllEntryAnalysis(0).lTrades + 1
            lErr = 150
            tAllEntryAnalysis(0).fTotalProfitLoss = tAllEntryAnalysis(0).fTotalProfitLoss + fProfitLoss
            tAllEntryAnalysis(0).lHoldDays = tAllEntryAnalysis(0).lHoldDays + iHoldDays
            tAllEntryAnalysis(0).fTotalExposure = tAllEntryAnalysis(0).fTotalExposure + fExposure
            lErr = 180
            tAllEntryAnalysis(0).fTotalMargin = tAllEntryAnalysis(0).fTotalMargin + fMargin
            lErr = 190
            tAllEntryAnalysis(0).fTotalPosSize = tAllEntryAnalysis(0).fTotalPosSize + (fExposure / fLeverage)

            lErr = 200
            ' Zero or negative results go to the loss array; the two-pass loop writes slot 0 and
            ' then the risk bucket.
            If fProfitLoss <= 0 Then

                For iPosStart = 0 To 1
                    If iPosStart = 0 Then
                        iArrPos = 0
                    Else
                        lErr = 250
                        iArrPos = iPos
                    End If
                    tLossEntryAnalysis(iArrPos).lTrades = tLossEntryAnalysis(iArrPos).lTrades + 1
                    lErr = 280
                    tLossEntryAnalysis(iArrPos).fTotalProfitLoss = tLossEntryAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    lErr = 290
                    tLossEntryAnalysis(iArrPos).lHoldDays = tLossEntryAnalysis(iArrPos).lHoldDays + iHoldDays
                    lErr = 300

                    tLossEntryAnalysis(iArrPos).fTotalExposure = tLossEntryAnalysis(iArrPos).fTotalExposure + fExposure
                    tLossEntryAnalysis(iArrPos).fTotalMargin = tLossEntryAnalysis(iArrPos).fTotalMargin + fMargin
                    tLossEntryAnalysis(iArrPos).sSignal = sSignal

                    tLossEntryAnalysis(iArrPos).fTotalPosSize = tLossEntryAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                Next iPosStart

                lErr = 350
            Else
                For X = 0 To 1
                    If X = 0 Then
                        lErr = 380
                        iArrPos = 0
                        lErr = 390
                    Else
                        lErr = 400
                        iArrPos = iPos
                    End If
                    tProfitEntryAnalysis(iArrPos).lTrades = tProfitEntryAnalysis(iArrPos).lTrades + 1
                    tProfitEntryAnalysis(iArrPos).fTotalProfitLoss = tProfitEntryAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    lErr = 4
                    tProfitEntryAnalysis(iArrPos).lHoldDays = tProfitEntryAnalysis(iArrPos).lHoldDays + iHoldDays
                    lErr = 450
                    tProfitEntryAnalysis(iArrPos).fTotalExposure = tProfitEntryAnalysis(iArrPos).fTotalExposure + fExposure
                    tProfitEntryAnalysis(iArrPos).fTotalMargin = tProfitEntryAnalysis(iArrPos).fTotalMargin + fMargin

                    tProfitEntryAnalysis(iArrPos).sSignal = sSignal
                    lErr = 480
                    tProfitEntryAnalysis(iArrPos).fTotalPosSize = tProfitEntryAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                    lErr = 490
                Next X
                lErr = 500
            End If

            tAllEntryAnalysis(iPos).lTrades = tAllEntryAnalysis(iPos).lTrades + 1
            tAllEntryAnalysis(iPos).fTotalProfitLoss = tAllEntryAnalysis(iPos).fTotalProfitLoss + fProfitLoss
            tAllEntryAnalysis(iPos).lHoldDays = tAllEntryAnalysis(iPos).lHoldDays + iHoldDays

            lErr = 5
            tAllEntryAnalysis(iPos).fTotalExposure = tAllEntryAnalysis(iPos).fTotalExposure + fExposure
            lErr = 550
            tAllEntryAnalysis(iPos).fTotalMargin = tAllEntryAnalysis(iPos).fTotalMargin + fMargin
            tAllEntryAnalysis(iPos).sSignal = sSignal

            tAllEntryAnalysis(iPos).fTotalPosSize = tAllEntryAnalysis(iPos).fTotalPosSize + (fExposure / fLeverage)

            'Get DSD
            lErr = 580
            ' Each loss adds its squared return on exposure to the risk bucket and to slot 0,
            ' feeding the downside deviation shown by DisplayAllAnalysis.
            If fProfitLoss <= 0 Then
                lErr = 590
                fDSDNum = fProfitLoss / fExposure
                lErr = 600
                tAllEntryAnalysis(iArrPos).fDSDSum = tAllEntryAnalysis(iArrPos).fDSDSum + (fDSDNum * fDSDNum)
                tAllEntryAnalysis(0).fDSDSum = tAllEntryAnalysis(0).fDSDSum + (fDSDNum * fDSDNum)
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetEntryAnalyis of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Adds one trade to the entry-signal buckets, placed by a slot number computed from the digits
    ''' of the signal ID. Trades whose ID gets no name from GetGALDEVIOEntryName are skipped, and a
    ''' leverage of 0 is treated as 1 before dividing. Accumulation then follows the volatility and
    ''' risk routines: total slot 0, the loss or profit side's slot 0 and bucket, and the bucket in
    ''' tAllSignalAnalysis.
    ''' </summary>
    Public Sub GetSignalAnalyis(ByRef lEntrySignalID As Integer, ByRef fProfitLoss As Double, ByRef iHoldDays As Short, ByRef fExposure As Double, ByRef fMargin As Double, ByRef fLeverage As Double)
        Dim iArrPos As Short
        Dim iPosStart As Short
        Dim iPos As Short
        Dim sSignal As String
        Dim fDSDNum As Double
        Dim iCountBy As Short
        Dim lErr As Integer

        'Get index of trade restults
        Try
            sSignal = GetGALDEVIOEntryName(lEntrySignalID)
            ' An unnamed signal ID leaves the sub before any total changes.
            If sSignal = "" Then Exit Sub
            If fLeverage = 0 Then fLeverage = 1

            ' Left and Mid work on the ID's text under Option Strict Off. A first digit of 2 adds
            ' 11, 3 adds 17, and any other first digit adds 1 when the ID is above 135. Examples:
            ' 125 maps to slot 2, 135 to 3 + 1 = 4, 140 to 4 + 1 = 5, 215 to 1 + 11 = 12 and 305
            ' to 0 + 17 = 17.
            If Left(lEntrySignalID, 1) = 2 Then
                iCountBy = 11
            ElseIf Left(lEntrySignalID, 1) = 3 Then
                iCountBy = 17
            Else
                If lEntrySignalID > 135 Then
                    iCountBy = 1
                End If
            End If

            If lEntrySignalID < 135 Then
                iPos = CInt(Mid(lEntrySignalID, 2, 1))
            ElseIf lEntrySignalID = 135 Then
                iPos = Mid(lEntrySignalID, 2, 1) + 1
            Else
                iPos = Mid(lEntrySignalID, 2, 1) + iCountBy
            End If

            lErr = 180
            tAllSignalAnalysis(0).lTrades = tAllSignalAnalysis(0).lTrades + 1

            lErr = 190
            tAllSignalAnalysis(0).fTotalProfitLoss = tAllSignalAnalysis(0).fTotalProfitLoss + fProfitLoss
            lErr = 200
            tAllSignalAnalysis(0).lHoldDays = tAllSignalAnalysis(0).lHoldDays + iHoldDays

            tAllSignalAnalysis(0).fTotalExposure = tAllSignalAnalysis(0).fTotalExposure + fExposure
            tAllSignalAnalysis(0).fTotalMargin = tAllSignalAnalysis(0).fTotalMargin + fMargin
            tAllSignalAnalysis(0).fTotalPosSize = tAllSignalAnalysis(0).fTotalPosSize + (fExposure / fLeverage)

            ' Zero or negative results count as losses; each side receives the figures in slot 0
            ' and then in the signal's slot.
            If fProfitLoss <= 0 Then

                lErr = 250
                For iPosStart = 0 To 1
                    If iPosStart = 0 Then
                        iArrPos = 0
                        lErr = 280
                    Else
                        lErr = 290
                        iArrPos = iPos
                        lErr = 300
                    End If
                    tLossSignalAnalysis(iArrPos).lTrades = tLossSignalAnalysis(iArrPos).lTrades + 1

                    tLossSignalAnalysis(iArrPos).fTotalProfitLoss = tLossSignalAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    tLossSignalAnalysis(iArrPos).lHoldDays = tLossSignalAnalysis(iArrPos).lHoldDays + iHoldDays

                    tLossSignalAnalysis(iArrPos).fTotalExposure = tLossSignalAnalysis(iArrPos).fTotalExposure + fExposure
                    lErr = 350
                    tLossSignalAnalysis(iArrPos).fTotalMargin = tLossSignalAnalysis(iArrPos).fTotalMargin + fMargin
                    tLossSignalAnalysis(iArrPos).sSignal = sSignal
                    tLossSignalAnalysis(iArrPos).fTotalPosSize = tLossSignalAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                    lErr = 380
                Next iPosStart
                lErr = 390
            Else
                lErr = 400
                For X = 0 To 1
                    If X = 0 Then
                        iArrPos = 0
                    Else
                        lErr = 4
                        iArrPos = iPos
                        lErr = 450
                    End If
                    tProfitSignalAnalysis(iArrPos).lTrades = tProfitSignalAnalysis(iArrPos).lTrades + 1

                    tProfitSignalAnalysis(iArrPos).fTotalProfitLoss = tProfitSignalAnalysis(iArrPos).fTotalProfitLoss + fProfitLoss
                    lErr = 480
                    tProfitSignalAnalysis(iArrPos).lHoldDays = tProfitSignalAnalysis(iArrPos).lHoldDays + iHoldDays

                    lErr = 490
                    tProfitSignalAnalysis(iArrPos).fTotalExposure = tProfitSignalAnalysis(iArrPos).fTotalExposure + fExposure
                    lErr = 500
                    tProfitSignalAnalysis(iArrPos).fTotalMargin = tProfitSignalAnalysis(iArrPos).fTotalMargin + fMargin
                    tProfitSignalAnalysis(iArrPos).sSignal = sSignal

                    tProfitSignalAnalysis(iArrPos).fTotalPosSize = tProfitSignalAnalysis(iArrPos).fTotalPosSize + (fExposure / fLeverage)
                Next X
                lErr = 5
            End If

            lErr = 550
            tAllSignalAnalysis(iPos).lTrades = tAllSignalAnalysis(iPos).lTrades + 1
            tAllSignalAnalysis(iPos).fTotalProfitLoss = tAllSignalAnalysis(iPos).fTotalProfitLoss + fProfitLoss
            tAllSignalAnalysis(iPos).lHoldDays = tAllSignalAnalysis(iPos).lHoldDays + iHoldDays

            lErr = 580
            tAllSignalAnalysis(iPos).fTotalExposure = tAllSignalAnalysis(iPos).fTotalExposure + fExposure
            lErr = 590
            tAllSignalAnalysis(iPos).fTotalMargin = tAllSignalAnalysis(iPos).fTotalMargin + fMargin
            lErr = 600
            tAllSignalAnalysis(iPos).sSignal = sSignal
            tAllSignalAnalysis(iPos).fTotalPosSize = tAllSignalAnalysis(iPos).fTotalPosSize + (fExposure / fLeverage)

            'Get DSD
            If fProfitLoss <= 0 Then
                fDSDNum = fProfitLoss / fExposure
                lErr = 6
                tAllSignalAnalysis(iArrPos).fDSDSum = tAllSignalAnalysis(iArrPos).fDSDSum + (fDSDNum * fDSDNum)
                lErr = 650
                tAllSignalAnalysis(0).fDSDSum = tAllSignalAnalysis(0).fDSDSum + (fDSDNum * fDSDNum)
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetSignalAnalyis of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Fills a ListView with one row per bucket of a profit-side or loss-side array: slot 0 as the
    ''' total row, then each named bucket. Rows show count, share of trades, total and average
    ''' result, return on exposure, average holding days and average position size. When the market
    ''' allows leverage and the portfolio is leveraged they add return on position size and on
    ''' margin, exposure to size, average exposure and margin share. Most ratios show an empty cell
    ''' when their divisor is zero.
    ''' </summary>
    Public Sub DisplayProfitLossAnalysis(ByVal tAnalysis() As UDTClosedAnalysis, ByVal lTotalTrades As Integer, ByVal lv As System.Windows.Forms.ListView)
        Dim sSignal As String = ""
        Dim i As Integer
        Dim fTradePercent As Double
        Dim bEnabledForLeverage As Boolean

        ' The leverage columns need both the market's leverage support and the portfolio's
        ' Leveraged setting.
        bEnabledForLeverage = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        ' BeginUpdate defers repainting until EndUpdate, which both exit paths call.
        lv.BeginUpdate()
        For i = 0 To UBound(tAnalysis)
            ' An empty name past slot 0 marks an unused bucket, and the inner loop advances i to
            ' the next named slot; when none remains, EndUpdate is called before leaving so the
            ' list is not left in update mode.
            If tAnalysis(i).sSignal = "" And i > 0 Then
                Do While i <= UBound(tAnalysis)
                    i = i + 1
                    If i > UBound(tAnalysis) Then
                        lv.EndUpdate()
                        Exit Sub
                    End If
                    If tAnalysis(i).sSignal <> "" Then Exit Do
                Loop
            End If
            ' Bucket rows show their share of the side's total count; the total row instead shows
            ' the side's share of lTotalTrades, so 12 profit trades out of 20 show 60 percent.
            If tAnalysis(0).lTrades <> 0 Then
                fTradePercent = tAnalysis(i).lTrades / tAnalysis(0).lTrades
            End If
            If i = 0 Then
                fTradePercent = tAnalysis(i).lTrades / lTotalTrades

                ' The total row's label depends on the ListView's name: only lvAnProfitTrades gets
                ' the profit label, every other list the loss label.
                If lv.Name = "lvAnProfitTrades" Then
                    sSignal = "All Profit Trades"
                Else
                    sSignal = "All Loss Trades"
                End If
            Else
                sSignal = tAnalysis(i).sSignal
            End If

            itmX = lv.Items.Add(sSignal)
            itmX.SubItems.Add(CStr(tAnalysis(i).lTrades))
            itmX.SubItems.Add(Format(fTradePercent, "percent"))
            itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss, g_sFormatPrice))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss)
            If tAnalysis(i).lTrades <> 0 Then
                ' Average result per trade; the guard leaves the cell empty for buckets with no
                ' trades.
                itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).lTrades, g_sFormatPrice))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).lTrades)
            Else
                itmX.SubItems.Add("")
            End If

            ' Return on exposure: 440 on 10,000 shows 4.40 percent.
            If tAnalysis(i).fTotalExposure <> 0 Then
                itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalExposure, "percent"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalExposure)
            Else
                itmX.SubItems.Add("")
            End If
            ' These two columns and the three further down appear only when both leverage
            ' conditions hold, so the number of cells per row follows those settings and must
            ' match the list's columns.
            If bEnabledForLeverage And tPortSettings.Leveraged Then
                If tAnalysis(i).fTotalPosSize <> 0 Then
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalPosSize, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalPosSize)
                Else
                    itmX.SubItems.Add("")
                End If

                If tAnalysis(i).fTotalMargin <> 0 Then
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalMargin, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalMargin)
                Else
                    itmX.SubItems.Add("")
                End If
            End If

            If tAnalysis(i).lTrades <> 0 Then
                ' Average holding days are rounded to a whole number by CInt.
                itmX.SubItems.Add(CInt(tAnalysis(i).lHoldDays / tAnalysis(i).lTrades))
            Else
                itmX.SubItems.Add("")
            End If

            If tAnalysis(i).lTrades <> 0 Then
                itmX.SubItems.Add(Format(tAnalysis(i).fTotalPosSize / tAnalysis(i).lTrades, g_sFormatPrice))
            Else
                itmX.SubItems.Add("")
            End If

            If bEnabledForLeverage And tPortSettings.Leveraged Then
                If tAnalysis(i).fTotalPosSize <> 0 Then
                    ' Exposure over position size: 10,000 on 2,500 shows 4.00.
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalExposure / tAnalysis(i).fTotalPosSize, "0.00"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalExposure / tAnalysis(i).fTotalPosSize)
                Else
                    itmX.SubItems.Add("")
                End If

                If tAnalysis(i).lTrades <> 0 Then
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalExposure / tAnalysis(i).lTrades, g_sFormatPrice))
                Else
                    itmX.SubItems.Add("")
                End If

                If tAnalysis(i).fTotalExposure <> 0 Then
                    ' Margin share of exposure: 5,000 margin on 10,000 exposure shows 50.00
                    ' percent.
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalMargin / tAnalysis(i).fTotalExposure, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalMargin / tAnalysis(i).fTotalExposure)
                Else
                    itmX.SubItems.Add("")
                End If
            End If
        Next i
        lv.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills a ListView from the all-trades bucket array, using the matching profit and loss arrays
    ''' for each row's win rate and its average-win to average-loss ratio. Downside deviation is the
    ''' square root of the bucket's summed squared loss returns divided by its trade count. Named
    ''' buckets with no trades get blank cells in the same positions as a filled row; unnamed
    ''' buckets past slot 0 are skipped.
    ''' </summary>
    Public Sub DisplayAllAnalysis(ByVal tAnalysis() As UDTClosedAnalysis, ByVal tProfitAnalyis() As UDTClosedAnalysis, ByVal tLossAnalysis() As UDTClosedAnalysis, ByVal lv As System.Windows.Forms.ListView)
        Dim sSignal As String = ""
        Dim fSumAmount As Double
        Dim i As Integer
        Dim fTradePercent As Double
        Dim fWinningPercent As Double
        Dim fAvgWinLoss As Double
        Dim bEnabledForLeverage As Boolean

        bEnabledForLeverage = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        lv.BeginUpdate()
        For i = 0 To UBound(tAnalysis)
            If tAnalysis(i).sSignal = "" And i > 0 Then
                Do While i <= UBound(tAnalysis)
                    i = i + 1
                    If i > UBound(tAnalysis) Then
                        lv.EndUpdate()
                        Exit Sub
                    End If
                    If tAnalysis(i).sSignal <> "" Then Exit Do
                Loop
            End If

            fTradePercent = tAnalysis(i).lTrades / tAnalysis(0).lTrades

            ' Win rate and ratio are computed only when the bucket has both profit and loss
            ' trades, and otherwise both show 0. Example: 3 wins totalling 900 and 2 losses
            ' totalling -400 give a 60 percent win rate and a ratio of 300 / 200 = 1.500.
            If tProfitAnalyis(i).lTrades <> 0 And tLossAnalysis(i).lTrades <> 0 Then
                fWinningPercent = tProfitAnalyis(i).lTrades / tAnalysis(i).lTrades
                fSumAmount = tProfitAnalyis(i).fTotalProfitLoss / tProfitAnalyis(i).lTrades
                fAvgWinLoss = Math.Abs(fSumAmount / (tLossAnalysis(i).fTotalProfitLoss / tLossAnalysis(i).lTrades))
            Else
                fAvgWinLoss = 0
                fWinningPercent = 0
            End If
            fTradePercent = tAnalysis(i).lTrades / tAnalysis(0).lTrades

            If i = 0 Then

                ' The total row is labelled from the ListView's name.
                If lv.Name = "lvAnAllTrades" Then
                    sSignal = "All Trades"
                ElseIf lv.Name = "lvAnProfitTrades" Then
                    sSignal = "All Profit Trades"
                ElseIf lv.Name = "lvAnLossTrades" Then
                    sSignal = "All Loss Trades"
                End If

                ' For the total row the share is lTrades / lTrades, which is 1 and shows as 100
                ' percent.
                fTradePercent = tAnalysis(i).lTrades / tAnalysis(i).lTrades
            Else
                sSignal = tAnalysis(i).sSignal
            End If

            ' Blank cells mirror a filled row: four for share, total, average and return on
            ' exposure, two and three for the leverage columns, two for holding days and size, and
            ' three for win rate, ratio and deviation.
            If tAnalysis(i).lTrades = 0 Then
                itmX = lv.Items.Add(sSignal)
                itmX.SubItems.Add(CStr(tAnalysis(i).lTrades))

                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")

                If bEnabledForLeverage And tPortSettings.Leveraged Then
                    itmX.SubItems.Add("")
                    itmX.SubItems.Add("")
                End If

                itmX.SubItems.Add("")
                itmX.SubItems.Add("")

                If bEnabledForLeverage And tPortSettings.Leveraged Then
                    itmX.SubItems.Add("")
                    itmX.SubItems.Add("")
                    itmX.SubItems.Add("")
                End If

                itmX.SubItems.Add("")
                itmX.SubItems.Add("")
                itmX.SubItems.Add("")

            ElseIf tAnalysis(i).lTrades <> 0 Then
                itmX = lv.Items.Add(sSignal)
                itmX.SubItems.Add(CStr(tAnalysis(i).lTrades))
                itmX.SubItems.Add(Format(fTradePercent, "percent"))
                itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss, g_sFormatPrice))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss)

                itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).lTrades, g_sFormatPrice))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).lTrades)
                If tAnalysis(i).fTotalExposure <> 0 Then
                    fSumAmount = tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalExposure
                    itmX.SubItems.Add(Format(fSumAmount, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fSumAmount)
                End If

                If bEnabledForLeverage And tPortSettings.Leveraged Then
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalPosSize, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalPosSize)

                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalMargin, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalProfitLoss / tAnalysis(i).fTotalMargin)
                End If

                itmX.SubItems.Add(CInt(tAnalysis(i).lHoldDays / tAnalysis(i).lTrades))

                itmX.SubItems.Add(Format(tAnalysis(i).fTotalPosSize / tAnalysis(i).lTrades, g_sFormatPrice))

                If bEnabledForLeverage And tPortSettings.Leveraged Then
                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalExposure / tAnalysis(i).fTotalPosSize, "0.00"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalExposure / tAnalysis(i).fTotalPosSize)

                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalExposure / tAnalysis(i).lTrades, g_sFormatPrice))

                    itmX.SubItems.Add(Format(tAnalysis(i).fTotalMargin / tAnalysis(i).fTotalExposure, "percent"))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(tAnalysis(i).fTotalMargin / tAnalysis(i).fTotalExposure)
                End If

                itmX.SubItems.Add(Format(fWinningPercent, "percent"))
                itmX.SubItems.Add(Format(fAvgWinLoss, "0.000"))
                ' Downside deviation example: one loss adding 0.0009 in a bucket of two trades
                ' gives the square root of 0.00045, about 2.12 percent.
                itmX.SubItems.Add(Format(Math.Sqrt(tAnalysis(i).fDSDSum / tAnalysis(i).lTrades), "percent"))

            End If

        Next i
        lv.EndUpdate()

    End Sub
    ''' <summary>
    ''' Counts one profit percentage into the m_tDistr bucket built in GetSummaryAndChartValues.
    ''' Values at or beyond plus or minus 100 are first clamped to 98 or -98, which also changes the
    ''' caller's variable because it is passed ByRef. The index is the truncated half of 100 plus
    ''' the percentage: 5 gives 52, the bucket from 4 to 6; -3 gives 48, the bucket from -4 to -2; a
    ''' clamped -98 lands in bucket 1.
    ''' </summary>
    Public Sub FillDistributionGraph(ByRef fPLPerc As Double)
        Dim n As Short
        Dim lErr As Integer

        Try
            If fPLPerc <= -100 Then
                fPLPerc = -98
            ElseIf fPLPerc >= 100 Then
                lErr = 50
                fPLPerc = 98
            End If

            n = Fix((100 + fPLPerc) / 2)
            lErr = 80
            'Increment the count to show count in this grouping
            'on the distribution graph
            m_tDistr(n).nCount = m_tDistr(n).nCount + 1
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure FillDistributionGraph of Module modStatistics1" & vbLf & vbLf & _
                   "Please contact PrideTec with this error message.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Names every qualifying entry signal in the three signal bucket arrays, even when no trade
    ''' used it. Signals are read in ID order; those with ID 250 or less, or named
    ''' g_GenericEntrySignal, are numbered from 1 upward and the n-th one is written to slot n. For
    ''' names to land on the slots GetSignalAnalyis filled, this numbering must agree with its
    ''' ID-to-slot mapping.
    ''' </summary>
    Public Sub AddAllEntrySignals()
        'Need to add all entry signals in the sort of static signal order.
        'Because the trades analysis may be returned with different signals each time.

        Dim rsGALDEVIO As dao.Recordset
        Dim i As Short
        Dim sName As String
        Dim iCount As Short
        Dim allSigs As New System.Collections.ArrayList
        Dim sSQL As String
        Dim lCount As Integer

        ' allSigs holds the names GetSignalAnalyis already set, so a signal seen in trades only
        ' gets its missing profit or loss names filled in.
        For i = 0 To UBound(tAllSignalAnalysis)
            allSigs.Add(tAllSignalAnalysis(i).sSignal)
        Next

        sSQL = "SELECT * FROM tblGALDEVIOEntrySignals ORDER BY ID"
        rsGALDEVIO = dbRalsaVel.OpenRecordset(sSQL)

        ' MoveLast gives DAO's full RecordCount, which sets how many records the loop below reads.
        rsGALDEVIO.MoveLast()
        iCount = rsGALDEVIO.RecordCount
        rsGALDEVIO.MoveFirst()

        'Start loop at 1 to skip the No Buy Signal
        For i = 1 To iCount

            sName = rsGALDEVIO.Fields("Name").Value

            ' The loop reads each record once; slot 0, the total row, is never written because
            ' lCount is incremented before it is used.
            If rsGALDEVIO.Fields("ID").Value <= 250 Or rsGALDEVIO.Fields("Name").Value = g_GenericEntrySignal Then
                lCount = lCount + 1
                ' A name not present anywhere yet goes into all three arrays at this slot; a known
                ' name only fills empty profit or loss names there, leaving names set by trades
                ' unchanged.
                If allSigs.IndexOf(sName) = -1 Then
                    tAllSignalAnalysis(lCount).sSignal = sName
                    tProfitSignalAnalysis(lCount).sSignal = sName
                    tLossSignalAnalysis(lCount).sSignal = sName
                Else
                    If tProfitSignalAnalysis(lCount).sSignal = "" Then
                        tProfitSignalAnalysis(lCount).sSignal = sName
                        If tLossSignalAnalysis(lCount).sSignal = "" Then tLossSignalAnalysis(lCount).sSignal = sName
                    Else
                        If tLossSignalAnalysis(lCount).sSignal = "" Then tLossSignalAnalysis(lCount).sSignal = sName
                    End If
                End If
            End If
            rsGALDEVIO.MoveNext()
        Next i

        rsGALDEVIO.Close()
        rsGALDEVIO = Nothing

    End Sub
    ''' <summary>
    ''' Returns the earliest buy transaction date for the current portfolio, or today's date when
    ''' the portfolio has no buys.
    ''' </summary>
    Function GetFirstBuyDate() As Date

        Dim rs As dao.Recordset
        Dim sSQL As String = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " ORDER BY TransactionDate ASC"

        rs = dbRalsaVel.OpenRecordset(sSQL)

        If Not rs.EOF() Then
            GetFirstBuyDate = rs.Fields("TransactionDate").Value
        Else
            GetFirstBuyDate = Today.Date
        End If

        rs.Close()
        rs = Nothing
    End Function

End Module
