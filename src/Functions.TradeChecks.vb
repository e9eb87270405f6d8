' Computes portfolio profit and loss and per-trade values from the DAO database in dbRalsaVel, and
' runs the entry checks used by the buy, pyramid and sell screens. TotalTradesPL combines buy,
' pyramid and sell totals from helper functions, while GetTradeAllocation replays one trade day by
' day to set its pyramids against its sells. Several routines read or write the shared
' tPortSettings, and CheckLeveragePortfolio can reset its leverage factors to 1 and its default
' MVR to 100 before later calculations read them. Date helpers compare against Today and
' g_dPricesDate. ValidateTransaction chains these checks and stops at the first one that fails.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports RalsaVel.modStructures
Imports RalsaVel.modUtil
Imports System.Data.OleDb
Imports beyondcharts.data

Partial Module Functions
    'Retrieve Totals for current window
    Public Function TotalTradesPL(ByVal bClosed As Boolean, Optional ByRef fLowOpenTradeCosts As Double = 0, Optional ByRef fMedOpenTradeCosts As Double = 0, Optional ByRef fHighOpenTradeCosts As Double = 0) As Double
        ' Closed mode returns sells minus buys and pyramids, less closed trade costs. Open mode
        ' returns sells minus the exposure of the partial sells, less the summed open trade costs.
        Dim fTotalPL As Double
        Dim fTotalBuys As Double
        Dim fTotalSells As Double
        Dim fClosedTradeCosts As Double
        Dim fOpenTradeCosts As Double
        Dim i As Short
        Dim lBuyID As Integer
        Dim tSells() As tPSellsDetails
        Dim tPyr As tPyrDetails
        Dim fBuyMVR As Double
        Dim fBuyLev As Double

        ' The three ByRef cost arguments are handed on to GetTotalBuys and GetTotalPyramids, so
        ' whatever those helpers place in them reaches the caller. Closed trade costs come only
        ' from GetTotalBuys.
        fTotalBuys = GetTotalBuys(bClosed, fLowOpenTradeCosts, fMedOpenTradeCosts, fHighOpenTradeCosts, fClosedTradeCosts)
        fTotalBuys = fTotalBuys + GetTotalPyramids(bClosed, fLowOpenTradeCosts, fMedOpenTradeCosts, fHighOpenTradeCosts)

        fTotalSells = GetTotalSells(bClosed)

        ' This sum is used only in the open-trade branch below.
        fOpenTradeCosts = fLowOpenTradeCosts + fMedOpenTradeCosts + fHighOpenTradeCosts

        ' This starting result is kept, less closed costs, when bClosed is set. The open branch
        ' overwrites it.
        fTotalPL = (fTotalSells - fTotalBuys)

        If Not bClosed Then
            Dim dToday As Date
            dToday = Today
            ' lBuyID starts at 0 and is tested after the call, so the branch taken depends on
            ' whether GetPartialSells changes it. The date window runs from 01/01/1901 to today.
            ReDim tSells(0)
            Call GetPartialSells(lBuyID, tSells, tPyr, 0, 0, CDate("01/01/1901"), dToday, False)
            'if the above does not return a buy, then only the open trade costs are taken off the sells
            If lBuyID = 0 Then
                fTotalPL = fTotalSells - fOpenTradeCosts
            Else
                fTotalBuys = 0
                ' This replaces the buy total computed above. The loop stops at UBound - 1, so the
                ' last element is not added: with UBound 3, only elements 0, 1 and 2 are summed.
                For i = 0 To UBound(tSells) - 1
                    fTotalBuys = fTotalBuys + tSells(i).fExposure
                Next i
                fTotalPL = fTotalSells - fTotalBuys - fOpenTradeCosts
            End If
        Else
            fTotalPL = fTotalPL - fClosedTradeCosts
        End If

        ' Lets pending window messages run after the totals are worked out.
        System.Windows.Forms.Application.DoEvents()

        TotalTradesPL = fTotalPL
    End Function
	''' <summary>
	''' Returns the value still allocated to one buy after replaying its pyramids and sells in date
	''' order. All amounts are scaled by the buy's MVR.
	''' </summary>
	Public Function GetTradeAllocation(ByRef lBuyID As Integer)

		Dim rsBuys As DAO.Recordset
		Dim rsCorresPyrs As DAO.Recordset
		Dim rsTransactions As DAO.Recordset
		Dim sSQL As String
		Dim fTradeValue As Double
		Dim fPyrTV As Double
		Dim lCommittedPyramids As Integer
		Dim dEndDate As Date
		Dim dTransactionDate As Date
		Dim fBuyMVR As Double
		Dim fBuyLev As Double

		' If several rows matched, the loop below would overwrite its values each time, so the
		' last row read would decide the result.
		sSQL = "SELECT tblBuys.TransactionDate AS BuyDate, tblBuys.Quantity AS Qty,  tblBuys.Price as Price, tblBuys.MVR AS MVR " & " From tblBuys WHERE tblBuys.ID = " & lBuyID

		rsBuys = dbRalsaVel.OpenRecordset(sSQL)

		Do While rsBuys.EOF = False
			dTransactionDate = rsBuys.Fields("BuyDate").Value
			' A null, zero or negative MVR is treated as 100, which makes the divisor 100 /
			' fBuyMVR equal 1 so the full value is counted.
			If IsDBNull(rsBuys.Fields("MVR").Value) Then
				fBuyMVR = 100
			ElseIf rsBuys.Fields("MVR").Value > 0 Then 
				fBuyMVR = rsBuys.Fields("MVR").Value
			Else
				fBuyMVR = 100
			End If
			' Worked example: 1,000 units at 2.00 with an MVR of 25 gives 2,000 / (100 / 25) =
			' 500.
			fTradeValue = (rsBuys.Fields("Qty").Value * rsBuys.Fields("Price").Value) / (100 / fBuyMVR)
			' The units held start at the buy quantity. Pyramids add to this count and sells take
			' from it, so a sell removes a share of value in proportion to its units.
			lCommittedPyramids = rsBuys.Fields("Qty").Value
			rsBuys.MoveNext()
		Loop 
		rsBuys.Close()
		rsBuys = Nothing

		'Get the pyramids details from tblPyramids
		rsCorresPyrs = dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE tblPyramids!BuyID= " & lBuyID & " ORDER BY tblPyramids!TransactionDate ")

		'Get the 'sell' records which are linked to the specific Pyramid or Buy ID
		sSQL = "SELECT tblSells.TransactionDate AS SellDate, tblSells.Quantity AS Qty, " & " tblSells.Brokerage AS Brokerage, tblSells.Price as Price" & " From tblSells WHERE tblSells.BuyID = " & lBuyID & " ORDER BY tblSells.TransactionDate"

		rsTransactions = dbRalsaVel.OpenRecordset(sSQL)

		' The walk's end date starts as today. The last sell date replaces it if any sell exists,
		' and the last pyramid date replaces that if it is later, since both queries are ordered
		' by date.
		dEndDate = Today
		If rsTransactions.EOF = False Then
			rsTransactions.MoveLast()
			dEndDate = rsTransactions.Fields("SellDate").Value
			rsTransactions.MoveFirst()
		End If
		If rsCorresPyrs.EOF = False Then
			rsCorresPyrs.MoveLast()
			If rsCorresPyrs.Fields("TransactionDate").Value > dEndDate Then
				dEndDate = rsCorresPyrs.Fields("TransactionDate").Value
			End If
			rsCorresPyrs.MoveFirst()
		End If
		' The walk goes forward one day at a time from the buy date. Pyramids and sells are
		' matched only on equal calendar days, so they must be dated on or after the buy date. On
		' any one day, pyramids are added before sells are taken off.
		Do While rsCorresPyrs.EOF = False Or rsTransactions.EOF = False
			If rsCorresPyrs.EOF = False Then
				' Takes in every pyramid dated on the current day. The EOF check inside the loop
				' stops it from reading a field after the last record.
				Do While CType(rsCorresPyrs.Fields("TransactionDate").Value, Date).Date = dTransactionDate.Date
					lCommittedPyramids = lCommittedPyramids + rsCorresPyrs.Fields("Quantity").Value
					' Each pyramid is valued with the buy's MVR, not with an MVR of its own.
					fPyrTV = (rsCorresPyrs.Fields("Quantity").Value * rsCorresPyrs.Fields("Price").Value) / (100 / fBuyMVR)
					fTradeValue = fTradeValue + fPyrTV
					EndDate = CheckEndDate(rsCorresPyrs.Fields("TransactionDate").Value, EndDate)
					rsCorresPyrs.MoveNext()
					If rsCorresPyrs.EOF Then Exit Do
				Loop
			End If
			If rsTransactions.EOF = False Then
				Do While CType(rsTransactions.Fields("SellDate").Value, Date).Date = dTransactionDate.Date
					' A sell removes the same fraction of value as of units. For example, a value
					' of 600 on 300 units, with 100 units sold, removes 600 * (100 / 300) = 200,
					' which leaves 400 on 200 units.
					fPyrTV = rsTransactions.Fields("Qty").Value / lCommittedPyramids
					fPyrTV = fTradeValue * fPyrTV
					fTradeValue = fTradeValue - fPyrTV
					lCommittedPyramids = lCommittedPyramids - rsTransactions.Fields("Qty").Value
					EndDate = CheckEndDate(rsTransactions.Fields("SellDate").Value, EndDate)

					rsTransactions.MoveNext()
					If rsTransactions.EOF Then
						Exit Do
					End If
				Loop
			End If
			' The outer loop otherwise runs until both recordsets reach EOF. This exit ends the
			' walk once the day passes dEndDate, so records that never match a day cannot keep it
			' going.
			If dTransactionDate > dEndDate Then Exit Do
			dTransactionDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, dTransactionDate)
		Loop 

		rsCorresPyrs.Close()
		rsCorresPyrs = Nothing
		rsTransactions.Close()
		rsTransactions = Nothing
		' The remaining value after every processed pyramid and sell.
		GetTradeAllocation = fTradeValue

	End Function

	''' <summary>
	''' The leverage labels are shown only when the portfolio is leveraged and its market is enabled
	''' for leverage. Otherwise neutral leverage values are written into the shared tPortSettings,
	''' which other calculations read.
	''' </summary>
	Public Sub CheckLeveragePortfolio(ByRef tLeverageFields As modStructures.LeveragePortfolioFields, ByVal bBuyScreen As Boolean)

		If tPortSettings.Leveraged And ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
			'Portfolio is leveraged so show relevant fields
			tLeverageFields.lblExposure.Visible = True
			tLeverageFields.lblMarginValue.Visible = True
			tLeverageFields.lblExp.Visible = True
			tLeverageFields.lblMargin.Visible = True

			'If buy screen then show the MVR entry, otherwise the total position and MVR
			If Not bBuyScreen Then
				tLeverageFields.lblTPos.Visible = True
				tLeverageFields.lblTotalPos.Visible = True
				tLeverageFields.lblMVRPerc.Visible = True
				tLeverageFields.lblMVR.Visible = True
			Else
				tLeverageFields.lblMVR.Visible = True
				tLeverageFields.txtMVRPerc.Visible = True
			End If
		Else
			'Portfolio not Leveraged
			'So set the leverage factors as 1 and MVR as 100
			tPortSettings.LevLow = 1
			tPortSettings.LevMed = 1
			tPortSettings.LevHigh = 1
			tPortSettings.DefaultMVR = 100

			'Hide leverage display values
			tLeverageFields.lblLev.Visible = False
			tLeverageFields.lblLeverage.Visible = False
		End If

	End Sub
    ''' <summary>
    ''' Dates up to and including today always pass. Later dates are measured against g_dPricesDate,
    ''' not Today. Weekday 6 is Friday, and it allows three days so that Monday passes: from a
    ''' Friday prices date, Monday (3 days) is accepted and Tuesday (4 days) is refused. Any other
    ''' prices date, including Saturday or Sunday, allows only one day.
    ''' </summary>
    Public Function OneWorkingDayAhead(ByVal dDate As DateTime) As Boolean
        If dDate <= Today Then
            OneWorkingDayAhead = True
        Else
            'Friday
            If Weekday(g_dPricesDate) = 6 Then
                If DateDiff(Microsoft.VisualBasic.DateInterval.Day, g_dPricesDate, dDate) > 3 Then
                    OneWorkingDayAhead = False
                Else
                    OneWorkingDayAhead = True
                End If
            Else
                If DateDiff(Microsoft.VisualBasic.DateInterval.Day, g_dPricesDate, dDate) > 1 Then
                    OneWorkingDayAhead = False
                Else
                    OneWorkingDayAhead = True
                End If
            End If

        End If

    End Function
    ''' <summary>
    ''' The exchange code "JSX" uses a period from 1 March to 28 February. Every other exchange uses
    ''' 1 July to 30 June. The year end is built in the current year, and SetYearRange decides which
    ''' years the start and end fall in.
    ''' </summary>
    Public Sub SetPeriodRangeFinancialYear(ByVal sExchange As String, ByRef dStartFY As Date, ByRef dEndFY As Date, ByVal typeOfPeriod As PeriodType)
        Dim dYearEnd As DateTime
        Dim iStartYr As Integer, iEndYr As Integer
        Dim iStartMonth As Integer
        Dim iStartDay As Integer
        Dim iEndMonth As Integer
        Dim iEndDay As Integer

        If sExchange = "JSX" Then
            iStartMonth = 3
            iStartDay = 1
            iEndMonth = 2
            iEndDay = 28
        Else
            iStartMonth = 7
            iStartDay = 1
            iEndMonth = 6
            iEndDay = 30
        End If
        dYearEnd = New Date(Year(Today), iEndMonth, iEndDay)
        ' For example, with a non-CurrentYear period and today after 30 June, the range runs from
        ' 1 July of last year to 30 June of this year.
        Call SetYearRange(dYearEnd, iStartYr, iEndYr, typeOfPeriod)
        dStartFY = New Date(iStartYr, iStartMonth, iStartDay)
        dEndFY = New Date(iEndYr, iEndMonth, iEndDay)
    End Sub
    'sets the startyear and endyear according to the end date of an individual portfolio AND TYPE OF PERIOD
    'ie: current year or current financial year
    Public Sub SetYearRange(ByVal yearEndDate As Date, ByRef startYear As Integer, ByRef endYear As Integer, ByVal typeOfPeriod As PeriodType)
        ' For CurrentYear, the range is the period that contains today: this year to next once the
        ' year end has passed, otherwise last year to this. Any other period type shifts both
        ' years back by one, which gives the last completed period.
        If typeOfPeriod = PeriodType.CurrentYear Then
            If Today > yearEndDate Then
                startYear = Year(Today)
                endYear = Year(Today) + 1
            Else
                startYear = Year(Today) - 1
                endYear = Year(Today)
            End If
        Else
            If Today > yearEndDate Then
                startYear = Year(Today) - 1
                endYear = Year(Today)
            Else
                startYear = Year(Today) - 2
                endYear = Year(Today) - 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' A sell counts as a lighten when it does not close the trade. Only the AllSold field of the
    ''' first matching buy row is read. On a closed trade, only the latest-dated sell for that buy
    ''' returns False.
    ''' </summary>
    Public Function CheckIsLighten(ByVal lBuyID As Integer, ByVal lSellID As Integer) As Boolean

        Dim rsBuyRecord As DAO.Recordset
        Dim rsSellRecords As DAO.Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & "AND ID = " & lBuyID

        rsBuyRecord = dbRalsaVel.OpenRecordset(sSQL)
        'If the trade is still open (AllSold = False) then every 'sell' is a 'Lighten'
        If rsBuyRecord.Fields("AllSold").Value = False Then
            rsBuyRecord.Close()
            CheckIsLighten = True
        Else
            'The trade is completely closed
            'If this is the last 'sell' record, then the 'Lighten' option cannot be selected
            rsBuyRecord.Close()
            sSQL = "SELECT * FROM tblSells WHERE PortfolioID = " & tPortSettings.PortfolioID & "AND BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"
            rsSellRecords = dbRalsaVel.OpenRecordset(sSQL)
            ' Because the sells are sorted by TransactionDate ascending, MoveLast lands on the
            ' latest sell, and its ID is compared with lSellID.
            rsSellRecords.MoveLast()
            If rsSellRecords.Fields("ID").Value = lSellID Then
                'Found last 'sell' record
                rsSellRecords.Close()
                CheckIsLighten = False
            Else
                rsSellRecords.Close()
                CheckIsLighten = True
            End If
        End If


    End Function
	''' <summary>
	''' Rewrites islighten on every sell of the buy in date order. All are set True, except the last
	''' one when bClosedTrade is set, which matches the rule CheckIsLighten applies.
	''' </summary>
	Public Sub CheckAllSells(ByVal lBuyID As Integer, ByVal bClosedTrade As Boolean)

		Dim rsSellDetails As DAO.Recordset
		Dim i As Integer
		Dim iNoOfSellRecords As Short
		Dim sSQL As String

		'Get the sells related to the specific Buy ID
		sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"

		rsSellDetails = dbRalsaVel.OpenRecordset(sSQL)

		If rsSellDetails.EOF Then
			rsSellDetails.Close()
		Else
			' A DAO RecordCount covers only the rows visited so far, so MoveLast is done first to
			' count them all. MoveFirst then returns to the start for the update loop.
			rsSellDetails.MoveLast()
			iNoOfSellRecords = rsSellDetails.RecordCount
			rsSellDetails.MoveFirst()

			For i = 1 To iNoOfSellRecords
				'Get the next record
				rsSellDetails.Edit()
				If i = iNoOfSellRecords And bClosedTrade Then
					rsSellDetails.Fields("islighten").Value = False
				Else
					rsSellDetails.Fields("islighten").Value = True
				End If
				rsSellDetails.Update()
				rsSellDetails.MoveNext()
			Next i
			rsSellDetails.Close()
			rsSellDetails = Nothing
		End If

	End Sub


	''' <summary>
	''' Returns True only when every check passes. Each failing check shows a message, usually
	''' focuses the field at fault, and exits, which leaves the Boolean result at its default of
	''' False.
	''' </summary>
	Public Function ValidateTransaction(ByRef TradeValueStructure As modStructures.TradeValueFields, ByVal bCommitPressed As Boolean, ByVal iTransactionType As Integer, ByVal fLevFactor As Double, ByVal fMVR As Double) As Boolean
		Dim bAllowLeverage As Boolean
		Dim qUnitsAvailable As Double
		Dim fTradeValue As Double
		Dim fMaxPosSize As Double
		Dim sTradeType As String

        bAllowLeverage = ExchangeEnabledForLeverage(tPortSettings.MarketID)
        If fLevFactor = 0 Then fLevFactor = 1 'Default to Low
        ' Transaction type 1 skips the original-date check. Every other type requires a date
        ' strictly after the date in lblOriginalDate.
        If iTransactionType = 1 Then
        ElseIf TradeValueStructure.DTPicker1.Value <= CDate(TradeValueStructure.lblOriginalDate.Text) Then
            MessageBox.Show("The transaction date must be after the original buy date of " & TradeValueStructure.lblOriginalDate.Text, "Adjust Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        ' Or does not short-circuit, so both the conversion and the blank test are always
        ' evaluated.
        If CnvtTextToInteger(TradeValueStructure.txtQuantity.Text) <= 0 Or Trim(TradeValueStructure.txtQuantity.Text) = "" Then
            MessageBox.Show("Please enter a Quantity greater than 0", "Incorrect Quantity", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TradeValueStructure.txtQuantity.Focus()
            Exit Function
        End If
		If CnvtTextToDouble(TradeValueStructure.txtPrice.Text) <= 0 Or Trim(TradeValueStructure.txtPrice.Text) = "" Then
            MessageBox.Show("Please enter a Price greater than $0.00", "Invalid Price", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TradeValueStructure.txtPrice.Focus()
            Exit Function
        End If
		' Brokerage may be zero, but it may not be blank or negative.
		If Trim(TradeValueStructure.txtBrokerage.Text) = "" Or CnvtTextToDouble(TradeValueStructure.txtBrokerage.Text) < 0 Or Not IsNumeric(CnvtTextToDouble(TradeValueStructure.txtBrokerage.Text)) Then
            MessageBox.Show("Please enter a valid brokerage amount or 0.00", "Invalid Brokerage", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TradeValueStructure.txtBrokerage.Focus()
            Exit Function
        End If

		' Weekday values 1 and 7 are Sunday and Saturday under the default first day of the week.
		If Weekday(TradeValueStructure.DTPicker1.Value) = 1 Or Weekday(TradeValueStructure.DTPicker1.Value) = 7 Then
            System.Windows.Forms.MessageBox.Show("'The date " & TradeValueStructure.DTPicker1.Value & " is not a weekday date" & vbNewLine & "Please select a weekday date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TradeValueStructure.DTPicker1.Focus()
            Exit Function
        End If
		' Before commit, the date may be up to one trading day past g_dPricesDate, as decided by
		' OneWorkingDayAhead. On commit, any date after today is refused.
		If bCommitPressed = False Then
			If OneWorkingDayAhead(TradeValueStructure.DTPicker1.Value) = False Then
                System.Windows.Forms.MessageBox.Show("You can not use a date more than 1 trading day ahead of " & g_dPricesDate, "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TradeValueStructure.DTPicker1.Focus()
                Exit Function
            End If
        ElseIf TradeValueStructure.DTPicker1.Value > Today Then
            MessageBox.Show("You can not use a date in the future", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TradeValueStructure.DTPicker1.Focus()
            Exit Function
        End If

        fTradeValue = CnvtTextToDouble(TradeValueStructure.lblTradeValue.Text) 'Trade Value available
        'check if a brokerage amount is entered
        If AcceptBrokerageAmount(CnvtTextToDouble(TradeValueStructure.txtBrokerage.Text), fTradeValue) = False Then Exit Function
		' Type 3 transactions, and edits made while tPosSize.Editing is set, skip both size
		' checks. These checks only warn: answering Yes lets validation continue, and answering No
		' returns False.
		If Not iTransactionType = 3 And tPosSize.Editing = False Then
			qUnitsAvailable = CnvtTextToDouble(TradeValueStructure.lblMaxPosSize.Text)
			' The position-size warning applies only when a positive maximum is shown. The pyramid
			' form compares the total position value, and other forms compare the trade value.
			If qUnitsAvailable > 0 Then
				If TradeValueStructure.FormName = "frmPyramid" Then
					fMaxPosSize = CnvtTextToDouble(TradeValueStructure.lblTotalPos.Text)
					sTradeType = "Total Position Value"
				Else
					fMaxPosSize = CnvtTextToDouble(TradeValueStructure.lblTradeValue.Text)
					sTradeType = "Trade Value"
				End If
				If fMaxPosSize > qUnitsAvailable Then
					If MessageBox.Show("The " & sTradeType & " of " & Format(fMaxPosSize, g_sFormatPrice) & " is greater than the " & Format(qUnitsAvailable, g_sFormatPrice) & " Maximum Position Size." & vbNewLine & vbCr & "Do you wish to save this transaction? ", "Save Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        TradeValueStructure.txtQuantity.Focus()
                        Exit Function
                    End If
                End If
			End If

			qUnitsAvailable = CnvtTextToDouble(TradeValueStructure.lblMarginAvail.Text)
            ' Without leverage, the amount checked is the trade value times MVR / 100, so 10,000
            ' at an MVR of 100 stays 10,000. With leverage on the portfolio and the exchange, the
            ' shown margin plus brokerage replaces it.
            fMaxPosSize = (CnvtTextToDouble(TradeValueStructure.lblTradeValue.Text) * (fMVR / 100))
			If bAllowLeverage And tPortSettings.Leveraged Then
                fMaxPosSize = CnvtTextToDouble(TradeValueStructure.lblMargin.Text) + CnvtTextToDouble(TradeValueStructure.txtBrokerage.Text)
            End If
            If fMaxPosSize > qUnitsAvailable Then
                If bAllowLeverage And tPortSettings.Leveraged Then
                    If MessageBox.Show("The Margin plus Brokerage value of " & Format(fMaxPosSize, g_sFormatPrice) & " is greater than the " & Format(qUnitsAvailable, g_sFormatPrice) & " Available." & vbNewLine & vbCr & "Do you wish to save this transaction? ", "Save Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Function
                Else
                    If MessageBox.Show("The Trade Value of " & Format(fMaxPosSize, g_sFormatPrice) & " is greater than the " & Format(qUnitsAvailable, g_sFormatPrice) & " Available." & vbNewLine & vbCr & "Do you wish to save this transaction? ", "Save Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Function
                End If
            End If
        End If

        ValidateTransaction = True 'pass OK
    End Function

    Public Function GetCurrentExchange(ByVal lMarketID As Integer) As String

        'Takes the Market ID code and returns the Exchange long name

        Dim rsMarket As DAO.Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblMarkets WHERE MarketID = " & lMarketID

        ' A missing market shows a warning and returns an empty string. Otherwise the MarketName
        ' of the first matching row is returned.
        rsMarket = dbRalsaVel.OpenRecordset(sSQL)

        If rsMarket.EOF = True Then
            'Should not get any empty recordsets
            MsgBox("Could not locate exchange ID '" & lMarketID & "'", MsgBoxStyle.Exclamation)
            GetCurrentExchange = ""
        Else
            GetCurrentExchange = rsMarket.Fields("MarketName").Value
        End If

        rsMarket.Close()
        rsMarket = Nothing

    End Function
	Public Function GetCurrentCurrency(ByVal iMarketID As Integer) As String

		'Takes the Market ID code and returns the Currency Symbol

		Dim rsMarket As DAO.Recordset
		Dim sSQL As String

		sSQL = "SELECT * FROM tblMarkets WHERE MarketID = " & iMarketID

		' Works the same way as GetCurrentExchange, but reads CurrencySymbol. A market that is not
		' found also gives an empty string after a warning.
		rsMarket = dbRalsaVel.OpenRecordset(sSQL)

		If rsMarket.EOF = True Then
			'Should not get any empty recordsets
			MsgBox("Could not locate exchange ID '" & iMarketID & "'", MsgBoxStyle.Exclamation)
			GetCurrentCurrency = ""
		Else
			GetCurrentCurrency = rsMarket.Fields("CurrencySymbol").Value
		End If

		rsMarket.Close()
		rsMarket = Nothing

	End Function

	Public Function ExceededTotalPyramids(ByVal BuyID As Integer, ByVal MaxPyramids As Integer, ByVal ShowMessage As Boolean) As Boolean
		'Checks if the trade already has the maximum Pyramids allowed as set in the portfolio settings
		Dim rsPyramids As DAO.Recordset
		Dim sSql As String
		Dim lPyramidCount As Integer

		lPyramidCount = 0
		sSql = "SELECT * FROM tblPyramids WHERE BuyID = " & BuyID
		' Calls MoveLast before reading RecordCount so that the DAO count includes every pyramid
		' of the buy. A buy with no pyramids keeps a count of 0.
		rsPyramids = dbRalsaVel.OpenRecordset(sSql)

		If rsPyramids.EOF = False Then
			rsPyramids.MoveLast()
			lPyramidCount = rsPyramids.RecordCount
		End If
		rsPyramids.Close()
		rsPyramids = Nothing

		' Reaching the limit already counts as exceeded, so with MaxPyramids 3 and three pyramids
		' stored the function returns True. The message text shows tPortSettings.MaxPyramids
		' rather than the argument.
		If (lPyramidCount >= MaxPyramids) Then
			'maximum pyramids reached
			If ShowMessage Then
                MessageBox.Show("This trade already has the maximum amount of pyramids as set in the portfolio profile ('" & tPortSettings.MaxPyramids & "')" & vbLf & vbLf & "No further pyramids permitted.", "Maximum Pyramids reached", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ExceededTotalPyramids = True
        Else
            'Not exceeded
            ExceededTotalPyramids = False
        End If
    End Function

    Public Function IsDBPyramid(ByVal sSignal As String, ByVal bShowMessage As Boolean) As Boolean
        ' Returns False only when the signal text lacks "Pyramid", compared without regard to
        ' case, and the portfolio allows DB pyramids only. When DBPyrOnly is off, every signal
        ' passes.
        If InStr(1, sSignal, "Pyramid", CompareMethod.Text) = 0 And tPortSettings.DBPyrOnly Then
            If bShowMessage = True Then
                MsgBox("Only 'DB Pyramids' are allowed in this portfolio as set in the portfolio profile", MsgBoxStyle.Information)
            End If
            IsDBPyramid = False
        Else
            IsDBPyramid = True
        End If
    End Function


End Module
