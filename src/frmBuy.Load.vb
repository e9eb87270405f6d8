' Prepares the buy form when it opens and keeps its shared position-size state in step as the user
' picks a share, an entry signal or a sizing mode. Load builds a fresh tPosSize and fills it from
' one of four sources chosen by TransactionType. UpdateTradeDetails then copies it into the
' controls and ends with CalculateEntryRisk, which runs the sizing routine for the portfolio's
' money-management rule (CAR, ETF or NewMM). The click and combo handlers change flags on tPosSize
' and rerun the same calculations, while DisableOnChange and Editing stop handlers from
' recalculating during programmatic loads and edits.
#Region "Imports"

Imports RalsaVel.Functions
Imports RalsaVel.modUtil.Enumerators
Imports System.Data.SqlClient
Imports RalsaVel.FundCurrencyCode.Functions
Imports RalsaVel.modUtil
Imports RalsaVel.modTradeUtils
Imports RalsaVel.SharedFunctions_SqlHelper
Imports RalsaVel.modPosSizes

#End Region

Partial Friend Class frmBuy
    Inherits System.Windows.Forms.Form

#Region "Form Load"

    ''' <summary>
    ''' The order matters: combos are filled before UpdateTradeDetails selects values in them, the
    ''' AutoCalc flags are set per transaction type before it runs, and some flags are switched back
    ''' on only after it returns.
    ''' </summary>
    Private Sub frmBuy_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        Dim tdfTemp As DAO.Recordset
        Dim sSQL As String

        Cursor = Cursors.WaitCursor
        CultureHelper.RegionalizeDatePicker(DTPicker1)
        DTPicker1.Value = Date.Today

        SetPosSizeStructure()
        SetTradeValueStructure()
        SetLeverageStructure()

        Me.Cursor = Cursors.WaitCursor

        Me.Text = "New Buy - " & tPortSettings.PortfolioName

        AddToolTips()

        ' tPosSize is replaced here, so nothing from an earlier instance survives into the
        ' rule-specific figures set just below.
        tPosSize = New EntityLayerTM.PositionSize

        Select Case tPortSettings.MoneyManagementRules
            Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR

            Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                If tPosSize.Editing = False Then
                    lbl_PctRisk.Text = tPortSettings.Pct_Risk.ToString
                    ' Maximum position is a percentage of portfolio value scaled by leverage; e.g.
                    ' value 100000, MaxPosSize 10 and PortfolioLev 2 give 100000 × 0.10 × 2 =
                    ' 20000.
                    tPosSize.MaxPositionSize = (g_fPortfolioValue * (tPortSettings.MaxPosSize / 100)) * tPortSettings.PortfolioLev
                    lblMaxPosSize.Text = Format(tPosSize.MaxPositionSize, g_sFormatCurrency)
                    tPosSize.MarginAvail = CalculateMarginAvailable()
                    lblMarginAvail.Text = Format(tPosSize.MarginAvail, g_sFormatCurrency)

                    Dim dollarRisk As Double
                    ' Dollar risk is the risk percentage of portfolio value; e.g. Pct_Risk 1.5 on
                    ' 100000 gives 1500.
                    dollarRisk = (tPortSettings.Pct_Risk / 100) * g_fPortfolioValue
                    lbl_DollarRisk.Text = Format(dollarRisk, g_sFormatCurrency)

                End If

            Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                If tPosSize.Editing = False Then
                    lbl_PctRisk.Text = tPortSettings.Pct_Risk.ToString
                    tPosSize.MaxPositionSize = (g_fPortfolioValue * (tPortSettings.MaxPosSize / 100)) * tPortSettings.PortfolioLev
                    lblMaxPosSize.Text = Format(tPosSize.MaxPositionSize, g_sFormatCurrency)
                    tPosSize.MarginAvail = CalculateMarginAvailable()

                    lblMarginAvail.Text = Format(tPosSize.MarginAvail, g_sFormatCurrency)

                    Dim dollarRisk As Double
                    dollarRisk = (tPortSettings.Pct_Risk / 100) * g_fPortfolioValue
                    lbl_DollarRisk.Text = Format(dollarRisk, g_sFormatCurrency)

                End If

                ' NewMM also loads the ATRVE/signal list and the coefficient list for the
                ' portfolio's RiskTableID; unlike the labels above, these are loaded whether or
                ' not the form is editing.
                ListATRVEAndSignals = MoneyManagement.GenericMethods.GetATRVEAndSignals(dbRalsaVel, tPortSettings.RiskTableID)

                ListCoefficients = MoneyManagement.GenericMethods.GetListCoefficients(dbRalsaVel, tPortSettings.RiskTableID)

        End Select

        ' The share, entry signal and user entry risk lists must be filled here, because
        ' UpdateTradeDetails later selects the loaded share code, signal and risk in these combos.
        LoadSharesCodes(tPortSettings.Exchange)
        LoadEntrySignalsCombo(cmbEntryCode, g_GenericEntrySignal)
        LoadEntryRiskCompbo(cboUserEntryRisk)

        SetAutoComplete(cmbShareCode)
        SetAutoComplete(cmbEntryCode)
        SetAutoComplete(cboUserEntryRisk)

        CheckLeveragePortfolio(m_LeverageStructure, True)
        ' The MVR box is enabled only when the market allows leverage and the portfolio itself is
        ' leveraged; otherwise it keeps its design-time state.
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged = True Then
            txtMVRPerc.Enabled = True  'show input box for MVR leveraged portfolio
        End If

        StatusScreenValues(tPosSize.CollateralAvailable, 0, 0, 0, _
                           tPosSize.OpenTradePL_Low, tPosSize.OpenTradePL_Med, tPosSize.OpenTradePL_High, _
                           tPosSize.MarginAllocatedLow, tPosSize.MarginAllocatedMed, tPosSize.MarginAllocatedHigh, _
                           0, 0, 0, _
                           tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, _
                           0, 0, 0, False)
        ' Collateral is captured before any trade values are entered, so the starting figure stays
        ' available after later recalculations; the planned pyramid percentage starts at 100.
        tPosSize.OrigCollateralAvailable = tPosSize.CollateralAvailable
        tPosSize.PlannedPyrPerc = 100
        '*************************************************************

        Select Case TransactionType

            ' Editing shows the saved buy as stored: auto-calculation of quantity and brokerage is
            ' off, the full-size option and the extra save button are hidden, and the commit
            ' button becomes Save.
            Case EntityLayerTM.Enumerators.TransactionType.EditManualBuy
                tPosSize.AutoCalcQty = False 'don't auto calc these values when editing a buy
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = True
                tPosSize.FullPositionSize = True
                picFull.Visible = False
                cmdSave.Visible = False

                cmdCommit.Text = "&Save"
                Me.Text = "Edit Buy - " & tPortSettings.PortfolioName

                sSQL = "SELECT * FROM tblBuys WHERE ID = " & m_BuyID
                tdfTemp = dbRalsaVel.OpenRecordset(sSQL)

                UpdatePosSizeVariables(tdfTemp, EntityLayerTM.Enumerators.TransactionType.EditManualBuy)
                ' The quantity as first loaded is kept separately from tPosSize.Quantity, which
                ' the user may change while editing.
                lOrigBuyQty = CInt(tdfTemp.Fields("Quantity").Value)
                tdfTemp.Close()

            ' The prospect row is read by m_BuyID. Auto-calculation stays off while
            ' UpdateTradeDetails fills the form and is switched back on right after it returns.
            Case EntityLayerTM.Enumerators.TransactionType.ConvertFromCash 'converting from CASH account to an equity trade
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True

                sSQL = "SELECT * FROM tblProspects WHERE ID = " & m_BuyID

                tdfTemp = dbRalsaVel.OpenRecordset(sSQL)
                UpdatePosSizeVariables(tdfTemp, EntityLayerTM.Enumerators.TransactionType.ConvertFromCash)
                tdfTemp.Close()

            ' A new manual buy computes quantity and brokerage from the start. ProspectInfo
            ' decides whether it starts from a watchlist prospect or from blank values.
            Case EntityLayerTM.Enumerators.TransactionType.NewManualBuy
                tPosSize.AutoCalcQty = True
                tPosSize.AutoCalcBrok = True
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True

                If ProspectInfo IsNot Nothing Then
                    'new manual buy comes to this screen from the watchList - so we have a prospect item
                    tPosSize.ShareCode = ProspectInfo.ShareCode
                    ' The trade date is the trading day after the signal date, whereas a watchlist
                    ' buy below uses the signal date itself.
                    DTPicker1.Value = Format(GetNextTradingDay(ProspectInfo.SignalDate), g_sDateFormat)
                    tPosSize.Price = ProspectInfo.Price

                    tPosSize.ATRVE = ProspectInfo.ATRVE


                    '*** Get Market cap category ******
                    tPosSize.MarketCap = ProspectInfo.MarketCap

                    ' Thresholds are held in millions and checked from largest down, so they
                    ' assume High above Low above NoTradeLimit. With 500, 50 and 10, a cap of
                    ' 120,000,000 is Low, 20,000,000 is Micro and 5,000,000 is NoTrade.
                    If tPosSize.MarketCap >= (tPortSettings.HighCategory * 1000000) Then
                        tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.High
                    ElseIf tPosSize.MarketCap >= (tPortSettings.LowCategory * 1000000) Then
                        tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.Low
                    ElseIf tPosSize.MarketCap >= (tPortSettings.NoTradeLimit * 1000000) Then
                        tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.Micro
                    Else
                        tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.NoTrade
                    End If
                    '**************************
                    tPosSize.EntrySignal = ProspectInfo.GALDEVIOEntryName
                    tPosSize.MarketRiskHigh = ProspectInfo.MarketRiskHigh
                    tPosSize.SectorRiskHigh = ProspectInfo.SectorRiskHigh
                    tPosSize.Liquidity = ProspectInfo.Liquidity
                    tPosSize.ZeroVolumeDays = ProspectInfo.ZeroVolumeDays

                Else    'manual buy being created is a NEW buy.
                    ' A blank buy defaults to the High category, so UpdateTradeDetails will still
                    ' run CheckShareCategory once a share code is present.
                    tPosSize.ShareCode = ""
                    DTPicker1.Value = Today()
                    tPosSize.Price = 0
                    tPosSize.ATRVE = 0
                    tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.High
                    tPosSize.EntrySignal = ""
                    tPosSize.MarketRiskHigh = False
                    tPosSize.SectorRiskHigh = False
                End If

                ' These reset for both the prospect and blank paths; MVRPerc and MRSRPer start at
                ' 100 percent.
                tPosSize.ShareName = ""
                tPosSize.SectorID = 0
                tPosSize.SectorName = ""
                tPosSize.Quantity = 0
                tPosSize.Brokerage = 0
                tPosSize.MVRPerc = 100
                tPosSize.AllSold = False
                tPosSize.Comments = ""
                tPosSize.EntryRiskID = 0
                tPosSize.GALDEVIOEntryID = 0
                tPosSize.MRSRPer = 100

            ' A watchlist commit needs ProspectInfo set, since every value is read from it with no
            ' Nothing check. Quantity and brokerage come from the prospect, so auto-calculation is
            ' off until the form layout is finished.
            Case EntityLayerTM.Enumerators.TransactionType.WatchlistBuy  'Watchlist committal
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True

                tPosSize.ShareCode = ProspectInfo.ShareCode
                tPosSize.ShareName = ProspectInfo.ShareName
                tPosSize.SectorID = 0
                tPosSize.SectorName = ProspectInfo.SectorName
                tPosSize.EntrySignal = ProspectInfo.GALDEVIOEntryName
                tPosSize.ShareCategory = ProspectInfo.ShareCapCategory
                tPosSize.GALDEVIOEntryID = 0
                DTPicker1.Value = Format(ProspectInfo.SignalDate, g_sDateFormat)
                tPosSize.MarketRiskHigh = ProspectInfo.MarketRiskHigh
                tPosSize.SectorRiskHigh = ProspectInfo.SectorRiskHigh
                tPosSize.EntryRiskID = 0
                tPosSize.ATRVE = ProspectInfo.ATRVE
                tPosSize.Price = ProspectInfo.Price
                tPosSize.Quantity = ProspectInfo.Quantity
                tPosSize.Brokerage = ProspectInfo.Brokerage
                tPosSize.AllSold = False
                tPosSize.Comments = ProspectInfo.Comments
                tPosSize.MarketCap = ProspectInfo.MarketCap
                tPosSize.Liquidity = ProspectInfo.Liquidity
                tPosSize.ZeroVolumeDays = ProspectInfo.ZeroVolumeDays

                ' The share's MVR is looked up only on this path, after the share code has been
                ' set.
                GetShareMVR(tPosSize.ShareCode)
        End Select

        ' Runs with the transaction-specific flags above in place, so ConvertFromCash and
        ' WatchlistBuy load their stored quantity and brokerage without recalculation.
        UpdateTradeDetails()
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.ConvertFromCash Then
            tPosSize.AutoCalcQty = True
            tPosSize.AutoCalcBrok = True
        End If

        ' UpdateTradeDetails clears DisableOnChange on exit; for edits under ETF or NewMM it is
        ' set again so the entry code handler stays inactive while the form is open.
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.EditManualBuy And (tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.ETF Or tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.NewMM) Then
            tPosSize.DisableOnChange = True
        End If


        ' ETF and NewMM hide the CAR entry-risk and category controls and show the percent, dollar
        ' and stock risk labels; the generic signal has no stock risk to show.
        If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.ETF Or tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.NewMM Then

            lblERisk.Visible = False
            lblcar.Visible = False
            lblEntryRisk.Visible = False
            lblCARPerc.Visible = False

            lbl_pct_risk_label.Visible = True
            lbl_dollarRisk_Label.Visible = True
            lbl_StockRisk_label.Visible = True
            lbl_PctRisk.Visible = True
            lbl_DollarRisk.Visible = True
            lbl_StockRisk.Visible = True
            lblCategory.Visible = False
            fmCategory.Visible = False
            lblLev.Visible = False
            lblLeverage.Visible = False

            If cmbEntryCode.Text = g_GenericEntrySignal Then
                lbl_StockRisk_label.Visible = False
                lbl_StockRisk.Visible = False
            End If


            ' Fixed coordinates move the fund currency code and MRSR percentage into the space
            ' freed by the hidden CAR controls.
            Dim p As Point
            p.X = 264
            p.Y = 40
            lblMS.Location = p  ' move the fund currency code to make more room
            '** MRSR Changes ****
            p.X = 344
            p.Y = 37
            lblMRSRPerc.Location = p

            SetMarketAndSectorRiskReduction()
            UpdateNewMMLablePositions()
        Else


            lblERisk.Visible = True
            lblcar.Visible = True
            lblEntryRisk.Visible = True
            lblCARPerc.Visible = True

            lbl_pct_risk_label.Visible = False
            lbl_dollarRisk_Label.Visible = False
            lbl_StockRisk_label.Visible = False
            lbl_PctRisk.Visible = False
            lbl_DollarRisk.Visible = False
            lbl_StockRisk.Visible = False
        End If

        ' Auto-calculation for a watchlist buy is turned on only after the layout work above, so
        ' any later change recalculates quantity and brokerage.
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.WatchlistBuy Then
            tPosSize.AutoCalcQty = True
            tPosSize.AutoCalcBrok = True
        End If

        ' Final visibility pass: ETF hides the whole detail group, including risk labels shown
        ' just above; NewMM shows it all again and then re-hides stock risk for the generic
        ' signal.
        Select Case tPortSettings.MoneyManagementRules
            Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR

            Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                '***************** price and allocation formulation
                ShowHideBuyDetails(False)
                '***************** End
                '***************** New MM Panel
            Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                ShowHideBuyDetails(True)
                If cmbEntryCode.Text = g_GenericEntrySignal Then
                    lbl_StockRisk_label.Visible = False
                    lbl_StockRisk.Visible = False
                End If
        End Select

        Me.Cursor = Cursors.Default
    End Sub


#End Region


    ''' <summary>
    ''' Toggles the risk, maximum size, ATRVE, market and sector risk, and MRSR controls together,
    ''' so callers switch the ETF and NewMM layouts with one call.
    ''' </summary>
    Private Sub ShowHideBuyDetails(ByVal isSHow As Boolean)
        lbl_PctRisk.Visible = isSHow
        lbl_pct_risk_label.Visible = isSHow
        lbl_DollarRisk.Visible = isSHow
        lbl_dollarRisk_Label.Visible = isSHow
        lbl_StockRisk.Visible = isSHow
        lbl_StockRisk_label.Visible = isSHow
        lblMax.Visible = isSHow
        lblMaxPosSize.Visible = isSHow
        lblATRVE.Visible = isSHow
        txtATRVE.Visible = isSHow
        lblSectorRisk.Visible = isSHow
        lblMarketRisk.Visible = isSHow
        fmSectorRisk.Visible = isSHow
        fmMarketRisk.Visible = isSHow
        lblMS.Visible = isSHow
        lblMRSRPerc.Visible = isSHow


    End Sub

    ''' <summary>
    ''' DisableOnChange is held True while the controls are written, so the entry code handler does
    ''' not recalculate mid-load; it is cleared before the final risk calculation.
    ''' </summary>
    Private Sub UpdateTradeDetails()

        tPosSize.DisableOnChange = True

        ' This subroutine displays the share code info showing in the buy/sell form
        lblPortfolioValue.Text = Format(g_fPortfolioValue, g_sFormatPrice)

        ' With no share code, only the portfolio value is shown and the share, risk, price and
        ' quantity fields keep whatever they already hold.
        If tPosSize.ShareCode <> "" Then

            SetComboSelection(cmbShareCode, tPosSize.ShareCode)

            ' When no share name was loaded, the text-changed handler is called directly so
            ' UpdateShareName fills it from the code.
            If tPosSize.ShareName = "" Then
                cmbShareCode_TextChanged(cmbShareCode, New System.EventArgs())
            End If

            lblShareName.Text = tPosSize.ShareName

            ' "Unknown" is used only when a sector ID exists without a name; an ID of 0 leaves the
            ' name blank.
            If tPosSize.SectorName = "" And tPosSize.SectorID <> 0 Then
                tPosSize.SectorName = "Unknown"
            End If

            lblSectorName.Text = tPosSize.SectorName

            ' The risk name is rebuilt from EntryRiskID only when an ID was loaded; with 0 the
            ' existing EntryRisk text is kept.
            If tPosSize.EntryRiskID <> 0 Then
                tPosSize.EntryRisk = GetRiskName(tPosSize.EntryRiskID)
            End If

            txtATRVE.Text = Format(tPosSize.ATRVE, "0.000")

            ' The category check is skipped for NoTrade shares, which CalculateEntryRisk marks
            ' with NO_TRADE under CAR instead.
            If tPosSize.ShareCategory <> EntityLayerTM.Enumerators.ShareCategoryType.NoTrade Then CheckShareCategory()

            ' The signal name is looked up from GALDEVIOEntryID only when none was loaded.
            If tPosSize.EntrySignal = "" Then tPosSize.EntrySignal = GetGALDEVIOEntryName(tPosSize.GALDEVIOEntryID)

            SetComboSelection(cmbEntryCode, tPosSize.EntrySignal)

            If tPosSize.MarketRiskHigh = False Then
                optMarketLow.Checked = True
            Else
                optMarketHigh.Checked = True
            End If

            If tPosSize.SectorRiskHigh = False Then
                optSectorLow.Checked = True
            Else
                optSectorHigh.Checked = True
            End If

            lblMRSRPerc.Text = Format(tPosSize.MRSRPer, "##0.00")

            txtPrice.Text = Format(tPosSize.Price, "$#,##0.000;-$#,##0.000")
            txtQuantity.Text = Format(tPosSize.Quantity, "#,##0;-#,##0")
            txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatPrice)

            txtMVRPerc.Text = CStr(tPosSize.MVRPerc)
            txtComments.Text = tPosSize.Comments

        End If

        tPosSize.DisableOnChange = False

        ' Under CAR the generic signal takes its risk from the user's choice, so the user-risk
        ' controls are shown and the combo is set to the name stored for EntryRiskID.
        If tPosSize.EntrySignal = g_GenericEntrySignal And tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.CAR Then

            ShowHideUserEntryRiskItems(True)

            tPosSize.EntryRisk = GetRiskName(tPosSize.EntryRiskID)
            lblEntryRisk.Text = tPosSize.EntryRisk

            SetDefaultGenericSignalValues()
            SetComboSelection(cboUserEntryRisk, tPosSize.EntryRisk)

        End If

        ' Every call ends here, so any change that goes through UpdateTradeDetails also refreshes
        ' entry risk and position size.
        CalculateEntryRisk()

    End Sub

    ''' <summary>
    ''' Editing shows the stored entry risk and recomputes trade value only. A new trade picks its
    ''' sizing routine by money-management rule, and CAR always finishes with
    ''' CalculateCARPositionSize unless it leaves early.
    ''' </summary>
    Private Sub CalculateEntryRisk()

        Dim tdfTemp As DAO.Recordset
        Dim sSQL As String


        ' This subroutine accepts the following values to determine which Entry Risk to use -
        ' Share Category, Entry Code, whether ATRVE >= portfolio.ATRVE
        ' Once an Entry Risk is determined, it does a search through the raw EntryRisk list for that risk

        If tPosSize.Editing = True Then
            lblEntryRisk.Text = tPosSize.EntryRisk

            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR


                Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                    CalculateTradeValue()
                    DisplayStockAndDollarRisk(tPosSize.StockRisk, tPosSize.DollarRisk)

                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    CalculateTradeValue()
            End Select

        Else

            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR

                    ' Get the entry risk
                    If tPosSize.ATRVE = 0 Or tPosSize.EntrySignal = "" Then
                        ' Without a volatility figure or an entry signal no CAR risk can be
                        ' chosen, so the risk is cleared and the sub exits before CAR sizing runs.
                        tPosSize.EntryRisk = ""
                        lblEntryRisk.Text = ""
                        Exit Sub
                    Else

                        Dim bHighVolatility As Boolean
                        ' A share counts as high volatility when its ATRVE is at or above the
                        ' portfolio's; e.g. 3.0 against 2.5 is high, and exactly 2.5 is high too.
                        If tPosSize.ATRVE >= tPortSettings.ATRVE Then bHighVolatility = True

                        If tPosSize.ShareCategory = EntityLayerTM.Enumerators.ShareCategoryType.NoTrade Then
                            tPosSize.EntryRisk = NO_TRADE
                            lblEntryRisk.Text = tPosSize.EntryRisk
                            optCat1.Checked = False
                        Else
                            ' One row of the risk table is looked up by signal, volatility,
                            ' category and portfolio; single quotes in the signal name are doubled
                            ' so they stay inside the SQL string.
                            sSQL = "SELECT * FROM tblEntryRiskTurbo WHERE EntrySignal = '" & Replace(tPosSize.EntrySignal, "'", "''") & "'" &
                                " And HighVolatility = " & bHighVolatility &
                                " And ShareCategory =" & tPosSize.ShareCategory &
                                " And PortfolioID = " & tPortSettings.PortfolioID

                            tdfTemp = dbRalsaVel.OpenRecordset(sSQL)

                            ' With no matching row, EntryRisk, EntryRiskID and label are cleared,
                            ' except for the generic signal, whose risk is the user's choice.
                            If tdfTemp.EOF = False Then
                                tPosSize.EntryRisk = tdfTemp.Fields("EntryRisk").Value
                                tPosSize.EntryRiskID = GetRiskID(tPosSize.EntryRisk)
                                lblEntryRisk.Text = tPosSize.EntryRisk
                            ElseIf tPosSize.EntrySignal <> g_GenericEntrySignal Then
                                tPosSize.EntryRisk = ""
                                tPosSize.EntryRiskID = 0
                                lblEntryRisk.Text = ""
                            End If

                            tdfTemp.Close()
                        End If

                    End If
                Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                    CalculateNewMMPositionSize()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    CalculateETFPositionSize()

            End Select

        End If

        ' Runs after both the editing and new paths, so CAR sizing is refreshed even when the
        ' stored entry risk is only redisplayed.
        If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.CAR Then
            CalculateCARPositionSize(Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)
        End If

    End Sub

#Region "TradeValue and PosSize switch"

    ''' <summary>
    ''' Switches to sizing by available funds rather than a full position, turns auto-calculation of
    ''' quantity and brokerage back on, and shows the green availability arrow in place of the
    ''' position-size arrow.
    ''' </summary>
    Private Sub picAvail_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles picAvail.Click
        tPosSize.FullPositionSize = False
        tPosSize.AutoCalcBrok = True
        tPosSize.AutoCalcQty = True

        picArrowPS.Visible = False
        picArrowAvailGreen.Visible = True
        picArrowAvailRed.Visible = False


        Select Case tPortSettings.MoneyManagementRules
            Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                ' CAR recalculates the transaction from the trade value structure, while NewMM and
                ' ETF rerun their own position sizing with FullPositionSize now False.
                CalculateTransaction(Name, ctrlControl, m_TradeValueStructure)
            Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                CalculateNewMMPositionSize()
            Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                CalculateETFPositionSize()
        End Select
    End Sub

    ''' <summary>
    ''' Switches back to full position sizing with auto-calculation on, showing the position-size
    ''' arrow, then reruns the rule's calculation the same way as picAvail_Click.
    ''' </summary>
    Private Sub picFull_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles picFull.Click
        tPosSize.FullPositionSize = True
        tPosSize.AutoCalcBrok = True
        tPosSize.AutoCalcQty = True

        picArrowPS.Visible = True
        picArrowAvailGreen.Visible = False

        Select Case tPortSettings.MoneyManagementRules
            Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                CalculateTransaction(Name, ctrlControl, m_TradeValueStructure)
            Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                CalculateNewMMPositionSize()
            Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                CalculateETFPositionSize()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Ignored while values are being loaded or while editing, so only user changes on a new or
    ''' converted trade update the signal and recalculate.
    ''' </summary>
    Private Sub cmbEntryCode_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbEntryCode.SelectedIndexChanged

        If tPosSize.DisableOnChange = False And tPosSize.Editing = False Then
            tPosSize.EntrySignal = cmbEntryCode.Text

            ' For the generic signal, CAR takes its risk from the user combo and applies generic
            ' defaults, NewMM shows details without stock risk, and ETF hides the detail group.
            If cmbEntryCode.Text = g_GenericEntrySignal Then
                Select Case tPortSettings.MoneyManagementRules
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                        ShowHideUserEntryRiskItems(True)

                        tPosSize.EntryRisk = cboUserEntryRisk.Text
                        tPosSize.EntryRiskID = GetRiskID(tPosSize.EntryRisk)
                        lblEntryRisk.Text = tPosSize.EntryRisk
                        SetDefaultGenericSignalValues()
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.NewMM
                        ShowHideBuyDetails(True)
                        lbl_StockRisk_label.Visible = False
                        lbl_StockRisk.Visible = False
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                        ShowHideBuyDetails(False)
                End Select
            Else
                ' For any other signal, ETF keeps its details hidden and the other rules hide the
                ' user entry-risk controls, since the risk comes from the risk table.
                Select Case tPortSettings.MoneyManagementRules
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                        ShowHideBuyDetails(False)
                    Case Else
                        ShowHideUserEntryRiskItems(False)
                End Select
            End If

            ' Recalculates entry risk and position size with the new signal already stored in
            ' tPosSize.
            CalculateEntryRisk()

        End If

    End Sub

    ''' <summary>
    ''' Forces the share code to upper case while keeping the caret in place. Setting Text raises
    ''' this event again, but the second pass finds the text already upper case, so it does not
    ''' repeat.
    ''' </summary>
    Public Sub cmbShareCode_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbShareCode.TextChanged
        If cmbShareCode.Text <> UCase(cmbShareCode.Text) Then
            Dim iCaret As Integer = cmbShareCode.SelectionStart
            cmbShareCode.Text = UCase(cmbShareCode.Text)
            cmbShareCode.SelectionStart = iCaret
        End If
        ' The stored share code is kept upper case in step with the combo before the share name is
        ' refreshed.
        tPosSize.ShareCode = UCase(cmbShareCode.Text)
        UpdateShareName()
    End Sub

    ''' <summary>
    ''' Choosing a listed share refreshes the name directly, without the case handling done for
    ''' typed text.
    ''' </summary>
    Private Sub cmbShareCode_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbShareCode.SelectedIndexChanged
        UpdateShareName()
    End Sub
End Class
