' Shows the results of closed hedge trades over a chosen date range, with summary statistics on
' the first tab and one row per trade in a list view on the second. On load it sets the date
' pickers to the portfolio's full range, builds the list columns, loads the period choices and
' displays whatever the shared tClosedTrades and ClosedTradeInfo data already hold. Picking a
' period or editing a date only enables Apply. Apply writes the range into ClosedInfo, runs
' frmProgress modally and redraws both tabs only when ProgressBarComplete is set. The flags
' m_FormLoad and m_UpdatingCombo keep the combo and date-picker handlers from firing each other or
' acting during load.
Option Strict Off
Option Explicit On
Friend Class frmHedgeClosed
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Both bounds are fixed when the form is constructed, and the "All" period and the initial
    ''' picker values reuse them.
    ''' </summary>
    Private dFirstBuy As Date = GetPortfolioStartDate()
	Private dLastSell As Date = Today.Date
	''' <summary>
	''' Stays True until the end of Load, so that while the form is loading the combo handler skips
	''' recalculating dates.
	''' </summary>
	Private m_FormLoad As Boolean = True
	''' <summary>
	''' Stays True while the combo handler writes the pickers, so their ValueChanged handler does
	''' not treat the change as a manual edit. It starts True so the picker assignments in Load are
	''' also ignored.
	''' </summary>
	Private m_UpdatingCombo As Boolean = True
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub
	
	Private Sub btnPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintForm.Click
		If TabControl1.SelectedIndex = 0 Then
			PrintForm(Me, True)
		ElseIf TabControl1.SelectedIndex = 1 Then
			'print listview
			If lvTrans.Items.Count = 0 Then
				MessageBox.Show("There are no trades to export", "No Trades", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				Me.Tag = 2
				m_nProcessType = 99
                Dim frm = New frmProgress(lvTrans)
                frm.ShowDialog()
            End If
		End If
    End Sub

	Private Sub cboPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
		Dim fromDate As Date
		Dim toDate As Date
		
		If Not m_FormLoad Then
			m_UpdatingCombo = True
			
			With cboPeriod
				' Indices 1 and 4, and any index above 6, fall to Case Else and keep the current
				' picker values. For the calendar cases, if today falls in year Y, Current gives 1
				' Jan Y to 31 Dec Y and Previous gives 1 Jan Y-1 to 31 Dec Y-1.
				Select Case .SelectedIndex
					Case 0 'All
						fromDate = dFirstBuy
						toDate = dLastSell
					Case 2 'Current Financial Year
                        ' fromDate and toDate start at Date's default value, and both
                        ' financial-year cases leave filling them to SetPeriodRangeFinancialYear
                        ' for the portfolio's exchange.
                        SetPeriodRangeFinancialYear(tPortSettings.Exchange, fromDate, toDate, PeriodType.CurrentYear)
					Case 3 ' Previous Financial Year
                        SetPeriodRangeFinancialYear(tPortSettings.Exchange, fromDate, toDate, PeriodType.PreviousYear)
					Case 5 'Current Calendar Year
						fromDate = New Date(Year(Today), 1, 1)
						toDate = New Date(Year(Today), 12, 31)
					Case 6 ' Previous Calendar Year
						fromDate = New Date(Year(Today) - 1, 1, 1)
						toDate = New Date(Year(Today) - 1, 12, 31)
					Case Else 'Other
						fromDate = Me.dtpFrom.value
						toDate = Me.dtpTo.value
				End Select
				
				Me.dtpFrom.Value = fromDate
				Me.dtpTo.Value = toDate
				
				' Choosing a period only stages the range, and no data is recalculated until Apply
				' is pressed.
				cmdApply.Enabled = True
			End With
		End If
		
		m_UpdatingCombo = False
	End Sub

	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		'common button_click for date range boxes
        Dim frm

        'ensure date range is at least one period long
        If dtpFrom.Value > dtpTo.Value Then
            MsgBox("The 'From' date must be before the 'To' date.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'set date range
        ClosedInfo.bFirstLoad = False
        ClosedInfo.dStartDate = dtpFrom.Value
        ClosedInfo.dEndDate = dtpTo.Value

        ClosedInfo.bNoTrades = False
        m_nProcessType = PROCESS_HEDGE_CLOSED_TRADES
        frm = New frmProgress
        frm.ShowDialog()
		
		' Both display routines read the shared result data, and if the run did not complete the
		' previous results stay on screen.
		If ProgressBarComplete = True Then
			DisplaySummaryResults()
			DisplayClosedTrades()
		End If
		
		' Apply is disabled after every run, whether or not it completed, until a period or date
		' changes again.
		cmdApply.Enabled = False
    End Sub

    Private Sub frmHedgeClosed_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Load reads this size back through SavedFormSize.
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub
	
	Private Sub frmHedgeClosed_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'load up all of the labels and the trades
		Dim FormHeight As Integer
		Dim FormWidth As Integer
		
		RegionalizeDatePickers()
		
		'call function to set dates to entire portfolio range
		Me.dtpFrom.Value = dFirstBuy
		Me.dtpTo.Value = dLastSell
		
		'load listview with headings
		Call AddLVColumnHeadings()
		
		'load the period options
		Call Functions.LoadPeriodOptions(Me.cboPeriod)
		
		'colours
		Me.lblHeadProfitTrades.ForeColor = RGB_GREEN
		Me.lblProfTradesAmt.ForeColor = RGB_GREEN
		Me.lblProfTradesAmtAve.ForeColor = RGB_GREEN
		Me.lblProfTradesAmtPerc.ForeColor = RGB_GREEN
		
		Me.lblHeadLossTrades.ForeColor = RGB_RED
		Me.lblLossTradesAmt.ForeColor = RGB_RED
		Me.lblLossTradesAmtAve.ForeColor = RGB_RED
		Me.lblLossTradesAmtPerc.ForeColor = RGB_RED
		
		' The form opens showing the existing shared results before any Apply is pressed.
		Call DisplaySummaryResults()
		Call DisplayClosedTrades()
		
		If SavedFormSize(Me.Name, FormWidth, FormHeight) = True Then
			Me.Height = FormHeight
			Me.Width = FormWidth
			' The form is centred on the primary screen's working area, so a working area 1920
			' wide with a form 1000 wide gives Left = 460.
			Me.Left = ((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
			Me.Top = ((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
		End If
		
		' Cleared last so the combo handler only reacts once all load work is finished.
		m_FormLoad = False
	End Sub
	
	Private Sub RegionalizeDatePickers()
		'set date formats
        CultureHelper.RegionalizeDatePicker(dtpFrom)
        CultureHelper.RegionalizeDatePicker(dtpTo)
	End Sub
	
	Private Sub frmHedgeClosed_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Clears the Tag value that the export path sets to 2.
		Me.Tag = ""
		Me.Dispose(True)
	End Sub
	
	''' <summary>
	''' Adds 13 columns in a fixed order. DisplayClosedTrades adds sub-items in the same order, so
	''' any added or moved column needs a matching change there.
	''' </summary>
	Public Sub AddLVColumnHeadings()
        clmX = lvTrans.Columns.Add("", "Entry Date", 70)
        clmX = lvTrans.Columns.Add("", "Exit Date", 70)
        clmX = lvTrans.Columns.Add("", "Code", 55, HorizontalAlignment.Center, "")
        clmX = lvTrans.Columns.Add("", "Share Name", 80)
        clmX = lvTrans.Columns.Add("", "Entry Signal", 100, HorizontalAlignment.Left, "")
        clmX = lvTrans.Columns.Add("", "Exit Signal", 100, HorizontalAlignment.Left, "")
        clmX = lvTrans.Columns.Add("", "Cycle", 40, HorizontalAlignment.Center, "")
        clmX = lvTrans.Columns.Add("", "Factor", 45, HorizontalAlignment.Center, "")
        clmX = lvTrans.Columns.Add("", "Total Buys", 70, HorizontalAlignment.Right, "")
        clmX = lvTrans.Columns.Add("", "Total Sells", 70, HorizontalAlignment.Right, "")
        clmX = lvTrans.Columns.Add("", "Interest", 60, HorizontalAlignment.Right, "")
        clmX = lvTrans.Columns.Add("", "Net Profit", 65, HorizontalAlignment.Right, "")
        clmX = lvTrans.Columns.Add("", "Profit %", 55, HorizontalAlignment.Right, "")
    End Sub
	
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		btnPrintForm.Visible = True
		
		' Tab 0 makes the shared button print the form, and any other tab makes it export the
		' list, matching the branches in btnPrintForm_Click.
		If TabControl1.SelectedIndex = 0 Then 'summary
			btnPrintForm.Text = "&Print"
			Me.ToolTip1.SetToolTip(btnPrintForm, "")
			btnPrintForm.Visible = True
			Me.ToolTip1.SetToolTip(btnPrintForm, "Print Form")
		Else 'trades
			btnPrintForm.Text = "&Export"
			Me.ToolTip1.SetToolTip(btnPrintForm, "Export Transactions")
		End If
	End Sub
	
	''' <summary>
	''' Every figure comes from tClosedTrades, and each average or percentage with a zero divisor
	''' shows 0 instead. Totals add fTotalLoss to fTotalProfit. For example, a profit of 500 over 2
	''' trades and a loss of -300 over 3 trades give averages of 250 and -100, and a total of 200
	''' over 5 trades, averaging 40.
	''' </summary>
	Private Sub DisplaySummaryResults()
		
		'display trade averages for periods (totals, profit trades, losing
		'trades and percentage trades)
		Me.lblProfTradesNumber.Text = CStr(tClosedTrades.lProfitTrades)
		Me.lblLossTradesNumber.Text = CStr(tClosedTrades.lLossTrades)
		Me.lblTotalTradesNumber.Text = CStr(tClosedTrades.lTotalTrades)
		
		Me.lblProfTradesAmt.Text = Format(tClosedTrades.fTotalProfit, g_sFormatPrice)
		Me.lblLossTradesAmt.Text = Format(tClosedTrades.fTotalLoss, g_sFormatPrice)
		Me.lblTotalTradesAmt.Text = Format(tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss, g_sFormatPrice)
		Me.lblTotalTradesAmt.ForeColor = GetLabelColour(tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss)
		
		If tClosedTrades.lProfitTrades <> 0 Then
			Me.lblProfTradesAmtAve.Text = Format(tClosedTrades.fTotalProfit / tClosedTrades.lProfitTrades, g_sFormatPrice)
		Else
			Me.lblProfTradesAmtAve.Text = Format(0#, g_sFormatPrice)
		End If
		
		If tClosedTrades.lLossTrades <> 0 Then
			Me.lblLossTradesAmtAve.Text = Format(tClosedTrades.fTotalLoss / tClosedTrades.lLossTrades, g_sFormatPrice)
		Else
			Me.lblLossTradesAmtAve.Text = Format(0#, g_sFormatPrice)
		End If
		
		If tClosedTrades.lTotalTrades <> 0 Then
			Me.lblTotalTradesAmtAve.Text = Format((tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss) / tClosedTrades.lTotalTrades, g_sFormatPrice)
			Me.lblTotalTradesAmtAve.ForeColor = GetLabelColour((tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss) / tClosedTrades.lTotalTrades)
		Else
			Me.lblTotalTradesAmtAve.Text = Format(0#, g_sFormatPrice)
			Me.lblTotalTradesAmtAve.ForeColor = GetLabelColour(0#)
		End If
		
		' Percentages are amount divided by exposure, so a profit of 500 on an exposure of 10000
		' shows 5.00%.
		If tClosedTrades.fExposureProfit <> 0 Then
			Me.lblProfTradesAmtPerc.Text = Format(tClosedTrades.fTotalProfit / tClosedTrades.fExposureProfit, "percent")
		Else
			Me.lblProfTradesAmtPerc.Text = "0.00%"
		End If
		
		If tClosedTrades.fExposureLoss <> 0 Then
			Me.lblLossTradesAmtPerc.Text = Format(tClosedTrades.fTotalLoss / tClosedTrades.fExposureLoss, "percent")
		Else
			Me.lblLossTradesAmtPerc.Text = "0.00%"
		End If
		
		If tClosedTrades.fExposureTotal <> 0 Then
			Me.lblTotalTradesAmtPerc.Text = Format((tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss) / tClosedTrades.fExposureTotal, "percent")
			Me.lblTotalTradesAmtPerc.ForeColor = GetLabelColour((tClosedTrades.fTotalProfit + tClosedTrades.fTotalLoss) / tClosedTrades.fExposureTotal)
		Else
			Me.lblTotalTradesAmtPerc.Text = "0.00%"
			Me.lblTotalTradesAmtPerc.ForeColor = GetLabelColour(0#)
		End If
		
		If tClosedTrades.lProfitTrades <> 0 Then
			Me.lblProfTradesAveHold.Text = CnvtTextToInteger(CStr(tClosedTrades.lHoldProfit / tClosedTrades.lProfitTrades))
		Else
			Me.lblProfTradesAveHold.Text = "0"
		End If
		
		If tClosedTrades.lLossTrades <> 0 Then
			Me.lblLossTradesAveHold.Text = CnvtTextToInteger(CStr(tClosedTrades.lHoldLoss / tClosedTrades.lLossTrades))
		Else
			Me.lblLossTradesAveHold.Text = "0"
		End If
		
		' nSum is held as a Double so the hold average is not integer-divided, and it is reused
		' below for the profit ratio.
		Dim nSum As Double = tClosedTrades.lHoldProfit + tClosedTrades.lHoldLoss
		If tClosedTrades.lTotalTrades <> 0 Then
			Me.lblTotalTradesAveHold.Text = CnvtTextToInteger(CStr(nSum / tClosedTrades.lTotalTrades))
		Else
			Me.lblTotalTradesAveHold.Text = CStr(0)
		End If
		
		If tClosedTrades.lProfitTrades <> 0 Then
			Me.lblProfTradesAvePosition.Text = Format(tClosedTrades.fExposureProfit / tClosedTrades.lProfitTrades, g_sFormatPrice)
		Else
			Me.lblProfTradesAvePosition.Text = Format(0#, g_sFormatPrice)
		End If
		
		If tClosedTrades.lLossTrades <> 0 Then
			Me.lblLossTradesAvePosition.Text = Format(tClosedTrades.fExposureLoss / tClosedTrades.lLossTrades, g_sFormatPrice)
		Else
			Me.lblLossTradesAvePosition.Text = Format(0#, g_sFormatPrice)
		End If
		
		If tClosedTrades.lTotalTrades <> 0 Then
			Me.lblTotalTradesAvePosition.Text = Format((tClosedTrades.fExposureProfit + tClosedTrades.fExposureLoss) / _
				tClosedTrades.lTotalTrades, g_sFormatPrice)
		Else
			Me.lblTotalTradesAvePosition.Text = Format(0#, g_sFormatPrice)
		End If
		
		'now profit ratios, excluding costs etc
		If tClosedTrades.lTotalTrades <> 0 Then
			Me.lblProfitToTolalTrades.Text = Format(tClosedTrades.lProfitTrades / tClosedTrades.lTotalTrades, "percent")
		Else
			Me.lblProfitToTolalTrades.Text = "0.00%"
		End If
		
		' The ratio works out as fTotalProfit divided by the absolute value of fTotalLoss, because
		' both sides are divided by lLossTrades. For example, 500 and -250 give 2.000. With no
		' loss trades it shows 1.000, and with loss trades but a zero loss amount it shows 0.000.
		If tClosedTrades.lLossTrades = 0 Then
			'cant divide by 0, no loss trades
			Me.lblProfitRatio.Text = "1.000"
		Else
			If tClosedTrades.fTotalLoss = 0 Then
				'cant divide by 0, no loss amount
				Me.lblProfitRatio.Text = Format(0, "0.000")
			Else
				nSum = tClosedTrades.fTotalProfit / tClosedTrades.lLossTrades
				nSum = nSum / Math.Abs(tClosedTrades.fTotalLoss / tClosedTrades.lLossTrades)
				Me.lblProfitRatio.Text = Format(nSum, "0.000")
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Rebuilds the whole list from ClosedTradeInfo, index 0 through UBound, with redrawing
	''' suspended until EndUpdate.
	''' </summary>
	Private Sub DisplayClosedTrades()
		Dim nTrade As Integer
		
		With Me.lvTrans
			.BeginUpdate()
			.Items.Clear()
			
			For nTrade = 0 To UBound(ClosedTradeInfo)
                itmX = lvTrans.Items.Add(Format(ClosedTradeInfo(nTrade).BuyDate, g_sDateFormat))
                ' Without this, the per-cell colours set below for Net Profit and Profit % would
                ' be overridden by the row's style.
                itmX.UseItemStyleForSubItems = False

                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).SellDate, g_sDateFormat))
                itmX.SubItems.Add(ClosedTradeInfo(nTrade).Code)
                itmX.SubItems.Add(ClosedTradeInfo(nTrade).ShareName)
                itmX.SubItems.Add(ClosedTradeInfo(nTrade).EntrySignal)
                itmX.SubItems.Add(ClosedTradeInfo(nTrade).ExitSignal)
                itmX.SubItems.Add(CStr(ClosedTradeInfo(nTrade).HedgeCycle))
                itmX.SubItems.Add(CStr(ClosedTradeInfo(nTrade).HedgeFactor))
                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).TotalBuys, g_sFormatPrice))
                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).TotalSells, g_sFormatPrice))
                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).Costs, g_sFormatPrice))

                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).NetProfit, g_sFormatPrice))
                ' The colour is taken from the last sub-item added, so this line must stay
                ' directly after its Add.
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(nTrade).NetProfit)

                ' ProfitR is a fraction, so 0.125 is shown as 12.50%.
                itmX.SubItems.Add(Format(ClosedTradeInfo(nTrade).ProfitR, "#,##0.00%;-#,##0.00%"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(nTrade).ProfitR)
            Next
			
			If .Items.Count > 0 Then
				' The first row is selected whenever the list is not empty.
				.Items.Item(0).Selected = True
			End If
			.EndUpdate()
		End With
	End Sub
	
	''' <summary>
	''' Handles both pickers. Setting index 8 re-enters the combo handler, which falls to Case Else
	''' and writes the pickers' own values back. Because that handler sets m_UpdatingCombo first,
	''' this handler does not run again.
	''' </summary>
	Private Sub dtpFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.ValueChanged, dtpTo.ValueChanged
		If m_UpdatingCombo = False Then
			'additional test is to stop process being called twice with
			'combo list causing the date change (flicker)
			cboPeriod.SelectedIndex = 8
			cmdApply.Enabled = True
		End If
    End Sub
End Class
