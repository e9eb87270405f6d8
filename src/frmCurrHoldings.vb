'This form shows the holdings of shares in the selected portfolio.  The form can
'be used to display a pie chart of current holdings along graphical representations 
'Obviously these holdings change as the prices of shares alter or as trades are
'closed/entered.

'This form also contains all the Pyramid, Sell and edit functions for shares

Option Explicit On

Imports System.IO
Imports System.DateTime
Imports EntityLayerTM.Enumerators
Imports pdu.dataapi

''' <summary>
''' A form that lists every open trade in the current portfolio with its quantities, prices, profit
''' and daily move, and shows the linked transactions of the selected trade underneath. It also
''' draws a pie chart of the holdings by share, sector or risk, valued either by margin allocated or
''' by market value. ShowCurrentHoldings rebuilds the trade list and sets CashAvailable and
''' TotalMarketValue, which the option handlers then pass to DevelopPieChartData to refill
''' m_tPieData before DrawThePieChart renders it. The Buy, Pyramid, Sell and Edit buttons open their
''' dialogs and then call ReloadInformation, which rebuilds the list and reselects the trade that
''' was acted on. The FormLoad flag stays True until the end of the Load handler, and the resize and
''' option handlers check it so they do not draw while the form is still being built.
''' </summary>
Friend Class frmCurrHoldings
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Cleared only at the end of frmCurrHoldings_Load; while it is True, Resize builds the share
	''' pie data by toggling optShares instead of redrawing, and optShares and optMarketAllocated
	''' skip drawing.
	''' </summary>
	Dim FormLoad As Boolean = True
	''' <summary>
	''' Filled by DevelopPieChartData and read by DrawThePieChart, so the data must be rebuilt
	''' before each draw that needs a different chart type; it is erased when the form closes.
	''' </summary>
	Dim m_tPieData() As tPieChartData
	Private m_nPieChartType As Short
	Private m_fCashPerc As Double
	''' <summary>
	''' Set to 1 by the margin-allocated option and to 2 by the market-allocated option, and passed
	''' as the valuation type to DevelopPieChartData; it stays 0 until one of those options raises
	''' its event.
	''' </summary>
	Dim iUsingType As Short
	
	''' <summary>
	''' Passed to SortListView on every sort, so the column and direction of the last sort carry
	''' over between header clicks.
	''' </summary>
	Dim m_SortingColumn As ColumnHeader
	''' <summary>
	''' Recomputed as 90% of the pie picture box height on each resize or tab change; for example, a
	''' 400 pixel box gives a 360 pixel pie.
	''' </summary>
	Private PieDiameter As Integer
	Private CashAvailable As Double
	Private TotalMarketValue As Double

	Public Declare Auto Function BitBlt Lib "GDI32.DLL" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
	Public Declare Function GetWindowDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
	
	''' <summary>
	''' On the trade details tab this exports lvTradeDetails through frmProgress, with
	''' m_nProcessType set to 99 only for the time the dialog is open and reset to 0 afterwards; on
	''' the chart tab it prints the form instead.
	''' </summary>
	Private Sub btnCopyToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCopyToExcel.Click
		
		If TabControl1.SelectedIndex = 0 Then
			m_nProcessType = 99
			Me.Cursor = Cursors.WaitCursor
			Dim frmP As New frmProgress(lvTradeDetails)
			frmP.ShowDialog()
			Cursor = Cursors.Default
			m_nProcessType = 0
			If (modUtil.IsExcelInstalled = False) Then
				Exit Sub
			End If
			Me.Cursor = Cursors.WaitCursor
		Else
			PrintForm(Me, True)
		End If
		Me.Cursor = Cursors.Default
		
	End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Edits the first selected row of lvTransactions, whose Tag holds the transaction ID, and
	''' picks the dialog from the type text in that row's second column.
	''' </summary>
	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
		Dim i, j, k As Integer
		
		If (clsGALDEVIOLite.CanEditTransaction() = False) Then
			Exit Sub
		End If
		
		' Taken before any dialog opens, so ReloadInformation can reselect the same trade
		' afterwards.
		i = GetBuyID(lvTradeDetails)
		
		For k = 0 To lvTransactions.Items.Count - 1
			If lvTransactions.Items(k).Selected = True Then
				
				j = CInt(lvTransactions.Items(k).Tag)
				
				Exit For
			End If
		Next k
		
		' If no transaction row is selected the loop runs to the end and k equals the item count,
		' so nothing is edited.
		If k = lvTransactions.Items.Count Then Exit Sub
		If lvTransactions.Items(k).SubItems(1).Text = "Buy" Then
			Dim Prop As frmBuy
			
			Prop = New frmBuy(TransactionType.Edit, j)
			Prop.ShowDialog()
			
		ElseIf lvTransactions.Items(k).SubItems(1).Text = "Pyramid" Then 
			Dim Prop As frmPyramid
			
			Prop = New frmPyramid(j, TransactionType.Edit)
			Prop.ShowDialog()
			
		ElseIf lvTransactions.Items(k).SubItems(1).Text = "Lighten" Then 
			Dim Prop As frmSell
			
			Prop = New frmSell(TransactionType.Edit, -1, j, -1)
			Prop.ShowDialog()
			
		End If
		
		' Runs for any transaction type, even one that matched no dialog, so the list is always
		' rebuilt after an edit attempt.
		ReloadInformation(i)
		
	End Sub
	
	Private Sub cmdPyramid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPyramid.Click
		
		Dim Prop As frmPyramid
		Dim i As Integer
		
		If clsGALDEVIOLite.CanTakeNewTrade() = False Then Exit Sub
		
		i = GetBuyID(lvTradeDetails)
		
		' Stops here when the trade already has the number of pyramids allowed by the portfolio's
		' MaxPyramids setting.
		If ExceededTotalPyramids(i, tPortSettings.MaxPyramids, True) = True Then Exit Sub
		
		Prop = New frmPyramid(i, TransactionType.Add, -1)
		Prop.ShowDialog()
		
		ReloadInformation(i)
		
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		' Charts are saved under the user's documents folder; CreateDirectory does nothing when
		' the folder already exists.
		Dim sInitDir As String = g_ALTALIXMyDocsFolder & "RalsaVel\Charts\"   'sets the initial directory
		
		Directory.CreateDirectory(sInitDir)
		
		With dlgCHartSAve
			.Filter = "GALDEVIO3 TradeMaster Charts (*.jpg) |*.jpg"
			.FileName = ""
			.InitialDirectory = sInitDir
			
			' Cancelling the dialog saves nothing; otherwise the whole form is captured as a JPEG
			' at the chosen path.
			If .ShowDialog() <> DialogResult.Cancel Then
				SaveFormImage(Me, dlgCHartSAve.FileName, True, Imaging.ImageFormat.Jpeg)
				MsgBox("Chart successfully saved to: " & vbLf & vbLf & _
				    dlgCHartSAve.FileName, vbInformation + vbOKOnly)
			End If
		End With
		
	End Sub
	
	Private Sub cmdSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSell.Click
		
		Dim Prop As frmSell
		Dim i As Integer
		
		'Permitted to sell from current holdings screen
		
		i = GetBuyID(lvTradeDetails)
		
		' Unlike Buy and Pyramid, selling is not gated by CanTakeNewTrade here.
		Prop = New frmSell(TransactionType.Add, i, -1, -1)
		Prop.ShowDialog()
		
		ReloadInformation(i)
		
	End Sub
	
	Private Sub frmCurrHoldings_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		SaveFormSize(Me.Name, Me.Width, Me.Height)
	End Sub
	
	''' <summary>
	''' Column headings must be set up before ShowCurrentHoldings, because that method adds subitems
	''' in column order and hides the Risk column by its key.
	''' </summary>
	Private Sub frmCurrHoldings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Cursor = Cursors.WaitCursor
		ToolTip1.SetToolTip(Me.btnCreateSeries, "Select 'Portfolio' -> 'Profile' to automate this feature")
		
		lblProfitLoss.Text = "$0.00"
		lblProfitLossPerc.Text = "0.00%"
		SetLVColumnHeadings(lvTradeDetails, lvTransactions, True)
		
		ShowCurrentHoldings()
		
		Me.Text = "Open Trades - " & tPortSettings.PortfolioName
		If tPortSettings.Leveraged = True And _
			ExchangeEnabledForLeverage(tPortSettings.MarketID) = True Then
			fmUsing.Visible = True
		End If
		lblPortfolioName.Text = tPortSettings.PortfolioName
		
		Me.Cursor = Cursors.Default
		' After sorting by column 1, the first row is selected so the transactions list below is
		' filled for it straight away.
		SortListView(1, lvTradeDetails, m_SortingColumn)
		lvTradeDetails.Focus()
		If lvTradeDetails.Items.Count > 0 Then lvTradeDetails.Items.Item(0).Selected = True
		
		Dim lWhere, lRow As Integer
		Dim dtDateX As Date = New Date(2099, 1, 1)
		ShowLinkedTransactions(lvTradeDetails, lvTransactions, dtDateX)
		If lvTradeDetails.Items.Count > 0 Then lvTradeDetails.Items(0).Focused = True
		
		Me.Tag = 2 'Opened Tag
		
		TitleSetting()
		
		'Set the form height and width to its last closing position
		If SavedFormSize(Me.Name, lWhere, lRow) Then
			Me.Height = lRow
			Me.Width = lWhere
			Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Width) / 2)
			Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Height) / 2)
		End If
		
		FormLoad = False
		
		Me.Cursor = Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Builds the chart caption from the checked options, for example "Market value per Share"; if
	''' neither valuation option is checked the caption starts with "value per".
	''' </summary>
	Private Sub TitleSetting()
		
		Dim sTitle As String = String.Empty
		
		If OptMarginAllocated.Checked Then sTitle = "Margin Allocated "
		If optMarketAllocated.Checked Then sTitle = "Market "
		
		sTitle = sTitle & "value per "
		If optShares.Checked Then sTitle = sTitle & "Share"
		If optRisk.Checked Then sTitle = sTitle & "Risk"
		If optSectors.Checked Then sTitle = sTitle & "Sectors"
		
		lblMarketMargin.Text = sTitle
	End Sub
	
	''' <summary>
	''' Rebuilds lvTradeDetails from GetCurrHoldings and one database query per trade, fills the
	''' profit and portfolio labels, and sets CashAvailable and TotalMarketValue for the pie chart.
	''' It also clears lvTransactions, so callers must repopulate it for the selected trade.
	''' </summary>
	Private Sub ShowCurrentHoldings()
		Dim i As Short
		Dim tHoldings() As tCurrHoldings
		Dim rsGALDEVIO As DAO.Recordset
		Dim fMarginAmount, fMarginValue As Double
        Dim fAverageCost, fAvgCostPerc, fHoldingValue, fRisk As Double
		Dim dDailyMove As Double
		Dim fHoldingPerc, fProfitCash, fProfitCashTotal, fMarginAllocTotal, fYield As Double
		Dim X As Date
		Dim bExDivDividend As Boolean = False
		Dim dMarkValueProp As Double
		Dim bLeverageExchange As Boolean = ExchangeEnabledForLeverage(tPortSettings.MarketID)
		Dim sFilter As String
		Dim lNetPosition As Integer
        Dim fLeverage As Double
        Dim dblValueLeveraged, dblLeverageDiff As Double

        '--- For each of the open trades in the portfolio get the current holdings
        ReDim tHoldings(0)

        ' GetCurrHoldings leaves one more element than there are open trades, so an upper bound of
        ' 0 means no open trades and the loop below stops at UBound minus 1.
        Call GetCurrHoldings(tHoldings, 0, True)

        lvTradeDetails.Items.Clear()
        lvTransactions.Items.Clear()

        Me.Cursor = Cursors.WaitCursor

        '--- Check if theres a hedge trade open        
        If OpenHedgeTrade() Then
            lblHedgePV.Visible = True

            lblHedgePV.Text = Format(g_fPortfolioValue + g_fHedgePL, g_sFormatPrice)
            lblPortWithHedge.Visible = True
        End If

        ' With no open trades the buttons that act on a trade are disabled and the method returns
        ' before the pie data, CashAvailable and TotalMarketValue are touched, so those keep their
        ' earlier values.
        If UBound(tHoldings) = 0 Then
            lblProfitLoss.Text = ""
            lblProfitLossPerc.Text = ""
            lblPortfolio.Text = Format(g_fPortfolioValue, g_sFormatPrice)
            cmdPyramid.Enabled = False
            cmdSell.Enabled = False
            cmdEdit.Enabled = False
            btnCreateSeries.Enabled = False
            btnCopyToExcel.Enabled = False

            Exit Sub
        End If
        '---Create instance of CurrentHoldings class
        Dim oCurrentHoldings As CurrentHoldings = New CurrentHoldings()

        CashAvailable = oCurrentHoldings.GetCashAvailable()
        ''Call function which fills total Market value
        TotalMarketValue = GetTotalMarketValue(tHoldings)
        ' Builds initial pie data valued by market (type 2) using the current m_nPieChartType
        ' before any rows are added.
        Call DevelopPieChartData(m_tPieData, m_nPieChartType, m_fCashPerc, 2, CashAvailable, TotalMarketValue)

        For i = 0 To UBound(tHoldings) - 1
            'Get all of the share data for the current open trade.
            sFilter = "SELECT tblBuys.ID AS ID, tblBuys.TransactionDate AS DATE1, " & _
                    "tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, " & _
                    "tblBuys.SectorName as Sector_Name, tblBuys.AssetID as AssetID, " & _
                    "tblRiskNames.Name AS ENTRY_RISK, " & _
                    "tblBuys!Brokerage AS Brokerage, " & _
                    "tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE, " & _
                    "tblBuys!MVR AS MVR, " & _
                    "tblBuys!Interest AS Interest, " & _
                    "tblBuys!Levfactor AS LevFactor, " & _
            "tblBuys!PortLev as PortfolioLev, " & _
                    "tblBuys!ExDivFlag AS ExDividendFlag, " & _
                    "tblBuys!DivPaidFlag AS DiviPaidFlag, " & _
                    "tblBuys.AssetID as Asset_ID, " & _
                    "tblBuys.DB as Asset_DB " & _
                    "From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals " & _
                    "WHERE tblBuys.TradeRiskID=tblRiskNames.ID " & _
                    "And tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID " & _
                    "And tblBuys.ID = " & tHoldings(i).lBuyID & " ORDER BY tblBuys.ExDivFlag DESC"

            rsGALDEVIO = dbRalsaVel.OpenRecordset(sFilter)
            ' A trade that has no matching row in the joined tables stops the whole rebuild,
            ' leaving only the rows already added.
            If rsGALDEVIO.EOF Then
                MsgBox("Error In program" & vbCrLf & "Can not locate BuyID " & tHoldings(i).lBuyID, MsgBoxStyle.Critical)
                rsGALDEVIO.Close()
                Exit Sub
            End If
            ''---Cash Leveraged Functionality
            'Assuming MVR = Margin Value Rating
            '                 100% = 2 times cash
            '                 200% = 3 times cash and so on
            'If MVR is null or zero then assign value as 100 instead of zero
            If IsDBNull(rsGALDEVIO.Fields("MVR").Value) Then
                dMarkValueProp = 100 'Changed MVR to 100 and assigned to same value
            ElseIf rsGALDEVIO.Fields("MVR").Value > 0 Then
                dMarkValueProp = CDbl(rsGALDEVIO.Fields("MVR").Value)
            Else
                dMarkValueProp = 100
            End If

            ' Net position is the original quantity plus later buys minus sells; for example, 1000
            ' + 500 - 200 gives 1300 shares.
            lNetPosition = CInt(tHoldings(i).lOrigQty + tHoldings(i).lBuyQty - tHoldings(i).lSellQty)
            'this is the cash allocated to the share allowing for exposure (not movement!)
            fMarginAmount = tHoldings(i).fMarginAllocated
            fHoldingValue = lNetPosition * tHoldings(i).fAvePriceCurr
            'the HV can only be 2% below the buy exposure, otherwise the trade
            'will be stopped out so the max fall would be 2% of the holding value
            fMarginValue = fHoldingValue - tHoldings(i).fTotalExposure - tHoldings(i).fCosts 'This is the current value of the cash allocated to the trade
            'for leveraged exchanges
            '                 allocated cash no longer after the max allowable loss
            '                 occurs at 2% and not -100% at MVR>to 100
            If tPortSettings.Leveraged And bLeverageExchange Then
                fAvgCostPerc = 0
                If fMarginAmount <> 0 Then
                    ' The fraction of the allocated cash gained or lost, for example 170 / 2500 =
                    ' 6.8%; it stays 0 when no margin is allocated.
                    fAvgCostPerc = fMarginValue / fMarginAmount 'this is the allocated cash +/- movement
                End If
            End If
            ''allowing for levfactor and porfolio leverage times number of shares held
            ''               = left in port cash 
			If rsGALDEVIO.Fields("PortfolioLev").Value <> 0 Then
	            fLeverage = CDbl(rsGALDEVIO.Fields("PortfolioLev").Value)
			ElseIf rsGALDEVIO.Fields("LevFactor").Value <> 0 Then
				fLeverage = CDbl(rsGALDEVIO.Fields("LevFactor").Value)
			Else
				fLeverage = 1
			End If
			' With 5000 exposure and a leverage of 2 this gives 170 / 2500 = 6.8%.
			fProfitCash = fMarginValue / (tHoldings(i).fTotalExposure / fLeverage)
            ' Profit as a fraction of the cost paid; for 1300 shares at 3.85 paid this is 170 /
            ' 5005, about 3.40%.
            fAverageCost = fMarginValue / (lNetPosition * tHoldings(i).fAvePricePaid)
            fYield = fYield + fAverageCost
            fHoldingPerc = fHoldingValue / (TotalMarketValue + CashAvailable)
            ' The margin value is rounded to two decimals before it is added, so the total is
            ' built from the same values shown in each row.
            fProfitCashTotal = fProfitCashTotal + CDbl(Format(fMarginValue, "0.00"))
            fMarginAllocTotal = fMarginAllocTotal + tHoldings(i).fMarginAllocated
            X = CDate("01/01/1901")
            lvTradeDetails.SmallImageList = frmSplash.ImageList1
            lvTradeDetails.ShowItemToolTips = True

            ' A flag value of -1 is a True boolean from the database; unpaid ex-dividend rows get
            ' image 0 and paid rows get image 1, and the tooltip is set only when GetDivDate finds
            ' a date.
            If rsGALDEVIO.Fields("ExDividendFlag").Value = -1 And rsGALDEVIO.Fields("DiviPaidFlag").Value = 0 Then
                itmX = lvTradeDetails.Items.Add("", 0)
                If GetDivDate(rsGALDEVIO.Fields("Asset_ID").Value, ConvertNGDatabase(rsGALDEVIO.Fields("Asset_DB").Value), True, X) Then
                    itmX.ToolTipText = rsGALDEVIO.Fields("Share_Code").Value & ": Ex-Dividend on " & X
                End If
                ' An unpaid ex-dividend row always makes the icon column visible, while a paid row
                ' does so only when its paid date was found.
                bExDivDividend = True
            ElseIf rsGALDEVIO.Fields("ExDividendFlag").Value = -1 And rsGALDEVIO.Fields("DiviPaidFlag").Value = -1 Then
                itmX = lvTradeDetails.Items.Add("", 1)
                If GetDivDate(rsGALDEVIO.Fields("Asset_ID").Value, ConvertNGDatabase(rsGALDEVIO.Fields("Asset_DB").Value), False, X) Then
                    itmX.ToolTipText = rsGALDEVIO.Fields("Share_Code").Value & " dividend paid on " & X
                    bExDivDividend = True
                End If
            Else
                itmX = lvTradeDetails.Items.Add("")
            End If
            itmX.UseItemStyleForSubItems = False

            ' The trade's buy ID is kept in the row Tag, which GetBuyID and ReloadInformation use
            ' to identify the trade.
            itmX.Tag = rsGALDEVIO.Fields("ID").Value
            itmX.SubItems.Add(Format(rsGALDEVIO.Fields("Date1").Value, g_sDateFormat))
            itmX.SubItems.Add(rsGALDEVIO.Fields("Share_Code").Value)
            itmX.SubItems.Add(rsGALDEVIO.Fields("Share_Name").Value)
            itmX.SubItems.Add(rsGALDEVIO.Fields("SECTOR_NAME").Value)
            itmX.SubItems.Add(rsGALDEVIO.Fields("ENTRY_RISK").Value)
            itmX.SubItems.Add(Format(lNetPosition, "0"))
            itmX.SubItems.Add(Format(tHoldings(i).fAvePricePaid, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(fMarginAmount, g_sFormatPrice))

            ' The Risk column exists only for leveraged portfolios on exchanges enabled for
            ' leverage, so the number of subitems in each row depends on this setting.
            If tPortSettings.Leveraged And bLeverageExchange Then
                If fHoldingValue <> 0 Then

                    dblValueLeveraged = tHoldings(i).fMarginAllocated / (dMarkValueProp / 100)
                    dblLeverageDiff = dblValueLeveraged - tHoldings(i).fMarginAllocated
                    ' With MVR 200 and 2500 allocated, the leveraged value is 1250 and the
                    ' difference is -1250, so against a holding value of 5200 the risk is 1 +
                    ' 0.2404, shown as 124.04%; an MVR of 100 gives exactly 100%.
                    fRisk = 1 - (dblLeverageDiff / fHoldingValue)
                    itmX.SubItems.Add(Format(fRisk, "percent"))

                Else
                    itmX.SubItems.Add(Format(0, "percent"))
                End If

            End If

            itmX.SubItems.Add(Format(tHoldings(i).fAvePriceCurr, g_sFormatPrice3Dec))
            itmX.SubItems.Add(Format(fHoldingValue, g_sFormatPrice))
            itmX.SubItems.Add(Format(fMarginValue, g_sFormatPrice)) 'net profit.
            ' Each colour is set on the subitem just added by indexing the last subitem, which
            ' stays correct whether or not the optional leveraged columns are present.
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fMarginValue)
            itmX.SubItems.Add(Format(fAverageCost, "#,##0.00%;-#,##0.00%")) 'profit percentage on investment
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fAverageCost)
            If tPortSettings.Leveraged And bLeverageExchange Then
                itmX.SubItems.Add(Format(fProfitCash, "#,##0.00%;-#,##0.00%")) 'net profit % on allocated cash
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fAvgCostPerc)
                itmX.SubItems.Add(Format(fAvgCostPerc, "#,##0.00%;-#,##0.00%")) 'net profit %, allows for allocated cash, stop out only after 2% loss
                itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(fAvgCostPerc)
            End If
            ' The daily move is read for the asset through CurrentHoldings, using the trade's
            ' entry date.
            dDailyMove = oCurrentHoldings.GetDailyMove(rsGALDEVIO.Fields("Asset_ID").Value, ConvertNGDatabase(rsGALDEVIO.Fields("Asset_DB").Value), rsGALDEVIO.Fields("Date1").Value)
            itmX.SubItems.Add(Format(dDailyMove, "#,##0.00%;-#,##0.00%"))
            itmX.SubItems(itmX.SubItems.Count - 1).ForeColor = GetLabelColour(dDailyMove)
            ' This is the holding's share of market value plus available cash; with 5200 out of a
            ' 52000 total it shows 10.00%.
            itmX.SubItems.Add(Format(fHoldingPerc, "#,##0.00%;-#,##0.00%"))

            rsGALDEVIO.Close()
            rsGALDEVIO = Nothing
        Next i
        lblProfitLoss.Text = Format(fProfitCashTotal, g_sFormatPrice)
        ' The overall percentage is total net profit over total margin allocated across all listed
        ' trades.
        lblProfitLossPerc.Text = Format(fProfitCashTotal / fMarginAllocTotal, "#0.00%;-#0.00% ")


        ' A total of exactly zero is shown in red.
        If fProfitCashTotal > 0 Then
            lblProfitLoss.ForeColor = RGB_GREEN
            lblProfitLossPerc.ForeColor = RGB_GREEN
        Else
            lblProfitLoss.ForeColor = RGB_RED
            lblProfitLossPerc.ForeColor = RGB_RED
        End If

        lblPortfolio.Text = Format(g_fPortfolioValue, g_sFormatPrice)

        ' The icon column is hidden by setting its width to 0 when no row has a dividend icon.
        If bExDivDividend Then
            lvTradeDetails.Columns.Item(0).Width = 15
        Else
            lvTradeDetails.Columns.Item(0).Width = 0
        End If
        ' When money management rules are set, the Risk column and the risk chart option are
        ' hidden.
        If tPortSettings.MoneyManagementRules <> 0 Then
            lvTradeDetails.Columns.Item("Risk").Width = 0
            optRisk.Visible = False
            Frame1.AutoSize = True
        End If


    End Sub
	
	Private Sub btnCreateSeries_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCreateSeries.Click
		Call CreateSeriesCurrentHoldings(True, False)
	End Sub
	
	Private Sub frmCurrHoldings_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Erase m_tPieData
		Me.Tag = "" 'Opened Tag
		Me.Dispose(True)
	End Sub
	
	''' <summary>
	''' Rebuilds the list and then selects the row whose Tag equals BuyID and refreshes its
	''' transactions; if the trade is no longer open, for example after a full sell, nothing is
	''' selected and lvTransactions stays empty.
	''' </summary>
	Private Sub ReloadInformation(ByVal BuyID As Integer)
		ShowCurrentHoldings()
		
		Dim k As Integer
		For k = 0 To lvTradeDetails.Items.Count - 1
			If BuyID = lvTradeDetails.Items(k).Tag Then
				' The row is selected by hand, so any selection left on the first row is cleared
				' first.
				lvTradeDetails.Items(0).Selected = False
				lvTradeDetails.Items(k).Selected = True
				lvTradeDetails.Focus()
				lvTradeDetails.Items(k).EnsureVisible()
				
				Dim X As Date = New Date(2099, 1, 1)
				ShowLinkedTransactions(lvTradeDetails, lvTransactions, X)
				Exit For
			End If
		Next k
		
		Me.Cursor = Cursors.Default
	End Sub
	
	''' <summary>
	''' Looks up the asset and its dividend list and uses only the last entry of that list. For an
	''' ex-dividend request it returns that entry's ex-date; for a paid request it returns the paid
	''' date only when it is earlier than 14 days from today. It returns False and leaves dDate
	''' unchanged when the asset is not found, the list is empty or the paid date is too far ahead.
	''' </summary>
	Public Function GetDivDate(ByVal AssetID As Integer, ByVal DB As Database, ByVal bExDiv As Boolean, ByRef dDate As Date) As Boolean
		Dim aAssetData As AssetInfo
        GetDivDate = False


        aAssetData = ngDB.GetAssetInfo(AssetID, DB)
        If (aAssetData Is Nothing) = True Then Exit Function
        Dim data As List(Of pdu.dataapi.DividendInfo) = ngDB.GetDividendInfo(aAssetData)


        If data.Count > 0 Then
            If bExDiv = True Then
                GetDivDate = True
                dDate = data(data.Count - 1).ExDate
            Else
                If data(data.Count - 1).PaidDate < DateAdd(DateInterval.Day, 14, DateTime.Today) Then
                    GetDivDate = True
                    dDate = data(data.Count - 1).PaidDate
                End If
            End If
        End If

    End Function
	
	''' <summary>
	''' Clicking a trade refreshes its transactions and disables Edit until a transaction row is
	''' picked.
	''' </summary>
	Private Sub lvTradeDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTradeDetails.Click
		Dim dtDateX As Date
		dtDateX = New Date(2099, 1, 1)
		ShowLinkedTransactions(lvTradeDetails, lvTransactions, dtDateX)
		cmdEdit.Enabled = False
	End Sub
	
	Private Sub lvTradeDetails_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvTradeDetails.ColumnClick
		SortListView(e.Column, lvTradeDetails, m_SortingColumn)
	End Sub
	
	''' <summary>
	''' Moves the selection one row up or down by hand and refreshes the transactions for the new
	''' row; Edit is disabled whenever a trade row is selected, and nothing happens if none is
	''' selected.
	''' </summary>
	Private Sub lvTradeDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvTradeDetails.KeyDown
		Dim i As Integer
		
		For i = 0 To lvTradeDetails.Items.Count - 1
			If lvTradeDetails.Items(i).Selected = True Then
				
				cmdEdit.Enabled = False
				Exit For
				
			End If
		Next i
		Dim dtDateX As Date
		If i = lvTradeDetails.Items.Count Then Exit Sub
		' The last row on Down and the first row on Up do not move the selection.
		If e.KeyCode = Keys.Down And i <> lvTradeDetails.Items.Count - 1 Then 
			lvTradeDetails.Items(i).Selected = False
			lvTradeDetails.Items(i + 1).Selected = True
            dtDateX = New Date(2099, 1, 1)
			ShowLinkedTransactions(lvTradeDetails, lvTransactions, dtDateX)
			
		ElseIf e.KeyCode = Keys.Up And i <> 0 Then 
			lvTradeDetails.Items(i).Selected = False
			lvTradeDetails.Items(i - 1).Selected = True
            dtDateX = New Date(2099, 1, 1)
			ShowLinkedTransactions(lvTradeDetails, lvTransactions, dtDateX)
		End If
	End Sub
	
	Private Sub lvTransactions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTransactions.Click
		cmdEdit.Enabled = True
	End Sub
	
	Private Sub lvTransactions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvTransactions.KeyDown
		cmdEdit.Enabled = True
	End Sub
	
	Private Sub frmCurrHoldings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Escape Then
			GetGALDEVIOHelp()
		End If
	End Sub
	
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		
		If TabControl1.SelectedIndex = 0 Then 'trade details
			btnCreateSeries.Enabled = True
			cmdSave.Visible = False
			btnCopyToExcel.Text = "&Export"
        Else
            ' Switching to the chart tab recomputes the pie size and reuses the resize handler to
            ' draw the chart.
            PieDiameter = CInt(picBoxPieChart.Height * 0.9)
            frmCurrHoldings_Resize(Nothing, New System.EventArgs())

            btnCreateSeries.Enabled = False
            cmdSave.Visible = True
            btnCopyToExcel.Text = "&Print"
        End If
		
	End Sub
	
	Private Sub optShares_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optShares.CheckedChanged
        ' Skipped when there is no market value, which also covers the empty-portfolio case; while
        ' loading, the data is built but drawing is left to the resize handler.
        If TotalMarketValue > 0 Then
            Call TitleSetting()
            If DevelopPieChartData(m_tPieData, 1, m_fCashPerc, iUsingType, CashAvailable, TotalMarketValue) Then
                If Not FormLoad Then
                    Call DrawPieChart(1)
                End If
            End If
        End If
	End Sub
	
	Private Sub optSectors_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSectors.CheckedChanged
		
		Call TitleSetting()
		If DevelopPieChartData(m_tPieData, 2, m_fCashPerc, iUsingType, CashAvailable, TotalMarketValue) Then
			Call DrawPieChart(2)
		End If
		
	End Sub
	
	Private Sub optRisk_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRisk.CheckedChanged
		
		Call TitleSetting()
		If DevelopPieChartData(m_tPieData, 3, m_fCashPerc, iUsingType, CashAvailable, TotalMarketValue) Then
			Call DrawPieChart(3)
		End If

	End Sub
	
	''' <summary>
	''' The margin option redraws as soon as it changes, even while the form is loading, whereas the
	''' market option below waits until loading has finished.
	''' </summary>
	Private Sub OptMarginAllocated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMarginAllocated.CheckedChanged
		Call TitleSetting()
		Call GetChartType()
        If OptMarginAllocated.Checked Then iUsingType = 1
        If DevelopPieChartData(m_tPieData, m_nPieChartType, m_fCashPerc, 1, CashAvailable, TotalMarketValue) Then
            Call DrawPieChart(1)
        End If
		
	End Sub
	
	Private Sub optMarketAllocated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMarketAllocated.CheckedChanged
		
		Call TitleSetting()
		Call GetChartType()
		If optMarketAllocated.Checked Then iUsingType = 2
		If Not FormLoad Then
			If DevelopPieChartData(m_tPieData, m_nPieChartType, m_fCashPerc, 2, CashAvailable, TotalMarketValue) Then
				Call DrawPieChart(2)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Starts from shares and lets the checked option override it, so the chart type is 1 (shares)
	''' when no option is checked.
	''' </summary>
	Private Sub GetChartType()
		'1= shares 2= sectors 3=risk
		
		'----If non of the options are clicked at start of screen,
		m_nPieChartType = 1
		
		If optShares.Checked = True Then m_nPieChartType = 1
		If optSectors.Checked = True Then m_nPieChartType = 2
		If optRisk.Checked = True Then m_nPieChartType = 3
	End Sub
	
	Private Sub frmCurrHoldings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PieDiameter = CInt(picBoxPieChart.Height * 0.9)

        ' While loading, optShares is unchecked and checked again so its CheckedChanged handler
        ' fires and builds share data; the chart is then drawn only if there is market value.
        If TabControl1.SelectedIndex = 1 Or FormLoad Then 'pie chart
            If Not FormLoad Then
                Call DrawThePieChart(Me, m_tPieData, picBoxPieChart, picBoxLegends, PieDiameter, True, CashAvailable, TotalMarketValue, 1)
            Else
                optShares.Checked = False
                optShares.Checked = True
                If TotalMarketValue > 0 Then
                    Call DrawThePieChart(Me, m_tPieData, picBoxPieChart, picBoxLegends, PieDiameter, False, CashAvailable, TotalMarketValue, 1)
                End If
            End If
        End If
	End Sub
	
	''' <summary>
	''' Sums net quantity times current average price for every element up to the upper bound; for
	''' example, 1300 shares at 4.00 plus 500 at 2.00 gives 6200.
	''' </summary>
	Private Function GetTotalMarketValue(ByVal CurrHold() As tCurrHoldings) As Double
		Dim TotalMktValue As Double
		Dim i As Integer
		
		For i = 0 To UBound(CurrHold)
			TotalMktValue = TotalMktValue + (CurrHold(i).lOrigQty + CurrHold(i).lBuyQty - CurrHold(i).lSellQty) * CurrHold(i).fAvePriceCurr
		Next
		
		GetTotalMarketValue = TotalMktValue
	End Function
	
	''' <summary>
	''' Draws the chart from the current m_tPieData, with Index giving the chart type (1 shares, 2
	''' sectors, 3 risk) as the option handlers pass it.
	''' </summary>
	Private Sub DrawPieChart(ByVal Index As Integer)
		
		DrawThePieChart(Me, m_tPieData, picBoxPieChart, picBoxLegends, PieDiameter, False, CashAvailable, TotalMarketValue, Index)
		
	End Sub
End Class
