' Loads the current portfolio's closed hedge trades whose buy date falls within a date range, and
' turns each fully sold buy and its sells into one entry of the shared ClosedTradeInfo array.
' GetHedgeClosedTrades runs one grouped query for the buys, then one query per buy for its sells,
' and adds each result to the module-level tClosedTrades totals. A progress bar supplied by the
' caller advances once per buy. The function also sets g_dFirstBuyDate and g_dLastSellDate, and
' returns False after showing a message when there are no rows or any step throws.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module modHedge
	''' <summary>
	''' Running totals for one call: trade counts, profit and loss sums, exposure (summed buy costs)
	''' and summed holding days, each split into profit and loss.
	''' </summary>
	Public Structure UDTClosedHedgeTrades
		Dim lProfitTrades As Integer
		Dim lLossTrades As Integer
		Dim lTotalTrades As Integer
		Dim fTotalProfit As Double
		Dim fTotalLoss As Double
		Dim fTotalProfitLoss As Double
		Dim fExposureProfit As Double
		Dim fExposureLoss As Double
		Dim fExposureTotal As Double
		Dim lHoldProfit As Integer
		Dim lHoldLoss As Integer
		Dim lHoldProfitLoss As Integer
		Dim fInterestProfit As Double
		Dim fInterestLoss As Double
		Dim fInterestProfitLoss As Double
	End Structure
	
	''' <summary>
	''' Public so callers can read the totals once the function returns; it is reset at the start of
	''' every call.
	''' </summary>
	Public tClosedTrades As UDTClosedHedgeTrades
	
	Dim lMaxProgress As Integer
	
	
	Public Function GetHedgeClosedTrades(ByVal bIsFormLoad As Boolean, ByVal dStartDate As Date, ByVal dEndDate As Date, ByVal pb As System.Windows.Forms.ProgressBar) As Boolean
		Dim rs As DAO.Recordset
		Dim rs2 As DAO.Recordset
		Dim strSQL As String
		Dim lRecordCount As Integer
		Dim fHoldDays As Double
		Dim fBuyCosts As Double
		Dim fSellCosts As Double
		Dim fInterestCosts As Double
		Dim dExitDate As Date
		Dim strExitSignal As String
		
		Try
			' Clearing the totals first stops a second call from adding to the figures of an
			' earlier period.
			tClosedTrades = New UDTClosedHedgeTrades
			'get the required trades to match buy and sells
			strSQL = "SELECT tblHedgeBuys.TransDate as BuyDate, Sum(tblHedgeSells.Brokerage) AS ExitBrokerage, " _
			& "tblHedgeBuys.Brokerage AS EntryBrokerage, tblHedgeBuys.ShareCode as Share_Code, " _
			& "tblHedgeBuys.ShareName as Share_Name, tblHedgeEntrySignals.EntryName as EntrySignal, " _
			& "tblHedgeBuys.Price as Price, tblHedgeBuys.Quantity as Quantity, tblHedgeBuys.Interest as Interest, " _
			& "tblHedgeBuys.HedgeCycle as Hedge_Cycle, tblHedgeBuys.HedgeFactor as Hedge_Factor, " _
			& "tblHedgeBuys.ID as BuyID " _
			& "FROM tblHedgeBuys, tblHedgeSells, tblHedgeEntrySignals " _
			& "WHERE tblHedgeBuys.PortfolioID = " & CStr(tPortSettings.PortfolioID) & " AND tblHedgeBuys.AllSold = True" _
			& " AND tblHedgeBuys.EntrySignalID = tblHedgeEntrySignals.ID" _
			& " AND tblHedgeBuys.TransDate >= " & CStr(CLng(dStartDate.ToOADate())) _
			& " And  tblHedgeBuys.TransDate <= " & CStr(CLng(dEndDate.ToOADate())) _
			& " AND tblHedgeSells.BuyID = tblHedgeBuys.ID" _
			& " GROUP BY tblHedgeBuys.TransDate, tblHedgeBuys.Brokerage, tblHedgeBuys.ShareCode, tblHedgeBuys.ShareName, " _
			& "tblHedgeEntrySignals.EntryName, tblHedgeBuys.Price, tblHedgeBuys.Quantity, tblHedgeBuys.Interest, " _
			& "tblHedgeBuys.HedgeCycle, tblHedgeBuys.HedgeFactor, tblHedgeBuys.ID" _
			& " ORDER BY tblHedgeBuys.TransDate DESC"
			
			' Grouping by the buy's columns gives one row per buy, with all of its sells'
			' brokerage summed into ExitBrokerage.
			rs = dbRalsaVel.OpenRecordset(strSQL)
			If Not rs.EOF Then
				'get a count of the number of closed trades
				rs.MoveLast()
				lMaxProgress = rs.RecordCount
				pb.Maximum = lMaxProgress
				rs.MoveFirst()
				lRecordCount = 0
				' Rows are ordered by buy date descending, so this is the buy date of the first
				' row read.
				g_dFirstBuyDate = rs.Fields("BuyDate").Value
				' Option Strict Off lets the string convert to a date, which acts as a floor that
				' any real exit date will exceed.
				g_dLastSellDate = "01/01/1901"
				Do While Not rs.EOF
					If lRecordCount = 0 Then
						' On the first row the array is recreated, which drops any entries left
						' from an earlier call; later rows grow it by one.
						ReDim ClosedTradeInfo(0)
					Else
						ReDim Preserve ClosedTradeInfo(UBound(ClosedTradeInfo) + 1)
					End If
					' Example: 100 shares at 2.00 with 20 entry brokerage gives 180.
					fBuyCosts = (rs.Fields("Quantity").Value * rs.Fields("Price").Value) - rs.Fields("EntryBrokerage").Value
					strSQL = "SELECT tblHedgeSells.TransDate as ExitDate, tblHedgeSells.Price as Price, " _
					& "tblHedgeSells.Quantity as Quantity, tblHedgeExitSignals.ExitName as ExitSignal " _
					& "FROM tblHedgeSells, tblHedgeExitSignals " _
					& "WHERE tblHedgeSells.BuyID = " & rs.Fields("BuyID").Value & " AND tblHedgeSells.ExitSignalID = tblHedgeExitSignals.ID" _
					& " ORDER BY tblHedgeSells.TransDate DESC"
					
					' The sell rows are read latest first; the latest gives the exit date and signal,
					' and all rows add to the sell proceeds.
					rs2 = dbRalsaVel.OpenRecordset(strSQL)
					dExitDate = rs2.Fields("ExitDate").Value
					strExitSignal = CStr(rs2.Fields("ExitSignal").Value)
					fSellCosts = 0
					Do While Not rs2.EOF
						fSellCosts = fSellCosts + (rs2.Fields("Quantity").Value * rs2.Fields("Price").Value)
						rs2.MoveNext()
					Loop
					If dExitDate > g_dLastSellDate Then g_dLastSellDate = dExitDate
					fInterestCosts = rs.Fields("Interest").Value
					' Continuing the example: 100 sold at 2.50 is 250, plus 20 exit brokerage,
					' less 5 interest, gives 265.
					fSellCosts = (fSellCosts + rs.Fields("ExitBrokerage").Value) - fInterestCosts
					' Despite its name, this holds the net result, here 180 - 265 = -85, and its
					' sign picks the branch below.
					fHoldDays = fBuyCosts - fSellCosts
					ClosedTradeInfo(lRecordCount).BuyDate = rs.Fields("BuyDate").Value
					ClosedTradeInfo(lRecordCount).SellDate = dExitDate
					ClosedTradeInfo(lRecordCount).Code = CStr(rs.Fields("Share_Code").Value)
					ClosedTradeInfo(lRecordCount).EntrySignal = CStr(rs.Fields("EntrySignal").Value)
					ClosedTradeInfo(lRecordCount).ExitSignal = strExitSignal
					ClosedTradeInfo(lRecordCount).HedgeCycle = rs.Fields("Hedge_cycle").Value
					ClosedTradeInfo(lRecordCount).HedgeFactor = rs.Fields("Hedge_factor").Value
					ClosedTradeInfo(lRecordCount).ShareName = CStr(rs.Fields("Share_Name").Value)
					ClosedTradeInfo(lRecordCount).TotalBuys = fBuyCosts
					ClosedTradeInfo(lRecordCount).TotalSells = fSellCosts
					ClosedTradeInfo(lRecordCount).Costs = fInterestCosts
					ClosedTradeInfo(lRecordCount).NetProfit = fHoldDays
					' These are Double values, so a zero buy cost gives an infinite or NaN ratio
					' rather than an exception.
					ClosedTradeInfo(lRecordCount).ProfitR = fHoldDays / fBuyCosts
					'increment & decrement the trade accrual variables, the holdday's and totals
					If fHoldDays > 0 Then 'profit
						tClosedTrades.lProfitTrades = tClosedTrades.lProfitTrades + 1
						tClosedTrades.fTotalProfit = tClosedTrades.fTotalProfit + fHoldDays
						tClosedTrades.fExposureProfit = tClosedTrades.fExposureProfit + fBuyCosts
						tClosedTrades.lHoldProfit = tClosedTrades.lHoldProfit + DateDiff(VB.DateInterval.Day, rs.Fields("BuyDate").Value, dExitDate)
					Else 'loss
						tClosedTrades.fTotalLoss = tClosedTrades.fTotalLoss + fHoldDays
						tClosedTrades.lLossTrades = tClosedTrades.lLossTrades + 1
						tClosedTrades.fExposureLoss = tClosedTrades.fExposureLoss + fBuyCosts
						tClosedTrades.lHoldLoss = tClosedTrades.lHoldLoss + DateDiff(VB.DateInterval.Day, rs.Fields("BuyDate").Value, dExitDate)
					End If
					tClosedTrades.lTotalTrades = tClosedTrades.lTotalTrades + 1
					tClosedTrades.fExposureTotal = tClosedTrades.fExposureTotal + fBuyCosts
					lRecordCount = lRecordCount + 1
					' This never passes Maximum, because the loop runs once per record counted
					' above.
					pb.Value = lRecordCount
					rs.MoveNext()
					rs2.Close()
					' Clearing the reference keeps the Catch block from closing this recordset a
					' second time.
					rs2 = Nothing
				Loop 
			Else
				Call MessageBox.Show("There are no closed Hedge trades for the selected period", "No Trades", MessageBoxButtons.OK, MessageBoxIcon.Information)
				rs.Close()
				GetHedgeClosedTrades = False
				Exit Function
			End If
			rs.Close()
		Catch excep As Exception
			' Either recordset may be open when the error is thrown, so each one is closed only if
			' it is still set.
			If Not rs2 Is Nothing Then rs2.Close()
			If Not rs Is Nothing Then rs.Close()
			Call MessageBox.Show("Error getting Hedge closed trades - " & excep.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			GetHedgeClosedTrades = False
			Exit Function
		End Try
		
		' True is reached only after every row has been processed without an error.
		GetHedgeClosedTrades = True
		
	End Function
End Module
