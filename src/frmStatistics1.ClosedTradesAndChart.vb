' Fills the closed-trades list, points the shared chart and quick-info references at whichever
' chart tab is open, and redraws the analysis lists when the analysis option changes. The tab
' handler sets SCX, QuickInfoView and m_ChartType, and the chart menu, mouse-move and export
' handlers all act through them, so a chart tab must have been selected before those run. The
' shared series-enumeration handler reads iEnumType, which the caller sets before calling
' EnumSeries, to decide what each reported series does: theme update, current-series lookup,
' existence check, indexed name lookup or counting.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AxSTOCKCHARTXLib
Imports System.Drawing.Printing

Partial Friend Class frmStatistics1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lvClosedTrades with one row per ClosedTradeInfo entry, then selects the first row
    ''' and fills lvTradeSeq for it through ShowLinkedTransactions with a fixed far-future date. The
    ''' leveraged columns appear only when the portfolio is leveraged and its exchange allows
    ''' leverage, and the market cap column appears only when g_bInHouse is set, so the column
    ''' headers must follow the same conditions.
    ''' </summary>
    Private Sub DisplayClosedTrades()

		Dim lNum As Integer
		
		
		lvClosedTrades.BeginUpdate
		lvClosedTrades.Items.Clear
		
		For lNum = 0 To UBound(ClosedTradeInfo)
			
			' While bFirstResize is set, dFirstBuy only ever moves earlier, so it must start at or
			' after every buy date to end up holding the earliest one.
			If bFirstResize Then
				If ClosedTradeInfo(lNum).BuyDate < dFirstBuy Then
					dFirstBuy = ClosedTradeInfo(lNum).BuyDate
				End If
			End If
			
			itmX = lvClosedTrades.Items.Add(Format(ClosedTradeInfo(lNum).BuyDate, g_sDateFormat))
			itmX.UseItemStyleForSubItems = False
			' The row keeps BuyID in Tag so a selected row can be traced back to its trade.
			itmX.Tag = ClosedTradeInfo(lNum).BuyID
			itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).SellDate, g_sDateFormat))
			itmX.SubItems.Add(ClosedTradeInfo(lNum).Code)
            itmX.SubItems.Add(ClosedTradeInfo(lNum).Sector)
            itmX.SubItems.Add(ClosedTradeInfo(lNum).EntryRisk)
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).ATRVE, "0.000"))
            itmX.SubItems.Add(ClosedTradeInfo(lNum).EntrySignal)
            itmX.SubItems.Add(ClosedTradeInfo(lNum).ExitSignal)
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).TotalBuys, g_sFormatPrice))
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).TotalSells, g_sFormatPrice))
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).Costs, g_sFormatPrice))
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).NetProfit, g_sFormatPrice))
			' Colours the subitem just added, the net profit, by its value through GetLabelColour;
			' the percentage columns below use the same pattern.
			itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(lNum).NetProfit)
            ' With this format, 0.125 shows as 12.50% and -0.05 as -5.00%.
            itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).ProfitR, "#,##0.00%;-#,##0.00%"))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(lNum).ProfitR)
            If tPortSettings.Leveraged And ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
                itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).ProfitL, "#,##0.00%;-#,##0.00%"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(lNum).ProfitL)
                itmX.SubItems.Add(Format(ClosedTradeInfo(lNum).ProfitM, "#,##0.00%;-#,##0.00%"))
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(ClosedTradeInfo(lNum).ProfitM)
            End If

            If g_bInHouse Then
                itmX.SubItems.Add(ClosedTradeInfo(lNum).MarketCap)
            End If

        Next lNum
		
		lvClosedTrades.Items.Item(0).Selected = True
		
		lvClosedTrades.EndUpdate()

        ShowLinkedTransactions(lvClosedTrades, lvTradeSeq, #1/1/2099#)

    End Sub
	
	''' <summary>
	''' Deselects every item; an empty list leaves the loop with nothing to do.
	''' </summary>
	Private Sub ClearLVSelection(ByVal lv As System.Windows.Forms.ListView)
		
		Dim lNum As Integer
		
		For lNum = 0 To lv.Items.Count - 1
			lv.Items(lNum).Selected = False
		Next lNum
		
	End Sub
	
	Private Sub lvTradeSeq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvTradeSeq.Click
		
		cmdEdit.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Both charts share this handler, so the sender is cast back to the chart that raised the
	''' event, and Case 1 themes that chart.
	''' </summary>
	Private Sub SCXByTime_EnumSeriesEvent(ByVal eventSender As Object, ByVal eventArgs As _DStockChartXEvents_EnumSeriesEvent) Handles SCXByTime.EnumSeriesEvent, SCXByTrade.EnumSeriesEvent
		
		Dim chart As AxSTOCKCHARTXLib.AxStockChartX = DirectCast(eventSender, AxSTOCKCHARTXLib.AxStockChartX)
		Select Case iEnumType
			Case 1
				UpdateChartThemes(chart, iPreviousPanel, eventArgs.panel, eventArgs.Name, "", iChartCount)
			Case 2
				'Get current series
				If eventArgs.panel = iCurrentPanel Then
					sSeriesName = eventArgs.Name
				Else
					'Do nothing
				End If
			Case 3
				If eventArgs.Name = sSelectedStock Then
					bChartExists = True
				Else
					'Do nothing
				End If
			' Counts series with X to pick the name at position iCurrentSeries, so the caller must
			' reset X before enumerating. Names without EMA lose their last six characters, so a
			' nine-character name such as ABC.Close becomes ABC.
			Case 4
				If iCurrentSeries = X Then
					If InStr(1, eventArgs.Name, "EMA") <> 0 Then
						sSeriesName = eventArgs.Name
					Else
						sSeriesName = VB.Left(eventArgs.Name, Len(eventArgs.Name) - 6)
					End If
				End If
				X = X + 1
			' Any other iEnumType only counts series, so iTotalSeries must be zeroed before
			' enumerating.
			Case Else
				'Get total number of series
				iTotalSeries = iTotalSeries + 1
		End Select
	End Sub
	
	''' <summary>
	''' Handles both type options: choosing type 1 forces display option 0 and disables the other
	''' two. Any change enables Apply.
	''' </summary>
	Private Sub optType_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optType_0.CheckedChanged, optType_1.CheckedChanged

		If optType_1.Checked Then
			optDisplay_0.Checked = True
			optDisplay_1.Enabled = False
			optDisplay_2.Enabled = False
		Else
			optDisplay_1.Enabled = True
			optDisplay_2.Enabled = True
		End If
		cmdApply.Enabled = True
	End Sub
	
	Private Sub GetSelectedSignals()

		Dim lNum As Integer
		
		' Clearing first keeps repeated calls from piling up duplicate signals.
		SelectedSignals.Clear()
		
		For lNum = 0 To lstEntrySignals.Items.Count - 1
            If lstEntrySignals.GetSelected(lNum) Then
                SelectedSignals.Add(lstEntrySignals.GetItemText(lstEntrySignals.Items.Item(lNum)))
            End If
        Next lNum
		
	End Sub
	
	''' <summary>
	''' Fills the quick-info panel for the record under the mouse on the active chart, showing that
	''' record's value and its move from the record before.
	''' </summary>
	Private Sub SCXByTime_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As _DStockChartXEvents_MouseMoveEvent) Handles SCXByTime.MouseMoveEvent, SCXByTrade.MouseMoveEvent

        Dim iRecord As Integer
        Dim dDate As Double
        Dim dClose As Double
        Dim dPrevious As Double
        Dim sFormat As String = ""

        If QuickInfoView.Visible Then

            QuickInfoView.GetFormName(Me)

            iCurrentPanel = SCX.CurrentPanel

            ' With iEnumType 2, enumeration sets sSeriesName to a series on iCurrentPanel. If no
            ' series matches, sSeriesName keeps its previous value.
            iEnumType = 2
            SCX.EnumSeries()

            ' Trims three characters from names that start with EMA and six from all others,
            ' matching the trimming in the enumeration handler.
            If VB.Left(sSeriesName, 3) = "EMA" Then
                QuickInfoView.SetNameCaption(VB.Left(sSeriesName, Len(sSeriesName) - 3))
            Else
                QuickInfoView.SetNameCaption(VB.Left(sSeriesName, Len(sSeriesName) - 6))
            End If

            dDate = SCX.GetJDate(sSeriesName, eventArgs.record)
            QuickInfoView.SetDateCaption(SCX.FromJulianDate(dDate))

            dPrevious = SCX.GetValue(sSeriesName, eventArgs.record)
            QuickInfoView.SetCloseCaption(FormatClose(dPrevious, sSeriesName, sFormat, iRecord))

            ' Record 1 has no earlier record, so it is compared with itself and shows no move.
            ' Note that dPrevious holds the pointed record's value and dClose holds the one before
            ' it.
            If eventArgs.record = 1 Then
                dClose = dPrevious
            Else
                dClose = SCX.GetValue(sSeriesName, eventArgs.record - 1)
            End If

            QuickInfoView.SetMoveCaption(dPrevious, dClose, sFormat, iRecord)

        End If

        Me.Cursor = Cursors.Default

    End Sub
	
	''' <summary>
	''' Tab 4 is the by-time chart and tab 5 the by-trade chart. Other tabs keep the last chart
	''' chosen, so the chart menus still act on that chart.
	''' </summary>
	Private Sub TabControl1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		
		
		If TabControl1.SelectedIndex = 4 Then
			SCX = SCXByTime
			QuickInfoView = UcQuickView1
			m_ChartType = 2
		ElseIf TabControl1.SelectedIndex = 5 Then 
			SCX = SCXByTrade
			QuickInfoView = UcQuickView2
			m_ChartType = 3
		End If
		
		Select Case TabControl1.SelectedIndex
			Case 0, 4, 5, 6
				cmdExport.Visible = False
			Case Else
				cmdExport.Visible = True
		End Select
		
		' Keeps the menu tick in step with the quick-info panel of the chart just chosen.
		If QuickInfoView.Visible Then
			mnuQuickInfo.Checked = True
		Else
			mnuQuickInfo.Checked = False
		End If
		
	End Sub
	
	Private Sub ToolStripMenuItem1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem1.Click
		
		QuickInfoView.Visible = False
		mnuQuickInfo.Checked = False
		
	End Sub
	
	Private Sub mnuCrossHair_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCrossHair.Click
		SCX.CrossHairs = True
	End Sub
	
	Private Sub mnuQuickInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuickInfo.Click
		DisplayQuickInfo(SCX, QuickInfoView, mnuQuickInfo)
	End Sub
	
	''' <summary>
	''' Sets Tag and m_nProcessType before opening the progress dialog. The progress maximum comes
	''' from tProfitByTime for the by-time chart and from tClosedCharts otherwise.
	''' </summary>
	Private Sub mnuExportValues_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportValues.Click

        Dim iProgressMax As Integer
        Dim FEP As frmProgress
		
		Tag = 2
        m_nProcessType = 99
		
        If m_ChartType = 2 Then
            iProgressMax = UBound(tProfitByTime)
        Else
            iProgressMax = UBound(tClosedCharts)
        End If

        FEP = New frmProgress(SCX, iProgressMax, m_ChartType)
		FEP.ShowDialog()

	End Sub
	
	Private Sub mnuThemeManager_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuThemeManager.Click

        Dim themes As frmThemes

        ' These counters drive theme updates in enumeration Case 1, so they are zeroed before the
        ' theme dialog runs.
        iPreviousPanel = 0
        iChartCount = 0

        themes = New frmThemes(SCX)
        themes.ShowDialog()

    End Sub
	
	''' <summary>
	''' A right-click on either chart opens the shared context menu at the cursor.
	''' </summary>
	Private Sub SCXByTime_OnRButtonUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SCXByTime.OnRButtonUp, SCXByTrade.OnRButtonUp
		ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
	End Sub
	
	''' <summary>
	''' Ignored while the form is loading. Otherwise it redraws the three analysis lists from the
	''' signal arrays, passing the trade count from element 0 of the all-trades array to both profit
	''' and loss lists, and selects each list's first row.
	''' </summary>
	Private Sub opyAnalyse_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opyAnalyse_0.CheckedChanged
		If Not m_FormLoad Then
			If opyAnalyse_0.Checked Then
				lvAnAllTrades.Items.Clear()
				lvAnProfitTrades.Items.Clear()
				lvAnLossTrades.Items.Clear()
				DisplayAllAnalysis(tAllSignalAnalysis, tProfitSignalAnalysis, tLossSignalAnalysis, lvAnAllTrades)
				DisplayProfitLossAnalysis(tProfitSignalAnalysis, tAllSignalAnalysis(0).lTrades, lvAnProfitTrades)
				DisplayProfitLossAnalysis(tLossSignalAnalysis, tAllSignalAnalysis(0).lTrades, lvAnLossTrades)
				'Select first item
				lvAnAllTrades.Items.Item(0).Selected = True
				lvAnProfitTrades.Items.Item(0).Selected = True
				lvAnLossTrades.Items.Item(0).Selected = True
			End If
		End If
	End Sub
	
	''' <summary>
	''' Does the same as the signal option, but uses the volume analysis arrays.
	''' </summary>
	Private Sub opyAnalyse_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opyAnalyse_2.CheckedChanged
		If Not m_FormLoad Then
			If opyAnalyse_2.Checked Then
				lvAnAllTrades.Items.Clear()
				lvAnProfitTrades.Items.Clear()
				lvAnLossTrades.Items.Clear()
				DisplayAllAnalysis(tAllVolAnalysis, tProfitVolAnalysis, tLossVolAnalysis, lvAnAllTrades)
				DisplayProfitLossAnalysis(tProfitVolAnalysis, tAllVolAnalysis(0).lTrades, lvAnProfitTrades)
				DisplayProfitLossAnalysis(tLossVolAnalysis, tAllVolAnalysis(0).lTrades, lvAnLossTrades)
				'Select first item
				lvAnAllTrades.Items.Item(0).Selected = True
				lvAnProfitTrades.Items.Item(0).Selected = True
				lvAnLossTrades.Items.Item(0).Selected = True
			End If
		End If
	End Sub
	
End Class
