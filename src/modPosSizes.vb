Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports RalsaVel.modErrHandler
Imports RalsaVel.modPortfolioStatus

Module modPosSizes
    ''' <summary>
    ''' Shared state read and written by most routines here, so the order of calls decides the
    ''' values seen.
    ''' </summary>
    Public tCalcCAR As UDTCalculateCAR
    Public tPosSize As New EntityLayerTM.PositionSize
    ''' <summary>
    ''' One pyramid ("P") or sell ("L") row, sorted by TradeDate to build a history.
    ''' </summary>
    Public Class TradeInfo
        Public TradeDate As Date
        Public TradeType As String
        Public Quantity As Long
    End Class

    ''' <summary>
    ''' One buy row as loaded by GetBuyDetails, plus lBuyID supplied by the caller.
    ''' </summary>
    Public Structure UDTBuyDetails
        Public lBuyID As Integer
        Public dDate As Date
        Public sCode As String
        Public sShareName As String
        Public sSector As String
        Public lQty As Integer
        Public fPrice As Double
        Public fBrokerage As Double
        Public fInterest As Double
        Public bAllSold As Boolean
        Public fMVR As Double
        Public sEntryRisk As String
        Public fMSPer As Double
        Public fLevFactor As Double
        Public iSectorID As Short
        Public AssetID As Integer
        Public DB As pdu.dataapi.Database
    End Structure

    ''' <summary>
    ''' Overwrites tPosSize.Exposure, and tPosSize.Brokerage when brokerage is automatic. Any
    ''' runtime error returns 0.
    ''' </summary>
    Public Function ExactQty(ByVal fPositionSize As Double) As Integer
        On Error GoTo ExactQty_Error
        'Function which calculates the exact quantity of shares available

        If tPosSize.AutoCalcBrok Then
            tPosSize.Brokerage = EstBrokerage(fPositionSize)
        Else
            'Do nothing - broker changed manually
            tPosSize.Brokerage = tPosSize.Brokerage
        End If
        tPosSize.Exposure = fPositionSize - tPosSize.Brokerage
      
        If tPosSize.Price <> 0 Then
            ' Fix truncates, so the quantity never costs more than the exposure allows. Example:
            ' 9,980 at price 2.50 and leverage 1 gives 3,992. A zero price returns 0.
            ExactQty = Fix(tPosSize.Exposure * tPosSize.Leverage / tPosSize.Price)
        Else
            ExactQty = 0
        End If

        Exit Function

ExactQty_Error:
        ExactQty = 0

    End Function

    ''' <summary>
    ''' Writes tPosSize.Margin and tPosSize.Brokerage as side effects.
    ''' </summary>
    Public Function EstBrokerage(ByVal fPositionSize As Double) As Double

        'Function which estimates the brokerage available in the transaction

        'Calculating the exposure and estimated brokerage
        If tPosSize.MVRPerc = 100 Then
            ' Backs the brokerage out of a total that must cover both margin and brokerage charged
            ' on the leveraged exposure. MVRPerc 100 picks share rates; any other value picks CFD
            ' rates. Example: 10,000 at 0.1% with leverage 5 gives margin 10,000 / 1.005 =
            ' 9,950.25 and brokerage 49.75, which is 0.1% of 49,751.24.
            tPosSize.Margin = fPositionSize / (1 + (tPortSettings.BrokPer / 100) * (tPosSize.Leverage))
        Else
            tPosSize.Margin = fPositionSize / (1 + (tPortSettings.BrokPerCFD / 100) * (tPosSize.Leverage))
        End If
        tPosSize.Brokerage = fPositionSize - tPosSize.Margin

        If tPosSize.MVRPerc = 100 Then
            ' The minimum is applied after Margin is set, so when it lifts the brokerage, Margin
            ' is not reduced to match.
            If tPosSize.Brokerage < tPortSettings.MinBrokerage Then
                tPosSize.Brokerage = tPortSettings.MinBrokerage
            End If
        Else
            If tPosSize.Brokerage < tPortSettings.MinBrokerageCFD Then
                tPosSize.Brokerage = tPortSettings.MinBrokerageCFD
            End If
        End If

        EstBrokerage = tPosSize.Brokerage

    End Function

    Public Function AvailQty(ByVal fAvailable As Double) As Integer
        'Function which calculates the number of available shares based
        'on actual cash available on the portfolio and not available
        'position size on the portfolio

        Try
            tPosSize.Exposure = fAvailable / (tPosSize.MVRPerc / 100) + (tPortSettings.BrokPer / 100)
            tPosSize.Brokerage = ExactBrokerage(tPosSize.Exposure)
            ' The share minimum is applied here even when brokerage is entered manually.
            If tPosSize.Brokerage <= tPortSettings.MinBrokerage Then
                tPosSize.Brokerage = tPortSettings.MinBrokerage
            Else
                tPosSize.Brokerage = tPosSize.Brokerage
            End If
            ' Sizes from cash on hand: the margin left after brokerage, grossed up by MVR.
            ' Example: 5,000 available, brokerage 20 and MVR 20 give an exposure of 24,900, which
            ' at 2.49 is 10,000 shares.
            tPosSize.Exposure = (fAvailable - tPosSize.Brokerage) / _
                    (tPosSize.MVRPerc / 100)
            'TotPosSize position here
            If tPosSize.Price <> 0 Then
                ' With a zero price the function returns 0. After an exception it also returns 0,
                ' once the message has been shown.
                AvailQty = Fix(tPosSize.Exposure / tPosSize.Price)
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure AvailQty of Module modPosSizes" & vbCrLf & vbCrLf & _
                    "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Function

    Public Function ExactBrokerage(ByVal fExposure As Double) As Double
        'Calculates the exact brokerage which will be charged in the full exposure
        Dim fBrokerage As Double

        Try
            If tPosSize.AutoCalcBrok Then
                If tPosSize.MVRPerc = 100 Then
                    fBrokerage = fExposure * (tPortSettings.BrokPer / 100)
                Else
                    fBrokerage = fExposure * (tPortSettings.BrokPerCFD / 100)
                End If
                ' Rounded to cents before the minimum is compared. Example: 12,345.67 at 0.1%
                ' gives 12.35, which is then lifted to a minimum of 20.
                fBrokerage = Math.Round(fBrokerage, 2)
                If tPosSize.MVRPerc = 100 Then
                    If fBrokerage < tPortSettings.MinBrokerage Then
                        fBrokerage = tPortSettings.MinBrokerage
                    End If
                Else
                    If fBrokerage < tPortSettings.MinBrokerageCFD Then
                        fBrokerage = tPortSettings.MinBrokerageCFD
                    End If
                End If
            Else
                ' With automatic brokerage off, the amount already held in tPosSize is returned
                ' unchanged.
                fBrokerage = tPosSize.Brokerage
            End If
            ExactBrokerage = fBrokerage
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure ExactBrokerage of Module modPosSizes" & vbCrLf & vbCrLf & _
                        "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' The return value tells the caller whether to fill or clear the form.
    ''' </summary>
    Public Function TransactionValues() As Boolean

        'Function which sets quantity based on trade value amount entered
        Try
            tPosSize.Exposure = tPosSize.Quantity * tPosSize.Price
            If (tPosSize.Quantity <> 0) Or (tPosSize.Price <> 0) Then
                ' Example: 1,000 at 2.50 gives an exposure of 2,500. MVR 20 gives a margin of 500,
                ' and with 20 brokerage the trade value is 2,520.
                tPosSize.Margin = tPosSize.Exposure * (tPosSize.MVRPerc / 100)
                tPosSize.Brokerage = ExactBrokerage(tPosSize.Exposure)
                tPosSize.TradeValue = tPosSize.Exposure + tPosSize.Brokerage
                TransactionValues = True
            Else
                tPosSize.Exposure = 0
                tPosSize.Margin = 0
                ' A manually entered brokerage is kept when the other values are cleared.
                If tPosSize.AutoCalcBrok Then
                    tPosSize.Brokerage = 0
                End If
                tPosSize.TradeValue = 0
                TransactionValues = False
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure TransactionValues of Form frmBuy" & vbCrLf & vbCrLf & _
                        "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Function

    Public Sub UpdateTransactionDetails(ByRef bValuesExist As Boolean, ByVal frmName As String, _
                        ByRef ctrlField As Control, ByRef TradeValueStructure As TradeValueFields)
        'Updates form with transaction values
        Dim ArrowTotal As Double
        Dim dTotalPos As Double
        Dim dMarginPlusBrok As Double
        Dim dPercOfTradeValue As Double
        Dim txtFormatField As Control
        Dim txtCurrentField As Control = Nothing

        Try

            If Not (ctrlField Is Nothing) Then txtCurrentField = ctrlField
            ' DisableOnChange stays True while the fields are written. It is cleared only when the
            ' block finishes without an exception.
            tPosSize.DisableOnChange = True
            If bValuesExist Then
                txtFormatField = TradeValueStructure.txtQuantity
                FormatField(txtCurrentField, CDbl(tPosSize.Quantity), "#,##0;-#,##0", txtFormatField)
                txtFormatField = TradeValueStructure.txtBrokerage
                FormatField(txtCurrentField, tPosSize.Brokerage, g_sFormatPrice, txtFormatField)
                TradeValueStructure.lblTradeValue.Text = Format(tPosSize.TradeValue, g_sFormatPrice)

                txtFormatField = TradeValueStructure.txtPrice
                FormatField(txtCurrentField, tPosSize.Price, g_sFormatPrice7Dec, txtFormatField)

                If frmName = "frmPyramid" Then
                    dTotalPos = tPosSize.TradeValue + tPosSize.TotalPosition
                    TradeValueStructure.lblTotalPos.Text = Format(dTotalPos, g_sFormatPrice)
                    If tPosSize.Editing Then
                        TradeValueStructure.txtPyrPerc.Text = ""
                    Else
                        If tPosSize.AutoCalcPyr Then
                            txtFormatField = TradeValueStructure.txtPyrPerc
                            ' The share of the full CAR position this pyramid uses, counting
                            ' margin rather than leveraged exposure. Example: (5,000 / 2 + 20) /
                            ' 10,000 × 100 = 25.20.
                            dPercOfTradeValue = (tPosSize.Exposure / tPosSize.Leverage + tPosSize.Brokerage) / _
                                    tPosSize.FullCARPositionSize * 100
                            FormatField(txtCurrentField, dPercOfTradeValue, "0.00", txtFormatField)
                        Else
                            If tPosSize.FullPositionSize Then
                                txtFormatField = TradeValueStructure.txtPyrPerc
                                FormatField(txtCurrentField, tPosSize.PlannedPyrPerc, "0.00", txtFormatField)
                            End If
                        End If
                    End If
                End If

                If frmName <> "frmSell" Then
                    TradeValueStructure.lblExposure.Text = Format(tPosSize.Exposure, g_sFormatPrice)
                    TradeValueStructure.lblMargin.Text = Format(tPosSize.Margin, g_sFormatPrice)
                End If
            Else
                TradeValueStructure.txtQuantity.Text = ""
                TradeValueStructure.txtBrokerage.Text = ""
                TradeValueStructure.lblTradeValue.Text = ""
                If frmName = "frmPyramid" Then TradeValueStructure.lblTotalPos.Text = ""
                If frmName <> "frmSell" Then
                    TradeValueStructure.lblExposure.Text = ""
                    TradeValueStructure.lblMargin.Text = ""
                End If
            End If

            If Not tPosSize.Editing And tPosSize.Exposure > 0 Then

                dMarginPlusBrok = tPosSize.Margin + tPosSize.Brokerage
                ' The red arrow shows when margin plus brokerage exceeds what is available. A
                ' negative MarginAvail never triggers it.
                If (dMarginPlusBrok > tPosSize.MarginAvail) And (tPosSize.MarginAvail >= 0) Then
                    TradeValueStructure.picArrowAvailRed.Visible = True
                    TradeValueStructure.picAvail.Visible = True
                    TradeValueStructure.picArrowAvailGreen.Visible = False
                Else
                    TradeValueStructure.picArrowAvailRed.Visible = False
                    TradeValueStructure.picAvail.Visible = False
                End If

                ' A MaxPositionSize of 0 turns this check off.
                If (tPosSize.TradeValue > tPosSize.MaxPositionSize) And (tPosSize.MaxPositionSize > 0) Then
                    TradeValueStructure.picArrowMax.Visible = True
                Else
                    TradeValueStructure.picArrowMax.Visible = False
                End If

                If frmName = "frmPyramid" Then
                    ' dTotalPos is filled only when values exist; otherwise it stays 0.
                    If dTotalPos > tPosSize.MaxPositionSize Then
                        TradeValueStructure.picArrowTotal.Visible = True
                    Else
                        TradeValueStructure.picArrowTotal.Visible = False
                    End If
                End If

                ' Brokerage as a percentage of the trade value. Exposure > 0 keeps the divisor
                ' positive. Example: 20 / 2,520 × 100 = 0.79.
                ArrowTotal = tPosSize.Brokerage / (tPosSize.Exposure + tPosSize.Brokerage) * 100
                If (ArrowTotal > tPortSettings.BrokLimitPer) And tPortSettings.BrokCheck Then
                    TradeValueStructure.picArrowBrokerage.Visible = True
                Else
                    TradeValueStructure.picArrowBrokerage.Visible = False
                End If
            Else
                TradeValueStructure.picArrowAvailRed.Visible = False
                TradeValueStructure.picArrowMax.Visible = False
                TradeValueStructure.picArrowBrokerage.Visible = False
                If tPosSize.Editing Then TradeValueStructure.picFull.Visible = False
                If frmName = "frmPyramid" Then TradeValueStructure.picArrowTotal.Visible = False
            End If

            tPosSize.DisableOnChange = False

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure UpdateTransactionDetails of Module modPosSizes" _
                                & vbCrLf & vbCrLf & _
                                "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' fValue is ByRef and is replaced by its converted value.
    ''' </summary>
    Public Sub FormatField(ByRef txtCurrentField As Control, ByRef fValue As Double, ByRef sFormat As String, _
                                        ByRef txtFormatField As Control)
        Try
            fValue = CnvtTextToDouble(fValue.ToString.Replace(" ", ""))
            If txtCurrentField Is Nothing Then
                txtFormatField.Text = Format(fValue, sFormat)
            Else
                ' The control the user is typing in is matched by name and left alone, so a
                ' recalculation does not overwrite their input.
                If txtCurrentField.Name <> txtFormatField.Name Then
                    txtFormatField.Text = Format(fValue, sFormat)
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure FormatField of Module modPosSizes" & vbCrLf & vbCrLf & _
                       "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub UpdatePositionDetails(ByVal bValuesExist As Boolean, ByRef LabelStructure As PositionSizeFields, ByVal frmName As String)
        'Updates form with position size details

        If bValuesExist Then
            LabelStructure.CARPositionSize.Text = Format(tPosSize.CARPositionSize, g_sFormatPrice)
            LabelStructure.lblMarginAvail.Text = Format(tPosSize.MarginAvail, g_sFormatPrice)
            LabelStructure.lblMaxPosSize.Text = Format(tPosSize.MaxPositionSize, g_sFormatPrice)
            LabelStructure.lblLeverage.Text = "x " & tPosSize.Leverage
            ' CARPerc is held as a fraction and shown as a percentage.
            LabelStructure.lblCARPerc.Text = Format(tPosSize.CARPerc * 100, "0.00")
            If frmName = "frmBuy" Then LabelStructure.lblMRSRPerc.Text = Format(tPosSize.MRSRPer, "0.00")
            If tPosSize.FullPositionSize And tPosSize.AutoCalcQty Then LabelStructure.picArrowPS.Visible = True
        Else
            LabelStructure.lblCARPerc.Text = ""
            LabelStructure.CARPositionSize.Text = ""
            LabelStructure.lblMarginAvail.Text = ""
            LabelStructure.lblMaxPosSize.Text = ""
            LabelStructure.picArrowPS.Visible = False
            If Not tPosSize.Editing Then
                If frmName = "frmBuy" Then LabelStructure.lblMRSRPerc.Text = ""
                LabelStructure.lblLeverage.Text = ""
            Else
                ' While editing, the leverage label keeps showing the position's leverage.
                LabelStructure.lblLeverage.Text = "x " & tPosSize.Leverage
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads and writes the shared tPosSize and tCalcCAR, so the inputs they carry must be set
    ''' before the call.
    ''' </summary>
    Public Sub CalculateCARPositionSize(ByVal frmName As String, ByRef ctrlControl As Control, _
                ByRef PosSizeStructure As PositionSizeFields, ByRef TradeValueStructure As TradeValueFields, _
                Optional ByRef iTradeType As Integer = Nothing)
        'Function which calculates the CARPositionSize using the money management settings - note all the information
        'should be saved before is executed since it uses a lot of public variables

        Dim fLeverage As Double
        Dim MaxTotalPos As Double
        Dim fLow_PLAvailable As Double
        Dim fMed_PLAvailable As Double
        Dim fHigh_PLAvailable As Double

        Try
            'Only calculates if an risk has been selected and is not in the process of being edited
            If (tPosSize.EntryRisk = "LOW" Or tPosSize.EntryRisk = "MED" Or _
                                tPosSize.EntryRisk = "HIGH") And Not tPosSize.Editing Then

                ' Leverage falls back to 1 in two cases: the portfolio is leveraged with ForceLev1
                ' and market risk is high, or a pyramid or splash run is on an unleveraged
                ' position. Otherwise pyramids keep the position's own leverage and buys use the
                ' portfolio leverage.
                If (tPortSettings.Leveraged And tPortSettings.ForceLev1 And tPosSize.MarketRiskHigh = True) Or _
                            (frmName = "frmPyramid" And tPosSize.Leverage = 1) Or _
                            (frmName = "frmSplash" And tPosSize.Leverage = 1) Then
                    fLeverage = 1
                ElseIf frmName = "frmPyramid" Then
                    fLeverage = tPosSize.Leverage
                Else
                    fLeverage = tPortSettings.PortfolioLev
                End If

                ' Fills tCalcCAR, which the Select below and PreMarginAvailCalcs both read.
                CalcValuesForCAR(fLeverage, frmName)
                Select Case tPosSize.EntryRisk
                    Case "LOW"
                        If (tPortSettings.LowPos = 0) Or (tCalcCAR.fPortfolioPer_Low = 0) Then
                            tPosSize.CARPerc = 0
                        Else
                            ' CARPerc is a fraction: the group's share of the portfolio divided
                            ' across LowPos positions. Example: 41.67 / 10 / 100 = 0.0417, which
                            ' is 4.17% of the portfolio per position. A zero position count or
                            ' zero share gives 0 rather than a division by zero.
                            tPosSize.CARPerc = CDbl(Format(tCalcCAR.fPortfolioPer_Low / tPortSettings.LowPos / 100, "0.0000"))
                        End If
                        If Not tPosSize.Editing And frmName = "frmBuy" And tPosSize.CARPerc <> 0 Then
                            ' On the buy form the leverage comes from the group's risk over its
                            ' share. Example: 1.0 / 41.67 × 100 = 2.40.
                            tPosSize.Leverage = CDbl(Format(tCalcCAR.fRisk_Low / tCalcCAR.fPortfolioPer_Low * 100, "0.00"))
                        End If
                    Case "MED"
                        If (tPortSettings.MedPos = 0) Or (tCalcCAR.fPortfolioPer_Med = 0) Then
                            tPosSize.CARPerc = 0
                        Else
                            tPosSize.CARPerc = CDbl(Format(tCalcCAR.fPortfolioPer_Med / tPortSettings.MedPos / 100, "0.0000"))
                        End If
                        If Not tPosSize.Editing And frmName = "frmBuy" And tPosSize.CARPerc <> 0 Then
                            tPosSize.Leverage = CDbl(Format(tCalcCAR.fRisk_Med / tCalcCAR.fPortfolioPer_Med * 100, "0.00"))
                        End If
                    Case "HIGH"
                        If (tPortSettings.HighPos = 0) Or (tCalcCAR.fPortfolioPer_High = 0) Then
                            tPosSize.CARPerc = 0
                        Else
                            tPosSize.CARPerc = CDbl(Format(tCalcCAR.fPortfolioPer_High / tPortSettings.HighPos / 100, "0.0000"))
                        End If
                        If Not tPosSize.Editing And frmName = "frmBuy" And tPosSize.CARPerc <> 0 Then
                            tPosSize.Leverage = CDbl(Format(tCalcCAR.fRisk_High / tCalcCAR.fPortfolioPer_High * 100, "0.00"))
                        Else

                        End If
                    Case Else
                        tPosSize.CARPerc = 0
                        tPosSize.PLAvailable_Low = 0
                        tPosSize.PLAvailable_Med = 0
                        tPosSize.PLAvailable_High = 0
                End Select

                'Net P/L for Low Risk trades
                fLow_PLAvailable = tPosSize.OpenTradePL_Low
                'Net P/L for Medium Risk trades
                fMed_PLAvailable = tPosSize.OpenTradePL_Med
                'Net P/L for High Risk trades
                fHigh_PLAvailable = tPosSize.OpenTradePL_High

                ' Must follow CalcValuesForCAR, which supplies the portfolio percentages used to
                ' split collateral and P/L.
                PreMarginAvailCalcs(tPosSize.CollateralAvailable, fLow_PLAvailable, fMed_PLAvailable, _
                    fHigh_PLAvailable, tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, _
                    tPosSize.OrigCollateralAvailable, tPosSize.LowCollateral, tPosSize.MedCollateral, tPosSize.HighCollateral, _
                    tCalcCAR.fPortfolioPer_Low, tCalcCAR.fPortfolioPer_Med, tCalcCAR.fPortfolioPer_High)

                tPosSize.MarginAvail = MarginAvailable(tPosSize.MarginAllocatedLow, tPosSize.LowCollateral, tPosSize.MarginAllocatedMed, _
                   tPosSize.MedCollateral, tPosSize.MarginAllocatedHigh, tPosSize.HighCollateral, tPosSize.EntryRisk, _
                   tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, tPosSize.AvailAll)

                ' Capping at AvailAll and then flooring at zero keeps MarginAvail between 0 and
                ' AvailAll, and at 0 when AvailAll is itself negative.
                If tPosSize.MarginAvail > tPosSize.AvailAll Then tPosSize.MarginAvail = tPosSize.AvailAll
                If tPosSize.MarginAvail < 0 Then tPosSize.MarginAvail = 0

                ' Example: a portfolio value of 200,000 × 0.0417 = 8,340.
                tPosSize.FullCARPositionSize = g_fPortfolioValue * tPosSize.CARPerc

                ' Pyramids and iTradeType 30 take no market or sector cut. The combined check must
                ' stay ahead of the single checks, or a trade with both risks would get only one
                ' reduction.
                If frmName = "frmPyramid" Or iTradeType = 30 Then
                    tPosSize.MRSRPer = 100
                ElseIf tPosSize.MarketRiskHigh = True And tPosSize.SectorRiskHigh = True Then
                    tPosSize.MRSRPer = 100 - tPortSettings.MarketSectorRisk
                ElseIf tPosSize.SectorRiskHigh = True Then
                    tPosSize.MRSRPer = 100 - tPortSettings.SectorRisk
                ElseIf tPosSize.MarketRiskHigh = True Then
                    tPosSize.MRSRPer = 100 - tPortSettings.MarketRisk
                Else
                    tPosSize.MRSRPer = 100
                End If

                ' Both percentages are on a 0 to 100 scale, hence the two divisions by 100.
                ' Example: 8,340 × 50 × 100 / 100 / 100 = 4,170.
                tPosSize.CARPositionSize = tPosSize.FullCARPositionSize * tPosSize.MRSRPer * tPosSize.PlannedPyrPerc / 100 / 100
                MaxTotalPos = tPosSize.FullCARPositionSize * 2 * tPosSize.Leverage

                ' The smaller of the two limits wins. Example: 200,000 × 10% × 2 = 40,000 against
                ' 8,340 × 2 × 2.40 = 40,032, so MaxPositionSize is 40,000.
                tPosSize.MaxPositionSize = g_fPortfolioValue * (tPortSettings.MaxPosSize / 100) * tPortSettings.PortfolioLev
                If MaxTotalPos < tPosSize.MaxPositionSize Then
                    tPosSize.MaxPositionSize = MaxTotalPos
                End If

                ' frmSplash runs the whole calculation without touching any form.
                If frmName <> "frmSplash" Then UpdatePositionDetails(True, PosSizeStructure, frmName)
            Else
                ' Without a recognised risk, or while editing, all sizes are zeroed, but the
                ' transaction below is still recalculated from those zero sizes.
                tPosSize.FullCARPositionSize = 0
                tPosSize.CARPositionSize = 0
                tPosSize.MaxPositionSize = 0
                tPosSize.MarginAvail = 0
                If frmName <> "frmSplash" Then
                    UpdatePositionDetails(False, PosSizeStructure, frmName)
                End If
            End If

            CalculateTransaction(frmName, ctrlControl, TradeValueStructure)

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure CalculateCARPositionSize of Module modPosSizes" & vbCrLf _
                        & vbCrLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Sub CalculateTransaction(ByVal frmName As String, _
            ByRef ctrlField As Control, ByRef TradeValueStructure As TradeValueFields)
        'Function which sets the quantity and positions size 

        If frmName = "frmPyramid" And Not tPosSize.AutoCalcPyr Then
            ' A manual pyramid percentage replaces the planned one. Everything else uses
            ' CARPositionSize.
            tPosSize.TransPositionSize = tPosSize.FullCARPositionSize * tPosSize.MRSRPer * tPosSize.UserPyrPerc / 100 / 100
        Else
            tPosSize.TransPositionSize = tPosSize.CARPositionSize
        End If

        ' With AutoCalcQty off, the quantity already in tPosSize is kept.
        If tPosSize.AutoCalcQty Then
            ' FullPositionSize sizes from the position size; otherwise the quantity is limited by
            ' the margin available.
            If tPosSize.FullPositionSize Then
                tPosSize.Quantity = ExactQty(tPosSize.TransPositionSize)
            Else
                tPosSize.Quantity = AvailQty(tPosSize.MarginAvail)
            End If
        End If

        ' Runs before the splash exit, so frmSplash still gets a quantity that is not negative.
        If tPosSize.Quantity < 0 Then tPosSize.Quantity = 0

        If frmName = "frmSplash" Then Exit Sub

        If TransactionValues() Then
            UpdateTransactionDetails(True, frmName, ctrlField, TradeValueStructure)
        Else
            UpdateTransactionDetails(False, frmName, ctrlField, TradeValueStructure)
        End If

    End Sub

    ''' <summary>
    ''' Every argument is ByRef, so the tPosSize fields passed in by CalculateCARPositionSize are
    ''' overwritten in place.
    ''' </summary>
    Public Sub PreMarginAvailCalcs(ByRef fCollateralAvailable As Double, ByRef fPL_Low As Double, _
           ByRef fPL_Med As Double, ByRef fPL_High As Double, ByRef fPLAsMargin_Low As Double, _
           ByRef fPLAsMargin_Med As Double, ByRef fPLAsMargin_High As Double, _
           ByRef fOrigCollateralAvailable As Double, ByRef fLowCollateral As Double, ByRef fMedCollateral As Double, _
           ByRef fHighCollateral As Double, ByRef fLowCar As Double, ByRef fMedCar As Double, ByRef fHighCar As Double)

        'Splits the collateral and the P/L available as margin across the risk groups
        Dim TotPL As Double

        'Calculations that are carried out once - not for every record and so do not need to be in MarginAvailable function
        If fPL_Low + fPL_Med + fPL_High < 0 Then
            ' A net open loss across all groups is taken out of the original collateral and leaves
            ' no P/L to lend as margin. With a net gain, fCollateralAvailable is used as passed in
            ' and the P/L-as-margin values are kept.
            fCollateralAvailable = fOrigCollateralAvailable + fPL_Low + fPL_Med + fPL_High
            fPLAsMargin_Low = 0
            fPLAsMargin_Med = 0
            fPLAsMargin_High = 0
        End If

        ' Collateral is split by each group's portfolio percentage. These add to about 100 after
        ' rounding to two decimals. Example: 100,000 at 41.67, 25.00 and 33.33 gives 41,670,
        ' 25,000 and 33,330.
        fLowCollateral = fCollateralAvailable * (fLowCar / 100)
        fMedCollateral = fCollateralAvailable * (fMedCar / 100)
        fHighCollateral = fCollateralAvailable * (fHighCar / 100)

        ' P/L usable as margin is pooled and re-split by the same percentages, whichever group
        ' earned it.
        TotPL = fPLAsMargin_Low + fPLAsMargin_Med + fPLAsMargin_High

        fPLAsMargin_Low = TotPL * (fLowCar / 100)
        fPLAsMargin_Med = TotPL * (fMedCar / 100)
        fPLAsMargin_High = TotPL * (fHighCar / 100)

        tPosSize.TotalAsMarginLow = fLowCollateral + fPLAsMargin_Low
        tPosSize.TotalAsMarginMed = fMedCollateral + fPLAsMargin_Med
        tPosSize.TotalAsMarginHigh = fHighCollateral + fPLAsMargin_High

    End Sub

    Public Function MarginAvailable(ByRef fMarginAllocatedLow As Double, ByRef fCollateral_Low As Double, _
                 ByRef fMarginAllocatedMed As Double, ByRef fCollateral_Med As Double, ByRef fMarginAllocatedHigh As Double, _
                 ByRef fCollateral_High As Double, ByRef sRisk As String, ByRef fPLAsMargin_Low As Double, _
                 ByRef fPLAsMargin_Med As Double, ByRef fPLAsMargin_High As Double, ByRef fAvailAll As Double) As Double

        'This function will AvailAll, Collateral and assign the MarginAvailable value.  The value that is returned and assigned to MarginAvail
        'is based on the Risk section that is selected.

        Dim Collateral As Double
        Dim PLAsMargin As Double
        Dim AvailByrisk As Double
        Dim Tempy As Double

        'PL not multiplied by MaxPos% as all positions shown aren't part of this new risk so no need to amortize.
        'No amortizing occurs for PL as PL is real taken from all positions held, not based on individual risks.

        'Low risk trades check of margin availability
        Tempy = fCollateral_Low + fPLAsMargin_Low

        ' Every branch below works out to Tempy minus the allocated margin, so the figure goes
        ' negative once a group is over-allocated; the caller clamps the final value. Example:
        ' collateral 40,000 and P/L 5,000 with 42,000 allocated leave 3,000, all of it from P/L.
        ' With 30,000 allocated they leave 15,000, and with 50,000 allocated the result is -5,000.
        If fMarginAllocatedLow >= Tempy Then
            'Nothing available - no Collateral to cover further margin offload
            AvailByrisk = Tempy - fMarginAllocatedLow
            PLAsMargin = 0
        ElseIf fMarginAllocatedLow <= fCollateral_Low Then
            'Some collateral left to offset risk
            Collateral = fCollateral_Low - fMarginAllocatedLow
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = fPLAsMargin_Low
            AvailByrisk = Collateral + PLAsMargin
        Else
            'Collateral already offloaded and further margin required to take new position available
            Collateral = 0
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = Tempy - fMarginAllocatedLow
            AvailByrisk = Collateral + PLAsMargin
        End If

        ' fAvailAll sums all three groups with negatives included, so one over-allocated group
        ' lowers the total.
        fAvailAll = AvailByrisk

        ' Only the group named by sRisk sets the return value. Any other sRisk leaves the function
        ' returning 0.
        If sRisk = "LOW" Then MarginAvailable = AvailByrisk

        Tempy = fCollateral_Med + fPLAsMargin_Med
        'Medium risk trades check of margin availability
        If fMarginAllocatedMed >= Tempy Then
            'Nothing available - no Collateral to cover further margin offload
            AvailByrisk = Tempy - fMarginAllocatedMed
            PLAsMargin = 0
        ElseIf fMarginAllocatedMed <= fCollateral_Med Then
            'Some collateral left to offset risk
            Collateral = fCollateral_Med - fMarginAllocatedMed
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = fPLAsMargin_Med
            AvailByrisk = Collateral + PLAsMargin
        Else
            'Collateral already offloaded and further margin required to take new position available
            Collateral = 0
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = Tempy - fMarginAllocatedMed
            AvailByrisk = Collateral + PLAsMargin
        End If

        If sRisk = "MED" Then MarginAvailable = AvailByrisk
        fAvailAll = fAvailAll + AvailByrisk

        Tempy = fCollateral_High + fPLAsMargin_High
        'High risk trades check of margin availability
        If fMarginAllocatedHigh >= Tempy Then
            'Nothing available - no Collateral to cover further margin offload
            AvailByrisk = Tempy - fMarginAllocatedHigh
            PLAsMargin = 0
        ElseIf fMarginAllocatedHigh <= fCollateral_High Then
            'Some collateral left to offset risk
            Collateral = fCollateral_High - fMarginAllocatedHigh
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = fPLAsMargin_High
            AvailByrisk = Collateral + PLAsMargin
        Else
            'Collateral already offloaded and further margin required to take new position available
            Collateral = 0
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = Tempy - fMarginAllocatedHigh
            AvailByrisk = Collateral + PLAsMargin
        End If

        If sRisk = "HIGH" Then MarginAvailable = AvailByrisk

        fAvailAll = fAvailAll + AvailByrisk

    End Function

    ''' <summary>
    ''' tBuyDetails.lBuyID must be set before the call. The remaining fields are filled from the
    ''' database.
    ''' </summary>
    Public Sub GetBuyDetails(ByRef TradeValueStructure As TradeValueFields, ByRef tBuyDetails As UDTBuyDetails)
        'Function which retrieves the buy details for other functions to use

        Dim rsData As DAO.Recordset
        Dim sSQL As String

        ' Inner join on the risk names, so a buy with no matching TradeRiskID returns no row.
        sSQL = "SELECT tblBuys.TransactionDate AS BuyDate, tblBuys.ShareCode AS Share_Code, tblBuys.ShareName AS Share_Name, " & _
                        "tblBuys.Quantity AS Qty, tblBuys.Price AS Price, tblBuys.Brokerage AS BROKERAGE, tblBuys.AllSold AS ALL_SOLD, " & _
                        "tblBuys.MarketRiskHigh as MarketRisk, tblBuys.PortLev as PortfolioLev, tblBuys.SectorRiskHigh as SectorRisk, " & _
                        "tblBuys.MVR as MVR, tblBuys.MSPer as MSPer, tblBuys.SectorName as SECTOR_NAME, tblRiskNames.Name AS ENTRY_RISK, " & _
                        "tblBuys.LevFactor AS LevFactor, tblBuys.Interest AS Interest, tblBuys.AssetID as Asset_ID, tblBuys.DB as Asset_DB From tblBuys, tblRiskNames " & _
                        "WHERE tblBuys.TradeRiskID=tblRiskNames.ID And " & _
                        "tblBuys.ID = " & tBuyDetails.lBuyID
        rsData = dbRalsaVel.OpenRecordset(sSQL)

        ' With no row, tBuyDetails keeps its incoming values, and the tPosSize fields below are
        ' still set from them.
        If rsData.EOF = False Then
            tBuyDetails.dDate = rsData.Fields("BuyDate").Value
            tBuyDetails.sCode = rsData.Fields("Share_Code").Value
            tBuyDetails.sShareName = rsData.Fields("Share_Name").Value
            tBuyDetails.lQty = rsData.Fields("Qty").Value
            tBuyDetails.fPrice = rsData.Fields("Price").Value
            tBuyDetails.fBrokerage = rsData.Fields("BROKERAGE").Value
            tBuyDetails.bAllSold = rsData.Fields("ALL_SOLD").Value
            tBuyDetails.fMVR = rsData.Fields("MVR").Value
            tBuyDetails.AssetID = rsData.Fields("Asset_ID").Value
            tBuyDetails.DB = rsData.Fields("Asset_DB").Value

            ' A stored MSPer wins. Otherwise it is 100 when the MarketSectorRisk setting is 0, and
            ' it is taken from the risk profile in any other case.
            If Not VB.IsDBNull(rsData.Fields("msper").Value) Then
                tBuyDetails.fMSPer = rsData.Fields("msper").Value
            ElseIf tPortSettings.MarketSectorRisk = 0 Then
                tBuyDetails.fMSPer = 100
            Else
                tBuyDetails.fMSPer = GetRiskFromProfile(rsData.Fields("SectorRisk").Value, rsData.Fields("MarketRisk").Value)
            End If

            tBuyDetails.sSector = rsData.Fields("SECTOR_NAME").Value
            tBuyDetails.sEntryRisk = rsData.Fields("ENTRY_RISK").Value
            tBuyDetails.fLevFactor = rsData.Fields("LevFactor").Value
            If Not VB.IsDBNull(rsData.Fields("Interest").Value) Then
                tBuyDetails.fInterest = rsData.Fields("Interest").Value
            Else
                tBuyDetails.fInterest = 0
            End If
            tPosSize.MarketRiskHigh = rsData.Fields("MarketRisk").Value
        End If
        tPosSize.EntryRisk = tBuyDetails.sEntryRisk
        ' Always reset to False here, whatever the row holds.
        tPosSize.SectorRiskHigh = False
        tPosSize.MVRPerc = tBuyDetails.fMVR
        ' An MVR of 0 is treated as 100, which also selects share rather than CFD brokerage rates.
        If tPosSize.MVRPerc = 0 Then tPosSize.MVRPerc = 100
        tPosSize.Leverage = tBuyDetails.fLevFactor
        ' A leverage of 0 is treated as 1.
        If tPosSize.Leverage = 0 Then tPosSize.Leverage = 1
        rsData.Close()
        rsData = Nothing
        tPosSize.Interest = tBuyDetails.fInterest

        ' frmSplash needs only the tPosSize values, so no labels are filled.
        If TradeValueStructure.FormName = "frmSplash" Then Exit Sub

        TradeValueStructure.lblOriginalDate.Text = Format(tBuyDetails.dDate, g_sDateFormat)
        TradeValueStructure.lblShareCode.Text = tBuyDetails.sCode
        TradeValueStructure.lblEntryRisk.Text = tBuyDetails.sEntryRisk
        Select Case TradeValueStructure.FormName
            Case "frmPyramid"
                TradeValueStructure.lblMVRPerc.Text = tBuyDetails.fMVR
                TradeValueStructure.lblLeverage.Text = tBuyDetails.fLevFactor
            Case "frmSell"
                tPosSize.DisableOnChange = True
                TradeValueStructure.txtInterest.Text = Format(tPosSize.Interest, g_sFormatPrice)
                tPosSize.DisableOnChange = False
        End Select

        If tBuyDetails.bAllSold Then TradeValueStructure.lblCompletedTrade.Visible = True

    End Sub

    Public Sub GetTradeSequence(ByRef TradeValueStructure As TradeValueFields, ByRef tBuyDetails As UDTBuyDetails, _
                        ByRef dEditDate As Date, ByRef iPrevPyrCount As Integer, ByVal TradeType As Integer)
        'Function which retrieves the historical trades for a specific buy
        Dim rsPyramid As DAO.Recordset
        Dim rsSell As DAO.Recordset
        Dim sSQL As String
        Dim dCurrentDate As Date
        Dim Histroy As String
        Dim i As Short 'Cycles through string to count number of previous pyramid trades
        Dim lQty As Integer
        Dim lMaxQty As Integer
        Dim lPyrQty As Double
        Dim lTotPyrQty As Integer
        Dim lTotLightPyrQty As Integer
        Dim fTotalExpLight As Double
        Dim fTotalCosts As Double
        Dim NumOfSells As Short = 0
        Dim NumOfTrades As Short = 0
        Dim tQuotes As List(Of pdu.dataapi.RecOHLC)

        Try
            'Variable initialisations
            dCurrentDate = tBuyDetails.dDate
            Histroy = "B"
            lQty = tBuyDetails.lQty
            fTotalExpLight = tBuyDetails.lQty * tBuyDetails.fPrice * (tBuyDetails.fMVR / 100)
            ' An MSPer other than 0 or 100 means the buy was cut at entry, so an "L" is recorded
            ' and lMaxQty scales back to the uncut size. Example: 500 bought at MSPer 50 gives
            ' 1,000.
            If tBuyDetails.fMSPer <> 100 And tBuyDetails.fMSPer <> 0 Then       'Buy was intially cut due to market or sector risk
                Histroy = Histroy & " L"
                lMaxQty = tBuyDetails.lQty / (tBuyDetails.fMSPer / 100)
            Else
                lMaxQty = tBuyDetails.lQty
            End If
            fTotalCosts = tBuyDetails.fBrokerage

            'Load relevant pyramid and sell trades
            sSQL = "SELECT * FROM tblPyramids " & _
                        "WHERE BuyID = " & tBuyDetails.lBuyID & _
                        " ORDER BY TransactionDate ASC"
            rsPyramid = dbRalsaVel.OpenRecordset(sSQL)

            sSQL = "SELECT * FROM tblSells " & _
                        "WHERE BuyID = " & tBuyDetails.lBuyID & _
                        " ORDER BY TransactionDate ASC"
            rsSell = dbRalsaVel.OpenRecordset(sSQL)

            If rsSell.EOF = False Then
                ' DAO only reports a reliable RecordCount after the recordset has been traversed,
                ' hence MoveLast and then MoveFirst before the loop.
                rsSell.MoveLast(0)
                NumOfSells = rsSell.RecordCount()
                rsSell.MoveFirst()
            End If
            If (rsPyramid.EOF = False) Or (rsSell.EOF = False) Then
                ' Walks the pyramid and sell recordsets together like a merge, both sorted by
                ' date, so the history string and running totals follow trade order. A sell is
                ' taken before a pyramid only when its date is strictly earlier; on equal dates
                ' the pyramid is applied first.
                Do Until (rsPyramid.EOF = True) And (rsSell.EOF = True)
                    If rsPyramid.EOF = False Then
                        ' When TradeType is 1, a pyramid dated exactly dEditDate is skipped, so it
                        ' is left out of the totals being rebuilt.
                        If (CDate(rsPyramid.Fields("TransactionDate").Value) = dEditDate) And (TradeType = 1) Then
                            rsPyramid.MoveNext()
                        ElseIf CDate(rsPyramid.Fields("TransactionDate").Value) >= dCurrentDate Then
                            ' A dEditDate holding only midnight equals the default Date value and
                            ' means no upper limit, so every trade on or after dCurrentDate is
                            ' applied. Otherwise trades after dEditDate are passed over.
                            If (CDate(rsPyramid.Fields("TransactionDate").Value) <= dEditDate) Or (dEditDate = "12:00:00 AM") Then
                                If rsSell.EOF = False Then
                                    If CDate(rsSell.Fields("TransactionDate").Value) < CDate(rsPyramid.Fields("TransactionDate").Value) Then
                                        dCurrentDate = rsSell.Fields("TransactionDate").Value
                                        Histroy = Histroy & " L"     'Lighten
                                        lQty = lQty - rsSell.Fields("Quantity").Value
                                        ' The sold share of the current exposure is removed in
                                        ' proportion to shares held (buy plus pyramids minus
                                        ' earlier sells). Example: 1,000 held, 200 sold and
                                        ' fTotalExpLight 5,000 remove 0.2 × 5,000 = 1,000, leaving
                                        ' 4,000.
                                        lPyrQty = rsSell.Fields("Quantity").Value / (tBuyDetails.lQty + lTotPyrQty - lTotLightPyrQty)
                                        lPyrQty = fTotalExpLight * lPyrQty
                                        fTotalExpLight = fTotalExpLight - lPyrQty
                                        lTotLightPyrQty = lTotLightPyrQty + rsSell.Fields("Quantity").Value
                                        fTotalCosts = fTotalCosts + rsSell.Fields("BROKERAGE").Value
                                        rsSell.MoveNext()
                                    Else
                                        If rsPyramid.Fields("TransactionDate").Value <> dEditDate Then
                                            If Not tPosSize.Editing Then

                                            End If
                                        End If
                                        Histroy = Histroy & " P"
                                        dCurrentDate = rsPyramid.Fields("TransactionDate").Value
                                        lQty = lQty + rsPyramid.Fields("Quantity").Value
                                        ' After a pyramid the maximum becomes the quantity now
                                        ' held, so later sells measure against the post-pyramid
                                        ' peak.
                                        lMaxQty = lQty
                                        ' Exposure is tracked as margin, quantity × price × MVR%.
                                        ' Example: 1,000 at 2.50 with MVR 20 adds 500.
                                        fTotalExpLight = fTotalExpLight + (rsPyramid.Fields("Quantity").Value * rsPyramid.Fields("Price").Value * _
                                                (tBuyDetails.fMVR / 100))
                                        lTotPyrQty = lTotPyrQty + rsPyramid.Fields("Quantity").Value
                                        fTotalCosts = fTotalCosts + rsPyramid.Fields("BROKERAGE").Value
                                        rsPyramid.MoveNext()
                                    End If
                                Else
                                    If rsPyramid.Fields("TransactionDate").Value <> dEditDate Then
                                        If Not tPosSize.Editing Then

                                        End If
                                    End If
                                    Histroy = Histroy & " P"
                                    dCurrentDate = rsPyramid.Fields("TransactionDate").Value
                                    lQty = lQty + rsPyramid.Fields("Quantity").Value
                                    lMaxQty = lQty
                                    fTotalExpLight = fTotalExpLight + (rsPyramid.Fields("Quantity").Value * rsPyramid.Fields("Price").Value * _
                                            (tBuyDetails.fMVR / 100))
                                    lTotPyrQty = lTotPyrQty + rsPyramid.Fields("Quantity").Value
                                    fTotalCosts = fTotalCosts + rsPyramid.Fields("BROKERAGE").Value
                                    rsPyramid.MoveNext()
                                End If
                            Else
                                rsPyramid.MoveNext()
                            End If
                        Else
                            rsPyramid.MoveNext()
                        End If
                    ElseIf rsSell.EOF = False Then
                        If (CDate(rsSell.Fields("TransactionDate").Value) = dEditDate) And (TradeType = 1) Then
                            rsSell.MoveNext()
                        ElseIf CDate(rsSell.Fields("TransactionDate").Value) >= dCurrentDate Then
                            If (CDate(rsSell.Fields("TransactionDate").Value) <= dEditDate) Or (dEditDate = "12:00:00 AM") Then       ' Possibly not required
                                dCurrentDate = rsSell.Fields("TransactionDate").Value
                                Histroy = Histroy & " L"     'Lighten
                                NumOfTrades = NumOfTrades + 1
                                lQty = lQty - rsSell.Fields("Quantity").Value
                                lPyrQty = rsSell.Fields("Quantity").Value / (tBuyDetails.lQty + lTotPyrQty - lTotLightPyrQty)
                                lPyrQty = fTotalExpLight * lPyrQty
                                fTotalExpLight = fTotalExpLight - lPyrQty
                                lTotLightPyrQty = lTotLightPyrQty + rsSell.Fields("Quantity").Value
                                fTotalCosts = fTotalCosts + rsSell.Fields("BROKERAGE").Value
                                rsSell.MoveNext()
                            Else
                                rsSell.MoveNext()
                            End If
                        Else
                            'Reset the interest to 0 if there are no sales
                            'Does not need to be saved if a new trade has been entered though
                            If NumOfTrades < NumOfSells - 1 Then
                                tPosSize.Interest = 0
                            End If
                            rsSell.MoveNext()
                        End If
                    End If
                Loop
            End If

            rsPyramid.Close()
            rsPyramid = Nothing
            rsSell.Close()
            rsSell = Nothing
            ' Turns the remaining margin exposure back into a price per share. Example: 4,000 over
            ' 800 shares is 5.00 of margin, and 5.00 divided by an MVR of 20% gives 25.00.
            tPosSize.AvgPrice = (fTotalExpLight / lQty) / (tBuyDetails.fMVR / 100)
            tPosSize.Costs = fTotalCosts
            tPosSize.MarginAllocated = fTotalExpLight

            iPrevPyrCount = 0
            ' iPrevPyrCount is the number of pyramids since the last lightening or the buy: "B P
            ' P" gives 2, "B L P" gives 1, and a history ending in "L" or holding only "B" gives
            ' 0.
            Histroy = Trim(Histroy)
            If Right(Histroy, 1) = "L" Then
                iPrevPyrCount = 0
            ElseIf Right(Histroy, 1) <> "B" Then
                For i = Len(Histroy) To 1 Step -1
                    If Mid(Histroy, i, 1) = "L" Or Mid(Histroy, i, 1) = "B" Then Exit For
                    If Trim(Mid(Histroy, i, 1)) <> "" Then iPrevPyrCount = iPrevPyrCount + 1
                Next
            End If

            If TradeValueStructure.FormName = "frmSplash" Then Exit Sub

            TradeValueStructure.lblHistory.Text = Histroy

            tQuotes = New List(Of pdu.dataapi.RecOHLC)
            If ngDB.DBAvailable(tBuyDetails.DB) Then tQuotes = ngDB.GetData(tBuyDetails.AssetID, 1, tBuyDetails.DB)
            If tQuotes.Count > 0 Then
                If (tPosSize.Editing = False) And (TradeValueStructure.FormName <> "frmSell") Then
                    ' Uses the close of the first returned quote, divided by
                    ' tPortSettings.Multiplier, times the quantity now held. While editing the
                    ' label is blanked, with no quotes it shows "N/A", and in both cases
                    ' TotalPosition keeps its earlier value.
                    TradeValueStructure.lblCurrentValue.Text = Format(tQuotes(0).Close / tPortSettings.Multiplier * lQty, g_sFormatPrice)
                    ' TotalPosition is read back from the formatted label, so it carries the
                    ' display rounding. The pyramid form adds it to the trade value for the
                    ' total-position check.
                    tPosSize.TotalPosition = CnvtTextToDouble(TradeValueStructure.lblCurrentValue.Text)
                ElseIf TradeValueStructure.FormName <> "frmSell" Then
                    TradeValueStructure.lblCurrentValue.Text = ""
                End If
            ElseIf TradeValueStructure.FormName <> "frmSell" Then
                TradeValueStructure.lblCurrentValue.Text = "N/A"
            End If

            If TradeValueStructure.FormName = "frmSell" Then
                TradeValueStructure.lblCurrentQty.Text = lQty
                TradeValueStructure.lblMaxQty.Text = lMaxQty
                If tPosSize.Interest = 0 Then
                    tPosSize.DisableOnChange = True
                    TradeValueStructure.txtInterest.Text = "$0.00"
                    tPosSize.DisableOnChange = False
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetTradeSequence of Module modPosSizes" & vbCrLf & vbCrLf & _
                                    "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub GetAVGMVR(ByVal frmName As String)
        ' Uses the same conditions that force leverage to 1 in CalculateCARPositionSize, but keyed
        ' on ForceMVR100. An MVR of 100 makes the full exposure count as margin.
        If (tPortSettings.Leveraged And tPortSettings.ForceMVR100 And tPosSize.MarketRiskHigh = True) Or _
                                (frmName = "frmPyramid" And tPosSize.Leverage = 1) Or _
                                (frmName = "frmSplash" And tPosSize.Leverage = 1) Then
            tCalcCAR.fAvgMVR_Low = 100
            tCalcCAR.fAvgMVR_Med = 100
            tCalcCAR.fAvgMVR_High = 100
        Else
            tCalcCAR.fAvgMVR_Low = tPortSettings.AvgMVRLow
            tCalcCAR.fAvgMVR_Med = tPortSettings.AvgMVRMed
            tCalcCAR.fAvgMVR_High = tPortSettings.AvgMVRHigh
        End If

    End Sub

    Public Sub CalcValuesForCAR(ByVal fPortfolioLeverage As Double, ByVal frmName As String)

        ' Example: portfolio leverage 2 with a distribution of 50/30/20 gives risks of 1.0, 0.6
        ' and 0.4.
        tCalcCAR.fRisk_Low = fPortfolioLeverage * tPortSettings.RiskDistLow / 100
        tCalcCAR.fRisk_Med = fPortfolioLeverage * tPortSettings.RiskDistMed / 100
        tCalcCAR.fRisk_High = fPortfolioLeverage * tPortSettings.RiskDistHigh / 100

        'Calculates the average market value's for each of the risk groups
        GetAVGMVR(frmName)
        'The margin required for the entire portfolio
        tCalcCAR.fMarginReqTotal = tCalcCAR.fAvgMVR_Low * tCalcCAR.fRisk_Low / 100
        ' Example: with average MVRs of 50, 50 and 100, the margin required is 0.5 + 0.3 + 0.4 =
        ' 1.2.
        tCalcCAR.fMarginReqTotal = tCalcCAR.fMarginReqTotal + tCalcCAR.fAvgMVR_Med * tCalcCAR.fRisk_Med / 100
        tCalcCAR.fMarginReqTotal = tCalcCAR.fMarginReqTotal + tCalcCAR.fAvgMVR_High * tCalcCAR.fRisk_High / 100

        ' The percentage of the portfolio which should be represented by each of the risk (as margin)
        tCalcCAR.fPortfolioPer_Low = tCalcCAR.fRisk_Low * tCalcCAR.fAvgMVR_Low / tCalcCAR.fMarginReqTotal

        ' Each share is rounded to two decimals, and the three add to 100 before rounding.
        ' Example: 1.0 × 50 / 1.2 = 41.67, 0.6 × 50 / 1.2 = 25.00 and 0.4 × 100 / 1.2 = 33.33.
        tCalcCAR.fPortfolioPer_Low = Format(tCalcCAR.fPortfolioPer_Low, "0.00")

        tCalcCAR.fPortfolioPer_Med = tCalcCAR.fRisk_Med * tCalcCAR.fAvgMVR_Med / tCalcCAR.fMarginReqTotal
        tCalcCAR.fPortfolioPer_Med = Format(tCalcCAR.fPortfolioPer_Med, "0.00")

        tCalcCAR.fPortfolioPer_High = tCalcCAR.fRisk_High * tCalcCAR.fAvgMVR_High / tCalcCAR.fMarginReqTotal
        tCalcCAR.fPortfolioPer_High = Format(tCalcCAR.fPortfolioPer_High, "0.00")

    End Sub

    Public Sub SetAutoComplete(ByVal cbo As ComboBox)
        'Make the combo box have auto complete in the drop down mode (not edit).
        cbo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cbo.AutoCompleteSource = AutoCompleteSource.ListItems
        ' DropDownList limits the box to existing items, and the suggestions come from those same
        ' items.
        cbo.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Public Function GetSellPercentage(ByVal ExitSignal As String, ByVal Histroy As String) As Double
        'Returns a percentage to be used to default the percentage box in the frmSell form
        Dim PyramidCount As Integer 'Used to store the number of lightenings at the end of the history
        Dim Y As Integer
        Dim SellPercentage As Double

        Histroy = Histroy.Replace(" ", "")

        ' An empty history makes Substring throw, so the string must hold at least "B".
        If Histroy.Substring(Histroy.Length - 1, 1) = "L" Then
            'Collecting profits - need to find out if this is the first
            'Cycle through the history variable
            For Y = 0 To Histroy.Length - 1
                ' Counts the run of "L" at the end of the history. Example: "BPLL" gives 2 and
                ' "BPL" gives 1.
                If Histroy.Substring(Y, 1) = "L" Then
                    PyramidCount += 1
                Else
                    PyramidCount = 0
                End If
            Next
        Else
            PyramidCount = 0
        End If

        ' Two or more lightenings in a row at the end sell everything.
        If PyramidCount < 2 Then     'No lightening or the first lightening
            Select Case GetExitSignalID(ExitSignal)
                Case 230, 240, 250, 260, 270, 280, 310, 313      'Not taking full set of profits - assumes 1/3 at a time
                    ' Becomes 33.33 once formatted on return.
                    SellPercentage = 100 / 3
                Case 307    'Market Risk
                    SellPercentage = tPortSettings.MarketRisk
                Case 304    'Sector Risk
                    SellPercentage = tPortSettings.SectorRisk
                Case 308    'Market and Sector Risk.  If first time --> MRSR, else 100%
                    If PyramidCount = 0 Then
                        SellPercentage = tPortSettings.MarketSectorRisk
                    Else
                        SellPercentage = "100"
                    End If
                Case Else
                    SellPercentage = "100"
            End Select  'Exit Signal
        Else
            SellPercentage = "100"
        End If

        ' Rounded to two decimals through the formatted string.
        GetSellPercentage = Format(SellPercentage, "0.00")

    End Function
   
    Public Function GetTradeHistoryAndQuantity(BuyID As Long, LightenAtEntry As Boolean, BuyQuantity As Long, ByRef CurrentQty As Long, _
                                              ByRef RecentMaximumQty As Long, MRSRPer As Double) As String
        ' Returns a string with the history of trades for the buy belonging to BuyID
        ' Returns the CurrentQty and RecentMaximumQty for the position with the given BuyID based on the transaction History

        Dim TradeHistory As String = "B" ' Stores the Trade history of the buy in string format
        Dim SQL_Str As String
        Dim Rst As DAO.Recordset
        Dim History As New List(Of TradeInfo) 'Array holding the history of each trade
        Dim TI As TradeInfo

        ' Variable Initialisations
        CurrentQty = BuyQuantity
        RecentMaximumQty = BuyQuantity

        If LightenAtEntry Then
            TradeHistory = TradeHistory & " L"
            ' MRSRPer must be nonzero when LightenAtEntry is True. Example: 500 bought at 50 gives
            ' a recent maximum of 1,000.
            RecentMaximumQty = RecentMaximumQty / (MRSRPer / 100)
        End If

        'Load relevant pyramid and sell trades into History variable
        SQL_Str = "SELECT * FROM tblPyramids " & _
                    "WHERE BuyID = " & BuyID
        Rst = dbRalsaVel.OpenRecordset(SQL_Str)

        Do Until Rst.EOF = True
            TI = New TradeInfo
            With TI
                .TradeDate = Rst.Fields("TransactionDate").Value
                .Quantity = Rst.Fields("Quantity").Value
                .TradeType = "P"
                History.Add(TI)
            End With
            Rst.MoveNext()
        Loop

        Rst.Close()

        'Load relevant sell trades into history variable
        SQL_Str = "SELECT * FROM tblSells " & _
                    "WHERE BuyID = " & BuyID
        Rst = dbRalsaVel.OpenRecordset(SQL_Str)

        Do Until Rst.EOF = True
            TI = New TradeInfo
            With TI
                .TradeDate = Rst.Fields("TransactionDate").Value
                .Quantity = Rst.Fields("Quantity").Value
                .TradeType = "L"
                History.Add(TI)
            End With
            Rst.MoveNext()
        Loop

        Rst.Close()

        ' Sorts all the Buys and Sells based on Transaction date
        History.Sort(Function(p1 As TradeInfo, p2 As TradeInfo) p1.TradeDate.CompareTo(p2.TradeDate))

        'Builds the History of the Trades along with current quantity and maximum quantity
        For Each TI In History
            ' List.Sort is not stable, so trades sharing a date may come out in either order.
            ' Unlike GetTradeSequence, no edit-date limit applies here.
            TradeHistory &= " " & TI.TradeType
            If TI.TradeType = "P" Then
                CurrentQty += TI.Quantity
                ' A pyramid resets the recent maximum to the quantity now held; sells leave it
                ' unchanged.
                RecentMaximumQty = CurrentQty
            Else
                CurrentQty -= TI.Quantity
            End If
        Next

        Return TradeHistory

    End Function

    Public Function CalculateMarginAvailable() As Double
        ' Returns the margin available on the portfolio
        Dim MI As EntityLayerTM.MarginInformation

        MI = GetMarginInformation()

        ' A net unrealised loss is taken out of collateral and leaves no P/L to lend.
        If MI.ProfitLoss < 0 Then
            MI.Collateral += MI.ProfitLoss
            MI.PLAsMargin = 0
        End If

        MI.TotalAsMargin = MI.Collateral + MI.PLAsMargin

        Dim Collateral As Double
        Dim PLAsMargin As Double
        Dim AvailByrisk As Double

        ' As in MarginAvailable, every branch comes to TotalAsMargin minus MarginAllocated, so the
        ' result is negative when the portfolio is over-allocated.
        If MI.MarginAllocated >= MI.TotalAsMargin Then
            'Nothing available - no Collateral to cover further margin offload
            AvailByrisk = MI.TotalAsMargin - MI.MarginAllocated
        ElseIf MI.MarginAllocated <= MI.Collateral Then
            'Some collateral left to offset risk
            Collateral = MI.Collateral - MI.MarginAllocated
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = MI.PLAsMargin
            AvailByrisk = Collateral + PLAsMargin
        Else
            'Collateral already offloaded and further margin required to take new position available
            Collateral = 0
            'Offload applies to the whole PL as all PL positions, regardless of risk, are 'borrowing' margin in new position
            PLAsMargin = MI.TotalAsMargin - MI.MarginAllocated
            AvailByrisk = Collateral + PLAsMargin
        End If

        Return AvailByrisk

    End Function

    Private Function GetMarginInformation() As EntityLayerTM.MarginInformation

        Dim CurrHoldings() As tCurrHoldings
        Dim CurrQty As Integer
        Dim ExposureCurr As Double
        Dim UnrealisedPL As Double
        Dim iHolding As Integer
        Dim MI As New EntityLayerTM.MarginInformation

        'Note the difference between collateral and margin allocated.  
        'Margin Allocated is the Original Exposure of a position and changes due to position sizing
        'Collateral changes only due to lightening (not profit taking) or if any adjustments have been entered on the
        'portfolio display form (frmPortfolioDetails)

        'Calculates Collateral available on the portfolio initially

        GetHedgeClosedSummary()  'Used to get the tHedgeClosedTradeInfo variable which is then used in CalculateCollateralAvailable

        With MI
            ' Needs tHedgeClosedTradeInfo from the call above.
            .Collateral = GetAllAdjustments() + TotalTradesPL(True, 0, 0, 0) + TotalTradesPL(False, 0, 0, 0) _
                        + (tHedgeClosedTradeInfo.Risked - tHedgeClosedTradeInfo.Received + tHedgeClosedTradeInfo.Costs)
        End With

        ' GetCurrHoldings refills the array, which is first reset to a single slot.
        ReDim CurrHoldings(0)
        GetCurrHoldings(CurrHoldings, 0, False) 'Rewrite the CurrHoldings variable

        'TotalPL represents the overall PL both realised and unrealised.  It represents the PL 
        'available on the portfolio because it may be used in the trading strategy/risk distribution of 
        'the portfolio.  Profits may be used up to allow the entire open position list to be placed as collateral
        'for new positions

        'PLAsMargin available on the portfolio should also be associated with the money
        'available for each risk.  This is because these positions are being used to hold another position in the given risk (as collateral)
        'then the position to be used as collateral should also provided for by a give risk.  The percentage of each risk 
        'comits to the collateral afforded by the PL.  This percentage is the CAR percentage.  That is, the present risk
        'spread of the open positions.  The new CAR percentage based on new positions should not be calculated taking into acount
        'unrealised PL

        For iHolding = 0 To UBound(CurrHoldings) - 1

            ' The quantity held is the original plus pyramided shares minus sold shares.
            CurrQty = CurrHoldings(iHolding).lOrigQty + CurrHoldings(iHolding).lBuyQty - CurrHoldings(iHolding).lSellQty
            ExposureCurr = CurrQty * CurrHoldings(iHolding).fAvePriceCurr
            UnrealisedPL = ExposureCurr - CurrHoldings(iHolding).fTotalExposure

            With MI
                .ProfitLoss += UnrealisedPL
                .MarginAllocated += CurrHoldings(iHolding).fMarginAllocated
                ' Unrealised P/L counts as lendable only net of the position's margin percentage.
                ' Example: 1,000 unrealised at fMargin 20 adds 800.
                .PLAsMargin += UnrealisedPL * (1 - CurrHoldings(iHolding).fMargin / 100)
            End With
        Next

        Return MI

    End Function

End Module
