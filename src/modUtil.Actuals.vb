' Totals the open holdings of the current portfolio by entry risk level, combining each buy row
' with its pyramid rows from tblPyramids and its sell rows from tblSells through DAO recordsets.
' GetPyramids and GetLightenings add into ByRef accumulators rather than resetting them, so
' GetTheActuals zeroes its per-buy totals before each call and then files the results into LOW,
' MED or the remaining bucket. CalculateTotalAmtUsed sums the three bucket amounts with the
' no-holdings message suppressed. FormatDateToSort and RemoveSpaces are standalone string helpers.
Imports DAO

Partial Module modUtil

    ''' <summary>
    ''' Hands back only the sold quantity for the buy; the count and amount are thrown away. Because
    ''' GetLightenings adds to lQty, the caller must pass 0 to get a plain total.
    ''' </summary>
    Public Sub GetLighteningsQty(ByRef lBuyID As Integer, ByRef lQty As Integer)

        Dim lCount As Integer
        Dim fAmt As Double

        Call GetLightenings(lBuyID, lQty, lCount, fAmt)

    End Sub

    ''' <summary>
    ''' An fMVR of 100 makes the margin divisor 100/100 = 1, and the margin result is thrown away
    ''' anyway. lQty is added to, so it must start at 0.
    ''' </summary>
    Public Sub GetPyramidsQty(ByRef lBuyID As Integer, ByRef lQty As Integer)

        Dim lCount As Integer
        Dim fAmt As Double
        Dim fAmtMargin As Double = 0
        Dim fMVR As Double = 100

        Call GetPyramids(lBuyID, lQty, lCount, fAmt, fAmtMargin, fMVR)

    End Sub

    ''' <summary>
    ''' Adds every pyramid row for the buy into the ByRef totals and never resets them. Cost
    ''' includes brokerage. The margin adds cost divided by 100/fMVR: 100 units at 2.00 with fMVR 50
    ''' add 200/2 = 100.
    ''' </summary>
    Public Sub GetPyramids(ByVal lBuyID As Integer, ByRef lQty As Integer, ByRef lCount As Integer, ByRef fAmt As Double, ByRef fAmtMargin As Double, ByRef fMVR As Double)

        Dim rsPy As Recordset

        rsPy = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE BuyID= " & lBuyID)

        Do While Not rsPy.EOF

            lQty = lQty + rsPy.Fields("Quantity").Value

            fAmt = fAmt + (rsPy.Fields("Quantity").Value * rsPy.Fields("Price").Value) + rsPy.Fields("BROKERAGE").Value

            'Note that the following is used ONLY in the Closed Trades Report.
            fAmtMargin = fAmtMargin + (rsPy.Fields("Quantity").Value * rsPy.Fields("Price").Value) / (100 / fMVR)

            lCount = lCount + 1

            rsPy.MoveNext()

        Loop

        rsPy.Close()

        ' Lets the UI process pending messages between buys while GetTheActuals loops.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Sell amounts are net of brokerage, so brokerage is subtracted, unlike the pyramid cost where
    ''' it is added. This routine has no margin figure.
    ''' </summary>
    Public Sub GetLightenings(ByVal lBuyID As Integer, ByRef lQty As Integer, ByRef lCount As Integer, ByRef fAmt As Double)

        Dim rsLt As Recordset

        rsLt = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells WHERE BuyID= " & lBuyID)

        Do While Not rsLt.EOF

            lQty = lQty + rsLt.Fields("Quantity").Value

            fAmt = fAmt + (rsLt.Fields("Quantity").Value * rsLt.Fields("Price").Value) - rsLt.Fields("BROKERAGE").Value

            lCount = lCount + 1

            rsLt.MoveNext()

        Loop

        rsLt.Close()

    End Sub

    ''' <summary>
    ''' Passes False so an empty portfolio returns 0 without a dialog. Each bucket amount is
    ''' margin-based or market value, depending on the leverage test in GetTheActuals.
    ''' </summary>
    Public Function CalculateTotalAmtUsed() As Double

        Dim fActAmtTotalLow As Double, lActTradesLow As Integer, fActAmtTotalMed As Double, lActTradesMed As Integer, fActAmtTotalHigh As Double, lActTradesHigh As Integer

        Dim fTotalExpLow As Double, fTotalExpMed As Double, fTotalExpHigh As Double

        Dim fTotLowMargin As Double, fTotMedMargin As Double, fTotHighMargin As Double

        Call GetTheActuals(fActAmtTotalLow, lActTradesLow, fActAmtTotalMed, lActTradesMed, fActAmtTotalHigh, lActTradesHigh, _
                    fTotalExpLow, fTotalExpMed, fTotalExpHigh, fTotLowMargin, fTotMedMargin, fTotHighMargin, False)

        CalculateTotalAmtUsed = fActAmtTotalLow + fActAmtTotalMed + fActAmtTotalHigh

    End Function

    ''' <summary>
    ''' The amount and trade-count outputs are assigned at the end. The exposure and MVR-sum outputs
    ''' are added to, so callers must pass zeros. bShowErrorMessage is an Object that is tested
    ''' directly as a condition.
    ''' </summary>
    Public Sub GetTheActuals(ByRef fActAmtTotalLow As Double, ByRef lActTradesLow As Integer, ByRef fActAmtTotalMed As Double, ByRef lActTradesMed As Integer, _
            ByRef fActAmtTotalHigh As Double, ByRef lActTradesHigh As Integer, ByRef fTotalExpLow As Double, _
            ByRef fTotalExpMed As Double, ByRef fTotalExpHigh As Double, ByRef fTotLowMargin As Double, _
            ByRef fTotMedMargin As Double, ByRef fTotHighMargin As Double, Optional ByRef bShowErrorMessage As Object = True)

        'To determine how many trades we have at different risk levels and as result, how much
        'the client will be charged in BROKERAGE. (Which changed as of 3/5/2010 as result
        'of the Disaster Meeting. 
        'Note that this is for the CURRENT PORTFOLIO.

        Dim rsBuys As Recordset
        Dim iRecCount As Short
        Dim iNoTrades As Integer, iNoSells As Integer, fSellAmt As Double
        Dim iNoPTs As Integer, iNoPyramids As Integer, fPyramidAmt As Double, fPyramidAmtMargin As Double
        Dim fAmtExp As Double, fBrokerage As Double

        Dim fInitialAmtExp As Double

        Dim fMVR As Double
        Dim fBrokerage_AveEntryPriceOrig As Double
        Dim fAllAmtExp As Double, fAllActualsAmt As Double, fAmtTotalMargin As Double
        Dim fAllAmt As Double, fTerm As Double
        Dim fAllAmtTotal As Double, fAllMarginTotal As Double

        Dim fAmtLow As Double, fAmtMed As Double, fAmtHigh As Double
        Dim lTradesLow As Integer, lTradesMed As Integer, lTradesHigh As Integer

        Dim lLowExp As Double, lMedExp As Double, lHighExp As Double

        Dim strQuery As String

        'Determine if Exchange DOES require Leveraged Capital.
        Dim bLeveraged As Boolean = ExchangeEnabledForLeverage(tPortSettings.MarketID)
        ' Margin-based amounts are used only when the portfolio setting and the exchange both
        ' allow leverage.
        Dim fAmtExpLeveraged As Double

        ' The WHERE clause joins to tblRiskNames and tblGALDEVIOEntrySignals, so a buy without a
        ' matching row in either table is left out. Only buys in the current portfolio that are
        ' not fully sold are read.
        strQuery = "SELECT tblBuys.ID AS ID, tblBuys.TransactionDate AS DATE1, tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, tblBuys.ATRVE AS ATRVE, " & _
            "tblBuys.Quantity AS QUANTITY, tblBuys.Price AS PRICE, tblBuys.Brokerage AS BROKERAGE, tblRiskNames.Name AS ENTRY_RISK, tblBuys.SectorName AS SECTOR_NAME, tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE,tblBuys.MVR AS MVR, " & _
            "tblBuys!Interest AS Interest, tblBuys.AssetID as Asset_ID, tblBuys.DB as Asset_DB From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals " & _
            "WHERE tblBuys.TradeRiskID=tblRiskNames.ID And tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID And tblBuys.PortfolioID= " & tPortSettings.PortfolioID & " And tblBuys.AllSold=False"

        rsBuys = dbRalsaVel.OpenRecordset(strQuery)

        'Make sure there are records to check!
        With rsBuys
            If Not (.EOF) Then

                'Accumulate the amount for all the trades of that risk level and determine
                'the quantity of trades and total amount for that risk level at that point in time.
                '       Note that we only wish the current holdings to be analyzed.

                Do Until .EOF

                    ' These are reset for each buy because GetPyramids and GetLightenings add to
                    ' whatever they are given.
                    iNoPTs = 0
                    iNoPyramids = 0
                    fPyramidAmt = 0
                    iNoTrades = 0
                    iNoSells = 0
                    fSellAmt = 0
                    fAmtExp = 0
                    fAllAmt = 0
                    fTerm = 0
                    fAmtTotalMargin = 0
                    fAllActualsAmt = 0
                    fPyramidAmtMargin = 0
                    fBrokerage = 0
                    fBrokerage_AveEntryPriceOrig = 0

                    ' A null or non-positive MVR falls back to 100. This keeps the 100/fMVR
                    ' divisions below finite and treats the trade as unleveraged.
                    If IsDBNull(.Fields("MVR").Value) Then
                        fMVR = 100
                    Else
                        If .Fields("MVR").Value > 0 Then
                            fMVR = .Fields("MVR").Value
                        Else
                            fMVR = 100
                        End If
                    End If

                    If IsDBNull(.Fields("Interest").Value) Then
                        fBrokerage = 0
                    Else
                        fBrokerage = .Fields("Interest").Value
                    End If

                    ' fTerm is the per-unit price from GetClosePrice for the buy's asset. It
                    ' values the quantity still held.
                    fTerm = GetClosePrice(.Fields("Asset_ID").Value, ConvertNGDatabase(.Fields("Asset_DB").Value), False, Date.MinValue)

                    '---Remove these values for the Pyramided and and Lightenings by calling this sub---'
                    Call GetPyramids(.Fields("ID").Value, iNoPTs, iNoPyramids, fPyramidAmt, fPyramidAmtMargin, fMVR)

                    Call GetLightenings(.Fields("ID").Value, iNoTrades, iNoSells, fSellAmt)

                    'Note that the next picks up the Amount, Quantity and whatever else is needed.
                    fAllActualsAmt = (.Fields("Quantity").Value * .Fields("Price").Value) + .Fields("BROKERAGE").Value + fPyramidAmt - fSellAmt

                    'Note that the next picks up the Amount, Quantity and whatever else is needed.
                    fInitialAmtExp = (.Fields("Quantity").Value * .Fields("Price").Value) / (100 / fMVR)

                    ' The quantity held is bought plus pyramided minus sold. For example, 1000 +
                    ' 500 − 300 = 1200 units at 2.50 gives 3000.
                    fAmtExp = (.Fields("Quantity").Value + iNoPTs - iNoTrades) * fTerm

                    ' The entry cost is margin-scaled, but the pyramid and sell amounts are added
                    ' at their full values.
                    fAmtTotalMargin = (.Fields("Price").Value * .Fields("Quantity").Value) / (100 / fMVR) + .Fields("BROKERAGE").Value + fPyramidAmt - fSellAmt

                    fAllAmt = (fAmtExp - fAmtTotalMargin) * (100 / fMVR)

                    fAllMarginTotal = fAllMarginTotal + fAmtTotalMargin
                    fAllAmtExp = fAllAmtExp + fAmtExp
                    fAllAmtTotal = fAllAmtTotal + fAllAmt

                    ' The margin of any sold quantity is taken off at the average entry cost.
                    If iNoTrades > 0 Then
                        ' Sold units release margin at the average entry margin per unit. Take
                        ' 1000 bought at 2.00 with MVR 50, which gives an initial margin of 1000.
                        ' Add 500 pyramided at 2.00, which gives a pyramid margin of 500, and 300
                        ' sold. The release is 300 × 1500 / 1500 = 300.
                        fBrokerage_AveEntryPriceOrig = iNoTrades * (fInitialAmtExp + fPyramidAmtMargin) / (.Fields("Quantity").Value + iNoPTs)
                    End If

                    ' Continuing that example, the margin still tied up is 1000 + 500 − 300 =
                    ' 1200.
                    fAmtExpLeveraged = fInitialAmtExp + fPyramidAmtMargin - fBrokerage_AveEntryPriceOrig

                    ' The comparisons are exact strings. Any risk name other than LOW or MED falls
                    ' into the last bucket.
                    If .Fields("ENTRY_RISK").Value = "LOW" Then

                        'Break the Expsoure up at the critical level to determine how many
                        'trades of which risk level.
                        lTradesLow = lTradesLow + 1
                        ' Leveraged portfolios count the tied-up margin; otherwise the market
                        ' value fAmtExp is counted.
                        If tPortSettings.Leveraged And bLeveraged Then
                            fAmtLow = fAmtLow + fAmtExpLeveraged
                        Else
                            fAmtLow = fAmtLow + fAmtExp
                        End If

                        ' fAmtExpLeveraged is reused here as market value grossed up by 100/fMVR.
                        ' A value of 3000 at MVR 50 adds 6000 to the exposure total.
                        fAmtExpLeveraged = fAmtExp * (100 / fMVR)

                        fTotalExpLow = fTotalExpLow + fAmtExpLeveraged

                        lLowExp = lLowExp + (fAmtExpLeveraged / (100 / fMVR))

                        ' MVR percentages are summed, so dividing by the trade count gives the
                        ' average MVR.
                        fTotLowMargin = fTotLowMargin + fMVR

                    ElseIf .Fields("ENTRY_RISK").Value = "MED" Then

                        ' Same steps as the LOW branch, for MED trades.
                        lTradesMed = lTradesMed + 1
                        If tPortSettings.Leveraged And bLeveraged Then
                            fAmtMed = fAmtMed + fAmtExpLeveraged
                        Else
                            fAmtMed = fAmtMed + fAmtExp
                        End If

                        fAmtExpLeveraged = fAmtExp * (100 / fMVR)

                        fTotalExpMed = fTotalExpMed + fAmtExpLeveraged

                        lMedExp = lMedExp + (fAmtExpLeveraged / (100 / fMVR))

                        fTotMedMargin = fTotMedMargin + fMVR

                    Else

                        ' Same steps as the LOW branch, for every other risk name.
                        lTradesHigh = lTradesHigh + 1
                        If tPortSettings.Leveraged And bLeveraged Then
                            fAmtHigh = fAmtHigh + fAmtExpLeveraged
                        Else
                            fAmtHigh = fAmtHigh + fAmtExp
                        End If

                        fAmtExpLeveraged = fAmtExp * (100 / fMVR)

                        fTotalExpHigh = fTotalExpHigh + fAmtExpLeveraged

                        lHighExp = lHighExp + (fAmtExpLeveraged / (100 / fMVR))

                        fTotHighMargin = fTotHighMargin + fMVR

                    End If

                    iRecCount = iRecCount + 1

                    .MoveNext()

                Loop

            Else

                ' Only when there are no open buys; the outputs below are then set to zero.
                If bShowErrorMessage Then
                    Call MsgBox("There are NO Records in the 'Buys' Table" & vbCrLf & _
                                "Or all trades are Closed.", MsgBoxStyle.Information, "No Current Holdings!")
                End If

            End If

            ' These run after the loop or the empty case, so the outputs are always overwritten.
            fActAmtTotalLow = fAmtLow
            lActTradesLow = lTradesLow
            fActAmtTotalMed = fAmtMed
            lActTradesMed = lTradesMed
            fActAmtTotalHigh = fAmtHigh
            lActTradesHigh = lTradesHigh

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Builds a six-digit number whose order follows date order. The year steps by 400, which
    ''' exceeds the largest in-year value of 31 + 31×12 = 403 minus the smallest of 1 + 31 = 32.
    ''' </summary>
    Public Function FormatDateToSort(ByVal dDateIn As Date) As String

        Dim iDateCalc As Integer
        If IsDate(dDateIn) Then

            ' For 15 March 2010: 15 + 93 + 110×400 = 44108, formatted as "044108".
            iDateCalc = DateAndTime.Day(dDateIn) + (31 * Month(dDateIn)) + ((Year(dDateIn) - 1900) * 400)

        End If

        FormatDateToSort = Format(iDateCalc, "000000")

    End Function

    ''' <summary>
    ''' Trims the string, then turns each remaining space into an underscore, so " a b " becomes
    ''' "a_b". Because the parameter is ByRef, the caller's variable is changed as well.
    ''' </summary>
    Public Function RemoveSpaces(ByRef sStringIn As String) As String

        Dim iPosn As Short

        sStringIn = Trim(sStringIn)

        RemoveSpaces = sStringIn

        iPosn = InStr(sStringIn, " ")

        Do While iPosn > 0

            ' Rebuilds the string around the first space found. The loop ends once InStr finds no
            ' space.
            sStringIn = Left(sStringIn, iPosn - 1) & "_" & Right(sStringIn, Len(sStringIn) - iPosn)

            iPosn = InStr(sStringIn, " ")

        Loop

        RemoveSpaces = sStringIn

    End Function

End Module
