' Saves the portfolio profile form to the database. SaveAllValues either adds a new tblPortfolios
' row or edits the existing one, depending on m_ProfileType, and copies each control's value into
' its field. It then stores the portfolio name and ID in tblMiscEntries under PORTFOLIOKEY and
' reloads portfolio values and prices. After that it may show a CFD risk warning and refreshes the
' splash caption, menus and formats. For Version_1 money management, SaveRiskTableValues rebuilds
' the entry-risk rows from two list views. The remaining handlers select text on entry and limit
' UPAR threshold keystrokes to digits, backspace and period.
Imports EntityLayerTM
Imports EntityLayerTM.Enumerators

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form


#Region "Save Risk Profile"

    Public Sub SaveAllValues()
        Dim rs As DAO.Recordset
        Dim strSQL As String

        ' The Portfolio profile type creates a new row, and its ID is read from the pending row so
        ' that tPortSettings.PortfolioID matches the record later saved to tblMiscEntries and
        ' passed to GetAllPortfolioValues; the running portfolio value is reset to zero.
        If m_ProfileType = TransactionType.Portfolio Then
            rs = dbRalsaVel.OpenRecordset("tblPortfolios")
            rs.AddNew()
            tPortSettings.PortfolioID = rs.Fields("ID").Value
            g_fPortfolioValue = 0
        Else
            ' READ any PARAMETERS BEFORE UPDATE LOOP ######
            strSQL = "SELECT * FROM tblPortfolios WHERE ID = " & tPortSettings.PortfolioID
            ' Any other profile type edits the existing row selected by the current PortfolioID,
            ' which is concatenated into the SQL as a bare number.
            rs = dbRalsaVel.OpenRecordset(strSQL)
            rs.Edit()
            If bLoadProfile = True Then
            End If
        End If

        ' This must be set before the With block, because it picks the money management branch,
        ' the PortfolioLev source and the stored MoneyManagementRule value.
        tPortSettings.MoneyManagementRules = tmpMoneyManagement

        ' STORE TO DATABASE from windows form
        With rs
            .Fields("Name").Value = Trim(txtPortName.Text)
            .Fields("MMSeriesName").Value = Trim(txtMMSeriesName.Text)
            ' Read back from the field, so the remembered name is the trimmed text.
            m_OriginalPortfolioName = .Fields("Name").Value

            ' MONEY Management
            If tPortSettings.MoneyManagementRules = MoneyManagementRules.Version_1 Then
                .Fields("PosNosLOW").Value = CnvtTextToInteger(txtPositionCount0.Text)       ' number per position catagory
                .Fields("PosNosmed").Value = CnvtTextToInteger(txtPositionCount1.Text)
                .Fields("PosNoshigh").Value = CnvtTextToInteger(txtPositionCount2.Text)
                .Fields("PercLOW").Value = CnvtTextToDouble(txtPercentage0.Text)             ' Percentage point level catagory
                .Fields("Percmed").Value = CnvtTextToDouble(txtPercentage1.Text)
                .Fields("Perchigh").Value = CnvtTextToDouble(txtPercentage2.Text)
            Else                                        ' Default value to allow quick start to money managment portolios
                ' Without Version_1 rules, the fixed defaults put 1000 positions at 100% in the
                ' low category and zero out medium and high.
                .Fields("PosNosLOW").Value = 1000         ' number per position catagory
                .Fields("PosNosmed").Value = 0
                .Fields("PosNoshigh").Value = 0

                .Fields("PercLOW").Value = 100             ' Percentage point level catagory
                .Fields("Percmed").Value = 0
                .Fields("Perchigh").Value = 0
            End If

            .Fields("LevLow").Value = CnvtTextToDouble(lblLeverage0.Text)
            .Fields("LevMed").Value = CnvtTextToDouble(lblLeverage1.Text)
            .Fields("LevHigh").Value = CnvtTextToDouble(lblLeverage2.Text)
            ' Non-Version_1 rules take portfolio leverage from txtPortfolioLeverage; Version_1
            ' takes it from txtLeverage.
            .Fields("PortfolioLev").Value = If(tPortSettings.MoneyManagementRules <> MoneyManagementRules.Version_1, CnvtTextToDouble(txtPortfolioLeverage.Text), CnvtTextToDouble(txtLeverage.Text))

            .Fields("RiskDistLow").Value = CnvtTextToDouble(txtRiskDistribution0.Text)
            .Fields("RiskDistmed").Value = CnvtTextToDouble(txtRiskDistribution1.Text)
            .Fields("RiskDistHigh").Value = CnvtTextToDouble(txtRiskDistribution2.Text)
            .Fields("RiskPerLow").Value = CnvtTextToDouble(lblRiskPer0.Text)
            .Fields("RiskPerMed").Value = CnvtTextToDouble(lblRiskPer1.Text)
            .Fields("RiskPerHigh").Value = CnvtTextToDouble(lblRiskPer2.Text)
            .Fields("AvgMVRLow").Value = CnvtTextToDouble(txtAvgMVR0.Text)
            .Fields("AvgMVRMed").Value = CnvtTextToDouble(txtAvgMVR1.Text)
            .Fields("AvgMVRHigh").Value = CnvtTextToDouble(txtAvgMVR2.Text)

            ' VALUE ADD
            .Fields("maxpossize").Value = CnvtTextToDouble(txtMaxPosSize.Text)
            .Fields("NoTradeLimit").Value = CnvtTextToDouble(txtNoTradeLimit.Text)
            .Fields("MarketRisk").Value = CnvtTextToDouble(txtRisk0.Text)
            .Fields("SectorRisk").Value = CnvtTextToDouble(txtRisk1.Text)
            .Fields("MarketAndSectorRisk").Value = CnvtTextToDouble(txtRisk2.Text)
            .Fields("ATRVE").Value = CnvtTextToDouble(txtATRVEValue.Text)

            ' Check boxes in this block are stored as 1 when checked and 0 otherwise.
            If chkSeries.CheckState = CheckState.Checked Then .Fields("AutoCreateSeries").Value = 1 Else .Fields("AutoCreateSeries").Value = 0

            ' Leverage
            .Fields("Leverage").Value = CnvtTextToDouble(txtDefaultMVR.Text)
            If chkLeverage.CheckState = CheckState.Checked Then .Fields("isleverage").Value = 1 Else .Fields("isleverage").Value = 0

            .Fields("LowCat").Value = CnvtTextToDouble(txtCat2Low.Text)
            .Fields("HighCat").Value = CnvtTextToDouble(txtCat2High.Text)

            .Fields("BROKERAGE").Value = CnvtTextToDouble(txtBrokerage.Text)
            .Fields("BrokeragePer").Value = CnvtTextToDouble(txtBrokPer.Text)
            .Fields("BrokeragePerAmount").Value = CnvtTextToDouble(txtBrokAbove.Text)

            .Fields("CFDBrokerage").Value = Trim(CnvtTextToDouble(txtCFDBrokerage.Text))
            .Fields("CFDBrokeragePer").Value = CnvtTextToDouble(txtCFDBrokPer.Text)
            .Fields("CFDBrokeragePerAmount").Value = CnvtTextToDouble(txtCFDBrokAbove.Text)
            If chkWarnBrokerage.CheckState = CheckState.Checked Then .Fields("warnbrokerage").Value = 1 Else .Fields("warnbrokerage").Value = 0
            .Fields("WarnLimit").Value = CnvtTextToDouble(txtWarnBrok.Text)
            If chkHedgeBrokerage.CheckState = CheckState.Checked Then .Fields("HedgeBrokerage").Value = 1 Else .Fields("HedgeBrokerage").Value = 0

            ' The trimmed path is stored with one trailing space, e.g. "abc" becomes "abc ".
            rs.Fields("MVRFile").Value = Trim(txtMVRSource.Text) & " "
            rs.Fields("MarketID").Value = GetMarketID(cboExchange.Text)

            ' The CheckState enum value goes in directly: Unchecked 0, Checked 1, Indeterminate 2.
            rs.Fields("DBPyramidsOnly").Value = chkDBPyramids.CheckState
            ' MaxPyramids, MaxLightens and MaxOpenPositions are read with CnvtTextToInteger, as are
            ' the position counts above.
            rs.Fields("MaxPyramids").Value = CnvtTextToInteger(txtMaxPyramids.Text)
            rs.Fields("MaxLightens").Value = CnvtTextToInteger(txtMaxLightens.Text)
            rs.Fields("interestcharged").Value = chkInterestCharged.CheckState
            ' Interest type is 0 when the first option is selected, otherwise 1.
            rs.Fields("Interesttype").Value = IIf(optInterestType0.Checked, 0, 1)
            ' Val reads the leading numeric part and ignores the rest, and the format keeps one to
            ' six decimals. For example, "5.25%" becomes 5.25 and then "5.25", while non-numeric
            ' text becomes "0.0".
            rs.Fields("interestrate").Value = CnvtTextToDouble(Format$(Val(txtInterestRate.Text), "0.0#####"))
            rs.Fields("InterestOnAllMVR").Value = chkInterestMVR.CheckState
            rs.Fields("MRHLtnNow").Value = IIf(chkMRHLtnNow.CheckState = CheckState.Checked, 1, 0)
            rs.Fields("MRLPyrnow").Value = IIf(chkMRLPyrNow.CheckState = CheckState.Checked, 1, 0)
            rs.Fields("ForceLev1").Value = IIf(chkForceLev1.CheckState = CheckState.Checked, 1, 0)
            rs.Fields("ForceMVR100").Value = IIf(chkForceMVR100.CheckState = CheckState.Checked, 1, 0)

            rs.Fields("UPARThreshold").Value = CnvtTextToDouble(txtUPAR_Threshold.Text)

            rs.Fields("ATRVE_LOW").Value = CnvtTextToDouble(txb_atrve_low.Text)
            rs.Fields("ATRVE_HIGH").Value = CnvtTextToDouble(txb_atrve_high.Text)

            'May 2015
            rs.Fields("MoneyManagementRule").Value = Convert.ToInt32(tPortSettings.MoneyManagementRules)
            rs.Fields("PCT_RISK").Value = CnvtTextToDouble(txb_Pct_Risk.Text)

            'v1.7.39
            rs.Fields("Skip_High_MR_Trades").Value = rbSkipTradesHighMR.Checked
            rs.Fields("Skip_High_SR_Trades").Value = rbSkipTradesHighSR.Checked
            rs.Fields("Skip_High_MRSR_Trades").Value = rbSkipTradesHighMRSR.Checked
            rs.Fields("LiquidityMultiple").Value = CnvtTextToDouble(txtLiquidityMultiple.Text)
            rs.Fields("RiskTableID").Value = GetRiskTableID(cboRiskTables.Text)
            rs.Fields("MaxOpenPositions").Value = CnvtTextToInteger(txtMaxOpenPositions.Text)

            ' Update commits either the AddNew or the Edit begun above; rs is closed before it is
            ' reused for tblMiscEntries.
            .Update()
            .Close()
        End With 'rs

        rs = Nothing

        ' A single tblMiscEntries row keyed by PORTFOLIOKEY holds the current portfolio name in
        ' thenewtext and its ID in thelong. It is inserted the first time and edited after that.
        strSQL = "SELECT * FROM tblMiscEntries WHERE ID = " & PORTFOLIOKEY
        rs = dbRalsaVel.OpenRecordset(strSQL)

        If rs.EOF Then
            rs.AddNew()
            rs.Fields("ID").Value = PORTFOLIOKEY
        Else
            rs.Edit()
        End If
        tPortSettings.PortfolioName = Trim(txtPortName.Text)
        rs.Fields("thenewtext").Value = tPortSettings.PortfolioName
        rs.Fields("thelong").Value = tPortSettings.PortfolioID

        rs.Update()
        rs.Close()

        'GET ALL VALUES
        Call GetAllPortfolioValues(tPortSettings.PortfolioID)

        ' This runs only after the saved portfolio's values have been reloaded by ID.
        frmSplash.GetPricesAsAtDate()

        ' *** CFD rISK WARNING START
        Dim cfdWrObj As New CFDRiskWarning
        cfdWrObj.FileName = constCFDRiskWarningFileName
        ' The warning appears only when the file exists and ShowCFDRiskWarning returns True for
        ' the leveraged flag and the show setting. A new dialog is built and disposed on each
        ' save.
        If IO.File.Exists(cfdWrObj.FileName) Then
            If cfdWrObj.ShowCFDRiskWarning(tPortSettings.Leveraged, tPortSettings.ShowCFDRiskWarning) Then
                'Load Form again to make brand new 
                Dim f As New frmRiskWarning(cfdWrObj.FileName, True)
                f.ShowDialog() 'Only want NEW copy per portfolio
                f.Dispose()
            End If
        End If
        ' *** CFD rISK WARNING END

        If tPortSettings.MoneyManagementRules = MoneyManagementRules.Version_1 _
            Then SaveRiskTableValues()

        ' After a successful save, the database is no longer treated as blank.
        g_bBlankDB = False

        ' update splash caption
        frmSplash.SetCaption()
        Call MenuItemsDisplayed(True)
        SetAppFormats()
    End Sub

    ''' <summary>
    ''' The caller invokes this only under Version_1 rules. All rows for the portfolio are deleted
    ''' first and then reinserted from the list views, so the table mirrors the form exactly.
    ''' </summary>
    Public Sub SaveRiskTableValues()
        Dim iVolIndx As Integer
        Dim iHighVolatility As Integer = 0
        Dim LV As ListView
        Dim rs As DAO.Recordset
        Dim strSQL As String = "DELETE FROM tblEntryRiskTurbo WHERE PortfolioID = " & tPortSettings.PortfolioID

        dbRalsaVel.Execute(strSQL)
        rs = dbRalsaVel.OpenRecordset("tblEntryRiskTurbo")

        LV = Me.lvLowVolatility
        ' There are two passes: the low volatility list first with HighVolatility 0, then the high
        ' volatility list.
        For iLoop As Integer = 0 To 1
            For iVolIndx = 0 To LV.Items.Count - 1
                With rs
                    .AddNew()
                    .Fields("PortfolioID").Value = tPortSettings.PortfolioID
                    .Fields("HighVolatility").Value = iHighVolatility
                    .Fields("EntrySignal").Value = LV.Items(iVolIndx).Text
                    ' The category shown in the list is one-based and is stored zero-based, so "2"
                    ' is saved as 1. CDbl throws if the text is not numeric.
                    .Fields("ShareCategory").Value = CDbl(LV.Items(iVolIndx).SubItems(1).Text) - 1
                    .Fields("EntryRisk").Value = LV.Items(iVolIndx).SubItems(2).Text
                    .Update()
                End With
            Next iVolIndx
            LV = Me.lvHighVolatility
            ' Assigning True to an Integer gives -1, so rows from the high volatility list are
            ' stored with HighVolatility -1. The switch after the second pass has no effect.
            iHighVolatility = True
        Next iLoop
        rs.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Records the focused control in ctrlControl and selects its text so typing replaces it.
    ''' </summary>
    Private Sub txtUPAR_Threshold_Enter(eventSender As Object, eventArgs As System.EventArgs) Handles txtUPAR_Threshold.Enter
        ctrlControl = Me.txtUPAR_Threshold
        HilightText(ctrlControl)
    End Sub

    Private Sub txtUPAR_Threshold_KeyPress(eventSender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUPAR_Threshold.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only digits 48–57, backspace 8 and period 46 are kept. Any other key is turned into 0
        ' and marked handled, so typing "a" (97) adds nothing to the box.
        If KeyAscii < 48 Or KeyAscii > 57 Then
            If Not (KeyAscii = 8) And Not (KeyAscii = 46) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same focus pattern as the UPAR threshold box: remember the control and select its text.
    ''' </summary>
    Private Sub txtWarnBrok_Enter(eventSender As Object, eventArgs As System.EventArgs) Handles txtWarnBrok.Enter
        ctrlControl = Me.txtWarnBrok
        HilightText(ctrlControl)
    End Sub

End Class
