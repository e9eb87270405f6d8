' Builds a day-by-day portfolio history for the charts and statistics, and uses the chart control
' to draw, save and export chart data. GetAllTrades reads adjustments and trades through DAO. It
' fills tAdjust_Renamed, tInvested, tOpenTrades and tCharts, with one tCharts entry per calendar
' day. It also writes drawdown results into tPortfolioDD and return figures into fADR_Average and
' fDownsideDeviation. ExportChartsToExcel2 turns tCharts, or the closed-trade arrays, into a CSV
' file, so GetAllTrades must run before a portfolio export reads tCharts. DrawCharts plots
' closed-trade values, using GetJDate for x positions and GetPanelHeights to record panel bounds.
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6

Module modCharts

    ''' <summary>
    ''' One CSV row per record index, built column by column in ExportChartsToExcel2, which sizes it
    ''' to lMaxRecords + 1 slots; rows left blank are not written.
    ''' </summary>
    Public tChartExport() As UDTChartExport
    ''' <summary>
    ''' Mean weekday return in percent, rounded to four places, set at the end of GetAllTrades only
    ''' when tCharts spans more than one day.
    ''' </summary>
    Public fADR_Average As Double
    ''' <summary>
    ''' Square root of the mean squared negative weekday return, in percent; the divisor counts
    ''' every weekday, including those with gains.
    ''' </summary>
    Public fDownsideDeviation As Double
    ''' <summary>
    ''' Adjustments for the current portfolio in ascending date order; the daily loop relies on that
    ''' order to stop scanning early.
    ''' </summary>
    Public tAdjust_Renamed() As Functions.UDTAdjustments
    ''' <summary>
    ''' Step series of the running total of type 10 minus type 20 adjustments, with one entry per
    ''' distinct date and a closing entry at the last price date.
    ''' </summary>
    Public tInvested() As TypeGraphData
    ''' <summary>
    ''' One entry per calendar day from the first transaction or adjustment date to the last price
    ''' date, with index 0 on the first date; weekend entries exist but carry no open-position
    ''' values.
    ''' </summary>
    Public tCharts() As UDTCharts

    ''' <summary>
    ''' Daily snapshot written by GetAllTrades; fMVR, fInvested and fUPAtRisk are stored out of 100,
    ''' so 20 means 20 percent.
    ''' </summary>
    Structure UDTCharts
        Public dDate As Date
        Public fCollateral As Double
        Public fOpenPL As Double
        Public fMargin As Double
        Public fPortValue As Double
        Public fMVR As Double
        Public fInvested As Double
        Public lOpenTrades As Integer
        Public fUPAtRisk As Double
        Public fMarketValue As Double
        Public lOpenTrades_Low As Integer
        Public lOpenTrades_Med As Integer
        Public lOpenTrades_High As Integer
    End Structure

    ''' <summary>
    ''' PGProcessOneDay ignores any input shorter than this and reads its last byte as the high byte
    ''' of the volume value.
    ''' </summary>
    Public Const RecordLength As Integer = 26
    ''' <summary>
    ''' Series enumeration state shared with the chart control: ExportChartsToExcel2 clears
    ''' iTotalSeries and sSeriesName, then sets iCurrentSeries and X before each EnumSeries call,
    ''' and reads back the series count and name that those calls leave here.
    ''' </summary>
    Public iTotalSeries As Short
    Public sSeriesName As String
    Public iCurrentSeries As Short
    Public X As Integer

    ''' <summary>
    ''' Holds one exported CSV line as text, with the leading date or trade number followed by
    ''' comma-separated values.
    ''' </summary>
    Structure UDTChartExport
        Public sValue As String
    End Structure

    ''' <summary>
    ''' Returns True only when the whole build finishes; the no-transaction exit, the
    ''' first-date-after-last-date exit and any exception leave it False. Both date parameters are
    ''' overwritten before use, so the caller's values have no effect. The same progress bar tracks
    ''' record loading first and then the daily loop.
    ''' </summary>
    Public Function GetAllTrades(ByVal dLastDate As Date, ByVal dFirstDate As Date, ByVal pb As System.Windows.Forms.ProgressBar) As Boolean

        'Collects the data for the charts and statistics.
        'Uses frmProgres to let the user know real time what is going on.
        Dim sSql As String
        Dim rs As DAO.Recordset
        Dim lTotalBuys As Integer
        Dim ii As Integer
        Dim jj As Integer
        Dim kk As Integer
        Dim fClose As Double
        Dim fPosValue As Double
        Dim fProfitLoss As Double
        Dim fOpenProfitLoss As Double
        Dim fOpenValue As Double
        Dim fOpenMargin As Double
        Dim fTempMargin As Double
        Dim fOpenCosts As Double
        Dim iOpenHoldTime As Integer
        Dim fTempCosts As Double
        Dim lTradeQty As Integer
        Dim fCosts As Double
        Dim fSoldCost As Double
        Dim fMargin As Double
        Dim fOpenCollateral As Double
        Dim fOpenMarketValue As Double
        Dim fPricePaid As Double
        Dim fOpenMVR As Double
        Dim fCurrentPriceAdjustment As Double
        Dim fLastTradePrice As Double
        Dim tAsset As pdu.dataapi.AssetInfo
        Dim fMAXPortValue As Double
        Dim fMAXDrawdownAmount As Double
        Dim fCurrentPortValue As Double
        Dim lDays As Integer
        Dim fPreviousPeriodValue As Double
        Dim fCurrentReturn As Double
        Dim fSumPortfolioReturn As Double
        Dim fSumDownsideReturn As Double
        Dim fSumAdjustmentReturn As Double
        Dim aPortfolioReturns As ArrayList
        Dim bUsedLoop As Boolean
        Dim bTasksLoopedThrough As Boolean

        Dim fLongPortValue As Double

        Dim fLowRiskTrades As Integer
        Dim fMedRiskTrades As Integer
        Dim fHighRiskTrades As Integer

        Dim fPortValue As Double
        Dim fTempHedgeDeposit As Double
        Dim dObject As Date

        Dim fOpenPL As Double
        Dim fTempPL As Double
        Dim fCollateral As Double
        Dim fTempCollateral As Double
        Dim fAllocatedMargin As Double
        Dim fMVR As Double
        Dim fInvValue As Double
        Dim bHedge As Boolean

        'YTD
        Dim fTotalPL As Double
        Dim iYearHoldTime As Integer
        Dim fTotalCosts As Double

        ' Drawdown results start at sentinel values low enough that the first real drawdown of
        ' this run replaces them.
        tPortfolioDD.dMaxDDDateAmount = CDate("01/01/1901")
        tPortfolioDD.dMaxDDDatePerc = CDate("01/01/1901")

        tPortfolioDD.fMaxDDAmount = -10000000
        tPortfolioDD.fMaxDDPerc = -10000

        Try

            'Get the last date in the Prices database

            dLastDate = Format(g_dPricesDate, g_sDateFormat)

            'Get the first date in the Transactions database

            dFirstDate = CDate("01/01/2500")

            ' dLastDate has been taken from g_dPricesDate. dFirstDate starts at a far-future
            ' sentinel and is lowered to the earliest trade here, then to any earlier adjustment;
            ' the sentinel test further down detects an empty portfolio.
            sSql = "SELECT * FROM tblALLTrades ORDER BY DATE ASC, TransType"
            rs = dbRalsaVel.OpenRecordset(sSql)

            If rs.EOF = False Then
                dFirstDate = Format(rs("Date"), g_sDateFormat)
            End If

            rs.Close()

            'Get all the Adjustments

            kk = 0

            ' Starts with one slot so the first adjustment record can write into index 0 without
            ' growing the array.
            ReDim tInvested(0)

            sSql = "SELECT * FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " ORDER BY DATE ASC"
            rs = dbRalsaVel.OpenRecordset(sSql)
            Do While rs.EOF = False

                bUsedLoop = True
                If kk = 0 Then
                    ' On the first record, moving to the end makes DAO's RecordCount complete, so
                    ' the array can be sized exactly before reading restarts at the first record.
                    rs.MoveLast()
                    ReDim tAdjust_Renamed(rs.RecordCount - 1)
                    rs.MoveFirst()
                End If

                If rs("Date") < dFirstDate Then
                    dFirstDate = Format(rs("Date"), g_sDateFormat)
                End If

                tAdjust_Renamed(kk).dDate = rs("Date")
                tAdjust_Renamed(kk).fAmount = rs("Amount")
                tAdjust_Renamed(kk).iTypeID = rs("TypeID")

                'To calculate the Invested Amount
                If (rs("TypeID") = 10 Or rs("TypeID") = 20) Then
                    ' Only types 10 and 20 change the invested total: 10 adds the amount and 20
                    ' subtracts it, so 5000 under type 10 followed by 1000 under type 20 leaves
                    ' 4000.
                    If rs("TypeID") = 10 Then
                        fLongPortValue = fLongPortValue + rs("Amount")
                    Else
                        fLongPortValue = fLongPortValue - rs("Amount")
                    End If
                    ' dObject starts at the default Date, so the first qualifying record always
                    ' opens an entry; later records on the same date still change fLongPortValue
                    ' but do not update that day's entry.
                    If rs("Date") <> dObject Then
                        'Catch the deposit or withdrawal
                        If kk > 0 Then
                            ' Every record after the first overall adjustment grows the array by
                            ' one; the very first record reuses the slot created by ReDim
                            ' tInvested(0).
                            ReDim Preserve tInvested(UBound(tInvested) + 1)
                        End If
                        tInvested(UBound(tInvested)).dDate = rs("Date")
                        tInvested(UBound(tInvested)).fAmt = fLongPortValue
                        dObject = rs("Date")
                    End If
                End If

                kk = kk + 1

                rs.MoveNext()

            Loop

            ' Adds a closing entry at the last price date carrying the final total, so the series
            ' reaches the end of the chart unless the last qualifying adjustment already falls on
            ' or after that date.
            If dObject < dLastDate Then
                ReDim Preserve tInvested(UBound(tInvested) + 1)
                tInvested(UBound(tInvested)).dDate = dLastDate
                tInvested(UBound(tInvested)).fAmt = fLongPortValue
            End If

            rs.Close()

            ' tTrans must be in ascending date order, because the daily loop stops scanning at the
            ' first transaction dated after the current day.
            Call GetAllPortTrans(tTrans)

            'Get number of buys

            sSql = "SELECT DISTINCT Code as StockCode, AssetID AS Asset_ID, DB as Asset_DB, MVR AS StockMVR, HedgeTrade FROM tblAllTrades"

            ' Creates one tOpenTrades slot per distinct combination of code, asset, database, MVR
            ' and hedge flag; quantities, costs and prices in each slot start at their defaults
            ' and are built up by the daily loop.
            rs = dbRalsaVel.OpenRecordset(sSql)

            kk = 0

            Do While rs.EOF = False
                bTasksLoopedThrough = True
                If kk = 0 Then
                    rs.MoveLast()
                    ReDim tOpenTrades(rs.RecordCount - 1)
                    ' The bar maximum equals the number of slots, so pb.Value = kk reaches exactly
                    ' the maximum on the last record.
                    pb.Maximum = UBound(tOpenTrades) + 1
                    rs.MoveFirst()
                End If

                tOpenTrades(kk).sCode = rs("StockCode")
                tOpenTrades(kk).AssetID = rs("Asset_ID")
                tOpenTrades(kk).DB = ConvertNGDatabase(rs("Asset_DB"))
                tOpenTrades(kk).fMVR = rs("StockMVR")
                tOpenTrades(kk).HedgeTrade = rs("HedgeTrade")
                kk = kk + 1

                pb.Value = kk

                rs.MoveNext()
                ' Yields to the message loop every 50 records so the progress bar repaints during
                ' long loads.
                If kk Mod 50 = 0 Then
                    Application.DoEvents()
                End If
            Loop

            rs.Close()

            ' The sentinel is still in place only when neither trades nor adjustments produced a
            ' date.
            If dFirstDate = CDate("01/01/2500") Then
                frmProgress.Close()
                MsgBox("Can not load this feature as there are no transactions " & _
                    "for this portfolio", MsgBoxStyle.Information)
                Exit Function
            End If

            ' A first date after the last price date would make the day count negative, and the
            ' chart array could not be sized from it.
            If dFirstDate > dLastDate Then
                frmProgress.Close()
                MsgBox("The first transaction date (" & CStr(dFirstDate) & ") " & _
                    "is greater than the last data downloaded date (" & CStr(dLastDate) & ")" & vbLf & _
                    vbLf & _
                    "Please amend the first transaction and try again.", MsgBoxStyle.Information)
                Exit Function
            End If

            'Set Variables

            ReDim tCharts(DateDiff(DateInterval.Day, dFirstDate, dLastDate))

            'Set array with dates from buy date to null end date etc
            For ii = 0 To UBound(tCharts)
                ' DateDiff gives the number of days between the two dates, so a span of 3 days
                ' gives UBound 3 and four consecutive daily entries.
                If ii = 0 Then
                    tCharts(ii).dDate = dFirstDate
                Else
                    tCharts(ii).dDate = DateAdd(DateInterval.Day, ii, dFirstDate)
                End If
            Next

            fOpenPL = 0
            fMargin = 0

            If UBound(tCharts) Then
                pb.Maximum = UBound(tCharts)
            End If

            'Loop through dates and get values of investments and adjustments

            For ii = 0 To UBound(tCharts)

                ' Adds every adjustment dated today to fOpenPL, the running cash total, with the
                ' sign chosen by GetAdjustAmount; scanning stops at the first later date because
                ' the array is sorted.
                If bUsedLoop Then
                    For jj = 0 To UBound(tAdjust_Renamed)
                        If tAdjust_Renamed(jj).dDate = tCharts(ii).dDate Then
                            fOpenPL = fOpenPL + GetAdjustAmount(tAdjust_Renamed(jj).fAmount, tAdjust_Renamed(jj).iTypeID)
                        ElseIf tAdjust_Renamed(jj).dDate > tCharts(ii).dDate Then
                            Exit For
                        End If
                    Next
                End If

                If bTasksLoopedThrough Then

                    ' Rescans tTrans from the start every day and applies only the transactions
                    ' dated today.
                    For jj = 0 To UBound(tTrans)
                        If tTrans(jj).dDate > tCharts(ii).dDate Then
                            Exit For
                        ElseIf tTrans(jj).dDate = tCharts(ii).dDate Then
                            ' Looks up the position slot by code, taking the first match; each
                            ' transaction code must appear in tOpenTrades for kk to land on a
                            ' valid slot.
                            For kk = 0 To UBound(tOpenTrades)
                                If tOpenTrades(kk).sCode = tTrans(jj).sCode Then
                                    Exit For
                                End If
                            Next kk

                            ' Sells reduce the quantities as well, which is why lBuyQty can fall
                            ' back to exactly zero when a position closes.
                            lTradeQty = tTrans(jj).lQty
                            tOpenTrades(kk).lQty = tOpenTrades(kk).lQty + lTradeQty

                            fTempCosts = tTrans(jj).fBrokerage
                            tOpenTrades(kk).fCosts = tOpenTrades(kk).fCosts + fTempCosts
                            fCosts = fCosts + fTempCosts

                            fTempMargin = tTrans(jj).fMargin
                            fMargin = fMargin + fTempMargin

                            If tTrans(jj).sTransType = "Buy" Or tTrans(jj).sTransType = "Pyramid" Then

                                ' A Buy starts a new position cycle: it resets the price-estimate
                                ' state, stores buy details and counts one more open trade.
                                If tTrans(jj).sTransType = "Buy" Then
                                    lTotalBuys = lTotalBuys + 1
                                    tOpenTrades(kk).fBuyPrice = tTrans(jj).fPrice
                                    tOpenTrades(kk).bCalcAdjustment = True
                                    tOpenTrades(kk).fPriceAdjustment = 1
                                    tOpenTrades(kk).lBuyID = tTrans(jj).lBuyID
                                    tOpenTrades(kk).dBuyDate = tTrans(jj).dDate

                                    tOpenTrades(kk).lEntryRiskID = tTrans(jj).lEntryRiskID
                                    tOpenTrades(kk).fInterest = tTrans(jj).fInterest

                                    ' Entry risk IDs 100, 200 and 300 feed the Low, Med and High
                                    ' open-trade counters; any other ID is counted only in
                                    ' lTotalBuys.
                                    If tOpenTrades(kk).lEntryRiskID = 100 Then
                                        fLowRiskTrades = fLowRiskTrades + 1
                                    ElseIf tOpenTrades(kk).lEntryRiskID = 200 Then
                                        fMedRiskTrades = fMedRiskTrades + 1
                                    ElseIf tOpenTrades(kk).lEntryRiskID = 300 Then
                                        fHighRiskTrades = fHighRiskTrades + 1
                                    End If

                                End If

                                ' Builds the cost basis: buying 100 at 10 and then pyramiding 50
                                ' at 13 gives fRisked 1650 and lBuyQty 150, for an average
                                ' fPricePaid of 11.
                                fTempMargin = lTradeQty * tTrans(jj).fPrice
                                tOpenTrades(kk).fRisked = tOpenTrades(kk).fRisked + fTempMargin
                                tOpenTrades(kk).lBuyQty = tOpenTrades(kk).lBuyQty + lTradeQty

                                fPricePaid = tOpenTrades(kk).fRisked / tOpenTrades(kk).lBuyQty

                                fTempPL = 0
                            Else
                                ' This branch covers every type other than Buy and Pyramid. If a
                                ' sell of -100 at 12 follows a buy of 100 at 10, fLastTradePrice
                                ' is -1200 and fTempMargin is -1000, so a non-hedge fTempPL is
                                ' 200.
                                fLastTradePrice = lTradeQty * tTrans(jj).fPrice
                                fPricePaid = tOpenTrades(kk).fRisked / tOpenTrades(kk).lBuyQty

                                fTempMargin = fPricePaid * lTradeQty

                                ' Hedge positions take the opposite sign, so in the same example
                                ' the hedge result is -200.
                                If tOpenTrades(kk).HedgeTrade Then
                                    fTempPL = fLastTradePrice - fTempMargin
                                Else
                                    fTempPL = fTempMargin - fLastTradePrice
                                End If

                                ' Removes the sold share at the average cost, which keeps the
                                ' average unchanged: selling 50 of 150 at average 11 leaves
                                ' fRisked 1100 for 100 shares, still 11.
                                tOpenTrades(kk).fRisked = tOpenTrades(kk).fRisked + fTempMargin
                                tOpenTrades(kk).lBuyQty = tOpenTrades(kk).lBuyQty + lTradeQty

                                ' Position fully closed: interest is settled into the cash total
                                ' and the closed result goes into the year totals, with the
                                ' position's own costs deducted only for non-hedge trades.
                                If tOpenTrades(kk).lBuyQty = 0 Then
                                    If tOpenTrades(kk).HedgeTrade Then
                                        fOpenPL = fOpenPL + tOpenTrades(kk).fInterest
                                        fTotalPL = fTotalPL + fTempPL
                                    Else
                                        'we have back-end-loaded the Interest thus (for the last
                                        'open day) we deduct it thus allowing the asset to roll-off
                                        'needs the support of the interest element
                                        fOpenPL = fOpenPL - tOpenTrades(kk).fInterest
                                        fTotalPL = fTotalPL + (fTempPL - tOpenTrades(kk).fCosts)
                                    End If


                                    ' Counts each fully closed position once.
                                    iYearHoldTime = iYearHoldTime + 1

                                    fTotalCosts = fTotalCosts + tOpenTrades(kk).fCosts

                                    tOpenTrades(kk).fCosts = 0
                                    tOpenTrades(kk).fPrevPL = 0
                                    tOpenTrades(kk).fpcosts = 0
                                Else
                                    ' A partial close keeps its realised profit and brokerage in
                                    ' the position's running fields and moves that brokerage out
                                    ' of fCosts, so open costs cover only what remains.
                                    tOpenTrades(kk).fPrevPL = tOpenTrades(kk).fPrevPL + fTempPL
                                    tOpenTrades(kk).fpcosts = tOpenTrades(kk).fpcosts + tTrans(jj).fBrokerage
                                    tOpenTrades(kk).fCosts = tOpenTrades(kk).fCosts - tTrans(jj).fBrokerage

                                    fTotalCosts = fTotalCosts + tTrans(jj).fBrokerage

                                    fTotalPL = fTotalPL + (fTempPL - tTrans(jj).fBrokerage)
                                    fSoldCost = fSoldCost + tTrans(jj).fBrokerage
                                End If

                                ' Only transactions of type Sell reduce the open-trade count and
                                ' the matching risk bucket; other non-buy types change quantity
                                ' and profit only.
                                If tTrans(jj).sTransType = "Sell" Then
                                    lTotalBuys = lTotalBuys - 1

                                    If tOpenTrades(kk).lEntryRiskID = 100 Then
                                        fLowRiskTrades = fLowRiskTrades - 1
                                    ElseIf tOpenTrades(kk).lEntryRiskID = 200 Then
                                        fMedRiskTrades = fMedRiskTrades - 1
                                    ElseIf tOpenTrades(kk).lEntryRiskID = 300 Then
                                        fHighRiskTrades = fHighRiskTrades - 1
                                    End If
                                End If
                            End If

                            ' Every transaction, including buys where fTempPL is 0, moves its
                            ' realised result minus its brokerage into the running cash total.
                            fOpenPL = fOpenPL + fTempPL - fTempCosts
                        End If
                    Next

                End If

                ' Risk-bucket counts are stored after all of today's transactions have been
                ' applied.
                tCharts(ii).lOpenTrades_Low = fLowRiskTrades
                tCharts(ii).lOpenTrades_Med = fMedRiskTrades
                tCharts(ii).lOpenTrades_High = fHighRiskTrades

                ' These totals describe only today's open positions and are rebuilt from zero each
                ' day.
                fOpenProfitLoss = 0
                fOpenMargin = 0
                fOpenMarketValue = 0
                fOpenCosts = 0
                bHedge = False
                If bTasksLoopedThrough Then
                    For jj = 0 To UBound(tOpenTrades)
                        ' Open positions are valued only on weekdays, so weekend entries keep zero
                        ' open profit and market value and show cash only.
                        If tOpenTrades(jj).lBuyQty > 0 And (Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSaturday And _
                            Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSunday) Then
                            fPricePaid = tOpenTrades(jj).fRisked / tOpenTrades(jj).lBuyQty
                            fTempMargin = tOpenTrades(jj).lQty * fPricePaid
                            ' When no close price exists for today, the previous stored close is
                            ' reused, but only when asset info is available.
                            fClose = GetClosePrice(tOpenTrades(jj).AssetID, tOpenTrades(jj).DB, True, tCharts(ii).dDate)

                            If fClose = 0 Then
                                If ngDB.DBAvailable(tOpenTrades(jj).DB) Then
                                    tAsset = ngDB.GetAssetInfo(tOpenTrades(jj).AssetID, tOpenTrades(jj).DB)
                                End If
                                If Not tAsset Is Nothing Then
                                    fClose = tOpenTrades(jj).PreviousClosePrice
                                End If
                            End If

                            If tOpenTrades(jj).HedgeTrade Then
                                bHedge = True
                            End If


                            ' Because And binds tighter than Or, this holds in three cases: on the
                            ' buy date the close is more than 25 percent above the buy price, on
                            ' the buy date it is more than 25 percent below, or the close is zero
                            ' while the estimate is still pending. For a buy at 10, that means a
                            ' buy-date close above 12.5 or below 7.5.
                            If fClose > tOpenTrades(jj).fBuyPrice * 1.25 And tOpenTrades(jj).bCalcAdjustment And tOpenTrades(jj).dBuyDate = tCharts(ii).dDate Or _
                               fClose < tOpenTrades(jj).fBuyPrice * 0.75 And tOpenTrades(jj).bCalcAdjustment And tOpenTrades(jj).dBuyDate = tCharts(ii).dDate Or _
                               fClose = 0 And tOpenTrades(jj).bCalcAdjustment = True Then
                                'find sell price and calculate a price for today based on linear
                                'trend to sell price
                                FindSellDetails(tOpenTrades(jj).lBuyID, tOpenTrades(jj).dBuyDate, fCurrentPriceAdjustment, iOpenHoldTime)
                                ' With no sell found the buy price is used. Otherwise the slope
                                ' runs from the buy price to the last sell price, so a buy at 10,
                                ' a sell at 13 and a 30-day hold give 0.1 per day.
                                If fCurrentPriceAdjustment = 0 Then
                                    fClose = tOpenTrades(jj).fBuyPrice
                                Else
                                    tOpenTrades(jj).fPriceAdjustment = (fCurrentPriceAdjustment - tOpenTrades(jj).fBuyPrice) / iOpenHoldTime
                                End If
                                ' Clearing the flag limits the sell lookup to once per Buy,
                                ' because only a Buy sets the flag again.
                                tOpenTrades(jj).bCalcAdjustment = False
                            End If

                            ' Replaces the close with the linear estimate from the buy date: a
                            ' slope of 0.1, a buy at 10 and 5 days held give 10.5.
                            If fClose = 0 Or tOpenTrades(jj).fPriceAdjustment <> 1 Then
                                iOpenHoldTime = DateDiff(DateInterval.Day, tOpenTrades(jj).dBuyDate, tCharts(ii).dDate)
                                fClose = tOpenTrades(jj).fPriceAdjustment * iOpenHoldTime + tOpenTrades(jj).fBuyPrice
                            End If

                            ' Values the position at today's close; hedge profit is cost minus
                            ' value. fTempHedgeDeposit keeps the profit of the last hedge position
                            ' valued in this pass.
                            fPosValue = tOpenTrades(jj).lQty * fClose
                            If tOpenTrades(jj).HedgeTrade Then
                                fProfitLoss = fTempMargin - fPosValue
                                fTempHedgeDeposit = fProfitLoss
                            Else
                                fProfitLoss = fPosValue - fTempMargin
                            End If

                            fOpenProfitLoss = fOpenProfitLoss + fProfitLoss
                            fOpenCosts = fOpenCosts + tOpenTrades(jj).fCosts

                            ' Counts only part of each position's profit as usable margin: a
                            ' profit of 400 with an MVR of 25 adds 300.
                            fOpenMargin = fOpenMargin + fProfitLoss * (1 - tOpenTrades(jj).fMVR / 100)

                            fOpenMarketValue = fOpenMarketValue + fPosValue

                            ' Saved so that a later day without a price can fall back to this
                            ' close.
                            tOpenTrades(jj).PreviousClosePrice = fClose
                        End If
                    Next
                End If

                ' Open profit as a percentage of open cost: a profit of 200 on a market value of
                ' 1200 gives 200 / 1000 × 100 = 20.
                If fOpenProfitLoss <= 0 Or fOpenProfitLoss + fOpenMarketValue <= 0 Then
                    fOpenMVR = 0
                Else
                    fOpenMVR = fOpenProfitLoss / (fOpenMarketValue - fOpenProfitLoss) * 100
                End If

                ' Collateral starts from cash. An overall open loss is taken out of it, and the
                ' margin from profits is dropped to zero.
                fOpenCollateral = fOpenPL

                If fOpenProfitLoss < 0 Then
                    fOpenCollateral = fOpenCollateral + fOpenProfitLoss
                    fOpenMargin = 0
                End If

                fOpenValue = fOpenCollateral + fOpenMargin

                ' Splits the borrowed margin between collateral and profit margin. For example,
                ' collateral 1000, open margin 300 and margin 500 give fCollateral 500 and
                ' fTempCollateral 300; once margin reaches the whole open value, collateral is
                ' zero and fAllocatedMargin is zero or negative.
                If fMargin >= fOpenValue Then
                    fCollateral = 0
                    fTempCollateral = 0
                    fAllocatedMargin = fOpenValue - fMargin
                Else
                    If fMargin <= fOpenCollateral Then
                        fCollateral = fOpenCollateral - fMargin
                        fTempCollateral = fOpenMargin
                    Else
                        fCollateral = 0
                        fTempCollateral = fOpenValue - fMargin
                    End If
                    fAllocatedMargin = fCollateral + fTempCollateral
                End If

                ' Portfolio value is cash plus open profit.
                fPortValue = fOpenPL + fOpenProfitLoss

                ' The value used for drawdown leaves out the profit of the last hedge position
                ' valued today.
                If bHedge Then
                    fCurrentPortValue = fOpenPL + fOpenProfitLoss - fTempHedgeDeposit
                Else
                    fCurrentPortValue = fOpenPL + fOpenProfitLoss
                End If

                ' When the denominator is zero, fMVR keeps the previous day's value; Format rounds
                ' to two places before the text converts back to Double.
                If fCollateral + fOpenMarketValue <> 0 Then
                    fMVR = Format(fPortValue / (fCollateral + fOpenMarketValue) * 100, "0.00")
                End If

                ' Shows the margin as a share of the open value; like fMVR, it carries yesterday's
                ' value when fOpenValue is zero.
                If fOpenValue <> 0 Then
                    fInvValue = fMargin / fOpenValue * 100
                End If

                'initialise the charts data
                tCharts(ii).fCollateral = fOpenCollateral
                ' The stored fCollateral is the figure before the margin is deducted, while fMVR
                ' above used the collateral after the margin is deducted.
                tCharts(ii).fOpenPL = fOpenProfitLoss
                tCharts(ii).fMargin = fMargin
                tCharts(ii).fPortValue = fPortValue
                tCharts(ii).fMVR = fMVR
                tCharts(ii).fInvested = fInvValue
                tCharts(ii).lOpenTrades = lTotalBuys
                tCharts(ii).dDate = tCharts(ii).dDate
                tCharts(ii).fUPAtRisk = fOpenMVR
                tCharts(ii).fMarketValue = fOpenMarketValue

                'do not want the weekend data for drawdown computations
                'may affect the drawdown values by using the weekend values, hence exclusion.
                If Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSaturday And _
                    Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSunday Then
                    ' Drawdown is measured from the latest peak to the lowest value since it; a
                    ' new peak also resets the low.
                    If fCurrentPortValue > fMAXPortValue Then
                        'store the max portfolio value and do nothing else
                        fMAXPortValue = fCurrentPortValue
                        ' Setting the low to the new peak means only later falls below it count as
                        ' drawdown.
                        fMAXDrawdownAmount = fCurrentPortValue
                    ElseIf fCurrentPortValue < fMAXDrawdownAmount Then
                        'store this below max amount
                        'calculate the drawdown and store if better than before for this run
                        fMAXDrawdownAmount = fCurrentPortValue
                        'calculate the max drawdown point
                        If fMAXPortValue - fMAXDrawdownAmount > tPortfolioDD.fMaxDDAmount Then
                            ' With a peak of 1000 and a later value of 900, the amount drawdown is
                            ' 100 and its date is today.
                            tPortfolioDD.fMaxDDAmount = fMAXPortValue - fMAXDrawdownAmount
                            tPortfolioDD.dMaxDDDateAmount = tCharts(ii).dDate
                        End If

                        ' The percentage drawdown is stored as a fraction, 0.1 for the same
                        ' example, and is skipped while the peak is not positive.
                        If fMAXPortValue > 0 Then
                            If ((fMAXPortValue - fMAXDrawdownAmount) / fMAXPortValue > tPortfolioDD.fMaxDDPerc) Then
                                tPortfolioDD.fMaxDDPerc = (fMAXPortValue - fMAXDrawdownAmount) / fMAXPortValue
                                tPortfolioDD.dMaxDDDatePerc = tCharts(ii).dDate
                            End If
                        End If
                    End If
                End If
                ' Advances the progress bar with the day index; a range of zero days leaves the
                ' bar untouched.
                If UBound(tCharts) Then
                    pb.Value = ii
                End If
            Next

            'set up the values for the performance ratios in the statistics sheet
            'calculate the returns
            lDays = 0 : fSumAdjustmentReturn = 0 : fSumDownsideReturn = 0
            ' Returns are chained from the first day's portfolio value and then from each
            ' weekday's value in turn, so weekend entries never act as the base.
            fPreviousPeriodValue = tCharts(0).fPortValue
            aPortfolioReturns = New ArrayList
            fSumPortfolioReturn = 1
            ' A single-day range has no returns, and the two statistics keep their earlier values.
            If UBound(tCharts) > 0 Then
                For ii = 1 To UBound(tCharts)
                    If Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSaturday And _
                        Weekday(tCharts(ii).dDate, FirstDayOfWeek.Sunday) <> vbSunday Then
                        lDays = lDays + 1

                        ' Simple daily return: a move from 1000 to 1010 gives 0.01.
                        fCurrentReturn = (tCharts(ii).fPortValue / (fPreviousPeriodValue)) - 1

                        fSumAdjustmentReturn = fSumAdjustmentReturn + fCurrentReturn
                        If fCurrentReturn < 0 Then
                            ' Only losing days add to the sum of squares, so a day at -0.02 adds
                            ' 0.0004.
                            fSumDownsideReturn = fSumDownsideReturn + (fCurrentReturn * fCurrentReturn)
                        End If

                        'new portfolio return
                        fSumPortfolioReturn = fSumPortfolioReturn + ((tCharts(ii).fPortValue - fPreviousPeriodValue) / fPreviousPeriodValue * 100)
                        ' Running sum of daily percent changes, starting at 1, recorded once per
                        ' weekday.
                        aPortfolioReturns.Add(fSumPortfolioReturn)
                        fPreviousPeriodValue = tCharts(ii).fPortValue
                    End If
                Next
                ' With two weekdays returning 0.01 and -0.02, the average is -0.5 and the downside
                ' deviation is √(0.0004/2) × 100 ≈ 1.4142.
                fADR_Average = Format((fSumAdjustmentReturn / (lDays) * 100), "0.0000")
                fDownsideDeviation = Format(Math.Sqrt(fSumDownsideReturn / lDays) * 100, "0.0000")
            End If

            GetAllTrades = True

        Catch myerror As Exception

            Try
                ' Closes any open recordset before reporting; a failure while closing it is
                ' ignored.
                If Not rs Is Nothing Then rs.Close()
            Catch
            End Try

            ' The function then returns its default False.
            MsgBox("Error " & Err.Number & " (" & myerror.Message & ") in procedure GetAllTrades of Module frmCharts" & _
                vbLf & vbLf & _
                "Please contact PrideTec with this error message.", MsgBoxStyle.Information)
            Exit Try

        End Try

    End Function

    ''' <summary>
    ''' Returns the signed cash effect of an adjustment: types 10, 30 and 40 add the amount and 20,
    ''' 60 and 70 subtract it, so 500 under type 20 gives -500. Any other type falls through to the
    ''' default 0.
    ''' </summary>
    Function GetAdjustAmount(ByVal fAmount As Double, ByVal iType As Integer) As Double

        Select Case iType
            Case 10, 30, 40
                GetAdjustAmount = fAmount
            Case 20, 60, 70
                GetAdjustAmount = -fAmount
        End Select

        Return GetAdjustAmount

    End Function

    ''' <summary>
    ''' One point of the invested-amount step series: a date and the running total reached on it.
    ''' </summary>
    Public Structure TypeGraphData
        Dim dDate As Date
        Dim fAmt As Double
    End Structure

    ''' <summary>
    ''' Decodes one fixed-length binary record into a date and an integer close. The outputs start
    ''' as the default Date and -1, and input that is too short or whose volume value is zero
    ''' returns those unchanged.
    ''' </summary>
    Public Sub PGProcessOneDay(ByRef sStrIn As String, ByRef dDateRtn As Date, ByRef lCloseRtn As Integer)

        'lCloseRtn = '-1 if there are no more data (end of file reached)
        'the rest will be 0 if not initialised to a valid value

        Dim sRetVal As String
        Dim dInvalidDate As Date

        dDateRtn = dInvalidDate
        lCloseRtn = -1

        If Len(sStrIn) < RecordLength Then Exit Sub

        Dim lVolume As Integer
        Dim lDay As Integer

        Dim lMonth As Integer
        Dim lYear As Integer

        ' Byte 26 is the high byte and byte 25 the low byte of a 16-bit value, so bytes 1 and 2
        ' there give 258.
        lVolume = Asc(Mid(sStrIn, RecordLength, 1)) * 256 + Asc(Mid(sStrIn, 25, 1))

        'if volume=0 and as don't want to detect it as EOF, just return no data for this record
        If lVolume = 0 Then Exit Sub

        lDay = Asc(Mid(sStrIn, 23, 1))
        lMonth = Asc(Mid(sStrIn, 24, 1))
        ' That same 16-bit value is passed on as the year.
        lYear = lVolume

        ' The field order comes from SetFileDateFormat, and the resulting string is converted
        ' implicitly to a Date.
        sRetVal = SetFileDateFormat(lYear, lDay, lMonth)
        dDateRtn = sRetVal

        'close is 4 bytes at positions 1 to 4, in Intel byte order

        Dim lClose As Integer

        ' The day, month and year variables are reused as plain byte holders for the close.
        lYear = Asc(Mid(sStrIn, 1, 1))   'byte 1
        lDay = Asc(Mid(sStrIn, 2, 1))   'byte 2
        lMonth = Asc(Mid(sStrIn, 3, 1))  'byte 3

        Dim lCounter As Integer

        lCounter = Asc(Mid(sStrIn, 4, 1))  'byte 4

        ' Combines four bytes lowest first: bytes 16, 39, 0 and 0 give 16 + 39 × 256 = 10000.
        lClose = (((lCounter * 256) + lMonth) * 256 + lDay) * 256 + lYear
        lCloseRtn = lClose

    End Sub

    ''' <summary>
    ''' Joins the three date parts in the order given by sFirstEl, sSecondEl and sThirdEl. Each
    ''' element is checked for Y, then D, then M, without regard to case. Elements "D", "M" and "Y"
    ''' give day/month/year; an element with none of these letters adds nothing. The ByRef arguments
    ''' are never changed.
    ''' </summary>
    Public Function SetFileDateFormat(ByRef lYear As Integer, ByRef lDay As Integer, ByRef lMonth As Integer) As String

        Dim sTemp As String

        sTemp = ""

        If InStr(1, sFirstEl, "Y", CompareMethod.Text) > 0 Then
            sTemp = lYear & "/"
        Else
            If InStr(1, sFirstEl, "D", CompareMethod.Text) > 0 Then
                sTemp = lDay & "/"
            Else
                If InStr(1, sFirstEl, "M", CompareMethod.Text) > 0 Then
                    sTemp = lMonth & "/"
                End If
            End If
        End If

        If InStr(1, sSecondEl, "Y", CompareMethod.Text) > 0 Then
            sTemp = sTemp & lYear & "/"
        Else
            If InStr(1, sSecondEl, "D", CompareMethod.Text) > 0 Then
                sTemp = sTemp & lDay & "/"
            Else
                If InStr(1, sSecondEl, "M", CompareMethod.Text) > 0 Then
                    sTemp = sTemp & lMonth & "/"
                End If
            End If
        End If

        If InStr(1, sThirdEl, "Y", CompareMethod.Text) > 0 Then
            sTemp = sTemp & lYear
        Else
            If InStr(1, sThirdEl, "D", CompareMethod.Text) > 0 Then
                sTemp = sTemp & lDay
            Else
                If InStr(1, sThirdEl, "M", CompareMethod.Text) > 0 Then
                    sTemp = sTemp & lMonth
                End If
            End If
        End If

        SetFileDateFormat = sTemp
    End Function

    ''' <summary>
    ''' Returns the price and hold days of the latest sell for a buy. The descending order puts that
    ''' sell first. With no sell, the price is 0 and lHoldTime keeps the caller's value. lHoldTime
    ''' is raised to 1 when it is zero, so the caller's slope division never divides by zero.
    ''' </summary>
    Public Sub FindSellDetails(ByVal lBuyID As Long, ByVal dBuyDate As Date, ByRef fSellPrice As Double, ByRef lHoldTime As Integer)

        Dim rs As DAO.Recordset
        Dim sSql As String

        'Get the corresponding Sell Transactions
        sSql = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " " & _
            "ORDER BY TransactionDate DESC"
        rs = dbRalsaVel.OpenRecordset(sSql)

        If rs.EOF = False Then
            fSellPrice = rs("Price")
            lHoldTime = DateDiff(DateInterval.Day, dBuyDate, rs("TransactionDate"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Else
            fSellPrice = 0
        End If

        rs.Close()

        If lHoldTime = 0 Then lHoldTime = 1

    End Sub

    ''' <summary>
    ''' Converts a date string to the chart control's Julian value. Any error jumps to the handler
    ''' and returns the default 0.
    ''' </summary>
    Public Function GetJDate(ByVal szDate As String, ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX) As Double

        On Error GoTo ErrorHandler

        Dim JDate As Double
        Dim dServerDateTime As DateTime = DateTime.Parse(szDate)
        Dim iServerHour As Short = dServerDateTime.Hour
        Dim iServerMinute As Short = dServerDateTime.Minute
        Dim iServerSecond As Short = dServerDateTime.Second
        ' A midnight hour is passed to the control as 12.
        If iServerHour = 0 Then iServerHour = 12

        ' The control's result goes through the string parameter before the implicit conversion
        ' back to Double.
        szDate = SCX.ToJulianDate(dServerDateTime.Year, dServerDateTime.Month, dServerDateTime.Day, iServerHour, iServerMinute, iServerSecond)
        GetJDate = szDate

ErrorHandler:

        Exit Function

    End Function

    ''' <summary>
    ''' Records the top and bottom of chart panels 0 to 4, converting pixel positions to twips.
    ''' </summary>
    Public Sub GetPanelHeights(ByRef SCX As AxSTOCKCHARTXLib.AxStockChartX)

        tPanelHeight(0).Y1 = SCX.get_PanelY1(0) * TwipsPerPixelY
        tPanelHeight(0).Y2 = SCX.get_PanelY2(0) * TwipsPerPixelY
        tPanelHeight(1).Y1 = SCX.get_PanelY1(1) * TwipsPerPixelY
        tPanelHeight(1).Y2 = SCX.get_PanelY2(1) * TwipsPerPixelY
        tPanelHeight(2).Y1 = SCX.get_PanelY1(2) * TwipsPerPixelY
        tPanelHeight(2).Y2 = SCX.get_PanelY2(2) * TwipsPerPixelY
        tPanelHeight(3).Y1 = SCX.get_PanelY1(3) * TwipsPerPixelY
        tPanelHeight(3).Y2 = SCX.get_PanelY2(3) * TwipsPerPixelY
        tPanelHeight(4).Y1 = SCX.get_PanelY1(4) * TwipsPerPixelY
        tPanelHeight(4).Y2 = SCX.get_PanelY2(4) * TwipsPerPixelY

    End Sub

    ''' <summary>
    ''' Toggles the quick-view panel and keeps the menu tick in step with it. Panel bounds are
    ''' refreshed first so the panel can use current positions.
    ''' </summary>
    Public Sub DisplayQuickInfo(ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX, ByVal QV As UCQuickView, ByVal QVMenu As System.Windows.Forms.ToolStripMenuItem)

        GetPanelHeights(SCX)
        If QV.Visible Then
            QV.Visible = False
            QVMenu.Checked = False
        Else
            QV.Visible = True
            QVMenu.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Formats a value for display according to its series name. Through the ByRef arguments it
    ''' also returns the format string used and the divisor applied, so the caller can format other
    ''' values the same way.
    ''' </summary>
    Public Function FormatClose(ByRef fClose As Double, ByVal sSeries As String, ByRef sFormat As String, ByRef iDivideBy As Short) As String

        ' Every series whose name begins with EMA is handled by the single EMA case.
        If Left(sSeries, 3) = "EMA" Then
            sSeries = "EMA"
        End If

        Select Case sSeries
            Case "Open Trades.close", "Open Trades - Low.close", "1Open Trades - Med.close", "1Open Trades - High.close"
                FormatClose = Format(fClose, "0")
                sFormat = "0"
                iDivideBy = 1
            ' These series hold values out of 100, so 25 is divided to 0.25 and shown as a
            ' percent, with iDivideBy reporting the 100.
            Case "Invested %.close", "Portfolio MVR %.close", "Open Trade Profit %.close", "Win Rate.close"
                FormatClose = Format(fClose / 100, "percent")
                sFormat = "percent"
                iDivideBy = 100
            ' The % in the format multiplies by 100 again, so 1.5 becomes 0.015 and is shown as
            ' 1.5000%.
            Case "EMA"
                FormatClose = Format(fClose / 100, "0.0000%")
                iDivideBy = 1
                sFormat = "0.0000"
            Case "Profit Ratio.close"
                FormatClose = Format(fClose, "0.000")
                sFormat = "0.000"
                iDivideBy = 1
            Case Else
                FormatClose = Format(fClose, g_sFormatPrice)
                sFormat = g_sFormatPrice
                iDivideBy = 1
        End Select

    End Function

    Public Sub SaveChart(ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX, ByVal sChartName As String)

        On Error Resume Next

        Dim sDirectory As String
        Dim sFileName As String
        Dim fXVal As Single
        Dim fYVal As Single
        Dim iIndex As Integer

        ' CreateDirectory does nothing when the folder already exists.
        sDirectory = g_ALTALIXMyDocsFolder & "RalsaVel\Charts\"
        System.IO.Directory.CreateDirectory(sDirectory)

        sFileName = Trim(sDirectory & tPortSettings.PortfolioName & " " & sChartName)

        ' An existing file in either image format triggers the overwrite prompt.
        If FileExists(sFileName & ".bmp") Or FileExists(sFileName & ".jpg") Then
            If MsgBox("A chart for '" & tPortSettings.PortfolioName & "' already exists. Do you wish to overwrite it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Places the label in the last panel, 220 pixels from the right edge and 40 from the
        ' bottom.
        iIndex = SCX.PanelCount - 1
        fXVal = SCX.Width / TwipsPerPixelX - 220
        fYVal = SCX.Height / TwipsPerPixelY - 40

        SCX.AddStaticText(iIndex, "www.PrideTec.example", "Copyright", CUInt(System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red)), False, CInt(fXVal), CInt(fYVal))
        SCX.Update()

        ' Clearing Err first means the captured number reflects only the save and compress steps;
        ' it is read before the cleanup calls can change it.
        Err.Clear()
        SCX.SaveChartBitmap(sFileName & ".bmp")
        CompressSavedChart(sFileName & ".bmp")
        Dim lSaveError As Integer = Err.Number
        Dim sSaveError As String = Err.Description

        ' The label is removed whether or not the save succeeded, so it never stays on the visible
        ' chart.
        SCX.RemoveObject(STOCKCHARTXLib.ObjectType.otStaticTextObject, "Copyright")
        SCX.Update()

        If lSaveError <> 0 Then
            MsgBox(tPortSettings.PortfolioName & " chart could not be saved (" & sSaveError & ")", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        MsgBox(tPortSettings.PortfolioName & " chart successfully saved to '" & sDirectory & "' folder", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Applies theme colours and line width to one series. When the panel index changes,
    ''' iChartCount restarts at 0 so each panel's series take the primary, secondary and tertiary
    ''' colours in turn.
    ''' </summary>
    Public Sub UpdateChartThemes(ByRef SCX As AxSTOCKCHARTXLib.AxStockChartX, ByRef iPreviousPanel As Integer, ByVal lCurrentPanel As Integer, ByVal sSeriesName As String, _
    ByVal sIndices As String, ByRef iChartCount As Integer)

        'Updates the charts according to the User's settings

        Dim useColor As String = "blue"

        If iPreviousPanel <> lCurrentPanel Then
            iPreviousPanel = lCurrentPanel
            iChartCount = 0
        End If

        'Update for each series
        If sSeriesName = sIndices & ".close" Then
            'Call to update the Indices line color based on the theme selected
            SCX.set_SeriesColor(sSeriesName, System.Drawing.Color.FromName(tThemes.OverlayColor.ToString).ToArgb)
        Else
            'Call that draws the specific series from the charts
            Dim sSplitter As String()
            ' A name with exactly one colon, such as "1:Collateral", splits into two parts and
            ' takes a rotating colour; any other name takes the moving-average colour.
            sSplitter = Split(sSeriesName, ":")

            If UBound(sSplitter) = 1 Then
                Select Case iChartCount
                    Case 0 : useColor = tThemes.PrimaryColor
                    Case 1 : useColor = tThemes.SecondaryColor
                    Case 2 : useColor = tThemes.TertiaryColor
                End Select
                SCX.set_SeriesColor(sSeriesName, useColor)
            Else
                'Indicators apart from SMA & EMA
                SCX.set_SeriesColor(sSeriesName, (tThemes.MAColor))
            End If
        End If

        SCX.set_SeriesWeight(sSeriesName, tThemes.LineWidth)

        ' iChartCount cycles 0, 1, 2, 0 across calls on the same panel.
        If iChartCount < 2 Then
            iChartCount += 1
        Else
            iChartCount = 0
        End If

    End Sub

    ''' <summary>
    ''' Writes the chart's values to a temporary CSV file and opens it. iExportChart 1 exports
    ''' portfolio days from tCharts, 2 exports tProfitByTime and 3 exports tClosedCharts. Each
    ''' series adds one column to every row of tChartExport.
    ''' </summary>
    Public Sub ExportChartsToExcel2(ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX, ByVal lMaxRecords As Integer, ByVal iExportChart As Integer, ByVal pb As System.Windows.Forms.ProgressBar)

        'Export the current chart into excel
        Dim aLine As String = ""
        Dim sParam As String = ""
        Dim lPos As Integer
        Dim lCount As Integer
        Dim sValue As String = ""
        Dim iSeries As Integer

        'Export the current chart into excel
        ReDim tChartExport(lMaxRecords)

        'progress bar 
        pb.Maximum = lMaxRecords

        ' Clearing these before EnumSeries means the loop bound and name come only from what that
        ' call leaves in the module fields.
        iTotalSeries = 0
        sSeriesName = ""
        iEnumType = 0
        SCX.EnumSeries()

        'do loop here
        For iSeries = 0 To iTotalSeries
            iCurrentSeries = iSeries
            X = 1
            iEnumType = 4
            SCX.EnumSeries()
            ' And binds tighter than Or, so export types 1 and 2 get a Date column 0 and any other
            ' type gets Trade Number.
            If iSeries = 0 And iExportChart = 2 Or iSeries = 0 And iExportChart = 1 Then
                aLine = "Date" & ","
                sSeriesName = "Dates"
            ElseIf iSeries = 0 Then
                aLine = "Trade Number" & ","
                sSeriesName = "Trade Numbers"
            Else
                ' The header line accumulates one name per series after column 0, each followed by
                ' a comma.
                aLine = aLine & sSeriesName & ","
            End If

            lPos = 1

            'progress bar
            pb.Maximum = lMaxRecords

            'the chart records
            For lCount = 0 To lMaxRecords

                ' Column 0 only adds a header; its date or number is written together with series
                ' 1.
                If sSeriesName = "Dates" Or sSeriesName = "Trade Numbers" Then Exit For

                If iExportChart = 1 Then
                    ' Weekend rows are skipped and stay blank, so they are left out of the file.
                    If Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> vbSaturday And _
                            Weekday(tCharts(lCount).dDate, FirstDayOfWeek.Sunday) <> vbSunday Then
                        ' Series 1 starts each row with the date, replacing anything left in the
                        ' slot.
                        If iSeries = 1 Then
                            sValue = Format(tCharts(lCount).dDate, g_sDateFormat)
                            tChartExport(lCount).sValue = CDate(sValue)
                        End If

                        Select Case sSeriesName
                            Case "1:" & tPortSettings.PortfolioName
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fPortValue, "0.00")
                            Case "2:Collateral"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fCollateral, "0.00")
                            Case "3:Margin Allocated", "3:Allocated"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fMargin, "0.00")
                            Case "4:Invested %"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fInvested, "0.00")
                            Case "5:Open Trades"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).lOpenTrades, "0")
                            Case "7:Portfolio MVR %"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fMVR, "0.00")
                            Case "8:Open Trade Profit %"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fUPAtRisk, "0.00")
                            Case "6:Open Trade Profit"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fOpenPL, "########0.00")
                            Case "9:Market Value"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).fMarketValue, "########0.00")
                            Case "10:Open Trades - Low"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).lOpenTrades_Low, "0")
                            Case "11:Open Trades - Med"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).lOpenTrades_Med, "0")
                            Case "12:Open Trades - High"
                                tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tCharts(lCount).lOpenTrades_High, "0")
                            Case Else
                                ' Values not stored in tCharts are read from the chart itself.
                                ' lPos starts at 1 and advances once per exported weekday row,
                                ' following the chart's own record numbering.
                                If InStr(sSeriesName, "EMA", CompareMethod.Text) Then
                                    tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(SCX.GetValue(sSeriesName, lPos), "0.00####")
                                Else
                                    tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(SCX.GetValue(sSeriesName & ".close", lPos), "0.00")
                                End If

                                lPos = lPos + 1
                        End Select

                    End If

                ElseIf iExportChart = 2 Then

                    ' Each row is reset to its date before the value is appended.
                    sValue = Format(tProfitByTime(lCount).dDate, g_sDateFormat)
                    tChartExport(lCount).sValue = CDate(sValue)
                    Select Case sSeriesName
                        Case "1:Closed Trade Profit"
                            tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tProfitByTime(lCount).fProfitLoss, "0.00")
                        Case Else
                    End Select

                ElseIf iExportChart = 3 Then

                    ' Series 1 starts each row with a one-based trade number.
                    If iSeries = 1 Then
                        tChartExport(lCount).sValue = lCount + 1
                    End If

                    Select Case sSeriesName
                        Case "1:Closed Trade Profit"
                            tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tClosedCharts(lCount).fProfitLoss, "0.00")

                        Case "3:Profit Ratio"
                            tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tClosedCharts(lCount).fProfitRatio, "0.000")
                        Case "2:Win Rate"
                            tChartExport(lCount).sValue = tChartExport(lCount).sValue & "," & Format(tClosedCharts(lCount).fWinRate, "0.00")
                    End Select

                End If

                'increment the progress bar
                pb.Value = lCount

            Next
        Next

        ' The file name is "exports" plus the next temporary file suffix, placed in the Temp
        ' folder.
        sParam = "exports"
        System.IO.Directory.CreateDirectory(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\")
        sParam = sParam & NextTempFile()

        'increment the progress bar
        pb.Maximum = lMaxRecords

        'loop output to the file
        Dim wFile1 As New System.IO.StreamWriter(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\" & sParam & ".csv")

        ' The header ends with a trailing comma after the last series name.
        wFile1.WriteLine(aLine)

        For lCount = 0 To lMaxRecords
            ' Rows with no content, such as weekends in a portfolio export, are not written.
            If Trim(tChartExport(lCount).sValue) <> "" Then
                wFile1.WriteLine(tChartExport(lCount).sValue)
            End If

            'increment the progress bar
            pb.Value = lCount
        Next lCount

        wFile1.Close()

        ' Opens the CSV with the application the shell has registered for the file type.
        WindowsShell.Open(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\" & sParam & ".csv")

    End Sub

    ''' <summary>
    ''' Rebuilds the chart for closed trades. When bProfitByTime is True it shows only profit
    ''' against real dates; otherwise it shows profit, win rate and profit ratio in three panels,
    ''' with one trade per point.
    ''' </summary>
    Public Sub DrawCharts(ByVal bProfitByTime As Boolean, ByVal lLoopLimit As Integer, ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX)

        Dim lCount As Short
        ' Trade-by-trade points get consecutive synthetic days from this base, so x values keep
        ' increasing.
        Dim dAdditionDate As Date = CDate("01/01/2008")

        'Draw the closed chart for PROFIT BY TIME and PROFIT BY TRADE
        SCX.RemoveAllSeries()
        ' Removing all series first means repeated calls do not stack old data.
        SCX.Update()
        SCX.Symbol = tPortSettings.PortfolioName & "closed trade charts"

        SCX.ShowRecordsForXLabels = False
        SCX.ScalePrecision = 0

        'Profit / Loss
        Dim iPanel As Short
        iPanel = SCX.AddChartPanel()
        SCX.AddSeries("1:Closed Trade Profit.close", STOCKCHARTXLib.SeriesType.stLineChart, iPanel)
        ' Adds a horizontal reference line at zero profit.
        SCX.AddHorizontalLine(0, 0.0)

        ' Record numbers replace date labels on the x axis, and the scale shows two decimals, only
        ' in the trade-by-trade view.
        If Not bProfitByTime Then

            'Win Rate
            iPanel = SCX.AddChartPanel()
            SCX.AddSeries("2:Win Rate.close", STOCKCHARTXLib.SeriesType.stLineChart, iPanel)

            'Profit Ratio
            iPanel = SCX.AddChartPanel()
            SCX.AddSeries("3:Profit Ratio.close", STOCKCHARTXLib.SeriesType.stLineChart, iPanel)

            'Set SCX properties back
            SCX.ShowRecordsForXLabels = True
            SCX.ScalePrecision = 2

        End If

        'Plot the values of variables from the global arrays into the panels
        For lCount = 0 To lLoopLimit
            ' Moves the synthetic date on by one day before each trade's values are appended.
            If Not bProfitByTime Then

                'Profit ratio, win rate and profit loss
                dAdditionDate = DateAdd(DateInterval.Day, 1, dAdditionDate)
                SCX.AppendValue("1:Closed Trade Profit.close", GetJDate(dAdditionDate, SCX), tClosedCharts(lCount).fProfitLoss)
                SCX.AppendValue("2:Win Rate.close", GetJDate(dAdditionDate, SCX), tClosedCharts(lCount).fWinRate)
                SCX.AppendValue("3:Profit Ratio.close", GetJDate(dAdditionDate, SCX), tClosedCharts(lCount).fProfitRatio)
            Else

                'Profit Loss alone
                SCX.AppendValue("1:Closed Trade Profit.close", GetJDate(tProfitByTime(lCount).dDate, SCX), tProfitByTime(lCount).fProfitLoss)
            End If
        Next lCount

        'Set the chart properties
        SCX.DisplayTitles = True
        ' These display settings apply to both views.
        SCX.RightDrawingSpacePixels = 3
        SCX.DisplayTitleBorder = True
        SCX.Gridcolor = Color.Gray
        SCX.HorizontalSeparatorColor = Color.Black

        'Lock all the series
        LockAllSeries(SCX)
        ' Series are locked and the chart redrawn before panel bounds are read, so the bounds
        ' describe the final layout.
        SCX.Update()

        'set the panel heights
        GetPanelHeights(SCX)
        ' Theme colours are applied last, to the series that now exist.
        UpdateChartTheme(SCX)

    End Sub

    ''' <summary>
    ''' Stops the user from selecting or moving the three closed-trade series drawn by DrawCharts.
    ''' </summary>
    Public Sub LockAllSeries(ByVal SCX As AxSTOCKCHARTXLib.AxStockChartX)

        SCX.set_ObjectSelectable(STOCKCHARTXLib.ObjectType.otLineChart, "1:Closed Trade Profit.close", False)
        SCX.set_ObjectSelectable(STOCKCHARTXLib.ObjectType.otLineChart, "2:Win Rate.close", False)
        SCX.set_ObjectSelectable(STOCKCHARTXLib.ObjectType.otLineChart, "3:Profit Ratio.close", False)

    End Sub

    ''' <summary>
    ''' Searches the loaded index list for the first entry whose code matches exactly and returns
    ''' its AssetID, or -1 when none matches.
    ''' </summary>
    Public Function GetAssetID(ByVal sIndex As String) As Integer

        Dim iIndex As Integer

        For iIndex = 0 To g_IndicesList.Count - 1
            If g_IndicesList(iIndex).Code = sIndex Then
                Return g_IndicesList(iIndex).AssetID
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Five slots, indexes 0 to 4, filled by GetPanelHeights in twips.
    ''' </summary>
    Public tPanelHeight(4) As UDTPanelHeights

    Structure UDTPanelHeights
        Public Y1 As Single
        Public Y2 As Single
    End Structure

    ''' <summary>
    ''' Worst drawdown found by GetAllTrades: an amount and a fraction, each with the date it was
    ''' reached; the two dates can differ.
    ''' </summary>
    Structure UDTPortfolioDD
        Public fMaxDDAmount As Double
        Public dMaxDDDateAmount As Date
        Public fMaxDDPerc As Double
        Public dMaxDDDatePerc As Date
    End Structure


    Public tPortfolioDD As UDTPortfolioDD


    ''' <summary>
    ''' These values match the iExportChart cases 1, 2 and 3 handled in ExportChartsToExcel2.
    ''' </summary>
    Private Const PORTFOLIO_CHART As Short = 1

    Private Const CLOSED_PROFITLOSS As Short = 2
    Private Const CLOSED_CHARTS As Short = 3

End Module
