' Builds portfolio statistics for the active portfolio (tPortSettings.PortfolioID) from DAO
' recordsets over the adjustments, buys, pyramids and sells tables. Adjustment rows are totalled
' by TypeID into a tAdjust. Fully sold buys are combined with their pyramids and sells into ByRef
' totals. Sells of still-open buys are expanded into a tPSellsDetails array through
' CalcPyramidsAndLightnenig, which GetPartialSellsSummary then totals. The routines share
' module-level state by moving EndDate forward through CheckEndDate and by setting
' Functions.StartDate.
Option Strict Off
Option Explicit On

Partial Module modUtil

    ''' <summary>
    ''' Each block runs a Count/Sum query for one TypeID. Fields stay at zero when no rows match,
    ''' because an empty Sum comes back Null and the count test skips it. Any exception is
    ''' swallowed, and whatever was filled so far is returned.
    ''' </summary>
    Public Function GetAdjustSummary() As tAdjust
        Dim rsAdjust As DAO.Recordset
        Dim Adjust As tAdjust
        Dim SQL As String

        Try

            'Get total dividends received
            SQL = "SELECT Count(*) as TotalDividends, Sum(Amount) as TotalAmount " & _
                  "FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 30"
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            If rsAdjust.Fields("TotalDividends").Value <> 0 Then
                Adjust.fDivAmt = rsAdjust.Fields("TotalAmount").Value
                Adjust.lDivCount = rsAdjust.Fields("TotalDividends").Value
            End If
            rsAdjust.Close()

            'Get total interest received
            SQL = "SELECT Count(*) as TotalInterest, Sum(Amount) as TotalAmount " & _
                  "FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 40"
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            If rsAdjust.Fields("TotalInterest").Value <> 0 Then
                Adjust.fInterestAmt = rsAdjust.Fields("TotalAmount").Value
                Adjust.lInterestCount = rsAdjust.Fields("TotalInterest").Value
            End If
            rsAdjust.Close()

            'Add Interest Paid to a total of interest received
            SQL = "SELECT Count(*) as TotalInterest, Sum(Amount) as TotalAmount " & _
                  "FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 60"
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            If rsAdjust.Fields("TotalInterest").Value <> 0 Then
                Adjust.fInterestPaid = rsAdjust.Fields("TotalAmount").Value
                ' Type 60 rows add to the same count as type 40 rows, while their amounts stay
                ' separate. For example, 3 type-40 rows and 2 type-60 rows give lInterestCount 5,
                ' with the sums in fInterestAmt and fInterestPaid.
                Adjust.lInterestCount = Adjust.lInterestCount + rsAdjust.Fields("TotalInterest").Value
            End If
            rsAdjust.Close()

            'Get total withdrawels
            SQL = "SELECT Count(*) as TotalWithdrawals, Sum(Amount) as TotalAmount " & _
                  "FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 20"
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            If rsAdjust.Fields("TotalWithdrawals").Value <> 0 Then
                Adjust.lCapMinusCount = rsAdjust.Fields("TotalWithdrawals").Value
                Adjust.fCapMinusAmt = rsAdjust.Fields("TotalAmount").Value
            End If
            rsAdjust.Close()

            'Get total Fees
            SQL = "SELECT Count(*) as FeesCount, Sum(Amount) as TotalFees " & _
                  "FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 70"
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            If rsAdjust.Fields("FeesCount").Value <> 0 Then
                Adjust.lFeesCount = rsAdjust.Fields("FeesCount").Value
                Adjust.fFeesTotal = rsAdjust.Fields("TotalFees").Value
            End If
            rsAdjust.Close()

            'Get total capitals ADDED - but not the initial capital
            SQL = "SELECT * FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 10 ORDER BY Date"
            ' The date order makes the first row the initial capital, which also sets
            ' Functions.StartDate. Amounts 1000, 200 and 300 in date order give fInitCap 1000,
            ' fCapPlusAmt 500 and lCapPlusCount 2.
            rsAdjust = dbRalsaVel.OpenRecordset(SQL)
            Do While Not rsAdjust.EOF
                If Adjust.fInitCap = 0 Then 'The one with earliest date is the initial capital
                    Adjust.fInitCap = rsAdjust.Fields("Amount").Value
                    Functions.StartDate = rsAdjust.Fields("Date").Value
                Else
                    Adjust.fCapPlusAmt = Adjust.fCapPlusAmt + rsAdjust.Fields("Amount").Value
                    Adjust.lCapPlusCount = Adjust.lCapPlusCount + 1
                End If
                rsAdjust.MoveNext()
            Loop
            rsAdjust.Close()

        Catch ex As Exception
        End Try
        Return Adjust
    End Function

    ''' <summary>
    ''' Totals every buy whose AllSold flag is set, along with its pyramids and sells. Seven outputs
    ''' are zeroed first, but fTotalMargin is only added to, so it builds on the value the caller
    ''' passes in.
    ''' </summary>
    Public Sub GetComplTradesSummary(ByRef lCount As Integer, ByRef fInvested As Double, ByRef fReturned As Double, ByRef fPL As Double, _
                                     ByRef fPLPer As Double, ByRef fExposure As Double, ByRef fTotalMargin As Double, ByRef fCosts As Double)
        Dim rsBuys As DAO.Recordset
        Dim rsPyramids As DAO.Recordset
        Dim rsSells As DAO.Recordset
        Dim fLocalMargin As Double
        Dim fMargin As Double
        Dim fInterest As Double
        Dim fSumLocalMargin As Double

        lCount = 0
        fInvested = 0
        fReturned = 0
        fPL = 0
        fPLPer = 0
        fExposure = 0
        fInterest = 0
        fCosts = 0

        rsBuys = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " And tblBuys!AllSold= " & True & " ORDER BY TransactionDate")
        Do While Not rsBuys.EOF

            lCount = lCount + 1

            ' A missing or non-positive MVR counts as 100, so the divisor 100/fMargin is 1 and the
            ' full price is used. With MVR 25, Quantity 100 and Price 10, the margin is
            ' 1000/(100/25) = 250, plus brokerage.
            If IsDBNull(rsBuys.Fields("MVR").Value) Then
                fMargin = 100
            Else
                If rsBuys.Fields("MVR").Value > 0 Then
                    fMargin = rsBuys.Fields("MVR").Value
                Else
                    fMargin = 100
                End If
            End If

            If IsDBNull(rsBuys.Fields("Interest").Value) Then
                fInterest = 0
            Else
                fInterest = rsBuys.Fields("Interest").Value
            End If

            fLocalMargin = rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value / (100 / fMargin) + rsBuys.Fields("BROKERAGE").Value
            ' fSumLocalMargin, which is margin plus brokerage over buys and pyramids, is the
            ' denominator of fPLPer.
            fSumLocalMargin = fSumLocalMargin + fLocalMargin

            fInvested = fInvested + (rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value / (100 / fMargin)) + rsBuys.Fields("BROKERAGE").Value
            fExposure = fExposure + rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value
            fTotalMargin = fTotalMargin + rsBuys.Fields("Quantity").Value * rsBuys.Fields("Price").Value / (100 / fMargin)
            ' The buy's interest goes into costs once here. Pyramids add only their brokerage.
            fCosts = fCosts + rsBuys.Fields("BROKERAGE").Value + fInterest

            'Get list of all PYRAMIDS belonging to this BUY
            rsPyramids = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE tblPyramids.BuyID= " & rsBuys.Fields("ID").Value)
            Do While Not rsPyramids.EOF

                ' Pyramids reuse the parent buy's fMargin.
                fLocalMargin = rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value / (100 / fMargin) + rsPyramids.Fields("BROKERAGE").Value
                fSumLocalMargin = fSumLocalMargin + fLocalMargin

                fInvested = fInvested + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value / (100 / fMargin)) + rsPyramids.Fields("BROKERAGE").Value
                fExposure = fExposure + (rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value)
                fTotalMargin = fTotalMargin + rsPyramids.Fields("Quantity").Value * rsPyramids.Fields("Price").Value / (100 / fMargin)
                fCosts = fCosts + rsPyramids.Fields("BROKERAGE").Value
                ' EndDate is module-level state that CheckEndDate updates from each transaction
                ' date.
                EndDate = CheckEndDate(rsPyramids.Fields("TransactionDate").Value, EndDate)
                rsPyramids.MoveNext()
            Loop
            rsPyramids.Close()
            rsPyramids = Nothing

            'Get list of all SELLS belonging to this BUY
            rsSells = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells WHERE tblSells.BuyID= " & rsBuys.Fields("ID").Value)
            Do While Not rsSells.EOF

                fReturned = fReturned + (rsSells.Fields("Quantity").Value * rsSells.Fields("Price").Value)
                ' The buy's interest is added to fInvested on its first sell only, since fInterest
                ' is cleared right after.
                fInvested = fInvested + rsSells.Fields("BROKERAGE").Value + fInterest
                fInterest = 0
                ' Both values are recomputed on every sell from running totals across all buys
                ' processed so far, so the last sell leaves portfolio-wide figures. With exposure
                ' 1000, returned 1100 and margin sum 260, fPL is 100 and fPLPer is about 0.385, a
                ' fraction rather than a percent.
                fPL = fReturned - fExposure
                fPLPer = fPL / fSumLocalMargin
                fCosts = fCosts + rsSells.Fields("BROKERAGE").Value
                EndDate = CheckEndDate(rsSells.Fields("TransactionDate").Value, EndDate)
                rsSells.MoveNext()
            Loop
            rsSells.Close()
            rsBuys.MoveNext()
        Loop
        rsBuys.Close()

    End Sub

    ''' <summary>
    ''' Walks open buys in the date range and appends one tPSellsDetails per sell, setting lCount to
    ''' the number filled. pPSDet must already be allocated, because UBound is read before each
    ''' grow.
    ''' </summary>
    Public Sub GetPartialSells(ByRef lCount As Integer, ByRef pPSDet() As tPSellsDetails, ByRef tPDetails As tPyrDetails, ByRef fCosts As Double, ByRef fBrokCosts As Double, ByRef dStartDate As Date, ByRef dEndDate As Date, ByRef bFromStatsForm As Boolean)
        Dim rsBuys As DAO.Recordset
        Dim rsSells As DAO.Recordset
        Dim bOk2BProcessed As Boolean
        Dim lSellIndex As Integer

        Dim sSQL As String

        ' Dates are compared as OLE Automation day numbers. CLng rounds, so a time after noon
        ' moves to the next day.
        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " And tblBuys.AllSold= False AND TransactionDate BETWEEN " & _
                CLng(dStartDate.ToOADate()) & " AND " & CLng(dEndDate.ToOADate)

        rsBuys = dbRalsaVel.OpenRecordset(sSQL)

        lSellIndex = 0
        fBrokCosts = 0
        Do While Not rsBuys.EOF

            Dim fLocalInterest As Double

            bOk2BProcessed = True
            If bFromStatsForm Then
                ' The signal filter applies only when called with bFromStatsForm, and it examines
                ' the current buy row.
                If Not CanTakeSignalFilter(rsBuys) Then bOk2BProcessed = False
            End If

            If bOk2BProcessed Then

                'We need to check for an interest debit here
                sSQL = "SELECT * FROM tblSells WHERE BuyID = " & rsBuys.Fields("ID").Value

                rsSells = dbRalsaVel.OpenRecordset(sSQL)

                If IsDBNull(rsBuys.Fields("Interest").Value) Then
                    fLocalInterest = 0
                Else
                    fLocalInterest = rsBuys.Fields("Interest").Value
                End If
                If Not rsSells.EOF Then
                    ' In DAO, RecordCount reflects only the records visited, so moving to the last
                    ' row makes it the full count before returning to the first.
                    rsSells.MoveLast(0)
                    rsSells.MoveFirst()
                    ' Interest is counted only for buys that have at least one sell.
                    fCosts = fCosts + fLocalInterest
                    If rsSells.RecordCount > 1 Then
                        ' The array grows by the sell count and always keeps one spare slot at the
                        ' top. Starting from ReDim (0), a buy with 3 sells gives UBound 3 and
                        ' fills 0 to 2. A second buy with 2 sells gives UBound 5 and fills 3 and
                        ' 4.
                        ReDim Preserve pPSDet(UBound(pPSDet) + rsSells.RecordCount)
                    Else
                        ReDim Preserve pPSDet(UBound(pPSDet) + 1)
                    End If
                    Dim i As Short = rsSells.RecordCount
                End If
                Do While Not rsSells.EOF

                    ' Fills tPDetails for this buy as of the sell date and adds to fBrokCosts.
                    Call CalcPyramidsAndLightnenig(rsBuys.Fields("ID").Value, rsSells.Fields("TransactionDate").Value, tPDetails, fBrokCosts, "", False, 0, -1, -1)

                    pPSDet(lSellIndex).fAvePrice = tPDetails.fAvePricePaid
                    pPSDet(lSellIndex).lSellID = rsSells.Fields("ID").Value

                    'Fill this partial sell's margin
                    If IsDBNull(rsBuys.Fields("MVR").Value) Then
                        ' Only a Null MVR becomes 100 here. Zero or negative values are copied as
                        ' they are.
                        pPSDet(lSellIndex).fMargin = 100
                    Else
                        pPSDet(lSellIndex).fMargin = rsBuys.Fields("MVR").Value
                    End If


                    pPSDet(lSellIndex).fTtradeValue = tPDetails.fTradeValue
                    pPSDet(lSellIndex).fTotalMargin = tPDetails.fPartialSellMargin
                    pPSDet(lSellIndex).fExposure = tPDetails.fPartialSellExposure
                    pPSDet(lSellIndex).TotalPosSize = tPDetails.fTotalPositionSize
                    Dim lTotNoOfTrans As Integer
                    ' Sums the sell, buy and pyramid counts from tPDetails.
                    lTotNoOfTrans = tPDetails.lSellCount + tPDetails.lBuyCount + tPDetails.lPyramidCount
                    pPSDet(lSellIndex).lTotalTransactions = lTotNoOfTrans
                    lSellIndex = lSellIndex + 1
                    EndDate = CheckEndDate(rsSells.Fields("TransactionDate").Value, EndDate)
                    fCosts = fCosts + rsSells.Fields("BROKERAGE").Value
                    rsSells.MoveNext()

                Loop
                rsSells.Close()
            End If
            rsBuys.MoveNext()
        Loop
        rsBuys.Close()

        'Return the calculated partial sells
        lCount = lSellIndex

    End Sub

    ''' <summary>
    ''' Gets every partial sell from 1901 to today without the signal filter, then reads each sell
    ''' row to total returns against stored exposure and margin.
    ''' </summary>
    Public Sub GetPartialSellsSummary(ByRef lCount As Integer, ByRef fInvested As Double, ByRef fReturned As Double, ByRef fPSellsPL As Double, ByRef fPSellPLPer As Double, ByRef fExposure As Double, ByRef fCosts As Double)

        Dim rsSells As DAO.Recordset
        Dim i As Short
        Dim tPSells() As tPSellsDetails
        Dim tPDetails As tPyrDetails
        Dim fTotalMargin As Double
        Dim fInterest As Double
        Dim sSQL As String
        Dim lBuyQty As Integer

        fInvested = 0
        fReturned = 0
        lCount = 0
        fPSellsPL = 0
        fPSellPLPer = 0
        fExposure = 0
        fInterest = 0
        fCosts = 0

        ReDim tPSells(0)
        ' The fBrokCosts result lands in fInterest.
        Call GetPartialSells(lCount, tPSells, tPDetails, fCosts, fInterest, CDate("01/01/1901"), Today.Date, False)

        ' UBound 0 means the array was never grown, so no partial sells exist.
        If UBound(tPSells) = 0 Then Exit Sub

        'Do a loop as we have got a list of partial sells now
        For i = 0 To UBound(tPSells) - 1

            sSQL = "SELECT * FROM tblSells WHERE ID = " & tPSells(i).lSellID
            rsSells = dbRalsaVel.OpenRecordset(sSQL)

            If Not rsSells.EOF Then

                fTotalMargin = fTotalMargin + tPSells(i).fTotalMargin

                ' fInvested tracks the running margin total, so the P/L fraction is cumulative P/L
                ' over cumulative margin.
                fInvested = fTotalMargin

                fReturned = fReturned + (rsSells.Fields("Price").Value * rsSells.Fields("Quantity").Value)

                ' tPDetails holds what the last CalcPyramidsAndLightnenig call left, so only the
                ' sell quantity changes between iterations.
                lBuyQty = tPDetails.lOrigQty + tPDetails.lBuyQty - tPDetails.lSellQty + rsSells.Fields("Quantity").Value

                fExposure = fExposure + tPSells(i).fExposure

                fPSellsPL = fReturned - fExposure
                fPSellPLPer = fPSellsPL / fInvested

            End If
            rsSells.Close()

        Next i
    End Sub

End Module
