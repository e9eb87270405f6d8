' Fills the portfolio status form's summary labels from per-category figures and folds each
' category into the shared tTotals running totals. The order of calls matters:
' DisplayAdjustmentInfo assigns PL, Received and CVal, and DisplayClosedTradeInfo assigns
' MarginAllocated and Risked. Those two must run before the partial sell, current holding and
' hedge routines, which only add to the totals. SetLabelColors reads the finished totals, so it
' comes last. The resize handler keeps the new-capital group box centred in its panel.
Partial Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running sums shared by the display routines, with one field per summary column;
    ''' SetLabelColors shows them in the totals row.
    ''' </summary>
    Private Structure tSummaryTotals
        Public MarginAllocated As Double
        Public Risked As Double
        Public Received As Double
        Public CVal As Double
        Public PL As Double
    End Structure

#Region "Adjustment Info"
    Private Sub DisplayAdjustmentInfo()

        lblDRecQty.Text = tAdjustments.lDivCount
        lblIRecQty.Text = tAdjustments.lInterestCount

        lblCAddQty.Text = tAdjustments.lCapPlusCount

        lblCWithdrnQty.Text = tAdjustments.lCapMinusCount
        ' Withdrawals reduce capital, so when any exist the amount is shown negated in red; with
        ' no withdrawals the stored amount is shown as it is.
        If tAdjustments.lCapMinusCount > 0 Then
            lblCWithdrnInv.ForeColor = RGB_RED
            lblCWithdrnInv.Text = Format(-tAdjustments.fCapMinusAmt, g_sFormatPrice)
        Else
            lblCWithdrnInv.Text = Format(tAdjustments.fCapMinusAmt, g_sFormatPrice)
        End If

        lblFeesQty.Text = tAdjustments.lFeesCount
        ' Fees are negated and shown in red in the same way as withdrawals.
        If tAdjustments.lFeesCount > 0 Then
            lblFees.ForeColor = RGB_RED
            lblFees.Text = Format(-tAdjustments.fFeesTotal, g_sFormatPrice)
        Else
            lblFees.Text = Format(tAdjustments.fFeesTotal, g_sFormatPrice)
        End If

        lblDRecRec.Text = Format(tAdjustments.fDivAmt, g_sFormatPrice)
        lblDRecPL.Text = Format(tAdjustments.fDivAmt, g_sFormatPrice)
        ' A dividend total of exactly zero leaves the P/L label colour unchanged.
        If tAdjustments.fDivAmt > 0 Then
            lblDRecPL.ForeColor = RGB_GREEN
        ElseIf tAdjustments.fDivAmt < 0 Then
            lblDRecPL.ForeColor = RGB_RED
        End If

        lblIRecRec.Text = Format(tAdjustments.fInterestAmt, g_sFormatPrice)
        lblInterestCosts.Text = Format(tAdjustments.fInterestPaid, g_sFormatPrice)
        ' Net interest is interest received minus interest paid; zero counts as green here.
        If tAdjustments.fInterestAmt - tAdjustments.fInterestPaid >= 0 Then
            lblIRecPL.ForeColor = RGB_GREEN
        ElseIf tAdjustments.fInterestAmt - tAdjustments.fInterestPaid < 0 Then
            lblIRecPL.ForeColor = RGB_RED
        End If
        lblIRecPL.Text = Format(tAdjustments.fInterestAmt - tAdjustments.fInterestPaid, g_sFormatPrice)

        lblICapInv.Text = Format(tAdjustments.fInitCap, g_sFormatPrice)
        lblStartDate.Text = Format(StartDate, "Long Date")
        lblStartDate1.Text = Format(StartDate, "Long Date")

        lblCAddInv.Text = Format(tAdjustments.fCapPlusAmt, g_sFormatPrice)

        ' Net capital is initial capital plus capital added, minus capital withdrawn and fees,
        ' e.g. 10000 + 2000 - 500 - 100 = 11400.
        lblAdjustTotal.Text = Format((tAdjustments.fInitCap + tAdjustments.fCapPlusAmt - tAdjustments.fCapMinusAmt - tAdjustments.fFeesTotal), g_sFormatPrice)

        ' These three totals are assigned, not added to, so this routine sets the starting point
        ' that the later display routines build on.
        tTotals.PL = (tAdjustments.fDivAmt + (tAdjustments.fInterestAmt - tAdjustments.fInterestPaid))
        tTotals.Received = tAdjustments.fDivAmt + tAdjustments.fInterestAmt
        ' CVal starts as interest paid, and trade costs are added to it later.
        tTotals.CVal = tAdjustments.fInterestPaid
    End Sub
#End Region

#Region "Displays Closed Trades Info"
    Private Sub DisplayClosedTradeInfo()
        Dim sPLPercForm As String = "0.00;-0.00"
        Dim fPL As Double

        lblCTradesQty.Text = Format(tClosedTradeInfo.TotalTrades, "0")
        lblCTradesMargin.Text = Format(tClosedTradeInfo.MarginAllocated, g_sFormatPrice)
        lblCTradesRisked.Text = Format(tClosedTradeInfo.Risked, g_sFormatPrice)
        lblCTradesRec.Text = Format(tClosedTradeInfo.Received, g_sFormatPrice)
        lblClosedCosts.Text = Format(tClosedTradeInfo.Costs, g_sFormatPrice)

        ' Closed-trade P/L is received minus risked minus costs, e.g. 1200 - 1000 - 50 = 150.
        fPL = (tClosedTradeInfo.Received - tClosedTradeInfo.Risked - tClosedTradeInfo.Costs)
        lblCTradesPL.Text = Format(fPL, g_sFormatPrice)

        ' The percentage is taken against MarginAllocated but shown only when Risked is positive;
        ' with margin 500, the 150 above formats as 30.00%.
        If tClosedTradeInfo.Risked > 0 Then
            lblCTradesPLPerc.Text = Format(fPL / tClosedTradeInfo.MarginAllocated, "percent")
        Else
            lblCTradesPLPerc.Text = Format(0.0, sPLPercForm)
        End If

        lblCTradesPL.ForeColor = GetLabelColour(fPL)
        lblCTradesPLPerc.ForeColor = GetLabelColour(fPL)

        ' This assigns rather than adds, so this routine must run before the routines that
        ' accumulate MarginAllocated and Risked.
        tTotals.MarginAllocated = +tClosedTradeInfo.MarginAllocated
        tTotals.Risked = tClosedTradeInfo.Risked
        ' Received, CVal and PL build on the values DisplayAdjustmentInfo left in tTotals.
        tTotals.Received = tTotals.Received + tClosedTradeInfo.Received
        tTotals.CVal = tTotals.CVal + tClosedTradeInfo.Costs
        tTotals.PL = tTotals.PL + fPL

    End Sub
#End Region


#Region "Set Label Colors"
    Private Sub SetLabelColors()
        Dim fAnnCapRet As Double
        Dim fYears As Single

        lblTotalMargin.Text = Format(tTotals.MarginAllocated, g_sFormatPrice)
        lblTotalRisked.Text = Format(tTotals.Risked, g_sFormatPrice)
        lblTotalRec.Text = Format(tTotals.Received, g_sFormatPrice)
        lblTotalCVal.Text = Format(tTotals.CVal, g_sFormatPrice)
        lblTotalPL.Text = Format(tTotals.PL, g_sFormatPrice)
        ' The total percentage divides PL by total margin, guarded by total Risked being positive,
        ' as in the closed-trade section.
        If tTotals.Risked > 0 Then
            lblTotalPLPerc.Text = Format(tTotals.PL / tTotals.MarginAllocated, "percent")
        Else
            lblTotalPLPerc.Text = "0.00%"
        End If

        If tTotals.PL >= 0 Then
            lblTotalPL.ForeColor = RGB_GREEN
            lblTotalPLPerc.ForeColor = RGB_GREEN
        Else
            lblTotalPL.ForeColor = RGB_RED
            lblTotalPLPerc.ForeColor = RGB_RED
        End If

        ' Years are days from StartDate to the prices date over 365, rounded to one decimal
        ' through a format string; 400 days gives 1.1, and under about 18 days gives 0, which
        ' skips the annual return.
        fYears = CSng(Format(DateDiff(DateInterval.Day, Functions.StartDate, g_dPricesDate) / 365, "0.0"))

        ' A zero margin, zero years or zero net capital leaves fAnnCapRet at 0 and does not update
        ' lblCompAnnReturn, so the label keeps its earlier text.
        If tTotals.MarginAllocated = 0 _
            Or fYears = 0 _
            Or tAdjustments.fInitCap + tAdjustments.fCapPlusAmt - tAdjustments.fCapMinusAmt = 0 Then
            fAnnCapRet = 0
        Else
            ' The growth ratio is portfolio value over net capital; for example, 12000 / 10000 =
            ' 1.2.
            fAnnCapRet = g_fPortfolioValue / (tAdjustments.fInitCap + tAdjustments.fCapPlusAmt - tAdjustments.fCapMinusAmt)
            If fAnnCapRet > 0 Then
                ' The ratio is compounded to an annual rate; 1.2 over 2 years gives 1.2^0.5 - 1 =
                ' about 9.54%.
                fAnnCapRet = fAnnCapRet ^ (1 / fYears) - 1

                lblCompAnnReturn.Text = Format(fAnnCapRet, "Percent")
                lblCompAnnReturn.ForeColor = GetLabelColour(fAnnCapRet)
            Else
                'a negative number raised to a fraction has no real result, so no annual return can be shown
                lblCompAnnReturn.Text = "N/A"
                ToolTip1.SetToolTip(lblCompAnnReturn, "Total Capital Withdrawn is greater then the Initial Captital + Capital Added")
            End If

        End If
        ' fAnnCapRet is reused for return on capital: total P/L over net capital, with fees left
        ' out of the divisor.
        If tTotals.MarginAllocated = 0 _
           Or (tAdjustments.fInitCap + tAdjustments.fCapPlusAmt - tAdjustments.fCapMinusAmt) = 0 Then
            fAnnCapRet = 0
        Else
            ' For example, a total P/L of 1500 on net capital of 10000 shows as 15.00%.
            fAnnCapRet = tTotals.PL / (tAdjustments.fInitCap + tAdjustments.fCapPlusAmt - tAdjustments.fCapMinusAmt)
        End If

        lblROC.Text = Format(fAnnCapRet, "percent")
        lblROC.ForeColor = GetLabelColour(fAnnCapRet)

    End Sub
#End Region

#Region "Displays Partial Sells Info"
    Private Sub DisplayPartialSellsInfo()
        Dim fPL As Double

        lblPSellsQty.Text = Format(tPartialSellsInfo.TotalTrades, "0")
        lblPSellsRec.Text = Format(tPartialSellsInfo.Received, g_sFormatPrice)

        ' With no partial sells, the cost and P/L labels show the Received figure and the
        ' percentage shows a plain 0.00.
        If tPartialSellsInfo.TotalTrades = 0 Then
            lblPartialCosts.Text = Format(tPartialSellsInfo.Received, g_sFormatPrice)
            lblPSellsPL.Text = Format(tPartialSellsInfo.Received, g_sFormatPrice)
            lblPSellsPLPerc.Text = "0.00"
        End If
        lblPSellsMargin.Text = Format(tPartialSellsInfo.Risked, g_sFormatPrice)
        lblPSellsExp.Text = Format(tPartialSellsInfo.MarginAllocated, g_sFormatPrice)

        ' Costs count toward P/L only when there are partial sells; fPartialSellsPL keeps that P/L
        ' for use elsewhere on the form and is set to 0 when there are none.
        If tPartialSellsInfo.TotalTrades > 0 Then
            lblPartialCosts.Text = Format(tPartialSellsInfo.Costs, g_sFormatPrice)
            fPL = (tPartialSellsInfo.Received - tPartialSellsInfo.Risked - tPartialSellsInfo.Costs)
            lblPSellsPL.Text = Format(fPL, g_sFormatPrice)
            fPartialSellsPL = fPL
        Else
            fPL = (tPartialSellsInfo.Received - tPartialSellsInfo.Risked)
            fPartialSellsPL = 0
        End If

        ' The percentage is replaced only when MarginAllocated is positive; otherwise the label
        ' keeps the text set above or its earlier value.
        If tPartialSellsInfo.MarginAllocated > 0 Then
            lblPSellsPLPerc.Text = Format(fPL / tPartialSellsInfo.MarginAllocated, "percent")
        End If
        If fPL >= 0 Then
            lblPSellsPL.ForeColor = RGB_GREEN
            lblPSellsPLPerc.ForeColor = RGB_GREEN
        Else
            lblPSellsPL.ForeColor = RGB_RED
            lblPSellsPLPerc.ForeColor = RGB_RED
        End If

        ' The totals are built from fPL, so any Received value with zero trades still flows into
        ' Received and PL.
        tTotals.MarginAllocated = tTotals.MarginAllocated + tPartialSellsInfo.MarginAllocated
        tTotals.Risked = tTotals.Risked + tPartialSellsInfo.Risked
        tTotals.CVal = tTotals.CVal + tPartialSellsInfo.Costs
        tTotals.Received = tTotals.Received + tPartialSellsInfo.Received
        tTotals.PL = tTotals.PL + fPL
    End Sub
#End Region

#Region "Displays CurrentHoldings Info"
    Private Sub DisplayCurrentHoldingsInfo()
        Dim fPL As Double

        lblCHoldQty.Text = Format(tCurrentHoldingsInfo.TotalTrades, "#,##0;-#,##0")
        ' The trailing asterisk marks the Received figure for open holdings.
        lblCHoldRec.Text = Format(tCurrentHoldingsInfo.Received, g_sFormatPrice) & " *"

        ' Open P/L is received minus risked minus costs, the same formula as for closed trades.
        fPL = (tCurrentHoldingsInfo.Received - tCurrentHoldingsInfo.Risked - tCurrentHoldingsInfo.Costs)
        lblCHoldPL.Text = Format(fPL, g_sFormatPrice)
        lblCHoldMargin.Text = Format(tCurrentHoldingsInfo.Risked, g_sFormatPrice)
        lblCHoldExp.Text = Format(tCurrentHoldingsInfo.MarginAllocated, g_sFormatPrice)

        ' With no holdings the percentage is set to 0.00; if there are holdings but Risked is not
        ' positive, the label keeps its earlier text.
        If tCurrentHoldingsInfo.TotalTrades = 0 Then
            lblCHoldPLPerc.Text = "0.00"
        End If

        lblOpenCosts.Text = Format(tCurrentHoldingsInfo.Costs, g_sFormatPrice)
        ' fOpenTradeCosts is added to, not assigned, so each call raises it by this section's
        ' costs.
        fOpenTradeCosts += tCurrentHoldingsInfo.Costs

        If tCurrentHoldingsInfo.Risked > 0 Then
            lblCHoldPLPerc.Text = Format(fPL / tCurrentHoldingsInfo.MarginAllocated, "percent")
        End If

        tTotals.MarginAllocated = tTotals.MarginAllocated + tCurrentHoldingsInfo.MarginAllocated
        tTotals.Risked = tTotals.Risked + tCurrentHoldingsInfo.Risked
        tTotals.Received = tTotals.Received + tCurrentHoldingsInfo.Received
        tTotals.PL = tTotals.PL + fPL
        tTotals.CVal = tTotals.CVal + tCurrentHoldingsInfo.Costs

        If fPL >= 0 Then
            lblCHoldPL.ForeColor = RGB_GREEN
            lblCHoldPLPerc.ForeColor = RGB_GREEN
        Else
            lblCHoldPL.ForeColor = RGB_RED
            lblCHoldPLPerc.ForeColor = RGB_RED
        End If
    End Sub
#End Region

#Region "Displays HedgeClosedTrade Info"
    Private Sub DisplayHedgeClosedTradeInfo()

        ' For hedges, the Risked column shows Received and the Received column shows Risked plus
        ' Costs, while the Costs column always reads $0.00.
        lblHedgeClosedQty.Text = tHedgeClosedTradeInfo.TotalTrades
        lblHedgeClosedMargin.Text = Format(tHedgeClosedTradeInfo.MarginAllocated, g_sFormatPrice)
        lblHedgeClosedRisked.Text = Format(tHedgeClosedTradeInfo.Received, g_sFormatPrice)
        lblHedgeClosedRec.Text = Format(tHedgeClosedTradeInfo.Risked + tHedgeClosedTradeInfo.Costs, g_sFormatPrice)
        lblHedgeClosedCosts.Text = "$0.00"

        ' Hedge P/L is Risked minus Received plus Costs; with Risked 1000, Received 800 and Costs
        ' 20 it gives 220.
        lblHedgeClosedPL.Text = Format((tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs), g_sFormatPrice)
        ' The percentage divides by Risked, guarded only by the trade count; 220 / 1000 shows as
        ' 22.00%.
        If tHedgeClosedTradeInfo.TotalTrades > 0 Then
            lblHedgeClosedPLPerc.Text = Format((tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs) / tHedgeClosedTradeInfo.Risked, "percent")
        Else
            lblHedgeClosedPLPerc.Text = "0.00%"
        End If
        lblHedgeClosedPL.ForeColor = GetLabelColour(tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs)
        lblHedgeClosedPLPerc.ForeColor = GetLabelColour(tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs)

        ' The totals use the same swap as the labels: Received goes into Risked, and Risked plus
        ' Costs goes into Received. Costs are not added to CVal here.
        tTotals.MarginAllocated = tTotals.MarginAllocated + tHedgeClosedTradeInfo.MarginAllocated
        tTotals.Risked = tTotals.Risked + tHedgeClosedTradeInfo.Received
        tTotals.Received = tTotals.Received + tHedgeClosedTradeInfo.Risked + tHedgeClosedTradeInfo.Costs
        tTotals.PL = tTotals.PL + tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs
    End Sub
#End Region

#Region "Displays HedgeOpenTrade Info"
    Private Sub DisplayHedgeOpenTradeInfo()

        lblHedgeOpenQty.Text = tHedgeOpenTradeInfo.TotalTrades
        lblHedgeOpenMargin.Text = Format(tHedgeOpenTradeInfo.MarginAllocated, g_sFormatPrice)
        lblHedgeOpenRisked.Text = Format(tHedgeOpenTradeInfo.Received, g_sFormatPrice)
        ' Open hedges use the same column swap as closed hedges. The asterisk marks the Received
        ' column as in current holdings.
        lblHedgeOpenRec.Text = Format(tHedgeOpenTradeInfo.Risked, g_sFormatPrice) & " *"
        lblHedgeOpenCosts.Text = Format(tHedgeOpenTradeInfo.Costs, g_sFormatPrice)
        ' Open hedge P/L is Risked minus Received, with costs left out, e.g. 1000 - 800 = 200, or
        ' 20.00% of Risked.
        lblHedgeOpenPL.Text = Format((tHedgeOpenTradeInfo.Risked - tHedgeOpenTradeInfo.Received), g_sFormatPrice)
        If tHedgeOpenTradeInfo.TotalTrades > 0 Then
            lblHedgeOPenPLPerc.Text = Format((tHedgeOpenTradeInfo.Risked - tHedgeOpenTradeInfo.Received) / tHedgeOpenTradeInfo.Risked, "percent")
        Else
            lblHedgeOPenPLPerc.Text = "0.00%"
        End If
        lblHedgeOpenPL.ForeColor = GetLabelColour(tHedgeOpenTradeInfo.Risked - tHedgeOpenTradeInfo.Received)
        lblHedgeOPenPLPerc.ForeColor = GetLabelColour(tHedgeOpenTradeInfo.Risked - tHedgeOpenTradeInfo.Received)

        tTotals.MarginAllocated = tTotals.MarginAllocated + tHedgeOpenTradeInfo.MarginAllocated
        tTotals.Risked = tTotals.Risked + tHedgeOpenTradeInfo.Received
        tTotals.Received = tTotals.Received + tHedgeOpenTradeInfo.Risked
        tTotals.PL = tTotals.PL + tHedgeOpenTradeInfo.Risked - tHedgeOpenTradeInfo.Received
        ' Open hedge costs are added to CVal even though they are not part of P/L.
        tTotals.CVal = tTotals.CVal + tHedgeOpenTradeInfo.Costs
    End Sub
#End Region

#Region "ResizeNewMoneyManagementGroupBox"
    Private Sub ResizeNewMoneyManagementGroupBox()
        Dim Pnt As New System.Drawing.Point

        ' The group box is centred inside the panel's display rectangle, so any padding or scroll
        ' offset in that rectangle is included.
        Pnt = pnCapital.DisplayRectangle.Location
        ' Integer division halves the spare width and height; if the group box is larger than the
        ' panel, the offset goes negative and the box overhangs on both sides.
        Pnt.X = Pnt.X + (pnCapital.DisplayRectangle.Width - gbNewMMCapital.Width) \ 2
        Pnt.Y = Pnt.Y + (pnCapital.DisplayRectangle.Height - gbNewMMCapital.Height) \ 2
        gbNewMMCapital.Location = Pnt
    End Sub
#End Region

#Region "Event Procedures"
    ''' <summary>
    ''' Runs on every form resize so the group box stays centred as the panel changes size.
    ''' </summary>
    Private Sub frmPortfolioStatus_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResizeNewMoneyManagementGroupBox()
    End Sub
#End Region

End Class
