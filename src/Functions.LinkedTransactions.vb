' Builds the transactions list for the trade selected in another list view, works out
' per-risk-band status figures for open holdings, and totals the cash adjustments of the current
' portfolio. ShowLinkedTransactions writes the buy row first. It then walks forward one day at a
' time from the earliest linked date to the latest. On each day it writes pyramid rows before sell
' rows, so the running quantity and margin carry forward in date order. StatusScreenValues uses
' GetAllAdjustments as one term of its cash figure. All three read the shared dbRalsaVel database
' and the global tPortSettings.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports EntityLayerTM
Partial Module Functions

    ''' <summary>
    ''' The buy ID comes from the Tag of the first selected row in lvTrades. dEndDate limits which
    ''' pyramids and sells are read, and its far-future default lets all of them through. Margin
    ''' columns are added only when both the exchange and the portfolio are leveraged.
    ''' </summary>
    Public Sub ShowLinkedTransactions(ByVal lvTrades As ListView, ByVal lvTransactions As ListView, Optional ByRef dEndDate As Date = #1/1/2099#)
        Dim lBuyNo As Integer
        Dim rsBuy As DAO.Recordset
        Dim sSQL As String
        Dim fPrice As Double
        Dim fPVal As Double
        Dim fMargin As Double
        Dim fTotalMargin As Double
        Dim lNetQty As Integer
        Dim rsSellOrPyramid As DAO.Recordset
        Dim rsSell As DAO.Recordset
        Dim dtDate As Date
        Dim dtLastDate As Date
        Dim sEntrySignal As String
        Dim bLeveraged As Boolean
        Dim fInterest As Double
        Dim fInterestRemaining As Double
        Dim fSellMargin As Double
        Dim lPortfolioId As Integer
        Dim sType As String
        Dim iCount As Short
        Dim iSellCount As Short
        Dim X As Integer

        ' This exchange flag is checked together with tPortSettings.Leveraged before any margin
        ' column is added. Either one being false drops those columns from every row.
        bLeveraged = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        Try
            ' Only the first selected item counts. If none is selected, lBuyNo stays 0 and the sub
            ' exits before the existing list is cleared.
            For X = 0 To lvTrades.Items.Count - 1
                If lvTrades.Items(X).Selected = True Then
                    lBuyNo = CInt(lvTrades.Items(X).Tag)
                    Exit For
                End If
            Next X
            If lBuyNo = 0 Then Exit Sub

            lvTransactions.Items.Clear()

            ' The inner join to the entry-signal table means a buy whose signal ID has no matching
            ' row returns nothing, and no buy line is shown.
            sSQL = "SELECT tblBuys.TransactionDate AS BuyDate, tblBuys.Quantity AS Qty, tblBuys.Brokerage AS Brokerage, tblBuys." & _
                "Price as Price, tblGALDEVIOEntrySignals.Name AS EntrySignal, tblBuys.ID as ID,  tblBuys.MVR AS MVR, tblBuys.Comments As Comments, tblBuys!Interest AS Interest" & _
                " From tblBuys, tblGALDEVIOEntrySignals WHERE tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID And tblBuys.ID = " & lBuyNo

            rsBuy = dbRalsaVel.OpenRecordset(sSQL)

            Do While Not rsBuy.EOF
                dtDate = CDate(rsBuy.Fields("BuyDate").Value)
                ' A null or non-positive MVR is treated as 100, which makes the divisor
                ' 100/fMargin equal to 1. For example, MVR 25 gives a divisor of 4, so 1000 units
                ' at 2.00 carry a margin of 500.
                If IsDBNull(rsBuy.Fields("MVR").Value) Then
                    fMargin = 100
                Else
                    If rsBuy.Fields("MVR").Value > 0 Then
                        fMargin = CDbl(rsBuy.Fields("MVR").Value)
                    Else
                        fMargin = 100
                    End If
                End If

                ' The buy's interest is held back here and is charged only on the final sell row,
                ' not on the buy.
                If IsDBNull(rsBuy.Fields("Interest").Value) Then
                    fInterest = 0
                Else
                    fInterest = CDbl(rsBuy.Fields("Interest").Value)
                End If

                fTotalMargin = (rsBuy.Fields("Qty").Value * rsBuy.Fields("Price").Value) / (100 / fMargin)

                ' lNetQty is the running open quantity. Pyramids add to it and sells subtract from
                ' it.
                lNetQty = rsBuy.Fields("Qty").Value

                itmX = lvTransactions.Items.Add(Format(rsBuy.Fields("BuyDate").Value, g_sDateFormat))
                itmX.Tag = rsBuy.Fields("ID").Value
                itmX.SubItems.Add("Buy")
                itmX.SubItems.Add(rsBuy.Fields("EntrySignal").Value)
                itmX.SubItems.Add(Format(rsBuy.Fields("Qty").Value, "#,##0;-#,##0"))
                itmX.SubItems.Add(Format(rsBuy.Fields("Price").Value, g_sFormatPrice3Dec))
                itmX.SubItems.Add(Format(rsBuy.Fields("BROKERAGE").Value, g_sFormatPrice))
                ' The value column for a buy is the gross cost plus brokerage.
                fPVal = (rsBuy.Fields("Price").Value * rsBuy.Fields("Qty").Value) + rsBuy.Fields("BROKERAGE").Value
                itmX.SubItems.Add(Format(fPVal, g_sFormatPrice))
                If bLeveraged And tPortSettings.Leveraged Then
                    itmX.SubItems.Add(fMargin & "%") 'CAR
                    fPVal = ((rsBuy.Fields("Price").Value * rsBuy.Fields("Qty").Value)) / (100 / fMargin)
                    itmX.SubItems.Add(Format(fPVal, g_sFormatPrice))
                End If
                If tPortSettings.Leveraged And bLeveraged Then
                    itmX.SubItems.Add(Format(fPVal, g_sFormatPrice))
                End If
                itmX.SubItems.Add(rsBuy.Fields("Comments").Value)
                rsBuy.MoveNext()
            Loop
            rsBuy.Close()
            rsBuy = Nothing

            ' The end date is embedded as its OLE Automation serial number, so the comparison runs
            ' on the numeric form of TransactionDate. Both queries are ordered by date, which the
            ' day walk below depends on.
            sSQL = "SELECT * FROM tblPyramids WHERE BuyID= " & lBuyNo & " AND TransactionDate <= " & dEndDate.ToOADate & " ORDER BY TransactionDate"
            rsSellOrPyramid = dbRalsaVel.OpenRecordset(sSQL)
            sSQL = "SELECT tblSells.TransactionDate AS SellDate, tblSells.Quantity AS Qty, tblSells.Brokerage AS Brokerage, tblSells.Price as Price, tblGALDEVIOExitSignals.Name AS ExitSignal, tblSells.ID as ID, tblSells.Comments As Comments" & _
                " From tblSells, tblGALDEVIOExitSignals WHERE tblSells.GALDEVIOExitID=tblGALDEVIOExitSignals.ID And tblSells.BuyID = " & lBuyNo & " AND tblSells.TransactionDate <= " & dEndDate.ToOADate & " ORDER BY tblSells.TransactionDate"
            rsSell = dbRalsaVel.OpenRecordset(sSQL)

            ' dtLastDate is the stop point of the day walk. It starts as today, is replaced by the
            ' last sell date if any sell exists, and is pushed later by a later pyramid.
            dtLastDate = Today

            ' MoveLast is needed so the DAO RecordCount reflects every sell. iSellCount is later
            ' used to spot the final sell.
            If Not rsSell.EOF Then
                rsSell.MoveLast()
                dtLastDate = CDate(rsSell.Fields("SellDate").Value)
                iSellCount = rsSell.RecordCount
                rsSell.MoveFirst()

                ' The walk starts at the earliest date among the buy, the first sell and the first
                ' pyramid. This keeps rows dated before the buy from being skipped.
                If rsSell.Fields("SellDate").Value < dtDate Then dtDate = CDate(rsSell.Fields("SellDate").Value)
            End If

            If Not rsSellOrPyramid.EOF Then
                rsSellOrPyramid.MoveLast()
                If rsSellOrPyramid.Fields("TransactionDate").Value > dtLastDate Then dtLastDate = CDate(rsSellOrPyramid.Fields("TransactionDate").Value)
                rsSellOrPyramid.MoveFirst()

                If rsSellOrPyramid.Fields("TransactionDate").Value < dtDate Then dtDate = CDate(rsSellOrPyramid.Fields("TransactionDate").Value)
            End If

            ' Each pass handles every row dated dtDate. Pyramids go before sells, so a sell's
            ' share of margin includes same-day pyramids.
            Do While Not rsSellOrPyramid.EOF Or Not rsSell.EOF
                If Not rsSellOrPyramid.EOF Then
                    ' A row is matched when its calendar day is the current day.
                    Do While CType(rsSellOrPyramid.Fields("TransactionDate").Value, Date).Date = dtDate.Date
                        ' A pyramid's margin uses the buy's fMargin, not a rate of its own.
                        fPVal = (rsSellOrPyramid.Fields("Quantity").Value * rsSellOrPyramid.Fields("Price").Value) / (100 / fMargin)
                        fTotalMargin = fTotalMargin + fPVal

                        lNetQty = lNetQty + rsSellOrPyramid.Fields("Quantity").Value
                        itmX = lvTransactions.Items.Add(Format(rsSellOrPyramid.Fields("TransactionDate").Value, g_sDateFormat))
                        itmX.Tag = rsSellOrPyramid.Fields("ID").Value
                        ' A null PyramidSignalID falls back to a fixed signal ID for the name.
                        If IsDBNull(rsSellOrPyramid.Fields("PyramidSignalID").Value) Then
                            sEntrySignal = GetGALDEVIOEntryName(280)
                        Else
                            sEntrySignal = GetGALDEVIOEntryName(CInt(rsSellOrPyramid.Fields("PyramidSignalID").Value))
                        End If
                        itmX.SubItems.Add("Pyramid")
                        itmX.SubItems.Add(sEntrySignal)
                        itmX.SubItems.Add(Format(rsSellOrPyramid.Fields("Quantity").Value, "#,##0;-#,##0"))
                        itmX.SubItems.Add(Format(rsSellOrPyramid.Fields("Price").Value, g_sFormatPrice3Dec))
                        itmX.SubItems.Add(Format(rsSellOrPyramid.Fields("BROKERAGE").Value, g_sFormatPrice))
                        fPVal = (rsSellOrPyramid.Fields("Price").Value * rsSellOrPyramid.Fields("Quantity").Value) + rsSellOrPyramid.Fields("BROKERAGE").Value

                        itmX.SubItems.Add(Format(fPVal, g_sFormatPrice))

                        If tPortSettings.Leveraged And bLeveraged Then
                            itmX.SubItems.Add(fMargin & "%") 'CAR
                            fPVal = ((rsSellOrPyramid.Fields("Price").Value * rsSellOrPyramid.Fields("Quantity").Value)) / (100 / fMargin)
                            itmX.SubItems.Add(Format(fPVal, g_sFormatPrice))
                        End If
                        ' This column shows the running margin total after the pyramid is added.
                        If tPortSettings.Leveraged And bLeveraged Then itmX.SubItems.Add(Format(fTotalMargin, g_sFormatPrice))
                        itmX.SubItems.Add(rsSellOrPyramid.Fields("Comments").Value)
                        ' The global EndDate is passed through CheckEndDate with each row's date.
                        EndDate = CheckEndDate(CDate(rsSellOrPyramid.Fields("TransactionDate").Value), EndDate)
                        rsSellOrPyramid.MoveNext()
                        ' Leaving here stops the inner loop from reading fields once the recordset
                        ' is at EOF.
                        If rsSellOrPyramid.EOF Then Exit Do
                    Loop
                End If

                If Not rsSell.EOF Then
                    Do While CType(rsSell.Fields("SellDate").Value, Date).Date = dtDate.Date
                        ' fInterestRemaining stays 0 until the count reaches iSellCount. So only
                        ' the last sell carries the buy's interest in its brokerage and value.
                        iCount = iCount + 1
                        If iCount = iSellCount Then
                            fInterestRemaining = fInterest
                        End If
                        ' Margin is released in proportion to the quantity sold. For example, with
                        ' 600 margin on 300 units, a sell of 100 releases 100/300 × 600 = 200.
                        ' That leaves 400 margin on 200 units.
                        fSellMargin = rsSell.Fields("Qty").Value / lNetQty
                        fSellMargin = fTotalMargin * fSellMargin

                        fTotalMargin = fTotalMargin - fSellMargin
                        lNetQty = lNetQty - rsSell.Fields("Qty").Value
                        itmX = lvTransactions.Items.Add(Format(rsSell.Fields("SellDate").Value, g_sDateFormat))
                        itmX.Tag = rsSell.Fields("ID").Value
                        ' A row is labelled Sell only when it is on the final date and the
                        ' quantity reaches zero. Any other sell is shown as Lighten.
                        If dtLastDate = rsSell.Fields("SellDate").Value And lNetQty = 0 Then
                            itmX.SubItems.Add("Sell")
                        Else
                            itmX.SubItems.Add("Lighten")
                        End If

                        itmX.SubItems.Add(rsSell.Fields("ExitSignal").Value)
                        itmX.SubItems.Add(Format(rsSell.Fields("Qty").Value, "#,##0;-#,##0"))
                        itmX.SubItems.Add(Format(rsSell.Fields("Price").Value, g_sFormatPrice3Dec))
                        itmX.SubItems.Add(Format(rsSell.Fields("BROKERAGE").Value + fInterestRemaining, g_sFormatPrice))
                        ' Net proceeds are the sale value less brokerage and any interest. The
                        ' value is shown negated, so sells appear with the opposite sign to buys
                        ' and pyramids.
                        fPVal = (rsSell.Fields("Price").Value * rsSell.Fields("Qty").Value) - rsSell.Fields("BROKERAGE").Value - fInterestRemaining

                        itmX.SubItems.Add(Format(-fPVal, g_sFormatPrice))
                        If tPortSettings.Leveraged And bLeveraged Then
                            itmX.SubItems.Add(fMargin & "%") 'CAR
                            itmX.SubItems.Add(Format(-fSellMargin, g_sFormatPrice))
                        End If

                        If tPortSettings.Leveraged And bLeveraged Then itmX.SubItems.Add(Format(fTotalMargin, g_sFormatPrice))
                        itmX.SubItems.Add(rsSell.Fields("Comments").Value)
                        EndDate = CheckEndDate(CDate(rsSell.Fields("SellDate").Value), EndDate)
                        rsSell.MoveNext()
                        If rsSell.EOF Then Exit Do
                    Loop
                End If
                ' The loop exits once the day just handled is past dtLastDate. Days that have no
                ' rows simply fall through to the next increment.
                If dtDate > dtLastDate Then Exit Do

                dtDate = DateAdd(DateInterval.Day, 1, dtDate)
            Loop

            rsSellOrPyramid.Close()
            rsSellOrPyramid = Nothing
            rsSell.Close()
            rsSell = Nothing
            ' This selects the first row, which is the buy line.
            lvTransactions.Items(0).Selected = True
        Catch ex As Exception
            ' Both recordsets are closed before the error is reported by message box.
            If Not rsSellOrPyramid Is Nothing Then rsSellOrPyramid.Close()
            If Not rsSell Is Nothing Then rsSell.Close()
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure ShowLinkedTransactions of Module Functions" & vbLf & vbLf & "Please contact PrideTec with this error message", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Every counter and total is only ever added to, so the caller must pass them in zeroed. The
    ''' three OpenTradeCosts arguments are handed to TotalTradesPL for the open-trade term.
    ''' </summary>
    Public Sub StatusScreenValues(ByRef fCash As Double, ByRef lActTradesLow As Integer, ByRef lActTradesMed As Integer, ByRef lActTradesHigh As Integer, ByRef fPL_Low As Double, ByRef fPL_Med As Double, ByRef fPL_High As Double, ByRef fMarginAllocatedLow As Double, ByRef fMarginAllocatedMed As Double, ByRef fMarginAllocatedHigh As Double, ByRef fMarketValueLow As Double, ByRef fMarketValueMed As Double, ByRef fMarketValueHigh As Double, ByRef fPLAsMargin_Low As Double, ByRef fPLAsMargin_Med As Double, ByRef fPLAsMargin_High As Double, ByRef fLowOpenTradeCosts As Double, ByRef fMedOpenTradeCosts As Double, ByRef fHighOpenTradeCosts As Double, ByRef bStatusScreen As Boolean)
        Dim i As Short
        Dim tCurrHoldings() As tCurrHoldings
        Dim lNetQty As Integer
        Dim fCurrValue As Double
        Dim fPL As Double

        ' This runs before the cash sum below reads tHedgeClosedTradeInfo.
        GetHedgeClosedSummary()

        ' Cash is built from four terms: the adjustments, the closed-trade P/L, the open-trade
        ' P/L, and the hedge closed figure (Risked − Received + Costs).
        fCash = GetAllAdjustments() + TotalTradesPL(True, 0, 0, 0) + TotalTradesPL(False, fLowOpenTradeCosts, fMedOpenTradeCosts, fHighOpenTradeCosts) + (tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs)

        ' The loop below stops at UBound − 1, so the last array slot is never read. A UBound of 0
        ' means there are no holdings.
        ReDim tCurrHoldings(0)
        GetCurrHoldings(tCurrHoldings, 0, False)
        ' When there are no holdings and this is not the status screen, each band with positions
        ' gets portfolio value × CAR% as its P/L. For example, 100000 with LowCar 20 gives 20000.
        ' The trade counts are left untouched.
        If UBound(tCurrHoldings) <= 0 And Not bStatusScreen Then
            If tPortSettings.LowPos > 0 Then fPL_Low = g_fPortfolioValue * (tPortSettings.LowCar / 100)
            If tPortSettings.MedPos > 0 Then fPL_Med = g_fPortfolioValue * (tPortSettings.MedCar / 100)
            If tPortSettings.HighPos > 0 Then fPL_High = g_fPortfolioValue * (tPortSettings.HighCar / 100)
            Exit Sub
        End If
        For i = 0 To UBound(tCurrHoldings) - 1
            ' Net quantity is the original plus bought less sold. Its value at the current average
            ' price, minus total exposure, gives the P/L.
            lNetQty = tCurrHoldings(i).lOrigQty + tCurrHoldings(i).lBuyQty - tCurrHoldings(i).lSellQty
            fCurrValue = lNetQty * tCurrHoldings(i).fAvePriceCurr
            fPL = fCurrValue - tCurrHoldings(i).fTotalExposure

            If tCurrHoldings(i).sRisk = "LOW" Then
                fPL_Low = fPL_Low + fPL
                lActTradesLow = lActTradesLow + 1
                fMarginAllocatedLow = fMarginAllocatedLow + tCurrHoldings(i).fMarginAllocated
                fMarketValueLow = fMarketValueLow + fCurrValue

                ' P/L is scaled by the share not covered by margin. A margin of 25 keeps 0.75 of
                ' the P/L, and a margin of 100 adds nothing.
                fPLAsMargin_Low = fPLAsMargin_Low + (fPL * (1 - (tCurrHoldings(i).fMargin / 100)))
            ElseIf tCurrHoldings(i).sRisk = "MED" Then
                fPL_Med = fPL_Med + fPL
                lActTradesMed = lActTradesMed + 1
                fMarginAllocatedMed = fMarginAllocatedMed + tCurrHoldings(i).fMarginAllocated
                fMarketValueMed = fMarketValueMed + fCurrValue

                fPLAsMargin_Med = fPLAsMargin_Med + (fPL * (1 - (tCurrHoldings(i).fMargin / 100)))
            ElseIf tCurrHoldings(i).sRisk = "HIGH" Then
                fPL_High = fPL_High + fPL
                lActTradesHigh = lActTradesHigh + 1
                fMarginAllocatedHigh = fMarginAllocatedHigh + tCurrHoldings(i).fMarginAllocated
                fMarketValueHigh = fMarketValueHigh + fCurrValue

                fPLAsMargin_High = fPLAsMargin_High + (fPL * (1 - (tCurrHoldings(i).fMargin / 100)))
            ElseIf tCurrHoldings(i).sRisk = "NORISK" Then  'if no risk probably liquidity mgt
                fPL_Low = fPL_Low + fPL
                lActTradesLow = lActTradesLow + 1
                fMarginAllocatedLow = fMarginAllocatedLow + tCurrHoldings(i).fMarginAllocated
                fMarketValueLow = fMarketValueLow + fCurrValue

                fPLAsMargin_Low = fPLAsMargin_Low + (fPL * (1 - (tCurrHoldings(i).fMargin / 100)))
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Sums the signed Amount of every adjustment for the current portfolio. TypeID 50 is skipped,
    ''' TypeIDs 20, 60 and 70 are subtracted, and all other types are added. An empty table returns
    ''' 0.
    ''' </summary>
    Public Function GetAllAdjustments() As Double
        Dim rsAdjustments As DAO.Recordset
        Dim fTotal As Double
        Dim sSQL As String
        sSQL = "SELECT * FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID

        rsAdjustments = dbRalsaVel.OpenRecordset(sSQL)
        Do While Not rsAdjustments.EOF
            If rsAdjustments.Fields("TypeID").Value <> 50 Then
                If rsAdjustments.Fields("TypeID").Value = 20 Or rsAdjustments.Fields("TypeID").Value = 60 Or rsAdjustments.Fields("TypeID").Value = 70 Then
                    fTotal = fTotal - rsAdjustments.Fields("Amount").Value
                Else
                    fTotal = fTotal + rsAdjustments.Fields("Amount").Value

                End If
            End If
            rsAdjustments.MoveNext()
        Loop
        rsAdjustments.Close()
        rsAdjustments = Nothing

        GetAllAdjustments = fTotal

    End Function

End Module
