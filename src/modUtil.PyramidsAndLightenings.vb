' Rebuilds the running figures of one buy position (margin, exposure, trade value, position size,
' average price and quantity counts) by replaying its pyramid additions and sells from the DAO
' database up to a given date. CalcPyramidsAndLightnenig seeds the figures from the tblBuys row,
' then walks day by day over the tblPyramids and tblSells rows and writes the totals into the
' caller's tPyrDetails and ByRef cost arguments. GetAvgPrice recomputes the average price from the
' margin still allocated and the quantity held; it runs after the seed and after each pyramid row.
' Option Strict is off because the arithmetic works directly on late-bound field values.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.ControlChars
Imports EntityLayerTM
Imports JulianDay = System.Int32
Imports System.Reflection
Imports System.Resources

Partial Module modUtil

#Region "Public Constants"

#End Region

#Region "Public Variables"

#End Region

    ''' <summary>
    ''' fCosts and LightenCosts are added to, never reset, so the caller sets their starting values.
    ''' The optional IDs leave one pyramid row and one sell row out of every total; the default -1
    ''' excludes nothing. On an error a message box is shown, and the ByRef outputs keep whatever
    ''' values were reached.
    ''' </summary>
    Public Sub CalcPyramidsAndLightnenig(ByVal lBuyID As Integer, ByVal dDate As Date, ByRef tPDetails As tPyrDetails, ByRef fCosts As Double, ByVal sHistory As String, ByVal bCurrHoldings As Boolean, ByRef LightenCosts As Double, Optional ByVal lPyramidIDToSkip As Integer = -1, Optional ByVal lSellToSkip As Integer = -1)

        Dim rsPyramids As DAO.Recordset
        Dim rsSells As DAO.Recordset
        Dim rsBuys As DAO.Recordset
        Dim lBuyCount As Integer
        Dim lBuyQty As Integer
        Dim fBuyAmt As Double, fTempAmt As Double
        Dim lSellCount As Integer
        Dim lSellQty As Integer
        Dim fSellAmt As Double
        Dim fMargin As Double
        Dim dDateToCheck As Date, dPyramidEndDate As Date
        Dim fMVR As Double
        Dim dAllocatedMargin As Double
        Dim lPyramidCount As Integer
        Dim fAvePricePaid As Double
        Dim sStatus As String
        Dim lOrigQty As Integer
        Dim LevFactor As Double = 1
        Dim lMaxQty As Integer
        Dim lNowHoldings As Integer

        Try
            ' get pyramids
            rsPyramids = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids" _
             & " WHERE tblPyramids!BuyID= " & lBuyID _
             & " And  " & "tblPyramids!TransactionDate <= " & CLng(dDate.ToOADate) _
             & " ORDER BY tblPyramids!TransactionDate ")

            ' Both recordsets keep rows dated on or before dDate, turned into a whole OLE
            ' Automation day number by CLng (which rounds, so a time past midday counts as the
            ' next day). They are sorted by date so the day walk below can consume each in order.
            rsSells = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells" _
             & " WHERE tblSells!BuyID= " & lBuyID _
             & " And tblSells!TransactionDate  <= " & CLng(dDate.ToOADate) _
             & " ORDER BY tblSells!TransactionDate ")

            ' open the buy record
            rsBuys = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys" _
              & " WHERE tblBuys.ID= " & lBuyID)

            ' Starts at zero and becomes 1 below only when the buy's quantity was scaled down by a
            ' lightening percentage.
            tPDetails.lNumLightens = 0
            ' Get the MVR, which, in this instance, is the buy price

            If IsDBNull(rsBuys.Fields("MVR").Value) Then
                ' A missing or non-positive MVR falls back to 100, making the divisor 100 / fMVR
                ' equal 1 so margin equals full value; MVR 50 would give a divisor of 2.
                fMVR = 100
            Else
                If rsBuys.Fields("MVR").Value > 0 Then
                    fMVR = rsBuys.Fields("MVR").Value
                Else
                    fMVR = 100
                End If
            End If
            ' A zero LevFactor keeps the default of 1, so the position-size division below never
            ' divides by zero.
            If rsBuys.Fields("LevFactor").Value <> 0 Then LevFactor = rsBuys.Fields("LevFactor").Value

            sStatus = ""
            lNowHoldings = rsBuys.Fields("Quantity").Value
            If Not IsDBNull(rsBuys.Fields("msper").Value) Then
                If rsBuys.Fields("msper").Value <> 100 And rsBuys.Fields("msper").Value <> 0 Then
                    sStatus = "L"
                    tPDetails.lNumLightens = 1
                    ' Scales back up to the pre-lightening size: Quantity 600 with msper 60 gives
                    ' 600 / 0.6 = 1000.
                    lNowHoldings = lNowHoldings / (rsBuys.Fields("msper").Value / 100)
                End If
            Else
                ' depending on marketrisk or sectorrisk, adjust quantity
                ' to calculate the position size
                Dim MR As Double


                ' saved to DB as Short, DAO returns as Boolean
                If rsBuys.Fields("SectorRiskHigh").Value = True _
                And rsBuys.Fields("MarketRiskHigh").Value = True Then
                    ' Each risk setting is the percentage removed, so MR is the percentage kept;
                    ' both flags use the combined setting.
                    MR = 100 - tPortSettings.MarketSectorRisk
                ElseIf rsBuys.Fields("SectorRiskHigh").Value = True Then
                    MR = 100 - tPortSettings.SectorRisk
                ElseIf rsBuys.Fields("MarketRiskHigh").Value = True Then
                    MR = 100 - tPortSettings.MarketRisk
                Else
                    MR = 100
                End If
                ' A setting of 0 leaves MR at 100 and a setting of 100 makes MR 0; both skip the
                ' scaling, which also avoids dividing by zero.
                If MR <> 100 And MR <> 0 Then
                    sStatus = "L"
                    tPDetails.lNumLightens = 1
                    lNowHoldings = lNowHoldings / (MR / 100)
                End If
            End If
            lBuyCount = 1
            fCosts = fCosts + rsBuys.Fields("BROKERAGE").Value
            ' Price 10, Quantity 100 and MVR 50 give 1000 / 2 = 500 of margin.
            tPDetails.fTotalMargin = (rsBuys.Fields("Price").Value * rsBuys.Fields("Quantity").Value) / (100 / fMVR)
            tPDetails.fPartialSellMargin = 0
            tPDetails.fMarginAllocated = tPDetails.fTotalMargin
            tPDetails.fTotalExposure = rsBuys.Fields("Price").Value * rsBuys.Fields("Quantity").Value
            tPDetails.fTradeValue = (rsBuys.Fields("Price").Value * rsBuys.Fields("Quantity").Value) + rsBuys.Fields("BROKERAGE").Value
            tPDetails.fTotalPositionSize = (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value) / LevFactor
            lMaxQty = rsBuys.Fields("Quantity").Value
            dDateToCheck = CDate(rsBuys.Fields("TransactionDate").Value)
            ' With no sells and no later pyramid, the walk may run up to the current date.
            dPyramidEndDate = Now

            ' get latest date from pyramids and sells
            If Not rsSells.EOF Then
                rsSells.MoveLast()
                ' The last sell date replaces Now even when it is earlier than today.
                dPyramidEndDate = rsSells.Fields("TransactionDate").Value
                rsSells.MoveFirst()
                If rsSells.Fields("TransactionDate").Value < dDateToCheck Then dDateToCheck = CDate(rsSells.Fields("TransactionDate").Value)
            End If

            If Not rsPyramids.EOF Then
                rsPyramids.MoveLast()
                If rsPyramids.Fields("TransactionDate").Value > dPyramidEndDate Then dPyramidEndDate = rsPyramids.Fields("TransactionDate").Value
                rsPyramids.MoveFirst()
                ' The walk starts at the earliest of the buy, first sell and first pyramid dates.
                If rsPyramids.Fields("TransactionDate").Value < dDateToCheck Then dDateToCheck = CDate(rsPyramids.Fields("TransactionDate").Value)
            End If


            ' With no pyramids or sells yet, this yields the buy price: 500 / 100 / 0.5 = 10.
            GetAvgPrice(rsBuys, lBuyQty, tPDetails.fMarginAllocated, lSellQty, fAvePricePaid)
            ' Walks one day at a time from the earliest transaction date. Records are matched to
            ' that calendar day; the time of day stored on a row does not stop it matching.
            ' Pyramids on a day are applied before sells on the same day.
            Do While Not rsPyramids.EOF Or Not rsSells.EOF
                ' process transactions on date to check
                If Not rsPyramids.EOF Then
                    ' Runs only while the current row falls on the day being checked; a later row
                    ' waits for the walk to reach its day.
                    Do While CType(rsPyramids.Fields("TransactionDate").Value, Date).Date = dDateToCheck.Date
                        fTempAmt = 0
                        ' A skipped row still advances the cursor, refreshes the average and feeds
                        ' EndDate, but adds nothing to the totals.
                        If rsPyramids.Fields("ID").Value <> lPyramidIDToSkip Then
                            lPyramidCount = lPyramidCount + 1
                            fSellAmt = fSellAmt + ((rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) + rsPyramids.Fields("BROKERAGE").Value)
                            ' fBuyAmt collects only the margin share of pyramids, while fSellAmt
                            ' collects their full cost plus brokerage.
                            fBuyAmt = fBuyAmt + ((rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) / (100 / fMVR))
                            fTempAmt = (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) / (100 / fMVR)
                            tPDetails.fTotalMargin = tPDetails.fTotalMargin + fTempAmt
                            fTempAmt = rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value
                            tPDetails.fTotalExposure = tPDetails.fTotalExposure + fTempAmt
                            fCosts = fCosts + rsPyramids.Fields("BROKERAGE").Value
                            tPDetails.fTradeValue = (tPDetails.fTradeValue + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) + rsPyramids.Fields("BROKERAGE").Value)
                            tPDetails.fTotalPositionSize = (tPDetails.fTotalPositionSize + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) / LevFactor)
                            fTempAmt = (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value) / (100 / fMVR)
                            tPDetails.fMarginAllocated = tPDetails.fMarginAllocated + fTempAmt
                            lBuyQty = lBuyQty + rsPyramids.Fields("Quantity").Value
                            sHistory = sHistory & " P"
                            fTempAmt = rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value
                            lMaxQty = lMaxQty + rsPyramids.Fields("Quantity").Value
                            ' A pyramid sets current holdings to the new maximum and clears the
                            ' lighten count.
                            lNowHoldings = lMaxQty
                            tPDetails.lNumLightens = 0
                        End If
                        GetAvgPrice(rsBuys, lBuyQty, tPDetails.fMarginAllocated, lSellQty, fAvePricePaid)
                        ' EndDate is a module-level value passed through CheckEndDate with every
                        ' row read.
                        EndDate = CheckEndDate(rsPyramids.Fields("TransactionDate").Value, EndDate)
                        rsPyramids.MoveNext()
                        ' Leaving here stops the loop condition from reading fields of an EOF
                        ' recordset.
                        If rsPyramids.EOF Then Exit Do
                    Loop
                End If
                If Not rsSells.EOF Then
                    Do While CType(rsSells.Fields("TransactionDate").Value, Date).Date = dDateToCheck.Date
                        If rsSells.Fields("ID").Value <> lSellToSkip Then
                            fSellAmt = fSellAmt - (rsSells.Fields("Quantity").Value * rsSells.Fields("Price").Value)
                            fMargin = fMargin + (rsSells.Fields("Quantity").Value * rsSells.Fields("Price").Value / (100 / fMVR))
                            lSellCount = lSellCount + 1
                            ' calc the exposure for the next line 
                            fTempAmt = rsSells.Fields("Quantity").Value _
                             / ((lBuyQty + rsBuys.Fields("Quantity").Value) - lSellQty)

                            ' Exposure falls in proportion to the share of held quantity sold:
                            ' holding 200 and selling 50 removes 25%, so 2000 becomes 1500 and 500
                            ' is reported as the partial-sell exposure.
                            fTempAmt = tPDetails.fTotalExposure * fTempAmt
                            tPDetails.fTotalExposure = tPDetails.fTotalExposure - fTempAmt

                            LightenCosts = LightenCosts + rsSells.Fields(BROKERAGE).Value

                            tPDetails.fPartialSellExposure = fTempAmt

                            ' The same fraction is taken off the allocated margin, leaving the
                            ' average price from GetAvgPrice unchanged.
                            fTempAmt = rsSells.Fields("Quantity").Value / ((lBuyQty + rsBuys.Fields("Quantity").Value) - lSellQty)
                            fTempAmt = tPDetails.fMarginAllocated * fTempAmt
                            tPDetails.fMarginAllocated = tPDetails.fMarginAllocated - fTempAmt
                            tPDetails.fPartialSellMargin = fTempAmt

                            ' Updated only after both fractions, so they use the quantity held
                            ' before this sell.
                            lSellQty = lSellQty + rsSells.Fields("Quantity").Value
                            ' A sell whose timestamp equals dDate exactly is not counted as a
                            ' lightening and does not lower lMaxQty, though its quantity is
                            ' already in lSellQty.
                            If dDate <> rsSells.Fields("TransactionDate").Value Then
                                sHistory = sHistory & " L"
                                lMaxQty = lMaxQty - rsSells.Fields("Quantity").Value
                                tPDetails.lNumLightens = tPDetails.lNumLightens + 1
                            End If
                        End If
                        EndDate = CheckEndDate(rsSells.Fields("TransactionDate").Value, EndDate)
                        rsSells.MoveNext()
                        If rsSells.EOF Then Exit Do
                    Loop
                End If
                ' The end day is processed because the exit test runs before the increment; the
                ' outer condition also stops once both recordsets are exhausted.
                If dDateToCheck > dPyramidEndDate Then Exit Do
                dDateToCheck = DateAdd(DateInterval.Day, 1, dDateToCheck)
            Loop

            If lSellCount > 0 Then
                ' Percentage of all bought quantity that has been sold, rounded to two decimals:
                ' 50 of 200 gives 25.00, so trade value is cut to a quarter.
                fTempAmt = CDbl(Format(lSellQty / (lBuyQty + rsBuys.Fields("Quantity").Value) * 100, "0.00"))
                tPDetails.fTradeValue = tPDetails.fTradeValue * (fTempAmt / 100)
            End If
            tPDetails.fAvePricePaid = fAvePricePaid
            tPDetails.fBuyAmt = fBuyAmt
            tPDetails.fOrigAmount = (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value) / (100 / fMVR)
            ' Original buy value plus fSellAmt, which holds pyramid costs less sell proceeds.
            tPDetails.fExposure = (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value) + fSellAmt
            tPDetails.fSellAmt = fMargin
            tPDetails.lBuyQty = lBuyQty
            tPDetails.lBuyCount = lBuyCount
            tPDetails.lOrigQty = rsBuys.Fields("Quantity").Value
            tPDetails.lSellQty = lSellQty
            tPDetails.lSellCount = lSellCount
            tPDetails.lPyramidCount = lPyramidCount
            ' lMaxQty is reported from current holdings, which pyramids update but sells do not.
            tPDetails.lMaxQty = lNowHoldings
            rsBuys.Close()
            rsSells.Close()
            rsPyramids.Close()
            ' Lets the Windows Forms message loop run, keeping the UI responsive when this is
            ' called for many buys.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            ' Each recordset that was opened is closed before the error message is shown.
            If rsBuys IsNot Nothing Then rsBuys.Close()
            If rsSells IsNot Nothing Then rsSells.Close()
            If rsPyramids IsNot Nothing Then rsPyramids.Close()
            MsgBox("Error " & Err.Number & " (" & ex.Message _
             & ") in procedure" _
             & " CalcPyramidsAndLightnenig of Module modUtil" & vbLf & vbLf _
             & "Please contact Contoso Trading Software with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the buy's MVR with the same fallback as the caller, so margin divided by MVR/100 turns
    ''' back into cost per unit held.
    ''' </summary>
    Private Sub GetAvgPrice(ByRef rsBuys As DAO.Recordset, ByRef lBuyQty As Integer, ByRef fMarginAllocated As Double, ByRef lSellQty As Integer, ByRef fAvePricePaid As Double)

        Dim lhQty As Integer
        Dim fMVR As Double

        ' calculate ADJAvePricePaid
        If IsDBNull(rsBuys.Fields("MVR").Value) Then
            fMVR = 100
        ElseIf rsBuys.Fields("MVR").Value > 0 Then
            fMVR = rsBuys.Fields("MVR").Value
        Else
            fMVR = 100
        End If
        ' Held quantity is the original buy plus pyramids minus sells; zero held gives an average
        ' of 0 instead of a division by zero.
        lhQty = rsBuys.Fields("Quantity").Value + lBuyQty - lSellQty
        If lhQty <> 0 Then
            fAvePricePaid = fMarginAllocated / lhQty / (fMVR / 100)
        Else
            fAvePricePaid = 0
        End If
    End Sub

End Module
