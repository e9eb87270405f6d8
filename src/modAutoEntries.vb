' Reads tab-separated scan rows from the clipboard, turns each row into a prospect record and
' works out a quantity, entry risk and comment for each buy or pyramid before screens show them. A
' single signal goes through GetProspectCBArray, which either opens the pyramid or holdings screen
' for an open trade or checks that the entry signal exists. For several rows,
' MPShowMultipleProspects checks the clipboard, zeroes tAvailRisk and opens frmProgress, while
' ProcessGALDEVIOScanResults parses every row, filters it by exchange and signal kind, and fills
' ListProspects through MPAddInfoToDetail. Sizing follows tPortSettings.MoneyManagementRules, and
' the Original rules go through MPCalcQtyRiskComm. Values pass between steps in shared globals
' such as tPosSize, tPortSettings, tCalcCAR and g_fPortfolioValue, so the order of the calls that
' set and read them matters.
Option Explicit On

Imports EntityLayerTM.Enumerators


Module modAutoEntries

    ''' <summary>
    ''' Message text for when a single copied signal yields no new prospect.
    ''' </summary>
    Public Const sCBArrayError As String = "No new prospects found. Please copy the details of the GALDEVIO signal again."
    ''' <summary>
    ''' Shown by MPShowMultipleProspects when the clipboard fails the format check, and by
    ''' ProcessGALDEVIOScanResults when no row makes it into ListProspects.
    ''' </summary>
    Public Const sCBMultipleArrayError As String = "No new prospects found. Please 'Act On Scan Results' again."
    ''' <summary>
    ''' Zeroed by ResetAvailValues; MPShowMultipleProspects then passes its fields to
    ''' StatusScreenValues.
    ''' </summary>
    Public tAvailRisk As UDTAvailableRisk
    ''' <summary>
    ''' Cleared and refilled by each ProcessGALDEVIOScanResults run.
    ''' </summary>
    Public ListProspects As New List(Of EntityLayerTM.ProspectInformation)


    ''' <summary>
    ''' Holds four amounts for each of the low, medium and high risk bands, plus one overall cash
    ''' figure.
    ''' </summary>
    Public Structure UDTAvailableRisk
        Dim fTotalAsMarginLow As Double
        Dim fCashLow As Double
        Dim fPLLowAvail As Double
        Dim fMarginAllocatedLow As Double

        Dim fTotalAsMarginMed As Double
        Dim fCashMed As Double
        Dim fPLMedAvail As Double
        Dim fMarginAllocatedMed As Double

        Dim fTotalAsMarginHigh As Double
        Dim fCashHigh As Double
        Dim fPLHighAvail As Double
        Dim fMarginAllocatedHigh As Double

        Dim fCash As Double
    End Structure

#Region "Getting Clipboard information and determining what to do"
    ''' <summary>
    ''' Returns True only for a new prospect whose signal is in tblGALDEVIOEntrySignals. An open trade
    ''' always returns False, after any pyramid or holdings screen has been shown.
    ''' </summary>
    Function GetProspectCBArray(ByRef ShowMessage As Boolean, ByVal ActOnSignalInfo As EntityLayerTM.ClipboardInformation) As Boolean
        'Determines whether the signal is a new prospect, or shows the pyramid screen for an open trade

        Dim rsPyramid As DAO.Recordset
        Dim sql As String
        Dim lBuyid As Integer

        Try
            ' lBuyid is passed to IsAnOpenTrade and then used as the open trade's buy ID in the
            ' pyramid checks below.
            If IsAnOpenTrade(ActOnSignalInfo.AssetID, lBuyid) Then
                'This is an open trade, so see if this is a potential pyramid
                ShowMessage = False
                ' ShowMessage is already False at this point, so none of these early returns asks
                ' the caller for a further message. The signal must pass IsDBPyramid and the trade
                ' must still be within tPortSettings.MaxPyramids, or no screen opens.
                If IsDBPyramid(ActOnSignalInfo.Signal, True) = False Then Return False
                If ExceededTotalPyramids(lBuyid, tPortSettings.MaxPyramids, True) Then Return False
                ' A pyramid signal opens frmPyramid for this buy, with the clipboard row converted
                ' to a prospect. Any other signal opens the current holdings screen instead.
                If GetPyramidCBArray(ActOnSignalInfo.Signal) Then
                    Dim oPyramidScreen As New frmPyramid(lBuyid, TransactionType.Pyramid, ConvertClipboardInfoToProspect(ActOnSignalInfo))
                    oPyramidScreen.ShowDialog()
                Else
                    frmCurrHoldings.ShowDialog()
                End If
                ' The open-trade branch always ends with False, so the caller never treats an open
                ' trade as a new prospect.
                Return False

            Else
                'This is a new prospect, so see if the Entry signal exists
                sql = "SELECT * FROM tblGALDEVIOEntrySignals WHERE Name = '" & Replace(ActOnSignalInfo.Signal, "'", "''") & "'"
                ' Single quotes in the signal are doubled so the name stays inside the SQL string
                ' literal. Only the presence of a matching row is used.
                rsPyramid = dbRalsaVel.OpenRecordset(sql)
                ' No matching entry signal means the row is not a new prospect.
                If rsPyramid.EOF Then
                    rsPyramid.Close()
                    rsPyramid = Nothing
                    Return False
                Else
                    rsPyramid.Close()
                    rsPyramid = Nothing
                    Return True
                End If
            End If

        Catch ex As Exception
            ' Any error from the database or the dialogs ends up here. The message is shown and
            ' False is returned, and ShowMessage may already have been set to False.
            MessageBox.Show("There was an error reading the GALDEVIO Prospects information. Please copy the details of the GALDEVIO signal again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Function GetPyramidCBArray(ByVal Signal As String) As Boolean
        ' The match is not case-sensitive. A signal containing "PYRAMID" anywhere passes;
        ' otherwise it must be in the IsBuyPyramidSignal list. For example, "DB1 Pyramid" passes
        ' through InStr, "WCB1" passes through the list, and "SELL" fails.
        If InStr(UCase(Signal), "PYRAMID") = 0 Then
            If IsBuyPyramidSignal(Signal) = False Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' ActOnSignalInfo is passed ByRef because a Lighten signal has its Signal text rewritten for
    ''' the caller.
    ''' </summary>
    Function GetSellCBArray(ByVal lBuyID As Integer, ByRef ActOnSignalInfo As EntityLayerTM.ClipboardInformation) As Boolean
        Dim rsExit As DAO.Recordset

        ' Signal names are uppercased before the search, so "DS1.1 Lighten" takes the Lighten
        ' branch and skips the exit-table lookup.
        If InStr(UCase(ActOnSignalInfo.Signal), "LIGHTEN") = 0 Then
            'Signal is not a Lighten signal, so see if the Exit signal exists
            rsExit = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOExitSignals WHERE Name = '" & Replace(ActOnSignalInfo.Signal, "'", "''") & "'")
            ' An exit signal with no row in tblGALDEVIOExitSignals is reported and rejected.
            If rsExit.EOF Then
                'This should not happen
                rsExit.Close()
                MessageBox.Show("Exit signal '" & ActOnSignalInfo.Signal & "' not found", "Exit Signal Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                rsExit.Close()
            End If

        Else
            'This is a Lighten Signal
            If Not CanTakeLighten(lBuyID, ActOnSignalInfo.StockCode, 0) Then Return False
            ' CanTakeLighten must pass before this rewrite. The new name matches the one
            ' MPAddInfoToDetail gives Lighten signals, so later lookups use "High Risk + DS".
            ActOnSignalInfo.Signal = "High Risk + DS"
        End If

        Return True

    End Function

    Private Function Remove1And2FromDB(ByVal sStringIn As String) As String
        Dim str As String
        str = sStringIn
        ' And binds tighter than Or, so the test reads (has "DB1" and no "Pyramid") or (has "DB2"
        ' and no "Pyramid"). The DB test is case-sensitive and the Pyramid test is not.
        If InStr(1, sStringIn, "DB1", CompareMethod.Binary) > 0 And InStr(1, sStringIn, "Pyramid", CompareMethod.Text) = 0 Or InStr(1, sStringIn, "DB2", CompareMethod.Binary) > 0 And InStr(1, sStringIn, "Pyramid", CompareMethod.Text) = 0 Then
            ' Only the final character is dropped. For example, "WONB1+DB1" becomes "WONB1+DB" and
            ' "VS+DB2" becomes "VS+DB", while "DB1 Pyramid" is left unchanged because it contains
            ' "Pyramid".
            str = Mid(sStringIn, 1, Len(sStringIn) - 1)
        End If
        Remove1And2FromDB = str
    End Function

    Function MPShowMultipleProspects() As Boolean
        'Get multiple prospects from Clipboard, calculate quantities and show the multiple progress screen
        Dim sTextArray As String, oProgressScreen As frmProgress

        ' The clipboard is read once here, and the same text goes to frmProgress.
        sTextArray = My.Computer.Clipboard.GetText

        ' With ActOnScanResults True, only the first line has to pass the sixteen-column and
        ' ETF-rule checks.
        If Not ClipboardContentAcceptable(sTextArray, True) Then
            MessageBox.Show(modAutoEntries.sCBMultipleArrayError, "No Prospects", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        'Set up available risk
        ResetAvailValues()

        ' Values are passed straight after ResetAvailValues, so every risk figure sent to the
        ' status screen is zero.
        Functions.StatusScreenValues(tAvailRisk.fCash, 0, 0, 0, tAvailRisk.fPLLowAvail, tAvailRisk.fPLMedAvail, tAvailRisk.fPLHighAvail, tAvailRisk.fMarginAllocatedLow, tAvailRisk.fMarginAllocatedMed, tAvailRisk.fMarginAllocatedHigh, 0, 0, 0, tAvailRisk.fPLLowAvail, tAvailRisk.fPLMedAvail, tAvailRisk.fPLHighAvail, 0, 0, 0, False)

        ' The global process type is set before frmProgress is constructed.
        m_nProcessType = PROCESS_GALDEVIO_RESULTS    'Auto Buys
        oProgressScreen = New frmProgress(sTextArray)
        oProgressScreen.ShowDialog()

        ' The result depends only on the global ProgressBarComplete flag after the dialog closes.
        If ProgressBarComplete Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds one ProspectInformation from a parsed clipboard row. It sets its trade type and
    ''' signal ID from the signal tables, puts the market cap into a band, and sizes buys and
    ''' pyramids under the active money-management rules. Hedge trades then have several fields
    ''' overridden. On any exception it returns an empty ProspectInformation after showing the
    ''' message.
    ''' </summary>
    Private Function MPAddInfoToDetail(ByVal Prospect As EntityLayerTM.ClipboardInformation,
                                       ByVal ListATRVEAndSignals As List(Of EntityLayerTM.ATRVEAndSignals),
                                       ByVal ListCoefficients As List(Of EntityLayerTM.Coefficients),
                                       ByVal ActOnTotalAmtUsed As Double) As EntityLayerTM.ProspectInformation
        'Build the prospect detail for a multiple prospect and calculate its quantity, risk and comments

        Dim ProspectDetail As New EntityLayerTM.ProspectInformation
        Dim rsEntry As DAO.Recordset
        Dim i, lQty As Integer
        Dim sEntryRisk As String = "", sComments As String = ""
        Dim sql As String
        Dim BuyDetails As New modPosSizes.UDTBuyDetails
        Dim dtDate As Date
        Dim iSeqNo As Int16
        Dim udtTradeValues As New modStructures.TradeValueFields
        Dim PosSizeMultiplier As Double

        ' Worked out once, before the Try, and used again for both the leverage setup and the
        ' hedge value.
        Dim blnLeverageExchange As Boolean = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        Try

            ' The form name "frmSplash" is passed to GetBuyDetails and GetTradeSequence through
            ' udtTradeValues.
            udtTradeValues.FormName = "frmSplash"
            ProspectDetail.AssetID = Prospect.AssetID
            ProspectDetail.DB = CType(Prospect.DB, pdu.dataapi.Database)
            ' The date is turned into text with g_sDateFormat and parsed back, so any part the
            ' format leaves out, such as a time, is lost.
            ProspectDetail.SignalDate = CDate(Format(Prospect.SignalDate, g_sDateFormat))
            ProspectDetail.ShareCode = Prospect.StockCode
            ProspectDetail.ShareName = Prospect.StockName
            ProspectDetail.SectorName = Prospect.Sector
            ProspectDetail.GALDEVIOEntryName = Prospect.Signal
            ProspectDetail.Price = Prospect.Price
            ProspectDetail.ATRVE = Prospect.ATRVE
            ProspectDetail.MarketCap = Prospect.MarketCap
            ' MVR starts at 100 and changes only on the leveraged path below.
            ProspectDetail.MVR = 100
            ProspectDetail.HedgeTrade = Prospect.HedgeTrade
            ProspectDetail.MarketRiskHigh = Prospect.MarketRisk
            ProspectDetail.SectorRiskHigh = Prospect.SectorRisk
            ProspectDetail.Liquidity = Prospect.Liquidity
            ProspectDetail.ZeroVolumeDays = Prospect.ZeroVolumeDays

            'Initialize leverage
            tPosSize.Leverage = 1
            ' Example with a leveraged exchange and portfolio, ForceMVR100 True and a high-risk
            ' market day: the first test fails, so MVR stays 100 and leverage keeps the 1 set
            ' above. If the market risk is not high, MVR comes from GetStockMVR and leverage
            ' becomes 99. ForceLev1 on a high-risk day then forces leverage back to 1.
            If blnLeverageExchange And tPortSettings.Leveraged Then
                If tPortSettings.ForceMVR100 = False Or ProspectDetail.MarketRiskHigh = False Then
                    ProspectDetail.MVR = GetStockMVR(Prospect.StockCode)
                    tPosSize.Leverage = 99
                End If
                If tPortSettings.ForceLev1 = True And ProspectDetail.MarketRiskHigh = True Then
                    tPosSize.Leverage = 1
                End If
            End If

            If IsSellSignal(Prospect.Signal) = True Then
                ' Lighten sell signals get the fixed ID 310 and the name "High Risk + DS",
                ' matching the rewrite in GetSellCBArray.
                If InStr(1, Prospect.Signal, "Lighten", CompareMethod.Text) > 0 Then
                    ProspectDetail.GALDEVIOEntryID = 310
                    ProspectDetail.GALDEVIOEntryName = "High Risk + DS"
                Else
                    ' For a hedge trade, a sell signal is looked up in tblHedgeEntrySignals by
                    ' EntryName. Any other sell is looked up in tblGALDEVIOExitSignals by Name.
                    If Prospect.HedgeTrade Then
                        sql = "SELECT * FROM tblHedgeEntrySignals WHERE EntryName = '" & Replace(Prospect.Signal, "'", "''") & "'"
                    Else
                        sql = "SELECT * FROM tblGALDEVIOExitSignals WHERE Name = '" & Replace(Prospect.Signal, "'", "''") & "'"
                    End If
                    rsEntry = dbRalsaVel.OpenRecordset(sql)
                    ' Only the ID column is read, and the recordset is closed whether or not a row
                    ' matched.
                    If Not rsEntry.EOF Then ProspectDetail.GALDEVIOEntryID = CInt(rsEntry.Fields("ID").Value)
                    rsEntry.Close()
                End If
                ' Set even when no row matched, in which case GALDEVIOEntryID keeps its default.
                ProspectDetail.TradeType = TradeType.Exit
            ElseIf (IsBuyPyramidSignal(Prospect.Signal) = True) Or IsPyramidSignal(Prospect.Signal) Then
                ' This mirrors the sell branch. A hedge buy or pyramid is looked up in
                ' tblHedgeExitSignals by ExitName, and any other in tblGALDEVIOEntrySignals.
                If Prospect.HedgeTrade Then
                    sql = "SELECT * FROM tblHedgeExitSignals WHERE ExitName = '" & Replace(Prospect.Signal, "'", "''") & "'"
                Else
                    sql = "SELECT * FROM tblGALDEVIOEntrySignals WHERE Name = '" & Replace(Prospect.Signal, "'", "''") & "'"
                End If
                rsEntry = dbRalsaVel.OpenRecordset(sql)
                ' If no signal row matches, neither the trade type nor the ID is set here. A
                ' signal that is neither a sell nor a buy or pyramid also keeps its default trade
                ' type.
                If Not rsEntry.EOF Then
                    ' IsAnOpenTrade fills BuyDetails.lBuyid, which GetBuyDetails reads below. An
                    ' open trade always makes this a pyramid.
                    If IsAnOpenTrade(Prospect.AssetID, BuyDetails.lBuyid) Then
                        ProspectDetail.GALDEVIOEntryID = CInt(rsEntry.Fields("ID").Value)
                        ProspectDetail.TradeType = TradeType.Pyramid

                    Else
                        ' With no open trade, "DB1 Pyramid" and "DB2 Pyramid" still count as
                        ' pyramids, and every other buy signal counts as a buy.
                        If IsPyramidSignal(Prospect.Signal) Then
                            ProspectDetail.TradeType = TradeType.Pyramid
                        Else
                            ProspectDetail.TradeType = TradeType.Buy
                        End If
                        ProspectDetail.GALDEVIOEntryID = CInt(rsEntry.Fields("ID").Value)

                    End If
                End If
                rsEntry.Close()
            End If

            ' Category limits are in millions. Example with HighCategory 500, LowCategory 100 and
            ' NoTradeLimit 20: a 750,000,000 cap gives category 0, 250,000,000 gives 1, 50,000,000
            ' gives 2, and 10,000,000 gives 3.
            If Prospect.MarketCap >= tPortSettings.HighCategory * 1000000 Then
                ProspectDetail.ShareCapCategory = 0
            ElseIf Prospect.MarketCap >= tPortSettings.LowCategory * 1000000 And Prospect.MarketCap < tPortSettings.HighCategory * 1000000 Then
                ProspectDetail.ShareCapCategory = 1
            ElseIf Prospect.MarketCap >= tPortSettings.NoTradeLimit * 1000000 And Prospect.MarketCap < tPortSettings.LowCategory * 1000000 Then
                ProspectDetail.ShareCapCategory = 2
            Else
                ProspectDetail.ShareCapCategory = 3
            End If

            ' Only buys and pyramids are sized. Exits and unmatched signals keep lQty at 0 and
            ' empty comments, apart from the hedge overrides below.
            If ProspectDetail.TradeType = TradeType.Buy Or ProspectDetail.TradeType = TradeType.Pyramid Then
                'See if this is a first pyramid or a subsequent pyramid and caluclate the correct % planned pyramid
                'If this is a subsequent pyramid then get the entry risk from the DB. PosSize calcs does this
                tPosSize.PlannedPyrPerc = 100
                ' A pyramid reads the existing buy and its trade sequence number, then starts at
                ' 50 percent and halves once per sequence number. iSeqNo 0 gives 50, 1 gives 25,
                ' and 2 gives 12.5.
                If ProspectDetail.TradeType = TradeType.Pyramid Then
                    GetBuyDetails(udtTradeValues, BuyDetails)
                    GetTradeSequence(udtTradeValues, BuyDetails, dtDate, iSeqNo, 0)
                    tPosSize.PlannedPyrPerc = 50
                    For i = 1 To iSeqNo
                        tPosSize.PlannedPyrPerc = tPosSize.PlannedPyrPerc / 2
                    Next
                    tPosSize.PlannedPyrPerc = tPosSize.PlannedPyrPerc

                    'Initialize entry risk and planned pyramid %
                    sEntryRisk = BuyDetails.sEntryRisk
                    ' The halved percentage becomes a factor, for example 25 becomes 0.25, that
                    ' scales the trade cash before ExactQty.
                    PosSizeMultiplier = tPosSize.PlannedPyrPerc / 100
                    tPosSize.MRSRPer = 100
                    tPosSize.AutoCalcQty = True
                    tPosSize.FullPositionSize = True
                    tPosSize.AutoCalcBrok = True
                    tPosSize.Price = ProspectDetail.Price
                    ' An MVR of 100 takes the ordinary minimum brokerage, and any other MVR takes
                    ' the CFD minimum.
                    If ProspectDetail.MVR = 100 Then
                        tPosSize.Brokerage = tPortSettings.MinBrokerage
                    Else
                        tPosSize.Brokerage = tPortSettings.MinBrokerageCFD
                    End If
                Else
                    ' Buys use the full calculated trade cash.
                    PosSizeMultiplier = 1
                End If

                ' Only the Original, StocksNew and ETFBuy rules are handled here. Under any other
                ' rule the quantity stays 0 and the comments stay empty.
                Select Case tPortSettings.MoneyManagementRules
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.Original
                        ' Quantity, risk and comments come back through ByRef arguments. The
                        ' high-volatility flag is True when the prospect's ATRVE is at least
                        ' tPortSettings.ATRVE.
                        If MPCalcQtyRiskComm(lQty, sEntryRisk, sComments, ProspectDetail.GALDEVIOEntryName, ProspectDetail.ATRVE >= tPortSettings.ATRVE, ProspectDetail.ShareCapCategory, ProspectDetail.Price, ProspectDetail.SectorRiskHigh, ProspectDetail.MarketRiskHigh, ProspectDetail.MarketCap, ProspectDetail.TradeType, ProspectDetail.ShareCode, PosSizeMultiplier, ActOnTotalAmtUsed) = False Then
                            If sComments <> "This is a 'NO TRADE' Trade!" Then
                                ProspectDetail.EntryRisk = sEntryRisk
                            Else
                                ProspectDetail.EntryRisk = "NO TRADE"
                            End If
                            ProspectDetail.Comments = sComments
                        End If
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.StocksNew
                        Dim listParameters As New List(Of EntityLayerTM.Parameters)
                        Dim validationResponse As EntityLayerTM.ValidationResponse
                        Dim objLongEntry = New MoneyManagement.LongEntry
                        Dim objLongPyramid = New MoneyManagement.LongPyramid

                        ' A buy builds its parameters from portfolio value, risk flags, ATRVE,
                        ' signal, price, coefficients and liquidity. A pyramid instead uses the
                        ' current quantity of the open buy and the planned pyramid percentage.
                        If ProspectDetail.TradeType = TradeType.Buy Then
                            listParameters = MoneyManagement.GenericMethods.GetBuyParameters(tPortSettings, g_fPortfolioValue, ProspectDetail.MarketRiskHigh, ProspectDetail.SectorRiskHigh, ProspectDetail.ATRVE, ProspectDetail.GALDEVIOEntryName, ProspectDetail.Price, ListCoefficients, ListATRVEAndSignals, ProspectDetail.Liquidity)
                            validationResponse = objLongEntry.ValidateSignal(listParameters)
                        Else
                            ' GetBuyIDFromAssetID returns -1 when this asset has no open buy in
                            ' the portfolio.
                            Dim lBuyId As Integer = GetBuyIDFromAssetID(ProspectDetail.AssetID)
                            listParameters = MoneyManagement.GenericMethods.GetPyramidParameters(tPortSettings, g_fPortfolioValue, MoneyManagement.GenericMethods.GetCurrentQuantity(lBuyId, dbRalsaVel, tPortSettings.PortfolioID), tPosSize.PlannedPyrPerc, ProspectDetail.Price, ProspectDetail.Liquidity)
                            validationResponse = objLongPyramid.ValidateSignal(listParameters)
                        End If

                        ' The same parameter list is used for validation and sizing. A failed
                        ' validation leaves the quantity at 0 and puts the failure message in the
                        ' comments.
                        If validationResponse.ValidationPassed Then
                            Dim positionSizeResponse As New EntityLayerTM.PositionSizeResponse

                            If ProspectDetail.TradeType = TradeType.Buy Then
                                positionSizeResponse = objLongEntry.CalculatePositionSize(listParameters)
                            Else
                                positionSizeResponse = objLongPyramid.CalculatePositionSize(listParameters)
                            End If
                            lQty = positionSizeResponse.PositionSizeQuantity
                            sComments = positionSizeResponse.Message
                        Else
                            sComments = validationResponse.ValidationFailedMessage
                        End If
                    ' ETF validation takes no parameters. Both buy and pyramid sizing build buy
                    ' parameters, then pass brokerage, MVR percentage and exposure as already held
                    ' in tPosSize.
                    Case EntityLayerTM.Enumerators.MoneyManagementRules.ETFBuy
                        Dim validationResponse As EntityLayerTM.ValidationResponse
                        Dim objETFNewLongEntry As New MoneyManagement.ETF.ETFLongEntry
                        Dim objETFNewLongPyramid As New MoneyManagement.ETF.ETFLongPyramid
                        Dim listParameters As New List(Of EntityLayerTM.Parameters)

                        If ProspectDetail.TradeType = TradeType.Buy Then
                            validationResponse = objETFNewLongEntry.ValidateSignal()
                        Else
                            validationResponse = objETFNewLongPyramid.ValidateSignal()
                        End If

                        If validationResponse.ValidationPassed Then
                            Dim positionSizeResponse As New EntityLayerTM.PositionSizeResponse
                            If ProspectDetail.TradeType = TradeType.Buy Then
                                listParameters = MoneyManagement.GenericMethods.GetBuyParameters(tPortSettings, g_fPortfolioValue, ProspectDetail.MarketRiskHigh, ProspectDetail.SectorRiskHigh, ProspectDetail.ATRVE, ProspectDetail.GALDEVIOEntryName, ProspectDetail.Price, ListCoefficients, ListATRVEAndSignals, ProspectDetail.Liquidity)
                                positionSizeResponse = objETFNewLongEntry.CalculatePositionSize(listParameters, tPosSize.AutoCalcBrok, tPosSize.Brokerage, tPortSettings.MaxOpenPositions, tPosSize.MVRPerc, tPosSize.Exposure)
                            Else
                                listParameters = MoneyManagement.GenericMethods.GetBuyParameters(tPortSettings, g_fPortfolioValue, ProspectDetail.MarketRiskHigh, ProspectDetail.SectorRiskHigh, ProspectDetail.ATRVE, ProspectDetail.GALDEVIOEntryName, ProspectDetail.Price, ListCoefficients, ListATRVEAndSignals, ProspectDetail.Liquidity)
                                positionSizeResponse = objETFNewLongPyramid.CalculatePositionSize(listParameters, tPosSize.AutoCalcBrok, tPosSize.Brokerage, tPortSettings.MaxOpenPositions, tPosSize.MVRPerc, tPosSize.Exposure)

                            End If
                            lQty = positionSizeResponse.PositionSizeQuantity
                            sComments = positionSizeResponse.Message
                        Else
                            sComments = validationResponse.ValidationFailedMessage
                        End If
                End Select


            End If
            ' Stays 0 unless one of the sizing paths above set it.
            ProspectDetail.Quantity = lQty

            'Now we need to override the model signals, if this is a Hedge trade
            If ProspectDetail.HedgeTrade Then
                'Entry signal may be changed, so get the Risk text again
                sComments = ""
                ' Hedge trades override every earlier result: risk is LOW, category is 0, MVR is
                ' 5, and quantity is the hedge value divided by price with the fraction cut off.
                ProspectDetail.EntryRisk = "LOW"
                ProspectDetail.ShareCapCategory = 0

                Dim CalcHedgeValue As New HedgeCalculations
                Dim dHedgeValue As Double
                ' The leveraged case takes its value from HedgeCalculations, and any other case
                ' uses the whole portfolio value.
                If tPortSettings.Leveraged And blnLeverageExchange Then
                    dHedgeValue = CalcHedgeValue.CalculateHedgeValue
                Else
                    dHedgeValue = g_fPortfolioValue
                End If
                ' Example: a hedge value of 100,000 at a price of 37 gives 2,702.7, and Fix makes
                ' it 2,702. A zero price gives a non-finite result that CInt cannot convert, which
                ' lands in the Catch.
                ProspectDetail.Quantity = CInt(Fix(dHedgeValue / ProspectDetail.Price))
                ProspectDetail.MVR = 5
                sComments = "This is a Hedge trade"
            Else
                ' The comment is compared as exact text, so it must match the wording
                ' MPCalcQtyRiskComm uses for a no-trade case.
                If sComments <> "This is a 'NO TRADE' Trade!" Then
                    ProspectDetail.EntryRisk = sEntryRisk
                Else
                    ProspectDetail.EntryRisk = "NO TRADE"
                End If
            End If
            ProspectDetail.Comments = sComments

            Return ProspectDetail
        Catch ex As Exception
            ' The error is shown and an empty prospect is returned, which the caller still adds to
            ' its list.
            MessageBox.Show(ex.Message)
            Return New EntityLayerTM.ProspectInformation
        End Try


    End Function

    ''' <summary>
    ''' Works out quantity, entry risk and comments for the Original rules and returns them through
    ''' the ByRef arguments. Every path shown, including the Catch, returns True.
    ''' </summary>
    Private Function MPCalcQtyRiskComm(ByRef lQtyRtn As Integer, _
                                       ByRef sRiskRtn As String, _
                                       ByRef sCommentsRtn As String, _
                                       ByVal sEntrySignal As String, _
                                       ByVal HighVolatility As Boolean, _
                                       ByVal lShareCategory As Integer, _
                                       ByVal fPrice As Double, _
                                       ByVal bSectorRH As Boolean, _
                                       ByVal bMarketRH As Boolean, _
                                       ByVal fMarketCap As Double, _
                                       ByVal TradeType As EntityLayerTM.Enumerators.TradeType, _
                                       ByRef sCode As String, _
                                       ByVal PositionSizeMultiplier As Double, _
                                       ByVal ActOnTotalAmtUsed As Double) As Boolean
        'Calculate the correct quantity and risk % to be used for multiple prospect

        Dim fRiskPer As Double, fRiskCap As Double, fTradeCash As Double, fMaxPos As Double, fMVR As Double, fLev As Double
        Dim fAvailCash As Double, fStockMVR As Double
        Dim rsRisk As DAO.Recordset
        Dim sql As String

        Try
            ' The quantity is zeroed first, so each early return below hands back 0.
            lQtyRtn = 0

            ' Only buys read the risk table. Pyramids arrive with sRiskRtn already set by the
            ' caller.
            If TradeType = EntityLayerTM.Enumerators.TradeType.Buy Then 'DB Buy
                'Set the default answer as No Trade
                sRiskRtn = "NO TRADE"
                sCommentsRtn = ""

                'Get risk required for this trade
                sql = "SELECT * FROM tblEntryRiskTurbo WHERE EntrySignal = '" & Replace(sEntrySignal, "'", "''") & "' And " & _
                    "HighVolatility = " & HighVolatility & " And ShareCategory =" & lShareCategory & " And PortfolioID = " & tPortSettings.PortfolioID

                ' The query matches signal, volatility flag, share category and portfolio. The
                ' Boolean is joined into the SQL as its text form.
                rsRisk = dbRalsaVel.OpenRecordset(sql)
                ' No row for this mix means a no-trade result with quantity 0.
                If rsRisk.EOF Then
                    lQtyRtn = 0
                    sCommentsRtn = "This is a 'NO TRADE' Trade!"
                    rsRisk.Close()
                    Return True
                Else
                    sRiskRtn = CStr(rsRisk.Fields("EntryRisk").Value) 'Risk required for this Buy trade
                End If
                ' Example: with NoTradeLimit 20 a cap of 15,000,000 is below 20,000,000, so the
                ' prospect is no-trade even when the table gives a risk.
                If (sRiskRtn = "NO TRADE") Or (fMarketCap < tPortSettings.NoTradeLimit * 1000000) Then
                    lQtyRtn = 0
                    sCommentsRtn = "This is a 'NO TRADE' Trade!"
                    rsRisk.Close()
                    Return True
                End If
                rsRisk.Close()
            End If

            'Set MarketRiskHigh otherwise the CalcValuesForCAR will not work
            tPosSize.MarketRiskHigh = bMarketRH

            'Calculate available cash and quantity so that ExactQty can be used to calculate the exact quantity to buy
            If tPortSettings.Leveraged = True And tPortSettings.ForceLev1 = True And tPosSize.MarketRiskHigh Then
                ' Leverage drops to 1 only when the portfolio is leveraged, ForceLev1 is set and
                ' market risk is high.
                fLev = 1   'Use leverage of 1, as this is a High Market Risk Day and ForceLev1 = True
            Else
                fLev = tPortSettings.PortfolioLev
            End If
            ' CalcValuesForCAR must run first, because the tCalcCAR band figures read below depend
            ' on it.
            CalcValuesForCAR(fLev, "frmSplash")

            'Get the correct risk cash values to use
            Select Case sRiskRtn
                ' The risk fraction is the band's portfolio percentage per allowed position,
                ' rounded to four decimals. Example: fPortfolioPer_Low 30 with LowPos 10 gives 3,
                ' then 0.03. A zero position count or percentage gives 0 and leaves leverage as it
                ' was.
                Case "LOW"
                    If tPortSettings.LowPos = 0 Or tCalcCAR.fPortfolioPer_Low = 0 Then
                        fRiskPer = 0
                    Else
                        fRiskPer = CDbl(Format((tCalcCAR.fPortfolioPer_Low / tPortSettings.LowPos) / 100, "0.0000"))
                        ' Leverage is the band's risk over its portfolio percentage times 100,
                        ' rounded to two decimals.
                        tPosSize.Leverage = CDbl(Format((tCalcCAR.fRisk_Low / tCalcCAR.fPortfolioPer_Low) * 100, "0.00"))
                    End If
                Case "MED"
                    If tPortSettings.MedPos = 0 Or tCalcCAR.fPortfolioPer_Med = 0 Then
                        fRiskPer = 0
                    Else
                        fRiskPer = CDbl(Format((tCalcCAR.fPortfolioPer_Med / tPortSettings.MedPos) / 100, "0.0000"))
                        tPosSize.Leverage = CDbl(Format((tCalcCAR.fRisk_Med / tCalcCAR.fPortfolioPer_Med) * 100, "0.00"))
                    End If
                Case "HIGH"
                    If tPortSettings.HighPos = 0 Or tCalcCAR.fPortfolioPer_High = 0 Then
                        fRiskPer = 0
                    Else
                        fRiskPer = CDbl(Format((tCalcCAR.fPortfolioPer_High / tPortSettings.HighPos) / 100, "0.0000"))
                        tPosSize.Leverage = CDbl(Format((tCalcCAR.fRisk_High / tCalcCAR.fPortfolioPer_High) * 100, "0.00"))
                    End If
                ' Any other risk text, such as "NO TRADE" or an empty string, stops here with no
                ' quantity.
                Case Else
                    tPosSize.CARPerc = 0
                    sCommentsRtn = "No Funds allocated for this risk category"
                    lQtyRtn = 0
                    Return True
            End Select

            ' Example: a portfolio of 200,000 times 0.03 gives 6,000 of risk capital.
            fRiskCap = g_fPortfolioValue * fRiskPer
            ' Exits use the full MVR. For other trades the MVR is cut by the configured market,
            ' sector or combined risk percentage, and falls back to 100 when that setting is not
            ' numeric.
            If TradeType = EntityLayerTM.Enumerators.TradeType.Exit Then
                fMVR = 100
            Else
                ' Example: with both market and sector risk high and MarketSectorRisk at 50, the
                ' MVR is 50, so 6,000 of risk capital becomes 3,000 of trade cash.
                If bMarketRH And bSectorRH Then
                    If Not IsNumeric(tPortSettings.MarketSectorRisk) Then
                        fMVR = 100
                    Else
                        fMVR = 100 - tPortSettings.MarketSectorRisk
                    End If
                ElseIf bSectorRH Then
                    If Not IsNumeric(tPortSettings.SectorRisk) Then
                        fMVR = 100
                    Else
                        fMVR = 100 - tPortSettings.SectorRisk
                    End If
                ElseIf bMarketRH Then
                    If Not IsNumeric(tPortSettings.MarketRisk) Then
                        fMVR = 100
                    Else
                        fMVR = 100 - tPortSettings.MarketRisk
                    End If
                Else
                    fMVR = 100
                End If
            End If

            ' Only buys set fStockMVR. For other trade types it stays 0, so the brokerage choice
            ' below takes the CFD minimum.
            If TradeType = EntityLayerTM.Enumerators.TradeType.Buy Then
                'Calculate the quantity
                fStockMVR = tPortSettings.DefaultMVR

                If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged = True Then
                    If tPortSettings.ForceMVR100 = True And bMarketRH = True Then
                        fStockMVR = 100
                    Else
                        fStockMVR = GetStockMVR(sCode)
                    End If

                    If tPortSettings.ForceLev1 = True And bMarketRH = True Then
                        tPosSize.Leverage = 1   'Use leverage of 1, as this is a High Market Risk Day and ForceLev1 = True
                    End If
                End If
                tPosSize.MVRPerc = fStockMVR
            End If

            fTradeCash = fRiskCap * fMVR * 0.01
            ' Example: MaxPosSize 10 on a 200,000 portfolio caps trade cash at 20,000.
            fMaxPos = (tPortSettings.MaxPosSize * 0.01) * g_fPortfolioValue
            If fTradeCash > fMaxPos Then fTradeCash = fMaxPos

            ' Available cash is portfolio value less the amount already in use that the caller
            ' passed in.
            fAvailCash = g_fPortfolioValue - ActOnTotalAmtUsed
            If fAvailCash <= 0 Then
                sCommentsRtn = "No cash available for ANY Trade"
                lQtyRtn = 0
                Return True
            End If

            ' Trade cash is cut back to the cash available, and the comment says so.
            If fTradeCash > fAvailCash Then
                ' Trade cash is cut back to the available cash, and the comment says so.
                sCommentsRtn = "Quantity adjusted for Total Cash Available"
                fTradeCash = fAvailCash
            End If

            ' Sizing runs only for a positive price and trade cash above the minimum brokerage.
            ' tPosSize price and brokerage are set before ExactQty gets the cash scaled by
            ' PositionSizeMultiplier, for example 3,000 times 0.5 for a first pyramid.
            If fPrice > 0 And fTradeCash > tPortSettings.MinBrokerage Then
                'Autocalc brokerage
                tPosSize.AutoCalcBrok = True
                If fStockMVR = 100 Then
                    tPosSize.Brokerage = tPortSettings.MinBrokerage
                Else
                    tPosSize.Brokerage = tPortSettings.MinBrokerageCFD
                End If
                tPosSize.Price = fPrice
                lQtyRtn = ExactQty(fTradeCash * PositionSizeMultiplier)
            Else
                lQtyRtn = 0
            End If
            Return True

        Catch ex As Exception
            ' The error is shown and True is still returned, with the quantity possibly left at 0.
            MessageBox.Show("Error getting calculating multiple prospect Risk" & vbLf & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Zeroes all thirteen fields of tAvailRisk.
    ''' </summary>
    Sub ResetAvailValues()

        tAvailRisk.fTotalAsMarginLow = 0
        tAvailRisk.fCashLow = 0
        tAvailRisk.fPLLowAvail = 0
        tAvailRisk.fMarginAllocatedLow = 0

        tAvailRisk.fTotalAsMarginMed = 0
        tAvailRisk.fCashMed = 0
        tAvailRisk.fPLMedAvail = 0
        tAvailRisk.fMarginAllocatedMed = 0

        tAvailRisk.fTotalAsMarginHigh = 0
        tAvailRisk.fCashHigh = 0
        tAvailRisk.fPLHighAvail = 0
        tAvailRisk.fMarginAllocatedHigh = 0

        tAvailRisk.fCash = 0

    End Sub

    ''' <summary>
    ''' Finds the open buy for the share code, then merges its pyramids and sells by date into a
    ''' token string of " P" and " L" entries. From that string it picks a pyramid percentage and
    ''' converts the trade amount into a whole quantity.
    ''' </summary>
    Sub CalculatePyramidQty(ByRef lQtyRtn As Integer, ByRef fAmtThisTrade As Double, ByRef fPrice As Double, ByRef sCode As String)
        'As a pyramid, add to BuyID position, depending on how many partial sells there have been
        Dim lBuyID As Integer
        Dim rsBPS As DAO.Recordset = Nothing, rsSells As DAO.Recordset
        Dim iPartialSells As Short, iLastTransaction As Date, fTotMult As Double
        Dim sCode2 As String = "", i As Integer, sql As String, fPyrPer1 As Double
        Dim fPyrPer As Double, fAmtThisTrade2 As Double

        Try

            iPartialSells = 0
            iLastTransaction = Nothing
            fTotMult = 1

            sql = "SELECT * FROM tblBuys WHERE ShareCode = '" & Replace(sCode, "'", "''") & "' AND AllSold = False and PortfolioID = " & tPortSettings.PortfolioID
            rsBPS = dbRalsaVel.OpenRecordset(sql)
            ' With no open buy for this code and portfolio, the sub exits and lQtyRtn keeps its
            ' incoming value.
            If rsBPS.EOF Then rsBPS.Close() : rsBPS = Nothing : Exit Sub
            lBuyID = CInt(rsBPS.Fields("ID").Value)
            ' The merge starts from the buy's own transaction date.
            iLastTransaction = CDate(rsBPS.Fields("TransactionDate").Value)
            rsBPS.Close() : rsBPS = Nothing

            sql = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"
            rsBPS = dbRalsaVel.OpenRecordset(sql)

            sql = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " ORDER BY TransactionDate ASC"
            rsSells = dbRalsaVel.OpenRecordset(sql)

            ' Both recordsets are sorted by date, and each pass takes the earlier entry. A sell
            ' goes first only if it is strictly earlier, so a pyramid wins a tie. Example: a
            ' pyramid on day 5, a sell on day 7 and a pyramid on day 9 give " P L P".
            If rsBPS.EOF = False Or rsSells.EOF = False Then
                Do While rsBPS.EOF = False Or rsSells.EOF = False
                    If rsBPS.EOF = False Then
                        If CDate(rsBPS.Fields("TransactionDate").Value) >= iLastTransaction Then
                            'Yes it is
                            If rsSells.EOF = False Then
                                If CDate(rsSells.Fields("TransactionDate").Value) < CDate(rsBPS.Fields("TransactionDate").Value) Then
                                    iLastTransaction = CDate(rsSells.Fields("TransactionDate").Value)
                                    sCode2 = sCode2 & " L"
                                    rsSells.MoveNext()
                                Else
                                    iLastTransaction = CDate(rsBPS.Fields("TransactionDate").Value)
                                    sCode2 = sCode2 & " P"
                                    rsBPS.MoveNext()
                                End If
                            Else
                                iLastTransaction = CDate(rsBPS.Fields("TransactionDate").Value)
                                sCode2 = sCode2 & " P"
                                rsBPS.MoveNext()
                            End If
                        End If
                    Else
                        If rsSells.EOF = False Then
                            iLastTransaction = CDate(rsSells.Fields("TransactionDate").Value)
                            sCode2 = sCode2 & " L"
                            rsSells.MoveNext()
                        End If
                    End If
                Loop
            End If

            rsBPS.Close() : rsBPS = Nothing
            rsSells.Close() : rsSells = Nothing

            'Now examine the string to see if there have been any partial sells
            'count the number of consequetive Lighten transactions since the last sell L to calculate
            'This will tell us the position number we are calculating the quantity to buy for
            If Microsoft.VisualBasic.Right(sCode2, 1) = "L" Then
                'This is the first pyramid - a Lighten followed immediately by a Pyramid
                iPartialSells = 0
            Else
                If Microsoft.VisualBasic.Right(sCode2, 1) <> "B" Then
                    'This is the position number
                    i = Len(sCode2)
                    ' Counts the pyramid tokens back to the latest sell, skipping spaces. " P L P"
                    ' gives 1, " P P" gives 2, and an empty string gives 0.
                    Do While i >= 1
                        If Mid(sCode2, i, 1) = "L" Then Exit Do
                        If Trim(Mid(sCode2, i, 1)) <> "" Then iPartialSells += 1
                        i -= 1
                    Loop
                End If
            End If

            ' The pyramid starts at 50 percent and halves once per counted pyramid: 0 gives 50, 1
            ' gives 25, and 2 gives 12.5.
            fPyrPer1 = 50
            Dim iCycle As Integer = 1
            Do While iCycle <= iPartialSells

                fPyrPer1 = fPyrPer1 / 2

                iCycle += 1

            Loop

            fPyrPer = fPyrPer1 / 100
            fAmtThisTrade2 = fAmtThisTrade * fPyrPer

            ' fTotMult is always 1 here. Example: 10,000 at 25 percent is 2,500. At a price of 3.3
            ' that is 757.57, CInt rounds it to 758, and 758 times 3.3 = 2,501.4 exceeds 2,500, so
            ' the result is 757.
            lQtyRtn = CInt(fAmtThisTrade2 * fTotMult / fPrice)
            If (lQtyRtn * fPrice) > (fAmtThisTrade2 * fTotMult) Then
                lQtyRtn = lQtyRtn - 1
            End If

        Catch ex As Exception
            ' The error is shown and lQtyRtn keeps whatever value it held.
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure CalculatePyramidQty of Module modAutoEntries" & vbLf & vbLf & "Please contact Northwind Analytics with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Process for multiple scanning"

    ''' <summary>
    ''' Parses every clipboard row, filters it, and rebuilds ListProspects. Returns False, after a
    ''' message, when no row qualifies.
    ''' </summary>
    Function ProcessGALDEVIOScanResults(ByVal pb As ProgressBar, ByVal ClipboardContent As String) As Boolean
        'Process entire Clipboard text from the multiple scan clipboard and add details to the prospects list
        Dim ClipboardInfo As New List(Of EntityLayerTM.ClipboardInformation)
        Dim ActOnTotalAmtUsed As Double
        Dim ListATRVEAndSignals As List(Of EntityLayerTM.ATRVEAndSignals)
        Dim ListCoefficients As List(Of EntityLayerTM.Coefficients)

        ClipboardInfo = ReadMultipleProspectsFromClipboard(ClipboardContent)
        ' The bar moves once per parsed row, including skipped rows, so it ends at Maximum.
        pb.Maximum = ClipboardInfo.Count

        ' Worked out once, so every prospect in this run is sized against the same amount used,
        ' and earlier prospects in the batch do not reduce the cash for later ones.
        ActOnTotalAmtUsed = CalculateTotalAmtUsed()

        ' Signal and coefficient lists are loaded once for the portfolio's risk table and shared
        ' by every row.
        ListATRVEAndSignals = MoneyManagement.GenericMethods.GetATRVEAndSignals(dbRalsaVel, tPortSettings.RiskTableID)
        ListCoefficients = MoneyManagement.GenericMethods.GetListCoefficients(dbRalsaVel, tPortSettings.RiskTableID)

        ListProspects.Clear()
        For Each GALDEVIOSignalResult In ClipboardInfo
            ' Rows from an exchange that does not match the portfolio's market are skipped.
            If CurrentPortfolioExchange(GALDEVIOSignalResult.DB, tPortSettings.MarketID) Then
                ' A row is kept only for an open trade, a buy or pyramid signal, or a hedge trade.
                ' A sell signal for an asset with no open trade is therefore dropped.
                If IsOpenTrade(GALDEVIOSignalResult.AssetID, -1) Or IsBuyPyramidSignal(GALDEVIOSignalResult.Signal) Or GALDEVIOSignalResult.HedgeTrade Then

                    ' HOLD and CLOSED rows never become prospects.
                    If IsHoldClosedSignal(GALDEVIOSignalResult.Signal) = False Then
                        ' If MPAddInfoToDetail fails, it returns an empty record, and that record
                        ' is still added here.
                        ListProspects.Add(MPAddInfoToDetail(GALDEVIOSignalResult, ListATRVEAndSignals, ListCoefficients, ActOnTotalAmtUsed))
                    End If

                End If
            End If
            pb.Value += 1
        Next

        If ListProspects.Count = 0 Then
            MsgBox(sCBMultipleArrayError, MsgBoxStyle.Information)
            Return False
        Else
            Return True
        End If

    End Function

#End Region

    ''' <summary>
    ''' The signal must exactly match an entry in this fixed list. Names here have already lost a
    ''' trailing 1 or 2 after DB where Remove1And2FromDB applied.
    ''' </summary>
    Public Function IsBuyPyramidSignal(ByVal Signal As String) As Boolean
        Select Case Signal
            Case "WCB1", "WCB2", "WCB3", "WCB4",
                 "WONB1+DB1", "WONB1+DB2", "WONB2+DB1", "WONB2+DB2", "WONB3+DB1", "WONB3+DB2",
                 "WONB4+DB1", "WONB4+DB2", "WONB5+DB1", "WONB5+DB2",
                 "WCB1+RSC(1-4)", "WCB1+RSC+DB", "WCB2+RSC+DB", "WCB3+RSC+DB", "WONB4+RSC+DB", "WONB5+RSC+DB",
                 "VS+DB1", "VS+DB2",
                 "WONB1+DB", "WONB2+DB", "WONB3+DB", "WONB4+DB", "WONB5+DB", "VS+DB",
                 "DB Hedge", "OMI Low Risk", "ATR BO", "SWAP IN", "BUY", "OPEN"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Only the exact texts "HOLD" and "CLOSED" match.
    ''' </summary>
    Public Function IsHoldClosedSignal(ByVal Signal As String) As Boolean
        Select Case Signal
            Case "HOLD", "CLOSED"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Only the two exact DB pyramid names match. Other pyramid-like names go through
    ''' IsBuyPyramidSignal.
    ''' </summary>
    Public Function IsPyramidSignal(ByVal Signal As String) As Boolean
        Select Case Signal
            Case "DB1 Pyramid", "DB2 Pyramid"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The list includes the three Lighten signals, which MPAddInfoToDetail then treats as "High
    ''' Risk + DS".
    ''' </summary>
    Public Function IsSellSignal(ByVal Signal As String) As Boolean
        Select Case Signal
            Case "WCS1.1", "WCS1.2", "WCS2",
                 "WONS1+DS1.1", "WONS1+DS1.2", "WONS1+DS2",
                 "WONS2+DS1.1", "WONS2+DS1.2", "WONS2+DS2",
                 "WONS3+DS1.1", "WONS3+DS1.2", "WONS3+DS2",
                 "TTM1.1", "TTM1.2", "TTM1.3", "TTM2.1", "TTM2.2", "TTM2.3",
                 "VS1", "VS2",
                 "DS1.1 Lighten", "DS1.2 Lighten", "DS2 Lighten",
                 "DS Hedge", "OMI High Risk", "HMRDCS", "TSL", "Profit Stop", "MFE Time Stop",
                 "ATR TS", "ISL", "LPLT", "IST", "FLP", "H&S", "4LT", "SWAP OUT", "SELL"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function ConvertPrice(ByVal Price As Double, ByVal DB As pdu.dataapi.Database) As Double
        'Prices on these databases are quoted in pence
        Select Case DB
            ' Example: 1,250 on one of these three databases becomes 12.5. Every other database
            ' value is returned unchanged.
            Case CType(9, pdu.dataapi.Database), CType(10, pdu.dataapi.Database), CType(14, pdu.dataapi.Database)
                Return Price / 100
        End Select
        Return Price
    End Function

    Private Function CurrentPortfolioExchange(ByVal StockDB As pdu.dataapi.Database, ByVal PortfolioMarketID As Integer) As Boolean
        ' Each group of database values is accepted only for the matching portfolio market IDs. A
        ' database value not listed here always returns False.
        Select Case StockDB
            Case CType(0, pdu.dataapi.Database), CType(1, pdu.dataapi.Database), CType(2, pdu.dataapi.Database),
                 CType(3, pdu.dataapi.Database), CType(11, pdu.dataapi.Database)
                If PortfolioMarketID = 10 Then Return True
                Return False
            Case CType(9, pdu.dataapi.Database), CType(10, pdu.dataapi.Database), CType(14, pdu.dataapi.Database)
                If PortfolioMarketID = 20 Then Return True
                Return False
            Case CType(4, pdu.dataapi.Database), CType(12, pdu.dataapi.Database), CType(18, pdu.dataapi.Database)
                Select Case PortfolioMarketID
                    Case 40, 50, 60, 70, 80
                        Return True
                    Case Else
                        Return False
                End Select
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Expects one tab-separated row of at least sixteen fields, from index 0 (AssetID) to index 15
    ''' (HedgeCycle). A missing field or text that will not convert raises an exception to the
    ''' caller.
    ''' </summary>
    Public Function ReadActOnSignalFromClipboard(ByVal ClipboardText As String) As EntityLayerTM.ClipboardInformation
        Dim sFields() As String = Split(ClipboardText, vbTab)
        Dim ClipboardInfo As New EntityLayerTM.ClipboardInformation

        ClipboardInfo.AssetID = CInt(sFields(0))
        ClipboardInfo.ATRVE = Convert.ToDouble(sFields(10))
        ClipboardInfo.DB = CInt(sFields(1))
        ' Market cap goes through the same division by 100 as the price on the databases
        ' ConvertPrice handles.
        ClipboardInfo.MarketCap = ConvertPrice(CnvtTextToDouble(sFields(11)), CType(ClipboardInfo.DB, pdu.dataapi.Database))
        ' Only the exact text "HIGH" sets the risk flag. Any other text means False.
        ClipboardInfo.MarketRisk = If(sFields(8) = "HIGH", True, False)
        ClipboardInfo.Price = ConvertPrice(CnvtTextToDouble(sFields(7)), CType(ClipboardInfo.DB, pdu.dataapi.Database))
        ClipboardInfo.Sector = sFields(5)
        ClipboardInfo.SectorRisk = If(sFields(9) = "HIGH", True, False)
        ' The stored signal is the trimmed form, so later exact-name lookups use names such as
        ' "WONB1+DB".
        ClipboardInfo.Signal = Remove1And2FromDB(sFields(6))
        ClipboardInfo.SignalDate = Convert.ToDateTime(sFields(2))
        ClipboardInfo.StockCode = sFields(3)
        ClipboardInfo.StockName = sFields(4)
        ClipboardInfo.HedgeTrade = Convert.ToBoolean(sFields(14))
        ClipboardInfo.HedgeCycle = CInt(sFields(15))
        ClipboardInfo.Liquidity = Convert.ToDouble(sFields(12))
        ClipboardInfo.ZeroVolumeDays = Convert.ToInt32(sFields(13))

        Return ClipboardInfo
    End Function

    Public Function ClipboardContentAcceptable(ByVal ClipboardContent As String, ByVal ActOnScanResults As Boolean) As Boolean
        ' In Visual Basic, comparing Nothing with "" is True and InStr on Nothing returns 0, so
        ' each test here is evaluated without error. Text with no carriage return is always
        ' rejected.
        If ClipboardContent Is Nothing Or ClipboardContent = "" Or InStr(1, ClipboardContent, vbCr) = 0 Then
            Return False
        Else
            Dim iColumnCount As Integer
            Dim sSignal As String

            ' The text is split on both line feed and carriage return, and only the first line is
            ' kept for the checks below.
            If ActOnScanResults Then
                'Only the first line is checked
                Dim cSeparators() As Char = {ControlChars.Lf, ControlChars.Cr}
                Dim sLines() As String = ClipboardContent.Split(cSeparators)
                ClipboardContent = sLines(0)
            End If

            ' UBound 15 means exactly sixteen fields. With ActOnScanResults False the whole text
            ' is counted, so only a single row can pass.
            iColumnCount = UBound(Split(ClipboardContent, vbTab))
            If Not (iColumnCount = 15) Then
                Return False
            Else
                ' Column 6 is checked as copied, before Remove1And2FromDB is applied.
                sSignal = ClipboardContent.Split(ControlChars.Tab)(6)
                ' ETF signals are rejected under the StocksNew, Original and FuturesBuy rules, and
                ' non-ETF signals under ETFBuy. Any other rule accepts the row.
                If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.StocksNew And isETFsignal(sSignal) Then
                    Return False
                ElseIf tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.Original And isETFsignal(sSignal) Then
                    Return False
                ElseIf tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.FuturesBuy And isETFsignal(sSignal) Then
                    Return False
                ElseIf tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.ETFBuy And Not isETFsignal(sSignal) Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function

    Private Function ReadMultipleProspectsFromClipboard(ByVal ClipboardContent As String) As List(Of EntityLayerTM.ClipboardInformation)
        ' Lines are split on carriage return only. Blank or whitespace-only lines are skipped, and
        ' one row that fails to parse throws out of the whole call.
        Dim sLines() As String = ClipboardContent.Split(ControlChars.Cr)
        Dim i As Integer
        Dim ClipboardInfo As New List(Of EntityLayerTM.ClipboardInformation)

        For i = 0 To sLines.Length - 1
            If sLines(i).Trim <> "" Then ClipboardInfo.Add(ReadActOnSignalFromClipboard(sLines(i)))
        Next

        Return ClipboardInfo
    End Function

    ''' <summary>
    ''' Copies the parsed clipboard fields, including HedgeCycle. Trade type, quantity, entry risk,
    ''' MVR and comments keep their defaults.
    ''' </summary>
    Public Function ConvertClipboardInfoToProspect(ByVal ClipboardInfo As EntityLayerTM.ClipboardInformation) As EntityLayerTM.ProspectInformation
        Dim Prospect As New EntityLayerTM.ProspectInformation

        Prospect.AssetID = ClipboardInfo.AssetID
        Prospect.ATRVE = ClipboardInfo.ATRVE
        Prospect.DB = CType(ClipboardInfo.DB, pdu.dataapi.Database)
        Prospect.HedgeTrade = ClipboardInfo.HedgeTrade
        Prospect.HedgeCycle = ClipboardInfo.HedgeCycle
        Prospect.MarketCap = ClipboardInfo.MarketCap
        Prospect.MarketRiskHigh = ClipboardInfo.MarketRisk
        Prospect.Price = ClipboardInfo.Price
        Prospect.SectorName = ClipboardInfo.Sector
        Prospect.SectorRiskHigh = ClipboardInfo.SectorRisk
        Prospect.GALDEVIOEntryName = ClipboardInfo.Signal
        Prospect.SignalDate = ClipboardInfo.SignalDate
        Prospect.ShareCode = ClipboardInfo.StockCode
        Prospect.ShareName = ClipboardInfo.StockName
        Prospect.Liquidity = ClipboardInfo.Liquidity
        Prospect.ZeroVolumeDays = ClipboardInfo.ZeroVolumeDays

        Return Prospect
    End Function

    Private Function GetBuyIDFromAssetID(ByVal AssetID As Integer) As Integer
        Dim lBuyID As Integer = -1
        ' Returns -1 when the asset has no open buy in this portfolio, or the first matching row's
        ' ID otherwise.
        Dim rsBuys As DAO.Recordset = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE AssetID = " & AssetID & " AND PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = false")

        If Not rsBuys.EOF Then lBuyID = CInt(rsBuys.Fields("ID").Value)
        rsBuys.Close()

        Return lBuyID
    End Function

    Private Function isETFsignal(ByVal signal As String) As Boolean
        Dim bFound As Boolean = False
        ' These names overlap entries in IsBuyPyramidSignal, IsSellSignal and IsHoldClosedSignal.
        ' A match must be exact.
        Dim ETFSignals As New List(Of String) From {"ATR BO", "ATR TS", "H&S", "FLP", "ISL", "LPLT", "4LT", "IST", "SWAP IN", "SWAP OUT", "SELL", "BUY", "HOLD", "OPEN", "CLOSED"}

        For Each sETFSignal As String In ETFSignals
            If sETFSignal = signal Then
                bFound = True
                Exit For
            End If
        Next

        Return bFound
    End Function

End Module
