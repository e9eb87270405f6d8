' Fills the capital allocation part of the portfolio status form: first a planned section built
' from the portfolio settings, then an actual section built from the open positions of the low,
' medium and high risk tiers. LoadCapAllocation sets the shared fPortfolioAmt field and then calls
' UpdatePlannedSection, which writes planned percentages and dollar amounts into text boxes.
' LoadCapAllocation then reads those percentages back and passes them to StatusScreenValues and
' PreMarginAvailCalcs, which give it trade counts, P/L, allocated margin, market value and
' collateral for each tier. Many later figures are parsed back from the formatted text of controls
' written earlier, so the step order matters and each stage sees values already rounded by the
' display format. The two risk option buttons rerun the whole load with the matching risk set,
' except while bOnLoad is set.
Partial Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every figure on each call from a fresh PositionSize object; bLowMR is only
    ''' forwarded to UpdatePlannedSection to choose which risk set fills the planned section.
    ''' </summary>
    Public Sub LoadCapAllocation(ByVal bLowMR As Boolean)
        '==========================================================
        'Purpose:   This routine will load the portfolio summary and allocations
        'Inputs:    bLowMR - low risk
        'Outputs:   None
        '==========================================================
        Dim PosSizes As New EntityLayerTM.PositionSize

        Text = tPortSettings.PortfolioName & " - Portfolio Status"

        ' Must be set before UpdatePlannedSection runs, because that routine multiplies
        ' fPortfolioAmt by the planned percentages; it is overwritten near the end with collateral
        ' plus open P/L.
        fPortfolioAmt = g_fPortfolioValue
        txtPortAmt.Text = Format(fPortfolioAmt, g_sFormatPrice)
        ' The hedge P/L only changes the displayed text; fPortfolioAmt itself keeps the value
        ' without the hedge.
        If OpenHedgeTrade() = True Then
            txtPortAmt.Text = Format(fPortfolioAmt, g_sFormatPrice) & " (incl hedge " & _
                              Format(fPortfolioAmt + g_fHedgePL, g_sFormatPrice) & ")"
        End If
        lblPortValue1.Text = txtPortAmt.Text

        '--fill in the Planned Investments part of the screen           
        txtPlTradesLow.Text = CStr(tPortSettings.LowPos)                'low risk trades
        txtPlTradesMed.Text = CStr(tPortSettings.MedPos)                'med risk trades
        txtPlTradesHigh.Text = CStr(tPortSettings.HighPos)              'high risk trades
        txtPlTradesTotal.Text = CStr(tPortSettings.LowPos + _
                                    tPortSettings.MedPos + _
                                    tPortSettings.HighPos)              'total # trades

        '--calc nbr of $ for a risk position
        UpdatePlannedSection(bLowMR)

        '--****************************************************************
        '--now get the current actual net risk for each of L,M,H risks
        Dim nLowTrades As Integer, nMedTrades As Integer, nHighTrades As Integer

        Dim fRiskPercAllLow As Double, fRiskPercAllMed As Double, fRiskPercAllHigh As Double
        ' These are the two-decimal texts just written by UpdatePlannedSection, so the allocation
        ' percentages passed on are the rounded ones and depend on that call coming first.
        fRiskPercAllLow = CnvtTextToDouble(txtPlPercAllLow.Text)
        fRiskPercAllMed = CnvtTextToDouble(txtPlPercAllMed.Text)
        fRiskPercAllHigh = CnvtTextToDouble(txtPlPercAllHigh.Text)

        Dim fETotalMVLow As Double  'total MV calcs for Low risk trades
        Dim fETotalMVMed As Double
        Dim fETotalMVHigh As Double

        fETotalMVLow = 0
        fETotalMVMed = 0
        fETotalMVHigh = 0

        Dim dCurrentActualLowDollarRisk As Double, dCurrentActualMedDollarRisk As Double, dCurrentActualHighDollarRisk As Double

        '--set "true" below if want Planned Section to be cleared after completion of this sub
        '--set "false" below if want Planned Section to be left alone
        StatusScreenValues(PosSizes.CollateralAvailable, nLowTrades, _
                           nMedTrades, nHighTrades, _
                           PosSizes.OpenTradePL_Low, PosSizes.OpenTradePL_Med, _
                           PosSizes.OpenTradePL_High, PosSizes.MarginAllocatedLow, _
                           PosSizes.MarginAllocatedMed, PosSizes.MarginAllocatedHigh, _
                           fETotalMVLow, fETotalMVMed, _
                           fETotalMVHigh, _
                           PosSizes.PLAsMargin_Low, PosSizes.PLAsMargin_Med, _
                           PosSizes.PLAsMargin_High, dCurrentActualLowDollarRisk, _
                           dCurrentActualMedDollarRisk, dCurrentActualHighDollarRisk, True)

        ' Snapshots the collateral before PreMarginAvailCalcs, which receives both the current and
        ' the snapshot value along with tier P/L and percentages; the per-tier LowCollateral,
        ' MedCollateral and HighCollateral fields read below are not assigned anywhere else in
        ' this routine.
        PosSizes.OrigCollateralAvailable = PosSizes.CollateralAvailable

        Dim fTotalLowPL As Double   'total PL for Low risk trades
        Dim fTotalMedPL As Double
        Dim fTotalHighPL As Double
        fTotalLowPL = PosSizes.OpenTradePL_Low
        fTotalMedPL = PosSizes.OpenTradePL_Med
        fTotalHighPL = PosSizes.OpenTradePL_High

        PreMarginAvailCalcs(PosSizes.CollateralAvailable, _
           fTotalLowPL, _
           fTotalMedPL, _
           fTotalHighPL, _
           PosSizes.PLAsMargin_Low, PosSizes.PLAsMargin_Med, PosSizes.PLAsMargin_High, _
           PosSizes.OrigCollateralAvailable, PosSizes.LowCollateral, _
           PosSizes.MedCollateral, PosSizes.HighCollateral, fRiskPercAllLow, fRiskPercAllMed, fRiskPercAllHigh)

        ' fRiskAvailable_All is reused for three meanings in turn: first total P/L usable as
        ' margin, then a running sum of tier margin available, and finally collateral plus P/L
        ' margin for the percent invested figure.
        Dim fRiskAvailable_All As Double
        Dim fCashAvail_All As Double
        Dim fPLAvail_All As Double
        Dim fCashAvail As Double

        ' lblPLAvail_All keeps this P/L-as-margin total and is parsed again later for the percent
        ' invested calculation, after the variable itself has been overwritten.
        fRiskAvailable_All = PosSizes.PLAsMargin_Low + PosSizes.PLAsMargin_Med + PosSizes.PLAsMargin_High
        lblPLAvail_All.Text = Format(fRiskAvailable_All, g_sFormatPrice)

        '--this is the table section that contains the actual $ value for each line
        '--*****************************************************************
        txtActTradesLow.Text = CStr(nLowTrades)
        txtActTradesMed.Text = CStr(nMedTrades)
        txtActTradesHigh.Text = CStr(nHighTrades)
        txtActTradesTotal.Text = CStr(nLowTrades + nMedTrades + nHighTrades)

        lblMarginAllLow.Text = Format(PosSizes.MarginAllocatedLow, g_sFormatPrice)
        lblMarginAllMed.Text = Format(PosSizes.MarginAllocatedMed, g_sFormatPrice)
        lblMarginAllHigh.Text = Format(PosSizes.MarginAllocatedHigh, g_sFormatPrice)
        lblMarginAllTotal.Text = Format(PosSizes.MarginAllocatedLow + PosSizes.MarginAllocatedMed + PosSizes.MarginAllocatedHigh, g_sFormatPrice)

        lblLowMV.Text = Format(fETotalMVLow, g_sFormatPrice)
        lblMedMV.Text = Format(fETotalMVMed, g_sFormatPrice)
        lblHighMV.Text = Format(fETotalMVHigh, g_sFormatPrice)
        lblTotalMV.Text = Format(fETotalMVLow + fETotalMVMed + fETotalMVHigh, g_sFormatPrice)

        '--low risk margin available
        PosSizes.TotalAsMarginLow = PosSizes.LowCollateral + PosSizes.PLAsMargin_Low
        ' Each tier can back margin with collateral plus P/L usable as margin. Example with
        ' collateral 10000 and P/L margin 1000 (total 11000): allocated 8000 leaves cash 2000 and
        ' P/L 1000, so 3000 available; allocated 10500 leaves cash 0 and P/L 500; allocated 12000
        ' gives 0 cash, 0 P/L and margin available of -1000.
        If PosSizes.MarginAllocatedLow >= PosSizes.TotalAsMarginLow Then
            txtCashAvail_Low.Text = Format(0, g_sFormatPrice)
            lblPLAvail_Low.Text = Format(0, g_sFormatPrice)
            lblPL_Low.Text = Format(fTotalLowPL, g_sFormatPrice)
            txtMarginAvail_Low.Text = Format(PosSizes.TotalAsMarginLow - PosSizes.MarginAllocatedLow, g_sFormatPrice)
        Else
            ' Allocation is taken from cash collateral first, so P/L margin stays fully available
            ' until collateral is used up.
            If PosSizes.MarginAllocatedLow <= PosSizes.LowCollateral Then
                txtCashAvail_Low.Text = Format(PosSizes.LowCollateral - PosSizes.MarginAllocatedLow, g_sFormatPrice)
                lblPLAvail_Low.Text = Format(PosSizes.PLAsMargin_Low, g_sFormatPrice)
                lblPL_Low.Text = Format(fTotalLowPL, g_sFormatPrice)
            Else
                txtCashAvail_Low.Text = Format(0, g_sFormatPrice)
                lblPLAvail_Low.Text = Format(PosSizes.TotalAsMarginLow - PosSizes.MarginAllocatedLow, g_sFormatPrice)
                lblPL_Low.Text = Format(fTotalLowPL, g_sFormatPrice)
            End If
            ' Margin available is rebuilt from the two displayed parts, so it equals the sum of
            ' the rounded cash and P/L figures.
            txtMarginAvail_Low.Text = Format(CnvtTextToDouble(txtCashAvail_Low.Text) + CnvtTextToDouble((lblPLAvail_Low.Text)), g_sFormatPrice)
        End If
        ' The running totals for the whole portfolio start from the low tier; the medium and high
        ' blocks add their own figures.
        fRiskAvailable_All = CnvtTextToDouble(txtMarginAvail_Low.Text)
        fCashAvail_All = CnvtTextToDouble(txtCashAvail_Low.Text)
        fPLAvail_All = CnvtTextToDouble((lblPLAvail_Low.Text))
        If nLowTrades > 0 Then
            fCashAvail = CnvtTextToDouble(txtCashAvail_Low.Text)
            ' Tier margin-to-value ratio: (collateral + open P/L) / (market value + cash
            ' available), e.g. (10000 + 500) / (20000 + 2000) = 47.73%. With no trades the label
            ' shows a fixed 0.00%.
            lblLowMVR.Text = Format((PosSizes.LowCollateral + fTotalLowPL) / (fETotalMVLow + fCashAvail), "percent")
        Else
            lblLowMVR.Text = "0.00%"
        End If

        '--med risk margin available
        PosSizes.TotalAsMarginMed = PosSizes.MedCollateral + PosSizes.PLAsMargin_Med
        ' Same three-case split as the low tier, applied to medium risk collateral and P/L margin.
        If PosSizes.MarginAllocatedMed >= PosSizes.TotalAsMarginMed Then
            txtCashAvail_Med.Text = Format(0, g_sFormatPrice)
            lblPLAvail_Med.Text = Format(0, g_sFormatPrice)
            lblPL_Med.Text = Format(fTotalMedPL, g_sFormatPrice)
            txtMarginAvail_Med.Text = Format(PosSizes.TotalAsMarginMed - PosSizes.MarginAllocatedMed, g_sFormatPrice)
        Else
            If PosSizes.MarginAllocatedMed <= PosSizes.MedCollateral Then
                txtCashAvail_Med.Text = Format(PosSizes.MedCollateral - PosSizes.MarginAllocatedMed, g_sFormatPrice)
                lblPLAvail_Med.Text = Format(PosSizes.PLAsMargin_Med, g_sFormatPrice)
                lblPL_Med.Text = Format(fTotalMedPL, g_sFormatPrice)
            Else
                txtCashAvail_Med.Text = Format(0, g_sFormatPrice)
                lblPLAvail_Med.Text = Format(PosSizes.TotalAsMarginMed - PosSizes.MarginAllocatedMed, g_sFormatPrice)
                lblPL_Med.Text = Format(fTotalMedPL, g_sFormatPrice)
            End If
            txtMarginAvail_Med.Text = Format(CnvtTextToDouble(txtCashAvail_Med.Text) + CnvtTextToDouble((lblPLAvail_Med.Text)), g_sFormatPrice)
        End If
        ' Adds the medium tier to the running totals that the low tier began.
        fRiskAvailable_All = fRiskAvailable_All + CnvtTextToDouble(txtMarginAvail_Med.Text)
        fCashAvail_All = fCashAvail_All + CnvtTextToDouble(txtCashAvail_Med.Text)
        fPLAvail_All = fPLAvail_All + CnvtTextToDouble((lblPLAvail_Med.Text))
        If nMedTrades > 0 Then
            fCashAvail = CnvtTextToDouble(txtCashAvail_Med.Text)
            lblMedMVR.Text = Format((PosSizes.MedCollateral + fTotalMedPL) / (fETotalMVMed + fCashAvail), "percent")
        Else
            lblMedMVR.Text = "0.00%"
        End If

        '--high risk margin available
        PosSizes.TotalAsMarginHigh = PosSizes.HighCollateral + PosSizes.PLAsMargin_High
        ' Same three-case split again, this time for the high risk tier.
        If PosSizes.MarginAllocatedHigh >= PosSizes.TotalAsMarginHigh Then
            txtCashAvail_High.Text = Format(0, g_sFormatPrice)
            lblPLAvail_High.Text = Format(0, g_sFormatPrice)
            lblPL_High.Text = Format(fTotalHighPL, g_sFormatPrice)
            txtMarginAvail_High.Text = Format(PosSizes.TotalAsMarginHigh - PosSizes.MarginAllocatedHigh, g_sFormatPrice)
        Else
            If PosSizes.MarginAllocatedHigh <= PosSizes.HighCollateral Then
                txtCashAvail_High.Text = Format(PosSizes.HighCollateral - PosSizes.MarginAllocatedHigh, g_sFormatPrice)
                lblPLAvail_High.Text = Format(PosSizes.PLAsMargin_High, g_sFormatPrice)
                lblPL_High.Text = Format(fTotalHighPL, g_sFormatPrice)
            Else
                txtCashAvail_High.Text = Format(0, g_sFormatPrice)
                lblPLAvail_High.Text = Format(PosSizes.TotalAsMarginHigh - PosSizes.MarginAllocatedHigh, g_sFormatPrice)
                lblPL_High.Text = Format(fTotalHighPL, g_sFormatPrice)
            End If
            txtMarginAvail_High.Text = Format(CnvtTextToDouble(txtCashAvail_High.Text) + CnvtTextToDouble((lblPLAvail_High.Text)), g_sFormatPrice)
        End If
        ' After this the three totals cover all tiers; fCashAvail_All keeps the summed tier cash
        ' even though the text box is replaced below.
        fRiskAvailable_All = fRiskAvailable_All + CnvtTextToDouble(txtMarginAvail_High.Text)
        fCashAvail_All = fCashAvail_All + CnvtTextToDouble(txtCashAvail_High.Text)
        fPLAvail_All = fPLAvail_All + CnvtTextToDouble((lblPLAvail_High.Text))
        If nHighTrades > 0 Then
            fCashAvail = CnvtTextToDouble(txtCashAvail_High.Text)
            lblHighMVR.Text = Format((PosSizes.HighCollateral + fTotalHighPL) / (fETotalMVHigh + fCashAvail), "percent")
        Else
            lblHighMVR.Text = "0.00%"
        End If

        '--totals
        txtMarginAvail_All.Text = Format(fRiskAvailable_All, g_sFormatPrice)
        txtCashAvail_All.Text = Format(fCashAvail_All, g_sFormatPrice)

        Dim fTotalMarginAllocated As Double, fTotalAsMargin As Double
        fTotalMarginAllocated = PosSizes.MarginAllocatedLow + PosSizes.MarginAllocatedMed + PosSizes.MarginAllocatedHigh
        fTotalAsMargin = PosSizes.TotalAsMarginLow + PosSizes.TotalAsMarginMed + PosSizes.TotalAsMarginHigh
        ' Recomputes portfolio cash available at portfolio level and replaces the summed tier
        ' value just written: 0 when total allocation reaches total margin capacity or exceeds
        ' CollateralAvailable, otherwise CollateralAvailable minus total allocated. The P/L label
        ' is the same three-tier sum in every branch.
        If fTotalMarginAllocated >= fTotalAsMargin Then
            txtCashAvail_All.Text = Format(0, g_sFormatPrice)
            lblPL_All.Text = Format(fTotalLowPL + fTotalMedPL + fTotalHighPL, g_sFormatPrice)
        Else
            If fTotalMarginAllocated <= PosSizes.CollateralAvailable Then
                txtCashAvail_All.Text = Format(PosSizes.CollateralAvailable - fTotalMarginAllocated, g_sFormatPrice)
                lblPL_All.Text = Format(fTotalLowPL + fTotalMedPL + fTotalHighPL, g_sFormatPrice)
            Else
                txtCashAvail_All.Text = Format(0, g_sFormatPrice)
                lblPL_All.Text = Format(fTotalLowPL + fTotalMedPL + fTotalHighPL, g_sFormatPrice)
            End If
        End If

        ' From here fPortfolioAmt means collateral plus open P/L rather than the global portfolio
        ' value set at the start.
        fPortfolioAmt = PosSizes.CollateralAvailable + (fTotalLowPL + fTotalMedPL + fTotalHighPL)
        If nLowTrades + nMedTrades + nHighTrades > 0 Then
            ' Uses the portfolio-level cash text just computed, not the summed tier cash kept in
            ' fCashAvail_All.
            lblTotalMVR.Text = Format(fPortfolioAmt / (CnvtTextToDouble(lblTotalMV.Text) + CnvtTextToDouble(txtCashAvail_All.Text)), "percent")
        Else
            lblTotalMVR.Text = "0.00%"
        End If

        '--calculate % invested
        If fPortfolioAmt <> 0 Then
            ' Invested percentage is total allocated margin over collateral plus total P/L usable
            ' as margin, e.g. 15000 / (40000 + 10000) = 30.00%.
            fRiskAvailable_All = PosSizes.CollateralAvailable + CnvtTextToDouble(lblPLAvail_All.Text)

            If fRiskAvailable_All <> 0 Then
                lblPercInvested.Text = Format(CnvtTextToDouble(lblMarginAllTotal.Text) / fRiskAvailable_All, "percent")
            Else
                lblPercInvested.Text = "0.00%"
            End If
        Else
            lblPercInvested.Text = "0.00%"
        End If

        ' Each margin-available figure is green at zero or above and red when allocation exceeds
        ' what the tier can back.
        If CnvtTextToDouble(txtMarginAvail_Low.Text) >= 0 Then
            txtMarginAvail_Low.ForeColor = RGB_GREEN
        Else
            txtMarginAvail_Low.ForeColor = RGB_RED
        End If
        If CnvtTextToDouble(txtMarginAvail_Med.Text) >= 0 Then
            txtMarginAvail_Med.ForeColor = RGB_GREEN
        Else
            txtMarginAvail_Med.ForeColor = RGB_RED
        End If
        If CnvtTextToDouble(txtMarginAvail_High.Text) >= 0 Then
            txtMarginAvail_High.ForeColor = RGB_GREEN
        Else
            txtMarginAvail_High.ForeColor = RGB_RED
        End If
        ' The total colour is also applied to the money management label, whether or not that
        ' label is filled below.
        If CnvtTextToDouble(txtMarginAvail_Low.Text) + CnvtTextToDouble(txtMarginAvail_Med.Text) + CnvtTextToDouble(txtMarginAvail_High.Text) >= 0 Then
            txtMarginAvail_All.ForeColor = RGB_GREEN
            lblNewMMAvailable.ForeColor = RGB_GREEN
        Else
            txtMarginAvail_All.ForeColor = RGB_RED
            lblNewMMAvailable.ForeColor = RGB_RED
        End If
        lblDRecPL.ForeColor = RGB_GREEN

        ' Leverage is total market value over summed tier cash plus allocated margin, e.g. 30000 /
        ' (5000 + 10000) = 2.000; a zero denominator shows 1.000.
        Dim dubMVWithLeverage As Double = fCashAvail_All + (PosSizes.MarginAllocatedLow + PosSizes.MarginAllocatedMed + PosSizes.MarginAllocatedHigh)
        If dubMVWithLeverage <> 0 Then
            lblPortLev.Text = Format(CnvtTextToDouble((lblTotalMV.Text)) / dubMVWithLeverage, "0.000")      'lev ratio
        Else
            lblPortLev.Text = "1.000"
        End If
        ' The money management labels copy the already formatted texts, so they show exactly what
        ' the main table shows.
        If tPortSettings.MoneyManagementRules <> MoneyManagement_Enum.MM_NONE Then
            ' Update the new money management tab
            lblNewMMOpenTrades.Text = txtActTradesTotal.Text
            lblNewMMMarketValue.Text = lblTotalMV.Text
            lblNewMMAllocated.Text = lblMarginAllTotal.Text
            lblNewMMProfit.Text = lblPL_All.Text
            lblNewMMAvailable.Text = txtMarginAvail_All.Text
            lblNewMMCollateral.Text = txtCashAvail_All.Text
            lblNewMMProfitAvailable.Text = lblPLAvail_All.Text
            lblNewMMMVR.Text = lblTotalMVR.Text
            lblNewMMINvested.Text = lblPercInvested.Text
            lblNewMMPortfolioLeveage.Text = lblPortLev.Text
        End If
    End Sub

    ''' <summary>
    ''' Fills the planned section from tPortSettings and fPortfolioAmt and leaves its results only
    ''' in control text, which LoadCapAllocation reads back afterwards.
    ''' </summary>
    Public Sub UpdatePlannedSection(ByRef bLowRisk As Boolean)
        '==========================================================
        'Purpose: This function updates the Planned Investments section
        'Inputs:   bLowRisk - risk option selected
        'Outputs: None
        '==========================================================

        Dim fLowD As Double, fMedD As Double, fHighD As Double
        Dim fTotalLowD As Double, fTotalMedD As Double, fTotalHighD As Double
        Dim fTypicalLowRisk As Double, fTypicalMedRisk As Double, fTypicalHighRisk As Double

        '--get the risk amounts based on r/r set chosen
        If bLowRisk = True Then     '--there are two risk options, LR and MR
            ' True selects the LowCar, MedCar and HighCar values; False selects the RiskDist
            ' values. Each is a tier's total risk percent.
            fTypicalLowRisk = tPortSettings.LowCar
            fTypicalMedRisk = tPortSettings.MedCar
            fTypicalHighRisk = tPortSettings.HighCar
        Else
            fTypicalLowRisk = tPortSettings.RiskDistLow
            fTypicalMedRisk = tPortSettings.RiskDistMed
            fTypicalHighRisk = tPortSettings.RiskDistHigh
        End If

        '--3) This is very useful for the current capital allocation screen if you know $ amounts you would like to commit per trade.
        '--calc % for each risk position
        If tPortSettings.LowPos > 0 Then
            ' Per-trade percent is tier risk divided by planned positions, e.g. 10 / 3 shown as
            ' 3.33. A tier with no planned positions shows 0.00.
            txtPlPercLow.Text = Format(fTypicalLowRisk / tPortSettings.LowPos, "#0.00")
        Else
            txtPlPercLow.Text = Format(0, "#0.00")
        End If
        If tPortSettings.MedPos > 0 Then
            txtPlPercMed.Text = Format(fTypicalMedRisk / tPortSettings.MedPos, "#0.00")
        Else
            txtPlPercMed.Text = Format(0, "#0.00")
        End If
        If tPortSettings.HighPos > 0 Then
            txtPlPercHigh.Text = Format(fTypicalHighRisk / tPortSettings.HighPos, "#0.00")
        Else
            txtPlPercHigh.Text = Format(0, "#0.00")
        End If

        '--enter the per trade risk %
        txtPlPercAllLow.Text = Format(fTypicalLowRisk, "#0.00")
        ' The tier totals are written unrounded in meaning but at two decimals, and these are the
        ' texts LoadCapAllocation parses as allocation percentages.
        txtPlPercAllMed.Text = Format(fTypicalMedRisk, "#0.00")
        txtPlPercAllHigh.Text = Format(fTypicalHighRisk, "#0.00")

        '--calc $ for each risk position
        If tPortSettings.LowPos > 0 Then
            ' Uses the rounded per-trade text, so 100000 at 3.33 gives 3330 rather than 3333.33.
            fLowD = fPortfolioAmt * (CnvtTextToDouble(txtPlPercLow.Text) / 100)
            txtPlAmtLow.Text = Format(fLowD, g_sFormatPrice)
        Else
            txtPlAmtLow.Text = Format(0, g_sFormatPrice)
        End If
        If tPortSettings.MedPos > 0 Then
            fMedD = fPortfolioAmt * (CnvtTextToDouble(txtPlPercMed.Text) / 100)
            txtPlAmtMed.Text = Format(fMedD, g_sFormatPrice)
        Else
            txtPlAmtMed.Text = Format(0, g_sFormatPrice)
        End If
        If tPortSettings.HighPos > 0 Then
            fHighD = fPortfolioAmt * (CnvtTextToDouble(txtPlPercHigh.Text) / 100)
            txtPlAmtHigh.Text = Format(fHighD, g_sFormatPrice)
        Else
            txtPlAmtHigh.Text = Format(0, g_sFormatPrice)
        End If

        '--now the row total Planned Investments
        fTotalLowD = fLowD * tPortSettings.LowPos
        ' A dollar variable stays 0 when its tier has no positions, so its total is also 0;
        ' otherwise, e.g., 3330 × 3 = 9990.
        txtPlTotalLow.Text = Format(fTotalLowD, g_sFormatPrice)     '--low dollar risk
        fTotalMedD = fMedD * tPortSettings.MedPos
        txtPlTotalMed.Text = Format(fTotalMedD, g_sFormatPrice)        '--med dollar risk
        fTotalHighD = fHighD * tPortSettings.HighPos
        txtPlTotalHigh.Text = Format(fTotalHighD, g_sFormatPrice)    '--high dollar risk

    End Sub


    ''' <summary>
    ''' Both option buttons share this handler. It chooses the risk set by the sender's name alone,
    ''' not by its Checked state, so the button being unchecked also triggers a reload with its own
    ''' set.
    ''' </summary>
    Private Sub optLowMR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHighMR.CheckedChanged, optLowMR.CheckedChanged
        '==========================================================
        'Purpose:   This routine will handle checking the options
        'Inputs:    sender - the object trigging this routine
        '           e - arguements
        'Outputs:   None
        '==========================================================
        If bOnLoad = False Then
            ' sender is typed as Object, so reading name here relies on late binding.
            If sender.name = "optLowMR" Then
                Call LoadCapAllocation(True)
            Else
                Call LoadCapAllocation(False)
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        '==========================================================
        'Purpose: Handle a change to the tab index 
        'Inputs:  sender      - the object sending the event
        '         e           - event argument
        'Outputs: None
        '==========================================================

    End Sub

End Class
