' Shows a financial statement for the current portfolio between two dates: a ListView of
' transactions with a running balance, plus summary labels for opening and closing value, profit,
' annual return and period totals. On load, LoadPortfolioValues fills the hidden lists List1 and
' lstDates from tCharts so GetSpecificDayValue can look up a day's portfolio value.
' AddItemsToListView then reads tblTransactions, feeds each row to AtAGlanceTotals and, only while
' loading, builds lstBalance day by day through UpdateBalanceList. DisplaySummary finally adds the
' tblAdjustments totals and fills the labels. The m_FormLoad flag stops code-driven picker changes
' from resetting cboPeriod and limits lstBalance building to the first pass.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmTransact
	Inherits System.Windows.Forms.Form
		
	''' <summary>
	''' The applied date range. Field initialisers run when the form is constructed, so they read
	''' the global portfolio dates as they stand then. cmdApply later clamps this range to
	''' dAllStartDate and dAllEndDate.
	''' </summary>
	Dim m_dStartDate As Date = GetFirstTransactionDate()
	Dim m_dEndDate As Date = g_dPricesDate
	''' <summary>
	''' The full portfolio range, used as the bounds for clamping and as period option 0.
	''' </summary>
	Dim dAllStartDate As Date = GetPortfolioStartDate()
	Dim dAllEndDate As Date = g_dPricesDate
	
	''' <summary>
	''' Period totals shown in the summary labels. AtAGlanceTotals builds up the trade figures row
	''' by row, and NewAtAGlanceTotals sets the adjustment figures afterwards.
	''' </summary>
	Private Structure UDTAtAGlance
		Dim fBrokerage As Double
		Dim fInterest As Double
		Dim fInterestPaid As Double
		Dim fImputation As Double
		Dim fInjection As Double
		Dim fWithdrawal As Double
		Dim fDividends As Double
		Dim fBuys As Double
		Dim fSells As Double
		Dim fTax As Double
		Dim fFees As Double
		Dim lTrades As Integer
	End Structure
	
	Dim tAtAGlance As UDTAtAGlance
	''' <summary>
	''' Passed to DisplaySummary so a missing date lookup fails quietly, leaving that label at 0,
	''' instead of raising a message box.
	''' </summary>
	Dim bShowMessages As Boolean = False
	''' <summary>
	''' True while code, not the user, is setting the pickers or rebuilding the list. It suppresses
	''' dtpFrom_ValueChanged and makes AddItemsToListView build lstBalance.
	''' </summary>
	Dim m_FormLoad As Boolean = True
	
	''' <summary>
	''' Loads label/value pairs into the shared sSummary slots, then hands the ListView to
	''' frmProgress as a modal dialog with m_nProcessType set to 99. Slots 1 and 2 are not written
	''' here.
	''' </summary>
	Private Sub btnCopyToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCopyToExcel.Click
		
		If ListView1.Items.Count = 0 Then
			MessageBox.Show("There are no transactions to export", "No Transactions", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If
		
		' Each slot is written as "caption:,value". The comma separates the two fields, so
		' thousands separators are stripped from the label text to keep the value in one field.
		sSummary(0) = "Portfolio Name:," & tPortSettings.PortfolioName
		sSummary(3) = "Opening Balance:," & RemoveComma(lblOpening.Text)
		sSummary(4) = "Closing Balance:," & RemoveComma(lblClosing.Text)
		sSummary(5) = "Portfolio P/L:," & RemoveComma(lblProfit.Text)
		sSummary(6) = "Annual Return:," & RemoveComma(lblReturn.Text)
		sSummary(7) = "Injections:," & RemoveComma(lblInject.Text)
		sSummary(8) = "Withdrawals:," & RemoveComma(lblWithdrawal.Text)
		sSummary(9) = "Buys (Risked):," & RemoveComma(lblBuys.Text)
		sSummary(10) = "Sells (Received):," & RemoveComma(lblSells.Text)
		sSummary(11) = "Brokerage:," & RemoveComma(lblBrokerage.Text)
		sSummary(12) = "Dividends:," & RemoveComma(lblDividends.Text)
		sSummary(13) = "Franking Credits:," & RemoveComma(lblImputation.Text)
		sSummary(14) = "Tax Withheld:," & RemoveComma(lblTax.Text)
		sSummary(15) = "Interest Received:," & RemoveComma(lblInterest.Text)
		sSummary(16) = "Interest Paid:," & RemoveComma(lblInterestPaid.Text)
		sSummary(17) = "Fees:," & RemoveComma(lblFees.Text)
		
		m_nProcessType = 99
		
		Dim f As New frmProgress(ListView1)
		f.ShowDialog()
		
		' Clearing slot 0 after the dialog closes leaves the shared summary with no portfolio name
		' until the next export.
		sSummary(0) = ""
		
	End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Close()
	End Sub
	
	Private Sub frmTransact_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Stores the current size so frmTransact_Load can restore it on the next open.
		SaveFormSize(Me.Name, Me.Width, Me.Height)
	End Sub
    Private Sub frmTransact_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub
	Private Sub frmTransact_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' F1 opens help. The Shift value worked out above is not consulted.
		If KeyCode = System.Windows.Forms.Keys.F1 Then
			
            GetGALDEVIOHelp()
			
		End If
	End Sub
	
	Private Sub frmTransact_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = "Financial Statement" & " - " & tPortSettings.PortfolioName
        ' The order matters. LoadPortfolioValues must fill List1 and lstDates before
        ' AddItemsToListView, whose DisplaySummary looks values up by date. m_FormLoad stays True
        ' through the picker assignments so ValueChanged does not switch cboPeriod.
        LoadPeriodOptions(cboPeriod)
		m_FormLoad = True
		LoadPortfolioValues()
		AddColumHeadings()
		AddItemsToListView()
		RegionalizeDatePickers()
		
		' Showing the applied range in the pickers raises ValueChanged, which returns at once
		' because m_FormLoad is still True.
		dtpFrom.Value = m_dStartDate
		dtpTo.Value = m_dEndDate
		
		m_FormLoad = False
		bShowMessages = False
		
		Dim lWidth As Integer
		Dim lHeight As Integer
		
		' A saved size is restored and the form is centred on the primary screen's working area.
		' With no saved size, the designer size and position remain.
		If SavedFormSize(Me.Name, lWidth, lHeight) Then
			Me.Height = lHeight
			Me.Width = lWidth
			Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
			Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
		End If
		
	End Sub
	
	Private Sub RegionalizeDatePickers()
		CultureHelper.RegionalizeDatePicker(dtpFrom)
		CultureHelper.RegionalizeDatePicker(dtpTo)
	End Sub
	
	''' <summary>
	''' Returns a transaction's cash amount. Dividing by (100 / Margin) equals multiplying by
	''' Margin/100. For example, a Buy with Total 10000, BROKERAGE 30 and Margin 50 gives 10030 / 2
	''' = 5015. A Sell at Margin 100 returns Total without brokerage; a Sell at any other margin
	''' adds brokerage before scaling. Every other type returns Total unchanged.
	''' </summary>
	Function GetTotal(ByRef rsTrans As DAO.Recordset) As Double
		
		'returns total of transaction
		'if cash adjustment then totals will show as relevant to trans type
		Select Case rsTrans.Fields("Type").Value
			Case "Buy", "Pyramid"
				GetTotal = (rsTrans.Fields("Total").Value + rsTrans.Fields("BROKERAGE").Value) / (100 / rsTrans.Fields("Margin").Value)
			Case "Sell"
				
				'Check for Leveraged Portfolio, will be a margin and may need to be converted to equity
				If (rsTrans.Fields("Margin").Value = 100) Then
					GetTotal = rsTrans.Fields("Total").Value / (100 / rsTrans.Fields("Margin").Value)
				Else
					GetTotal = (rsTrans.Fields("Total").Value + rsTrans.Fields("BROKERAGE").Value) / (100 / rsTrans.Fields("Margin").Value)
				End If
				
			Case Else
				
				GetTotal = rsTrans.Fields("Total").Value
				
		End Select
		
	End Function
	
	
	''' <summary>
	''' Fills all summary labels for m_dStartDate..m_dEndDate. It must run after the ListView pass,
	''' because NewAtAGlanceTotals adds onto the interest already gathered there. The labels'
	''' formatted text is parsed back with CnvtTextToDouble, so every calculation uses the rounded
	''' values that are shown.
	''' </summary>
	Sub DisplaySummary(ByRef bShowMessage As Boolean)

        Dim fwhsPL As Double
        Dim nPeriod As Single
		
		NewAtAGlanceTotals()
		
        'Get Closing Balance
        lblClosing.Text = Format(GetSpecificDayValue(m_dEndDate, bShowMessage, List1), g_sFormatPrice)
		
		'Get the value as of the start date, -1
		Dim nDayOffset As Short = 1
		' The opening value is taken from the day before the start date, so activity on the start
		' day falls inside the period. Because the offset is 1, the difference branch below is the
		' one used.
		lblOpening.Text = Format(GetSpecificDayValue(Date.FromOADate(m_dStartDate.ToOADate - nDayOffset), bShowMessage, List1), g_sFormatPrice)
		
		If nDayOffset = 0 Then
			fwhsPL = CnvtTextToDouble(lblClosing.Text)
		Else
			fwhsPL = CnvtTextToDouble(lblClosing.Text) - CnvtTextToDouble(lblOpening.Text)
		End If
		
		'Injections of contributions should not affect the P/L section
		'It has been removed to fix this problem
		fwhsPL = fwhsPL - tAtAGlance.fInjection + System.Math.Abs(tAtAGlance.fWithdrawal)
		
		lblProfit.Text = Format(fwhsPL, g_sFormatPrice)
		lblProfit.ForeColor = GetLabelColour(fwhsPL)
		
		lblInject.Text = Format(tAtAGlance.fInjection, g_sFormatPrice)
		lblWithdrawal.Text = Format(System.Math.Abs(tAtAGlance.fWithdrawal), g_sFormatPrice)
		lblDividends.Text = Format(tAtAGlance.fDividends, g_sFormatPrice)
		lblBrokerage.Text = Format(tAtAGlance.fBrokerage, g_sFormatPrice)
		lblImputation.Text = Format(tAtAGlance.fImputation, g_sFormatPrice)
		lblInterest.Text = Format(tAtAGlance.fInterest, g_sFormatPrice)
		lblInterestPaid.Text = Format(tAtAGlance.fInterestPaid, g_sFormatPrice)
		
		lblFees.Text = Format(tAtAGlance.fFees, g_sFormatPrice)
		
		lblBuys.Text = Format(tAtAGlance.fBuys, g_sFormatPrice)
		lblSells.Text = Format(tAtAGlance.fSells, g_sFormatPrice)
		lblTax.Text = Format(tAtAGlance.fTax, g_sFormatPrice)
		
		' And binds tighter than Or, so this reads: net injections plus withdrawals equal 0, and
		' From is on or before the portfolio start date. In that case there is no capital base and
		' the return is shown as N/A.
		If tAtAGlance.fInjection + tAtAGlance.fWithdrawal = 0 And dtpFrom.Value = dAllStartDate Or (tAtAGlance.fInjection + tAtAGlance.fWithdrawal = 0 And dtpFrom.Value < dAllStartDate) Then
			
			lblReturn.Text = "N/A"
			ToolTip1.SetToolTip(lblReturn, "Total Capital Withdrawn is greater then the Initial Captital + Capital Added")
			
        ElseIf DateDiff(DateInterval.Day, m_dStartDate, m_dEndDate) <= 364 Then
			
			' For periods up to 364 days the return is not annualised. From the portfolio start,
			' the return is (closing - net capital) / net capital; for example, capital 10000 and
			' closing 11000 give 10%. Otherwise it is the change over the opening value, falling
			' back to net capital when the opening value is 0.
			If dtpFrom.Value = dAllStartDate Then
				
				fwhsPL = CnvtTextToDouble(lblClosing.Text) - (tAtAGlance.fInjection + tAtAGlance.fWithdrawal)
				lblReturn.Text = Format(fwhsPL / (tAtAGlance.fInjection + tAtAGlance.fWithdrawal), "percent")
				
			Else
				
				fwhsPL = CnvtTextToDouble(lblClosing.Text) - CnvtTextToDouble(lblOpening.Text)
				If CnvtTextToDouble(lblOpening.Text) = 0 And tAtAGlance.fInjection + tAtAGlance.fWithdrawal = 0 Then
					lblReturn.Text = "N/A"
				ElseIf CnvtTextToDouble(lblOpening.Text) = 0 Then
					lblReturn.Text = Format(fwhsPL / (tAtAGlance.fInjection + tAtAGlance.fWithdrawal), "percent")
				Else
					lblReturn.Text = Format(fwhsPL / CnvtTextToDouble(lblOpening.Text), "percent")
				End If
				
			End If
			
		Else 'Period > 364 Days starts a year
			
            ' The period in years is rounded to one decimal through a format string and converted
            ' back to Single. For example, 730 days gives 2.0 and 500 days gives 1.37, which
            ' rounds to 1.4.
            nPeriod = Format(DateDiff(DateInterval.Day, m_dStartDate, m_dEndDate) / 365, "0.0")

			'Portfoloio value percentage change [over the period entered]
			If dtpFrom.Value <= dAllStartDate Then
				fwhsPL = CnvtTextToDouble(lblClosing.Text) / (tAtAGlance.fInjection + tAtAGlance.fWithdrawal)
			Else
				
				'Check for divide by zero Error
				'Divisor cannot be zero  if Opening Value is Zero
				Dim fOpening As Double = CnvtTextToDouble(lblOpening.Text)
				If fOpening = 0 Then fwhsPL = 0 Else fwhsPL = CnvtTextToDouble(lblClosing.Text) / fOpening
				
			End If
			
			' The annualised return is ratio^(1/years) - 1; a ratio of 1.21 over 2.0 years gives
			' 1.1 - 1 = 10%. A ratio of 0 or below has no real fractional root, so it is shown as
			' N/A.
			If fwhsPL > 0 Then    'Error checking
				'Annual return calc
                fwhsPL = System.Math.Pow(fwhsPL, (1 / nPeriod)) - 1
				lblReturn.Text = Format(fwhsPL, "Percent")
				lblReturn.ForeColor = GetLabelColour(fwhsPL)
			Else
				lblReturn.Text = "N/A"
				ToolTip1.SetToolTip(lblReturn, "Total Capital Withdrawn is greater then the Initial Captital + Capital Added")
			End If
			
		End If
		
	End Sub
	
    ''' <summary>
    ''' Finds the date's OADate serial in lstDates and reads the row at the same index from lstBox,
    ''' returning the value field of its "value,date" text. lstBox rows must therefore line up with
    ''' lstDates indexes. If the date is not found, the function returns 0 and shows a message only
    ''' when bShowMessage is True.
    ''' </summary>
    Function GetSpecificDayValue(ByRef dSelectedDate As Date, ByRef bShowMessage As Boolean, ByVal lstBox As ListBox) As Double

		Dim nIndex As Short
		Dim sRecord() As String
		
		' lstDates holds boxed Long values, so the lookup key must also be a Long for the item
		' match to succeed.
		nIndex = lstDates.Items.IndexOf(CLng(dSelectedDate.ToOADate))
		If nIndex = -1 Then
			If bShowMessage = True Then
                MsgBox("Could not calculate the portfolio value as of the selected date (" & dSelectedDate & ")", MsgBoxStyle.Exclamation)
            End If
        Else
			
			sRecord = Split(VB6.GetItemString(lstBox, nIndex), ",")
			
			GetSpecificDayValue = sRecord(0)
			
		End If
		
	End Function
	
	''' <summary>
	''' Runs one Sum query per adjustment TypeID over the applied range for the current portfolio,
	''' with dates compared as whole OADate serials. A Sum over no rows is Null and leaves that
	''' field unchanged, so it keeps the 0 set by the reset in AddItemsToListView.
	''' </summary>
	Sub NewAtAGlanceTotals()
		
		Dim rs As DAO.Recordset
		Dim strSQL As String
		
		strSQL = "SELECT Sum(Amount) as Total " & "FROM tblAdjustments " & "WHERE TypeID = 10 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			tAtAGlance.fInjection = rs.Fields("Total").Value
		End If
		
		rs.Close()
		
		' TypeID 30 fills three totals from one query. Tax and imputation are read only when the
		' Amount sum is not Null.
		strSQL = "SELECT Sum(Amount) as Total, " & "Sum(TaxWithHeld) AS TotalTax, " & "Sum(Imputation) as TotalImputation " & "FROM tblAdjustments " & "WHERE TypeID = 30 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			tAtAGlance.fDividends = rs.Fields("Total").Value
			If Not IsDBNull(rs.Fields("TotalTax").Value) Then tAtAGlance.fTax = rs.Fields("TotalTax").Value
			If Not IsDBNull(rs.Fields("TotalImputation").Value) Then tAtAGlance.fImputation = rs.Fields("TotalImputation").Value
		End If
		
		rs.Close()
		
		strSQL = "SELECT Sum(Amount) as Total " & "FROM tblAdjustments " & "WHERE TypeID = 20 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			tAtAGlance.fWithdrawal = rs.Fields("Total").Value
		End If
		
		rs.Close()
		
		strSQL = "SELECT Sum(Amount) as Total " & "FROM tblAdjustments " & "WHERE TypeID = 40 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			tAtAGlance.fInterest = rs.Fields("Total").Value
		End If
		
		rs.Close()
		
		strSQL = "SELECT Sum(Amount) as Total " & "FROM tblAdjustments " & "WHERE TypeID = 60 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			' This adds rather than assigns because AtAGlanceTotals has already added the Interest
			' field of Sell and Lighten rows.
			tAtAGlance.fInterestPaid = tAtAGlance.fInterestPaid + rs.Fields("Total").Value
		End If
		
		rs.Close()
		
		strSQL = "SELECT Sum(Amount) as Total " & "FROM tblAdjustments " & "WHERE TypeID = 70 and " & "Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " AND PortfolioID = " & CStr(tPortSettings.PortfolioID)
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		If Not IsDBNull(rs.Fields("Total").Value) Then
			tAtAGlance.fFees = rs.Fields("Total").Value
		End If
		
		rs.Close()
		
	End Sub
	
	''' <summary>
	''' Called once per ListView row. Only Buy and Pyramid rows count as trades. Sells and Lightens
	''' add qty × price and any interest. Brokerage is added for every row type whenever it is not
	''' Null.
	''' </summary>
	Sub AtAGlanceTotals(ByVal rs As DAO.Recordset)

		Select Case rs.Fields("Type").Value
			
			Case "Buy", "Pyramid"
				
				tAtAGlance.fBuys = tAtAGlance.fBuys + rs.Fields("Qty").Value * rs.Fields("Price").Value
				
				tAtAGlance.lTrades = tAtAGlance.lTrades + 1
				
			Case "Sell", "Lighten"
				
				tAtAGlance.fSells = tAtAGlance.fSells + rs.Fields("Qty").Value * rs.Fields("Price").Value
				
				If Not IsDBNull(rs.Fields("Interest").Value) Then
					tAtAGlance.fInterestPaid = tAtAGlance.fInterestPaid + rs.Fields("Interest").Value
				End If
				
		End Select
		
		If Not IsDBNull(rs.Fields("BROKERAGE").Value) Then
			tAtAGlance.fBrokerage = tAtAGlance.fBrokerage + rs.Fields("BROKERAGE").Value
		End If
		
	End Sub
	
	Function IsAdjustment(ByVal sType As String) As Boolean
		
		' Any type other than the five trade types counts as an adjustment, including unknown
		' types.
		IsAdjustment = sType <> "Buy" And sType <> "Pyramid" And sType <> "Sell" And sType <> "Lighten" And sType <> "Hedge"
		
	End Function
	
	''' <summary>
	''' Gives a display value its sign by type. For Buy and Pyramid, "-" is joined to the number
	''' and, with Option Strict Off, the text converts back to Double, so 1500 becomes -1500.
	''' Callers pass Abs values, so the sign depends only on the type. Hedge ignores fTotal and
	''' returns the signed fHedgePL.
	''' </summary>
	Function FormatColumn(ByVal fTotal As Double, ByVal sType As String, Optional ByVal fHedgePL As Double = 0) As Double
		
		Select Case sType
			
			Case "Buy", "Pyramid"
				
				FormatColumn = "-" & fTotal
				
			Case "Hedge"
				
				FormatColumn = fHedgePL
				
			Case Else
				
				FormatColumn = fTotal
				
		End Select
		
	End Function
	
    Function GetFontColour(ByVal sType As String) As System.Drawing.Color

        GetFontColour = RGB_BLACK

        Select Case sType

            ' Red marks the types that take money out; every other type stays black.
            Case "Buy", "Pyramid", "Withdraw", "Interest Paid", "Fees"
                GetFontColour = RGB_RED

        End Select

    End Function
	
	Private Sub frmTransact_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		
		Me.Tag = ""
		Me.Dispose(True)
		
	End Sub
	
	''' <summary>
	''' Strips the thousands separators from formatted label text so each value stays in a single
	''' CSV field when exported.
	''' </summary>
	Function RemoveComma(ByRef sString As String) As String
		
		RemoveComma = Replace(sString, ",", "")
		
	End Function
	
	''' <summary>
	''' Sets the pickers for fixed period choices only. Index 0 is the whole portfolio, 2 and 3 are
	''' the current and previous financial year for the exchange, and 5 and 6 are the current and
	''' previous calendar year. Other indexes, including the 8 chosen by ValueChanged, leave the
	''' pickers alone. Nothing is applied until cmdApply is clicked.
	''' </summary>
	Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
		
		' Raised while setting the pickers below so their ValueChanged events do not move the
		' combo back to index 8.
		m_FormLoad = True
		
		Dim dStartDate As Date
		Dim dEndDate As Date
		
		Select Case cboPeriod.SelectedIndex
			
			Case 0
				
				dStartDate = dAllStartDate
				dEndDate = dAllEndDate
				
			Case 2
				
                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dStartDate, dEndDate, PeriodType.CurrentYear)

            Case 3

                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dStartDate, dEndDate, PeriodType.PreviousYear)
				
			Case 5
				
				dStartDate = New Date(Year(Today), 1, 1)
				dEndDate = New Date(Year(Today), 12, 31)
				
			Case 6
				
                dStartDate = New Date(Year(Today) - 1, 1, 1)
				dEndDate = New Date(Year(Today) - 1, 12, 31)
				
			Case Else
				
				m_FormLoad = False
				Exit Sub
				
		End Select
		
		dtpFrom.Value = dStartDate
		dtpTo.Value = dEndDate
		
		m_FormLoad = False
		
	End Sub
	
	Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApply.Click
		
		If dtpFrom.Value > dtpTo.Value Then
			MsgBox("The 'From' date must be less than or equal to the 'To' date", MsgBoxStyle.Information)
			Exit Sub
		End If
		
		' The chosen range is clamped to the portfolio range. If clamping pushes the start past an
		' end the user picked before the portfolio began, the unclamped From date is restored. For
		' example, a portfolio starting 1 Mar with From 1 Jan and To 15 Feb ends up as 1 Jan..15
		' Feb.
		If dtpFrom.Value < dAllStartDate Then
			m_dStartDate = dAllStartDate
		Else
			m_dStartDate = dtpFrom.Value
		End If
		
		If dtpTo.Value > dAllEndDate Then
			m_dEndDate = dAllEndDate
		Else
			
			m_dEndDate = dtpTo.Value
			
			If (m_dStartDate > m_dEndDate) Then
				m_dStartDate = dtpFrom.Value
			End If
			
		End If
		
		' Runs with m_FormLoad False, so the opening balance is read from lstBalance and
		' lstBalance itself is not rebuilt.
		AddItemsToListView()
		
	End Sub
	
	Private Sub dtpFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFrom.ValueChanged, dtpTo.ValueChanged
		
		' Any picker change made by the user marks the period as index 8.
		If m_FormLoad = True Then Exit Sub
		
		cboPeriod.SelectedIndex = 8
		
	End Sub
	
	''' <summary>
	''' Each tCharts row becomes a "value,date" entry in List1 and its OADate serial in lstDates at
	''' the same index, the pairing GetSpecificDayValue relies on.
	''' </summary>
	Private Sub LoadPortfolioValues()
		
		List1.BeginUpdate()
		
		Dim i As Integer
		Dim dWeekendValue As Double
		Dim sRecord As String
		
		For i = 0 To UBound(tCharts)
			
			' Weekend values in the shared tCharts array are overwritten with the last weekday
			' value before them. A weekend at the very start gets 0.
			If Weekday(tCharts(i).dDate) = FirstDayOfWeek.Saturday Or Weekday(tCharts(i).dDate) = FirstDayOfWeek.Sunday Then
				tCharts(i).fPortValue = dWeekendValue
			Else
				dWeekendValue = tCharts(i).fPortValue
			End If
			
			sRecord = tCharts(i).fPortValue & "," & tCharts(i).dDate
			
			List1.Items.Add(sRecord)
			lstDates.Items.Add(CLng(tCharts(i).dDate.ToOADate))
			
		Next 
		
		List1.EndUpdate()
		
	End Sub
	
	Private Sub AddColumHeadings()
		
		clmX = ListView1.Columns.Add("", "Date", 75)
		clmX = ListView1.Columns.Add("Type", 100, HorizontalAlignment.Center)
		clmX = ListView1.Columns.Add("Code", 50, HorizontalAlignment.Center)
		clmX = ListView1.Columns.Add("", "Share Name", 80)
		clmX = ListView1.Columns.Add("Qty", 50, HorizontalAlignment.Right)
		clmX = ListView1.Columns.Add("Price", 75, HorizontalAlignment.Right)
		clmX = ListView1.Columns.Add("Costs", 50, HorizontalAlignment.Right)
		clmX = ListView1.Columns.Add("Market Value", 80, HorizontalAlignment.Right)
		
        ' The two margin columns appear only under this condition. AddItemsToListView must add its
        ' two matching sub-items under the same test, or later cells would shift into the wrong
        ' columns.
        If tPortSettings.Leveraged = True And ExchangeEnabledForLeverage(tPortSettings.MarketID) = True Then
            clmX = ListView1.Columns.Add("MVR", 60, HorizontalAlignment.Right)
            clmX = ListView1.Columns.Add("Margin Value", 75, HorizontalAlignment.Right)
        End If

        clmX = ListView1.Columns.Add("Total", 80, HorizontalAlignment.Right)
		clmX = ListView1.Columns.Add("Balance", 80, HorizontalAlignment.Right)
		clmX = ListView1.Columns.Add("", "Comments", 250)
		
	End Sub
	
	Private Sub AddItemsToListView()
		
		Dim rs As DAO.Recordset
		Dim dDates As Date
		
		Dim Margin As Double
		
		Dim strTotal As Double
		Dim Balance As Double
		
		Dim BalDate As Date
		
		Dim PrevBalance As Double
		
		Dim i As Integer
		Dim CountDays As Long
		Dim str1 As String
		Dim Total As Double
		Dim strSQL As String
		
		' A fresh local of the structure type, used only to reset tAtAGlance to all zeros before
		' totals are built up again.
		Dim UDTAtAGlance As UDTAtAGlance
		
		dDates = m_dStartDate
		BalDate = m_dStartDate
		PrevBalance = 0
		
		Dim bPortfolioIsLeveraged As Boolean
		
		bPortfolioIsLeveraged = ExchangeEnabledForLeverage(tPortSettings.MarketID)
		
		ListView1.Items.Clear()
		
        ' Rows are sorted by date so that the running Balance and lstBalance advance in date
        ' order.
        strSQL = "SELECT * FROM tblTransactions WHERE Date BETWEEN " & CStr(CLng(m_dStartDate.ToOADate)) & " AND " & CStr(CLng(m_dEndDate.ToOADate)) & " ORDER BY Date ASC, Type DESC"
		rs = dbRalsaVel.OpenRecordset(strSQL)
		
		tAtAGlance = UDTAtAGlance
		
		'Load balance value
		If m_FormLoad = False Then
            ' On a reapply the running balance starts from lstBalance on the day before the start
            ' date. On load it starts at 0.
            Balance = GetSpecificDayValue(DateAdd(DateInterval.Day, -1, m_dStartDate), False, lstBalance)
        End If
		
		ListView1.BeginUpdate()
		
		Do While Not rs.EOF
			
			'Update balance
			If dDates <> CDate(rs.Fields("Date").Value) And lstBalance.Items.Count = 0 And m_FormLoad = True And i = 1 Then
				
                CountDays = DateDiff(DateInterval.Day, dDates, rs.Fields("Date").Value) - 1
				lstBalance.Items.Add(CStr(Balance) & "," & CStr(dDates))
				PrevBalance = Balance
				BalDate = rs.Fields("Date").Value
				
			End If
			
			i = i + 1
			
			' Null or non-positive margins count as 100, so the later 100 / Margin division always
			' has a positive divisor and unleveraged rows keep their full value.
			If IsDBNull(rs.Fields("Margin").Value) Then
				Margin = 100
			Else
				If rs.Fields("Margin").Value > 0 Then
					Margin = rs.Fields("Margin").Value
				Else
					Margin = 100
				End If
			End If
			
			'Get Date, then Type of Transaction
			itmX = ListView1.Items.Add(Format(rs.Fields("Date").Value, g_sDateFormat))
			itmX.UseItemStyleForSubItems = False
			itmX.SubItems.Add(rs.Fields("Type").Value)
			itmX.SubItems.Add(rs.Fields("ShareCode").Value)
			itmX.SubItems.Add(rs.Fields("ShareName").Value)
			itmX.SubItems.Add(Format(rs.Fields("Qty").Value, "#,##0;-#,##0"))
			
			'Format numbers in Price column
			If rs.Fields("Type").Value = "Withdraw" Or rs.Fields("Type").Value = "Interest Paid" Or rs.Fields("Type").Value = "Fees" Then
				strTotal = -rs.Fields("Price").Value
			Else
				strTotal = rs.Fields("Price").Value
			End If
			
			itmX.SubItems.Add(Format(strTotal, g_sFormatPrice3Dec))
			itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetFontColour(rs.Fields("Type").Value)
			
			'Do not display brokerage for adjustments
			If IsDBNull(rs.Fields("BROKERAGE").Value) Then
				itmX.SubItems.Add("")
			Else
				itmX.SubItems.Add(Format(rs.Fields("BROKERAGE").Value, g_sFormatPrice))
			End If
			
			'Add data to Markey Value, MVR and Margin Value columns
			If IsAdjustment(rs.Fields("Type").Value) Then
				
				'Do not District Blank Cells
				itmX.SubItems.Add(" ")
				
				'Show Blank cells for MVR and Margin Value coloumns if Leveraged is True
                If tPortSettings.Leveraged = True And bPortfolioIsLeveraged = True Then
                    ' Blank placeholders keep the adjustment rows aligned with the two margin
                    ' columns.
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                End If

                'Process Adjustment "Withdraw", "Interest Paid"
                strTotal = rs.Fields("Qty").Value * rs.Fields("Price").Value

                ' For adjustments the Total cell is qty × price, negated for the money-out types.
                If rs.Fields("Type").Value = "Withdraw" Or rs.Fields("Type").Value = "Interest Paid" Or rs.Fields("Type").Value = "Fees" Then
                    strTotal = -strTotal
                End If

                itmX.SubItems.Add(Format(strTotal, g_sFormatPrice))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetFontColour(rs.Fields("Type").Value)
            Else

                If rs.Fields("Type").Value = "Hedge" Then
                    itmX.SubItems.Add(" ")
                Else
                    ' Market value is qty × price, and FormatColumn gives it its sign by type.
                    strTotal = rs.Fields("Qty").Value * rs.Fields("Price").Value
                    itmX.SubItems.Add(Format(FormatColumn(System.Math.Abs(strTotal), rs.Fields("Type").Value), g_sFormatPrice))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetFontColour(rs.Fields("Type").Value)
                End If

                If tPortSettings.Leveraged = True And bPortfolioIsLeveraged = True Then
                    itmX.SubItems.Add(CStr(Margin) & "%")

                    ' Margin value is market value × Margin/100; for example, 1000 × 5 at 40%
                    ' gives 5000 / 2.5 = 2000. For leveraged portfolios the brokerage below is
                    ' applied to this figure, not to the market value.
                    strTotal = strTotal / (100 / Margin)

                    itmX.SubItems.Add(Format(FormatColumn(System.Math.Abs(strTotal), rs.Fields("Type").Value), g_sFormatPrice))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetFontColour(rs.Fields("Type").Value)

                End If

                'Process Not Adjustment "Pyramids", "Buy", "Hedge", "Sell", "Lighten"

                If rs.Fields("Type").Value = "Sell" Or rs.Fields("Type").Value = "Lighten" Then
                    ' Sells and Lightens subtract brokerage, Buys and Pyramids add it, and a Hedge
                    ' uses its stored Total. For example, an unleveraged Buy of 5000 plus 30
                    ' brokerage shows as -5030.
                    strTotal = strTotal - rs.Fields("BROKERAGE").Value
                ElseIf (rs.Fields("Type").Value = "Hedge") Then
                    strTotal = rs.Fields("Total").Value
                Else
                    strTotal = strTotal + rs.Fields("BROKERAGE").Value
                End If

                If rs.Fields("Type").Value = "Hedge" Then
                    ' A Hedge keeps its own sign through fHedgePL and is coloured by profit or
                    ' loss, not by type.
                    itmX.SubItems.Add(Format(FormatColumn(System.Math.Abs(strTotal), rs.Fields("Type").Value, strTotal), g_sFormatPrice))
                    itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(strTotal)
                Else
                    itmX.SubItems.Add(Format(FormatColumn(System.Math.Abs(strTotal), rs.Fields("Type").Value), g_sFormatPrice))

                End If

                If rs.Fields("Type").Value <> "Hedge" Then itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetFontColour(rs.Fields("Type").Value)


            End If
			
			'By Removing comma, it will not affect the display of the entire list because you must display
			'all date when hovering over each transaction in the List1.
			str1 = itmX.SubItems(itmX.SubItems.Count - 1).Text
			'  Removing commas, if more than three groups of number are separated in thousand, must remove all commas
			'in cnvtxtToDbl function. This problem can be encoutered using the grouping function.
			Total = CnvtTextToDouble(str1)
			
			itmX.SubItems(itmX.SubItems.Count - 1).Text = str1
            ' The running balance adds the value parsed back from the Total cell's text, so it
            ' sums the signed, rounded amounts that are displayed.
            strTotal = Total

            'Calculating the Total from the price string [strTotal] iand converting the string to double.
            Balance = Balance + strTotal

            'Adding the [Balance] variable to the item sub items.
            itmX.SubItems.Add(Format(Balance, g_sFormatPrice))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = System.Drawing.Color.Black

            'Adding additional comments to items
            itmX.SubItems.Add(rs.Fields("Comments").Value)
			itmX.ToolTipText = rs.Fields("Comments").Value
			
			' Each row's trade totals are gathered here. DisplaySummary then adds the adjustment
			' totals after the loop.
			AtAGlanceTotals(rs)
			
            'Add balance after every transaction if form is first invoke and must not be updated on the second invoke.
            'Issues:
            '       Only one transaction is displayed in the list and the display is only one year.
            '       The two cases, one transaction for the whole year and no transaction for the whole year,
            '       are getting confuse here.
            '       The above use case has been fixed by putting condition if the Balance List Item has already
            '       updated on the first invoke and must not be updated on the second invoke. The second invoke
            '       will now check the number of items in the Balance List.

            If (dDates <> CDate(rs.Fields("Date").Value) And BalDate <> CDate(rs.Fields("Date").Value) And m_FormLoad = True) Then

                ' On load, when a row opens a new date, the balance held before this row is
                ' written into lstBalance for each day up to the tracked BalDate. The first time,
                ' the gap is measured from the day before the start up to the day before this row.
                ' The tracked dates then move forward.
                If BalDate = m_dStartDate Then
                    BalDate = DateAdd(DateInterval.Day, -1, rs.Fields("Date").Value)
                    UpdateBalanceList(DateAdd(DateInterval.Day, -1, dDates), BalDate, PrevBalance)
                Else
                    UpdateBalanceList(dDates, BalDate, PrevBalance)
                End If

                dDates = BalDate
                BalDate = rs.Fields("Date").Value
                PrevBalance = Balance
            Else
                PrevBalance = Balance
            End If
			
			rs.MoveNext()
			
		Loop 
		
		rs.Close()
		
		'Add balancing item when using form load for financial statement
		If m_FormLoad = True Then
			' After the last row the remaining days are filled through m_dEndDate, so later
			' lookups with lstBalance can find dates after the final transaction.
			UpdateBalanceList(dDates, BalDate, PrevBalance)
			UpdateBalanceList(BalDate, m_dEndDate, PrevBalance)
		End If
		
		ListView1.EndUpdate()
		
		' Runs last, because the summary depends on the tAtAGlance totals built in this pass.
		DisplaySummary(bShowMessages)
		
	End Sub
	
	''' <summary>
	''' Appends one row for each day strictly between the two dates, carrying the last row's balance
	''' (or Balance when the list is empty), then a row with Balance for CurrentBalanceDate. For
	''' example, 1 Jan to 4 Jan adds 2 Jan and 3 Jan, then 4 Jan. For equal or consecutive dates
	''' only the final row is added.
	''' </summary>
	Private Sub UpdateBalanceList(ByVal LastBalanceDate As Date, ByVal CurrentBalanceDate As Date, ByVal Balance As Double)
        Dim LastBalance As Double
        Dim CountDays As Long

        'Calculate Number of day between the date when the financial statement is first invoke and current update date minus 1 if dates are not equal.
        CountDays = DateDiff(DateInterval.Day, LastBalanceDate, CurrentBalanceDate) - 1

        'Assigning the Balance if the Balance Listbox is empty and must be equal to the Current Balance.
        If lstBalance.Items.Count = 0 Then
            LastBalance = Balance

        Else
            'Getting the value of the last rows of the Balance List.
            Dim sRecord() As String
            sRecord = Split(VB6.GetItemString(lstBalance, lstBalance.Items.Count - 1), ",")
            LastBalance = sRecord(0)
        End If

        'Loop and add the previous balance and dates to the balance listbox.
        For j As Long = 1 To CountDays
            ' Rows use the "value,date" form that GetSpecificDayValue splits, with the value
            ' first.
            lstBalance.Items.Add(CStr(LastBalance) & "," & DateAdd(DateInterval.Day, j, LastBalanceDate))
        Next

        'Adding last rows for different date transaction.
        lstBalance.Items.Add(CStr(Balance) & "," & CStr(CurrentBalanceDate))
    End Sub
End Class
