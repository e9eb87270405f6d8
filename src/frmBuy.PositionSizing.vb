' Works out, checks and displays the size of a buy on the form, for ordinary entries (LongEntry)
' and for ETFs (ETFLongEntry). Both sizing routines take liquidity from ProspectInfo when it
' exists and skip sizing for the generic entry signal. Otherwise they fill tPosSize.Quantity from
' available margin, from the money management engine, or from what the user typed, then run a
' liquidity check and CalculateTradeValue. CalculateTradeValue derives brokerage, exposure, margin
' and trade value, and DoTradeValueChecks then sets the warning arrows. Failures go through
' SetNoTradeOptions, which puts NO_TRADE in lblCARPositionSize and the reason in the tooltip and
' comments. tPosSize.DisableOnChange is saved, held True while values are written, and restored
' afterwards.
#Region "   IMPORTS"

Imports RalsaVel.modStructures
Imports MoneyManagement
Imports MoneyManagement.ShortEntry
Imports MoneyManagement.LongEntry
Imports MoneyManagement.GenericMethods
Imports MoneyManagement.MMConstants
Imports EntityLayerTM

#End Region

Partial Friend Class frmBuy
	Inherits System.Windows.Forms.Form

#Region " GLOBAL  PROPERTIES"

#End Region

#Region "PRIVATE PROPERTIES"

	''' <summary>
	''' Groups a code string with its asset ID and a database handle, so the three can be passed
	''' around as one value.
	''' </summary>
	Private Structure CodeDetails
		Public Code As String
		Public AssetID As Integer
		Public DB As pdu.dataapi.Database
	End Structure
#End Region

#Region "PRIVATE METHODS"
	''' <summary>
	''' Sets trade value strcuture.
	''' </summary>
	Private Sub SetTradeValueStructure()

		' Copies references to the form's own controls into m_TradeValueStructure, which the entry
		' risk handler passes to CalculateCARPositionSize, so this must be called before that
		' handler runs.
		m_TradeValueStructure.txtQuantity = txtQuantity
		m_TradeValueStructure.txtBrokerage = txtBrokerage
		m_TradeValueStructure.lblTradeValue = lblTradeValue
		m_TradeValueStructure.txtPrice = txtPrice
		m_TradeValueStructure.lblExposure = lblExposure
		m_TradeValueStructure.lblMargin = lblMargin
		m_TradeValueStructure.picArrowAvailRed = picArrowAvailRed
		m_TradeValueStructure.picAvail = picAvail
		m_TradeValueStructure.picArrowAvailGreen = picArrowAvailGreen
		m_TradeValueStructure.picArrowMax = picArrowMax
		m_TradeValueStructure.picArrowBrokerage = picArrowBrokerage
		m_TradeValueStructure.picFull = picFull
		m_TradeValueStructure.DTPicker1 = DTPicker1
		m_TradeValueStructure.lblMaxPosSize = lblMaxPosSize
		m_TradeValueStructure.lblMarginAvail = lblMarginAvail
		m_TradeValueStructure.FormName = Me.Name

	End Sub

	''' <summary>
	''' Sets leverage structure.
	''' </summary>
	Private Sub SetLeverageStructure()

		' Gathers the exposure, leverage, margin and MVR labels and the MVR percentage box into
		' m_LeverageStructure, so shared leverage code can reach this form's controls.
		m_LeverageStructure.lblExp = lblExp
		m_LeverageStructure.lblExposure = lblExposure
		m_LeverageStructure.lblLev = lblLev
		m_LeverageStructure.lblLeverage = lblLeverage
		m_LeverageStructure.lblMargin = lblMargin
		m_LeverageStructure.lblMarginValue = lblMarginValue
		m_LeverageStructure.lblMVR = lblMVR
		m_LeverageStructure.txtMVRPerc = txtMVRPerc

	End Sub

	''' <summary>
	''' Converts stock exchange name.
	''' </summary>
	''' <param name="ExchangeName"></param>
	''' <returns></returns>
	Private Function ConvertStockExchangeName(ExchangeName As String) As String

		Dim StockExchangeCode As String = String.Empty

		' Matching is case-insensitive because the name is upper-cased first; for example "Nasdaq"
		' becomes "NASDAQ" and maps to "XNAS". An unlisted name yields an empty string, and a
		' Nothing name throws on ToUpper.
		Select Case ExchangeName.ToUpper
			Case "AUSTRALIAN SECURITIES EXCHANGE"
				StockExchangeCode = "XASX"
			Case "JOHANNESBURG SECURITIES EXCHANGE, THE"
				StockExchangeCode = "JSX"
			Case "NASDAQ"
				StockExchangeCode = "XNAS"
			Case "NYSE ARCA"
				StockExchangeCode = "ARCX"
			Case Else
				StockExchangeCode = ""
		End Select
		Return StockExchangeCode
	End Function

	''' <summary>
	''' Shows the hide user entry risk items.
	''' </summary>
	''' <param name="ShowItem">if set to <c>true</c> [show item].</param>
	Private Sub ShowHideUserEntryRiskItems(ByVal ShowItem As Boolean)
		' True shows the user entry risk picker and hides the ATRVE, sector and market risk
		' inputs; False does the reverse.
		lblUserEntryRisk.Visible = ShowItem
		cboUserEntryRisk.Visible = ShowItem
		lblATRVE.Visible = Not ShowItem
		txtATRVE.Visible = Not ShowItem
		' Under the Percent_Risk rule the category frame is toggled, and under any other rule the
		' stock risk labels are toggled instead; the other pair is left as it was.
		If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.Percent_Risk Then
			lblCategory.Visible = Not ShowItem
			fmCategory.Visible = Not ShowItem
		Else
			lbl_StockRisk_label.Visible = Not ShowItem
			lbl_StockRisk.Visible = Not ShowItem
		End If

		lblSectorRisk.Visible = Not ShowItem
		lblMarketRisk.Visible = Not ShowItem
		fmSectorRisk.Visible = Not ShowItem
		fmMarketRisk.Visible = Not ShowItem
	End Sub

	Private Sub SetDefaultGenericSignalValues()
		' Defaults for a generic signal: ATRVE 1, category 1, and low sector and market risk.
		txtATRVE.Text = 1
		optCat1.Checked = True
		optSectorLow.Checked = True
		optMarketLow.Checked = True
	End Sub

	''' <summary>
	''' Handles the SelectedIndexChanged event of the cboUserEntryRisk control.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
	Private Sub cboUserEntryRisk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUserEntryRisk.SelectedIndexChanged
		' Stores the chosen risk text, maps it to its ID, mirrors it on lblEntryRisk, then reruns
		' CAR sizing with the form's name and the structures set up by SetTradeValueStructure.
		tPosSize.EntryRisk = cboUserEntryRisk.Text()

		tPosSize.EntryRiskID = GetRiskID(tPosSize.EntryRisk)
		lblEntryRisk.Text = tPosSize.EntryRisk
		CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)
	End Sub

	''' <summary>
	''' Calculates the new position size.
	''' </summary>
	Private Sub CalculateNewMMPositionSize()
		Dim Liquidity As Double
		Dim ValidationMessage As String = String.Empty
		' Liquidity comes from ProspectInfo when the form has one; otherwise the value already
		' held in tPosSize is used.
		If ProspectInfo Is Nothing Then
			Liquidity = tPosSize.Liquidity
		Else
			Liquidity = ProspectInfo.Liquidity
		End If

		' A generic entry signal is not sized here. Only the trade value is recomputed, and
		' DoLiquidityCheck returns at once when tPosSize.EntrySignal is also the generic signal.
		If cmbEntryCode.Text = g_GenericEntrySignal Then
			CalculateTradeValue()
			DoLiquidityCheck(Liquidity)

		Else
			Dim Parameters As New List(Of Parameters)
			Dim validationResponse As ValidationResponse
			Dim objLongEntry As LongEntry = New LongEntry()
			' The current flag is saved so it can be restored at the end, after the quantity,
			' brokerage and labels below have been written.
			Dim bDisableOnChange As Boolean = tPosSize.DisableOnChange
			tPosSize.DisableOnChange = True
			' The category frame is hidden for every non-generic signal, whatever
			' ShowHideUserEntryRiskItems set.
			fmCategory.Visible = False
			lblCategory.Visible = False

			' ***********************************************************
			' ** Check settings whether position size is manually      **
			' ** entered or calculated					                **
			' ***********************************************************
			If tPosSize.AutoCalcQty Then
				' Without full position sizing, quantity is whatever the available margin buys
				' after brokerage. Brokerage is a percentage of that margin above the threshold,
				' otherwise the minimum. Example: MarginAvail 10000, threshold 5000, BrokPer 0.001
				' gives brokerage 10 and (10000 - 10) / 2.50 = 3996 shares. Price must be nonzero.
				If tPosSize.FullPositionSize = False Then
					Dim Brokerage As Double
					If tPosSize.MarginAvail > tPortSettings.BrokPerThreshold Then
						Brokerage = tPosSize.MarginAvail * tPortSettings.BrokPer
					Else
						Brokerage = tPortSettings.MinBrokerage
					End If
					tPosSize.Quantity = modUtil.CnvtTextToInteger((tPosSize.MarginAvail - Brokerage) / tPosSize.Price)
				Else
					' Full position sizing goes through the engine: the parameters are built from
					' portfolio settings, risk flags, ATRVE, signal, price and liquidity, the
					' signal is validated, and then the size is calculated.
					Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
																 g_fPortfolioValue,
																 tPosSize.MarketRiskHigh,
																 tPosSize.SectorRiskHigh,
																 tPosSize.ATRVE,
																 tPosSize.EntrySignal,
																 tPosSize.Price,
																 ListCoefficients,
																 ListATRVEAndSignals,
																 Liquidity)

					validationResponse = objLongEntry.ValidateSignal(Parameters)
					If validationResponse.ValidationPassed Then
						Dim positionSizeValueResponse As New PositionSizeResponse

						positionSizeValueResponse = objLongEntry.CalculatePositionSize(Parameters)

						' An empty message means sizing succeeded. The comments box is cleared
						' only while it still holds the old tooltip text, so comments the user
						' typed survive. The planned size shown is quantity times price.
						If positionSizeValueResponse.Message = "" Then
							If txtComments.Text = ToolTip1.GetToolTip(lblCARPositionSize) Then txtComments.Text = ""
							ToolTip1.SetToolTip(lblCARPositionSize, "")
							tPosSize.Quantity = positionSizeValueResponse.PositionSizeQuantity
							tPosSize.PlannedPositionSize = tPosSize.Quantity * tPosSize.Price
							lblCARPositionSize.Text = Format(tPosSize.PlannedPositionSize, g_sFormatCurrency)
						Else
							' A liquidity failure still adopts the returned quantity before the
							' trade is marked NO_TRADE; any other failure leaves the previous
							' quantity in place.
							If positionSizeValueResponse.Message.Contains("liquidity") Then
								tPosSize.Quantity = positionSizeValueResponse.PositionSizeQuantity
							End If
							Call SetNoTradeOptions(positionSizeValueResponse.Message)
						End If
						' Stock risk per trading unit comes from RiskPerTradingUnit, and dollar
						' risk is the value already in tPosSize.
						DisplayStockAndDollarRisk(RiskPerTradingUnit(tPosSize.ATRVE, ListATRVEAndSignals, ListCoefficients, tPosSize.EntrySignal, tPosSize.Price, ValidationMessage), tPosSize.DollarRisk)
					Else
						Call SetNoTradeOptions(validationResponse.ValidationFailedMessage)
					End If
				End If
				' Shows the quantity with thousands separators, for example 3996 as "3,996";
				' negatives keep a leading minus.
				txtQuantity.Text = Format(CnvtTextToInteger(tPosSize.Quantity), "#,##0;-#,##0")

			Else
				' With a manually entered quantity nothing is recalculated; both branches check
				' liquidity and show the risk for the quantity as entered.
				If TransactionType = EntityLayerTM.Enumerators.TransactionType.TradeUpdate Then
					Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
																 g_fPortfolioValue,
																 tPosSize.MarketRiskHigh,
																 tPosSize.SectorRiskHigh,
																 tPosSize.ATRVE,
																 tPosSize.EntrySignal,
																 tPosSize.Price,
																 ListCoefficients,
																 ListATRVEAndSignals,
																 Liquidity)

					Call DoLiquidityCheck(Liquidity)

					DisplayStockAndDollarRisk(RiskPerTradingUnit(tPosSize.ATRVE, ListATRVEAndSignals, ListCoefficients, tPosSize.EntrySignal, tPosSize.Price, ValidationMessage), tPosSize.DollarRisk)
				Else
					Call DoLiquidityCheck(Liquidity)
					DisplayStockAndDollarRisk(RiskPerTradingUnit(tPosSize.ATRVE, ListATRVEAndSignals, ListCoefficients, tPosSize.EntrySignal, tPosSize.Price, ValidationMessage), tPosSize.DollarRisk)
				End If
			End If
			' Runs after every non-generic path so brokerage, exposure, margin and trade value
			' match the final quantity.
			CalculateTradeValue()

			tPosSize.DisableOnChange = bDisableOnChange
		End If


	End Sub

	''' <summary>
	''' Calculates the ETF position size.
	''' </summary>
	Private Sub CalculateETFPositionSize()

		' Follows CalculateNewMMPositionSize step for step, with these differences: it uses the
		' ETF entry engine and DoETFLiquidityCheck, leaves the category frame alone, and shows no
		' stock or dollar risk.
		Dim Liquidity As Double
		Dim ValidationMessage As String = String.Empty
		If ProspectInfo Is Nothing Then
			Liquidity = tPosSize.Liquidity
		Else
			Liquidity = ProspectInfo.Liquidity
		End If

		If cmbEntryCode.Text = g_GenericEntrySignal Then
			CalculateTradeValue()
			DoLiquidityCheck(Liquidity)

		Else
			Dim Parameters As New List(Of Parameters)
			Dim validationResponse As ValidationResponse
			Dim objLongEntry As New MoneyManagement.ETF.ETFLongEntry()
			Dim bDisableOnChange As Boolean = tPosSize.DisableOnChange
			tPosSize.DisableOnChange = True

			' ***********************************************************
			' ** Check settings whether position size is manually      **
			' ** entered or calculated					                **
			' ***********************************************************
			If tPosSize.AutoCalcQty Then
				If tPosSize.FullPositionSize = False Then
					Dim Brokerage As Double
					If tPosSize.MarginAvail > tPortSettings.BrokPerThreshold Then
						Brokerage = tPosSize.MarginAvail * tPortSettings.BrokPer
					Else
						Brokerage = tPortSettings.MinBrokerage
					End If
					' Same margin-based formula as the ordinary entry: (MarginAvail - Brokerage) /
					' Price, with percentage or minimum brokerage chosen by the threshold.
					tPosSize.Quantity = modUtil.CnvtTextToInteger((tPosSize.MarginAvail - Brokerage) / tPosSize.Price)
				Else
					Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
																 g_fPortfolioValue,
																 tPosSize.MarketRiskHigh,
																 tPosSize.SectorRiskHigh,
																 tPosSize.ATRVE,
																 tPosSize.EntrySignal,
																 tPosSize.Price,
																 ListCoefficients,
																 ListATRVEAndSignals,
																 Liquidity)

					' The ETF engine validates without the parameter list; sizing then takes
					' brokerage settings, max open positions, MVR percentage and exposure as well.
					validationResponse = objLongEntry.ValidateSignal()
					If validationResponse.ValidationPassed Then
						Dim positionSizeValueResponse As New PositionSizeResponse

						positionSizeValueResponse = objLongEntry.CalculatePositionSize(Parameters,
                                                                                       tPosSize.AutoCalcBrok,
                                                                                       tPosSize.Brokerage,
                                                                                       Functions.tPortSettings.MaxOpenPositions,
                                                                                       tPosSize.MVRPerc,
                                                                                       tPosSize.Exposure)

						If positionSizeValueResponse.Message = "" Then
							If txtComments.Text = ToolTip1.GetToolTip(lblCARPositionSize) Then txtComments.Text = ""
							ToolTip1.SetToolTip(lblCARPositionSize, "")
							tPosSize.Quantity = positionSizeValueResponse.PositionSizeQuantity
							tPosSize.PlannedPositionSize = tPosSize.Quantity * tPosSize.Price
							lblCARPositionSize.Text = Format(tPosSize.PlannedPositionSize, g_sFormatCurrency)
						Else
							' As with ordinary entries, only a liquidity failure keeps the
							' returned quantity before NO_TRADE is shown.
							If positionSizeValueResponse.Message.Contains("liquidity") Then
								tPosSize.Quantity = positionSizeValueResponse.PositionSizeQuantity
							End If
							Call SetNoTradeOptions(positionSizeValueResponse.Message)
						End If
					Else
						Call SetNoTradeOptions(validationResponse.ValidationFailedMessage)
					End If
				End If
				txtQuantity.Text = Format(CnvtTextToInteger(tPosSize.Quantity), "#,##0;-#,##0")

			Else
				' For a trade update with a manual quantity, the liquidity check runs and the
				' quantity box is reformatted from tPosSize.Quantity; other transaction types only
				' run the check.
				If TransactionType = EntityLayerTM.Enumerators.TransactionType.TradeUpdate Then
					Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
																 g_fPortfolioValue,
																 tPosSize.MarketRiskHigh,
																 tPosSize.SectorRiskHigh,
																 tPosSize.ATRVE,
																 tPosSize.EntrySignal,
																 tPosSize.Price,
																 ListCoefficients,
																 ListATRVEAndSignals,
																 Liquidity)
					Dim positionSizeValueResponse As New PositionSizeResponse

					positionSizeValueResponse = objLongEntry.CalculatePositionSize(Parameters,
                                                                                   tPosSize.AutoCalcBrok,
                                                                                   tPosSize.Brokerage,
                                                                                   Functions.tPortSettings.MaxOpenPositions,
                                                                                   tPosSize.MVRPerc,
                                                                                   tPosSize.Exposure)

					Call DoETFLiquidityCheck(Liquidity)
					txtQuantity.Text = Format(CnvtTextToInteger(tPosSize.Quantity), "#,##0;-#,##0")

				Else
					Call DoETFLiquidityCheck(Liquidity)
				End If
			End If
			CalculateTradeValue()

			tPosSize.DisableOnChange = bDisableOnChange
		End If


	End Sub

	''' <summary>
	''' Calculates the trade value.
	''' </summary>
	Private Sub CalculateTradeValue()
		Dim tradeBrokerage As Double
		Dim bDisableOnChange As Boolean
		' Example: 3996 shares at 2.50 give 9990, which becomes the exposure; with MVRPerc 50 the
		' margin is 4995, and with brokerage 10 the displayed trade value is 10000.
		Dim TradeValue As Double = tPosSize.Price * tPosSize.Quantity

		' Brokerage is recalculated only when it is set to automatic; otherwise the user's
		' brokerage in tPosSize is kept. DisableOnChange is held True while txtBrokerage is
		' rewritten.
		If tPosSize.AutoCalcBrok Then
			tradeBrokerage = GetTradeBrokerage(TradeValue, tPortSettings, tPosSize.MVRPerc)
			bDisableOnChange = tPosSize.DisableOnChange
			tPosSize.DisableOnChange = True
			tPosSize.Brokerage = tradeBrokerage
			txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatCurrency)
			tPosSize.DisableOnChange = bDisableOnChange
		End If

		tPosSize.Exposure = (tPosSize.Quantity * tPosSize.Price)
		lblExposure.Text = Format(tPosSize.Exposure, g_sFormatCurrency)

		' Margin is exposure scaled by the MVR percentage, so an MVR of 100 makes margin equal to
		' exposure.
		tPosSize.Margin = (tPosSize.Exposure * (tPosSize.MVRPerc / 100))
		' The margin label is refreshed only for a leveraged portfolio, and only once quantity or
		' price is nonzero.
		If (tPortSettings.Leveraged) Then
			If (tPosSize.Quantity <> 0) Or (tPosSize.Price <> 0.0) Then
				lblMargin.Text = Format(tPosSize.Margin, g_sFormatCurrency)
			End If
		End If
		' A NO_TRADE verdict is not overwritten, and neither is the label while the user is
		' editing; in every other case the planned size follows quantity times price, without
		' brokerage.
		If (lblCARPositionSize.Text <> NO_TRADE) And (tPosSize.Editing = False) Then
			lblCARPositionSize.Text = Format(TradeValue, g_sFormatCurrency)
			tPosSize.PlannedPositionSize = TradeValue
		End If

		' Calculate Trade Value
		TradeValue = TradeValue + tPosSize.Brokerage

		' The trade value shown includes brokerage, while the planned position size above does
		' not.
		lblTradeValue.Text = Format(TradeValue, g_sFormatCurrency)

		Call DoTradeValueChecks(tPosSize.Margin)

	End Sub

	''' <summary>
	''' Does the trade value checks.
	''' </summary>
	''' <param name="Margin">The margin.</param>
	Private Sub DoTradeValueChecks(ByVal Margin As Double)

		' Skipped while editing or loading. All arrows are hidden first, so only conditions that
		' still hold are shown; the green arrow is only ever hidden here.
		If ((tPosSize.Editing = False) And (m_FormLoad = False)) Then
			picArrowAvailRed.Visible = False
			picArrowAvailGreen.Visible = False
			picArrowMax.Visible = False
			picAvail.Visible = False

			' Margin above the available margin raises the red arrow. Margin above the maximum
			' position size raises the max arrow; both can show at once.
			If (Margin > tPosSize.MarginAvail) Then
				picArrowAvailRed.Visible = True
				picAvail.Visible = True
			End If

			If (Margin > tPosSize.MaxPositionSize) Then
				picArrowMax.Visible = True
			End If
		End If
	End Sub

	''' <summary>
	''' Displays the stock and dollar risk.
	''' </summary>
	''' <param name="StockRisk">The stock risk.</param>
	''' <param name="DollarRisk">The dollar risk.</param>
	Private Sub DisplayStockAndDollarRisk(StockRisk As Double, DollarRisk As Double)
		' Dollar risk uses the price format and stock risk the four-decimal format; the
		' TextChanged handlers below parse these texts back into tPosSize.
		lbl_DollarRisk.Text = Format(DollarRisk, g_sFormatPrice)
		lbl_StockRisk.Text = Format(StockRisk, g_sFormatPrice4Dec)
	End Sub

	''' <summary>
	''' Handles the TextChanged event of the lbl_DollarRisk control.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
	Private Sub lbl_DollarRisk_TextChanged(sender As Object, e As EventArgs) Handles lbl_DollarRisk.TextChanged
		' tPosSize.DollarRisk is taken from the label text, so it holds the value rounded to the
		' display format rather than the unrounded figure.
		tPosSize.DollarRisk = CnvtTextToDouble(lbl_DollarRisk.Text)
	End Sub

	''' <summary>
	''' Handles the TextChanged event of the lbl_StockRisk control.
	''' </summary>
	''' <param name="sender">The source of the event.</param>
	''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
	Private Sub lbl_StockRisk_TextChanged(sender As Object, e As EventArgs) Handles lbl_StockRisk.TextChanged
		tPosSize.StockRisk = CnvtTextToDouble(lbl_StockRisk.Text)
	End Sub

	''' <summary>
	''' Sets the no trade options.
	''' </summary>
	''' <param name="ValidationFailedMessage">The validation failed message.</param>
	Private Sub SetNoTradeOptions(ValidationFailedMessage As String)
		' Marks the entry risk itself as NO_TRADE, not just the label, so tPosSize records that
		' the trade was refused.
		tPosSize.EntryRisk = NO_TRADE
		lblCARPositionSize.Text = tPosSize.EntryRisk
		' The reason goes both to the tooltip on the position size label and into the comments
		' box, which is emptied of it again when a later sizing passes.
		ToolTip1.SetToolTip(lblCARPositionSize, ValidationFailedMessage)
		txtComments.Text = ValidationFailedMessage
	End Sub

	''' <summary>
	''' Does the liquidity check.
	''' </summary>
	''' <param name="Liquidity">The liquidity.</param>
	Private Sub DoLiquidityCheck(ByVal Liquidity As Double)
		' The generic signal bypasses the check entirely. A non-empty message from
		' GenericMethods.DoLiquidityCheck means the quantity at this price fails the portfolio's
		' liquidity multiple.
		If tPosSize.EntrySignal = g_GenericEntrySignal Then
			Exit Sub
		End If

		Dim positionsizeResponse As New PositionSizeResponse
		positionsizeResponse.Message = GenericMethods.DoLiquidityCheck(Liquidity,
														tPosSize.Quantity,
														tPosSize.Price,
														Functions.tPortSettings.LiquidityMultiple)
		If (positionsizeResponse.Message <> "") Then
			Call SetNoTradeOptions(positionsizeResponse.Message)
		Else
			' With a manual quantity the signal is revalidated. On failure the reason goes only to
			' the tooltip, and unlike SetNoTradeOptions the comments box is left untouched.
			If (tPosSize.AutoCalcQty = False) Then
				Dim validationResponse As ValidationResponse
				Dim Parameters As New List(Of Parameters)
				Dim objLongEntry As LongEntry = New LongEntry()

				Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
															 g_fPortfolioValue,
															 tPosSize.MarketRiskHigh,
															 tPosSize.SectorRiskHigh,
															 tPosSize.ATRVE,
															 tPosSize.EntrySignal,
															 tPosSize.Price,
															 ListCoefficients,
															 ListATRVEAndSignals,
															 Liquidity)
				validationResponse = objLongEntry.ValidateSignal(Parameters)

				If validationResponse.ValidationPassed Then
					If txtComments.Text = ToolTip1.GetToolTip(lblCARPositionSize) Then txtComments.Text = ""
					ToolTip1.SetToolTip(lblCARPositionSize, "")
					lblCARPositionSize.Text = Format(tPosSize.PlannedPositionSize, g_sFormatCurrency)
				Else
					ToolTip1.SetToolTip(lblCARPositionSize, validationResponse.ValidationFailedMessage)
					lblCARPositionSize.Text = NO_TRADE
				End If
			Else
				' With an automatic quantity the check passing clears any old no-trade reason,
				' restores the planned size, and recomputes the trade value. CalculateTradeValue
				' never calls back here, so there is no loop.
				If txtComments.Text = ToolTip1.GetToolTip(lblCARPositionSize) Then txtComments.Text = ""
				ToolTip1.SetToolTip(lblCARPositionSize, "")
				lblCARPositionSize.Text = Format(tPosSize.PlannedPositionSize, g_sFormatCurrency)

				' update trade value (including brokerage) when liquidity changes 
				' Trade Value = Quantity * Price
				' Calculate Exposure = Quantity * Price
				' Calculate Margin = Exposure * MVR % (use global value if value has not been set by user)
				CalculateTradeValue()

			End If
		End If

	End Sub
	''' <summary>
	''' Does the liquidity check.
	''' </summary>
	''' <param name="Liquidity">The liquidity.</param>
	Private Sub DoETFLiquidityCheck(ByVal Liquidity As Double)
		' Same as DoLiquidityCheck except: a pass in the manual branch clears only the tooltip and
		' not the comments, and the automatic branch recomputes the trade value without resetting
		' the label or tooltip.
		If tPosSize.EntrySignal = g_GenericEntrySignal Then
			Exit Sub
		End If

		Dim positionsizeResponse As New PositionSizeResponse
		positionsizeResponse.Message = GenericMethods.DoLiquidityCheck(Liquidity,
                                                        tPosSize.Quantity,
                                                        tPosSize.Price,
                                                        Functions.tPortSettings.LiquidityMultiple)

		If (positionsizeResponse.Message <> "") Then
			Call SetNoTradeOptions(positionsizeResponse.Message)
		Else
			If (tPosSize.AutoCalcQty = False) Then
				Dim validationResponse As ValidationResponse
				Dim Parameters As New List(Of Parameters)
				Dim objLongEntry As New MoneyManagement.ETF.ETFLongEntry()

				Parameters = GenericMethods.GetBuyParameters(Functions.tPortSettings,
															 g_fPortfolioValue,
															 tPosSize.MarketRiskHigh,
															 tPosSize.SectorRiskHigh,
															 tPosSize.ATRVE,
															 tPosSize.EntrySignal,
															 tPosSize.Price,
															 ListCoefficients,
															 ListATRVEAndSignals,
															 Liquidity)
				validationResponse = objLongEntry.ValidateSignal()

				If validationResponse.ValidationPassed Then
					ToolTip1.SetToolTip(lblCARPositionSize, "")
					lblCARPositionSize.Text = Format(tPosSize.PlannedPositionSize, g_sFormatCurrency)
				Else
					ToolTip1.SetToolTip(lblCARPositionSize, validationResponse.ValidationFailedMessage)
					lblCARPositionSize.Text = NO_TRADE
				End If
			Else
				' update trade value (including brokerage) when liquidity changes 
				' Trade Value = Quantity * Price
				' Calculate Exposure = Quantity * Price
				' Calculate Margin = Exposure * MVR % (use global value if value has not been set by user)
				CalculateTradeValue()
			End If
		End If
	End Sub

	''' <summary>
	''' Sets the market and sector risk reduction.
	''' </summary>
	Private Sub SetMarketAndSectorRiskReduction()
		Dim bMarketHigh As Boolean = optMarketHigh.Checked
		Dim bSectorHigh As Boolean = optSectorHigh.Checked
		Dim reduction As Double = 0.0

		' Both market and sector high use the combined reduction, one high uses its own setting,
		' and neither high gives 0.
		If bMarketHigh And bSectorHigh Then
			reduction = tPortSettings.MarketSectorRisk
		ElseIf bMarketHigh Then
			reduction = tPortSettings.MarketRisk
		ElseIf bSectorHigh Then
			reduction = tPortSettings.SectorRisk
		End If

		' A reduction of exactly 100 leaves no position, so the quantity is forced to 0.
		' AutoCalcQty is briefly set True for that write and then restored. Example: market high
		' with MarketRisk 100 zeroes the quantity.
		If reduction = 100.0 Then
			Dim OnState As Boolean = tPosSize.AutoCalcQty
			tPosSize.AutoCalcQty = True
			txtQuantity.Text = 0
			tPosSize.AutoCalcQty = OnState
		End If

		tPosSize.MRSRPer = reduction
		' Shown with two decimals, for example 25 as "25.00".
		lblMRSRPerc.Text = Format(reduction, "0.00")
	End Sub

	''' <summary>
	''' Updates the new mm lable positions.
	''' </summary>
	Private Sub UpdateNewMMLablePositions()
		' Right-aligns the three risk labels with the right edge of lblPortfolioValue. Example:
		' Left 100 and Width 80 give x = 180, so a 50-wide label gets Left 130.
		Dim x As Integer = lblPortfolioValue.Left + lblPortfolioValue.Width

		lbl_PctRisk.Left = x - lbl_PctRisk.Width
		lbl_DollarRisk.Left = x - lbl_DollarRisk.Width
		lbl_StockRisk.Left = x - lbl_StockRisk.Width

		lblPortValue.AutoSize = True
	End Sub

#End Region
End Class
