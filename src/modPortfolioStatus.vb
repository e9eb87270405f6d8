Module modPortfolioStatus
    Public tAdjustments As modStructures.tAdjust 'Holds data for the adjustments made to GALDEVIO Trade master

    ''' <summary>
    ''' These stay filled after the call for callers to read.
    ''' </summary>
    Public tClosedTradeInfo As modStructures.UDTPortfolioStatus
    Public tPartialSellsInfo As modStructures.UDTPortfolioStatus
    Public tCurrentHoldingsInfo As modStructures.UDTPortfolioStatus
    Public tHedgeClosedTradeInfo As modStructures.UDTPortfolioStatus
    Public tHedgeOpenTradeInfo As modStructures.UDTPortfolioStatus

    Public Function DoPortfolioStatusCalcs(ByVal pb As ProgressBar) As Boolean
        ' Six matches the last progress step set in LoadSummary.
        pb.Maximum = 6

        If LoadSummary(pb) = False Then
            Return False
        End If

        Return True
    End Function

    Private Function LoadSummary(ByVal pb As ProgressBar) As Boolean
        Dim TotalTrades As Integer, Risked As Double
        Dim TotalReceived As Double, TotalMargin As Double, MarginAllocated As Double
        Dim Costs As Double, Risked_old As Double, PyramidMargin As Double
        Dim TotalMargin_old As Double, TotalBrokerage As Double, Costs_old As Double

        Try
            TotalMargin_old = 0
            Risked_old = 0
            Costs_old = 0


            'Get the adjustements for the portfolio summary
            tAdjustments = GetAdjustSummary()

            'Get a summary of Closed Trades for the current portfolio
            pb.Value = 1
            GetClosedTradesSummary()


            'Get a summary of Partial Sells
            pb.Value = 2
            ' The same locals are reused for the current-holdings call. The partial-sell figures
            ' must be copied before that call overwrites them.
            GetPartialSellsSummary(TotalTrades, MarginAllocated, TotalReceived, TotalMargin, TotalBrokerage, Risked, Costs)

            tPartialSellsInfo.TotalTrades = TotalTrades
            tPartialSellsInfo.Risked = Risked
            tPartialSellsInfo.Received = TotalReceived
            tPartialSellsInfo.MarginAllocated = MarginAllocated
            tPartialSellsInfo.Costs = Costs


            'Get Current Summary
            pb.Value = 3
            GetCurrHoldSummary(TotalTrades, MarginAllocated, TotalReceived, Risked, TotalMargin, TotalBrokerage, PyramidMargin, Costs)

            tCurrentHoldingsInfo.TotalTrades = TotalTrades
            tCurrentHoldingsInfo.Risked = Risked
            tCurrentHoldingsInfo.Received = TotalReceived
            ' Current holdings report PyramidMargin as their margin allocated figure.
            tCurrentHoldingsInfo.MarginAllocated = PyramidMargin
            tCurrentHoldingsInfo.Costs = Costs

            'Get Hedges (closed trades) summary
            pb.Value = 4
            GetHedgeClosedSummary()


            'Get Hedges (open trades) summary
            pb.Value = 5
            GetHedgeOpenSummary()

            pb.Value = 6
        Catch ex As Exception
            ' The step subs pass their errors up, so False also covers a failed step.
            ' Structures already filled keep their values.
            Return False
        End Try

        Return True
    End Function

    Private Sub GetClosedTradesSummary()
        'Get the total received from the Sell table and add it to the received
        'total.  The risked calculation does not double count pyramided trades
        'for closed trades, since the risked and MA figures are correctly 
        'calculated at the buy level.
        Dim rs As DAO.Recordset
        Dim SQL As String

        Try
            ' Costs, Risked and MarginAllocated are added to below, so a fresh structure stops
            ' repeated runs from accumulating.
            tClosedTradeInfo = New modStructures.UDTPortfolioStatus

            'Calculate the risked, costs and margin allocated fields
            'Get the Buy Margin which is the original amount plus any pyramids
            SQL = "SELECT Sum(Quantity * Price) as TotalRisked, Sum(Brokerage) as TotalBrokerage, Sum(Interest) as TotalInterest, " & _
                " Sum((Quantity * Price) / (100/MVR)) as TotalMargin, Count(*) as TotalTrades " & _
                "FROM tblBuys " & _
                "WHERE AllSold = True AND PortfolioID = " & tPortSettings.PortfolioID

            rs = dbRalsaVel.OpenRecordset(SQL)
            ' An aggregate query always returns one row, so no EOF test is needed. With no
            ' matching buys the Sums are Null, and the zero-count guard keeps Null out of the
            ' numeric fields.
            If rs.Fields("TotalTrades").Value <> 0 Then
                tClosedTradeInfo.TotalTrades = rs.Fields("TotalTrades").Value
                tClosedTradeInfo.Risked = rs.Fields("TotalRisked").Value
                tClosedTradeInfo.MarginAllocated = rs.Fields("TotalMargin").Value
                ' Interest may be Null on every row while other columns hold values, so it is
                ' tested on its own.
                If Not IsDBNull(rs.Fields("TotalInterest").Value) Then
                    tClosedTradeInfo.Costs = rs.Fields("TotalInterest").Value
                End If
                tClosedTradeInfo.Costs = tClosedTradeInfo.Costs + rs.Fields("TotalBrokerage").Value

            End If
            rs.Close()
            rs = Nothing

            'Add pyramid columns
            SQL = "SELECT count(*) as TotalPyramids, Sum(tblPyramids.Quantity * tblPyramids.Price) as TotalRisked, " & _
              "Sum(tblPyramids.Brokerage) as TotalBrokerage,  Sum((tblPyramids.Quantity * tblPyramids.Price) / (100/tblBuys.MVR)) as TotalMargin " & _
              "FROM tblBuys, tblPyramids " & _
              "WHERE tblBuys.AllSold = True AND tblPyramids.PortfolioID = " & tPortSettings.PortfolioID & " AND tblPyramids.BuyID = tblBuys.ID"

            rs = dbRalsaVel.OpenRecordset(SQL)

            If rs.Fields("TotalPyramids").Value <> 0 Then
                tClosedTradeInfo.Risked = tClosedTradeInfo.Risked + rs.Fields("TotalRisked").Value
                tClosedTradeInfo.MarginAllocated = tClosedTradeInfo.MarginAllocated + rs.Fields("TotalMargin").Value
                tClosedTradeInfo.Costs = tClosedTradeInfo.Costs + rs.Fields("TotalBrokerage").Value
            End If
            rs.Close()
            rs = Nothing

            'Total received
            SQL = "SELECT Count(*) as TotalSells, Sum(tblSells.Quantity * tblSells.Price) as TotalReceived, " & _
                "Sum(tblSells.Brokerage) as TotalBrokerage " & _
                " FROM tblBuys, tblSells " & _
                "WHERE tblBuys.AllSold = True AND tblSells.PortfolioID = " & tPortSettings.PortfolioID & " AND tblSells.BuyID = tblBuys.ID"

250:        rs = dbRalsaVel.OpenRecordset(SQL)
            ' Received covers only sells against fully sold buys. Their brokerage is the third
            ' part of closed-trade costs.
            If rs.Fields("TotalSells").Value <> 0 Then
                tClosedTradeInfo.Received = rs.Fields("TotalReceived").Value
                tClosedTradeInfo.Costs = tClosedTradeInfo.Costs + rs.Fields("TotalBrokerage").Value
            End If
            rs.Close()

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            Throw
        End Try
    End Sub

    Private Sub GetHedgeOpenSummary()
        'Fill the Hedge Summary table with the details of the 
        'Open hedge holdings
        '##################################################################
        Dim rs As DAO.Recordset = Nothing
        Dim rs2 As DAO.Recordset = Nothing
        Try
            Dim SQL As String

            SQL = "SELECT Sum(Quantity * Price) as TotalRisked, " & _
                " Sum((Quantity * Price) / (100/MVR)) as TotalMargin, Count(*) as TotalTrades FROM tblHedgeBuys " & _
                "WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID

            rs = dbRalsaVel.OpenRecordset(SQL)
            If rs.Fields("TotalTrades").Value <> 0 Then
                tHedgeOpenTradeInfo.TotalTrades = rs.Fields("TotalTrades").Value
                tHedgeOpenTradeInfo.Risked = rs.Fields("TotalRisked").Value
                tHedgeOpenTradeInfo.MarginAllocated = rs.Fields("TotalMargin").Value


                'Now we've got to get the sell price
                SQL = "SELECT * FROM tblHedgeBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = False"
                ' Received for an open hedge is its market value. For example, 500 × a close of
                ' 12.40 gives 6200. Only the first open row is priced.
                rs2 = dbRalsaVel.OpenRecordset(SQL)
                tHedgeOpenTradeInfo.Received = 0

                'There should only be one record returned here
                If Not rs.EOF Then
                    tHedgeOpenTradeInfo.Received = rs2.Fields("Quantity").Value * modNorgate.GetClosePrice(rs2.Fields("AssetID").Value, modNorgate.ConvertNGDatabase(rs2.Fields("DB").Value), False, DateTime.MinValue)
                End If

                rs2.Close()
                rs2 = Nothing
            Else
                'There are no open hedges, so set all to zero.
                tHedgeOpenTradeInfo.TotalTrades = 0
                tHedgeOpenTradeInfo.Risked = 0
                tHedgeOpenTradeInfo.MarginAllocated = 0
                tHedgeOpenTradeInfo.Received = 0
            End If
            rs.Close()

        Catch ex As Exception
            If rs2 IsNot Nothing Then rs2.Close()
            If rs IsNot Nothing Then rs.Close()
            Throw
        End Try
    End Sub
End Module
