Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports DAO
Imports RalsaVel.modStructures
Imports RalsaVel.Functions
Imports EntityLayerTM.Enumerators

Partial Friend Class frmBuy
    Inherits System.Windows.Forms.Form

#Region "Data Members"
    Private m_bReopenOnSave As Boolean
    Private m_bAllSoldOnSave As Boolean
#End Region


    Private Sub cmdCommit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommit.Click
        '------------------------------------------------------------------------------------------------------------------
        ' PURPOSE: To save the details of the buy to the database
        '--------------------------------------------------------------------------------------------------------------

        '******************************************************************************
        'DO NOT ADD ANY CODE BEFORE 'bCommitPressed
        '*****************************************************************************
        bCommitPressed = True           'Set Flag To indicate commit pressed
        m_bReopenOnSave = False
        m_bAllSoldOnSave = False

        ' Validate_Renamed runs before ValidateTransaction. Both rely on bCommitPressed already
        ' being True.
        If Validate_Renamed() Then
            If ValidateTransaction(m_TradeValueStructure, bCommitPressed, 1, _
                                   CnvtTextToDouble(lblLeverage.Text), CnvtTextToDouble(txtMVRPerc.Text)) Then

                ' When the quantity was auto-calculated from the available amount rather than the
                ' full position size, answering No returns with nothing saved.
                If (tPosSize.AutoCalcQty And Not tPosSize.FullPositionSize) Then

                    If MsgBox("The Trade Value is based on the Available amount and not the Position Size value. Do you wish to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                If m_bReopenOnSave Then
                    dbRalsaVel.Execute("UPDATE tblBuys SET AllSold = False WHERE ID = " & m_BuyID & " AND Interest = 0")
                    dbRalsaVel.Execute("UPDATE tblSells SET IsLighten = True WHERE BuyID = " & m_BuyID)
                End If
                If m_bAllSoldOnSave Then
                    dbRalsaVel.Execute("UPDATE tblBuys SET AllSold = True WHERE ID = " & m_BuyID)
                    CheckAllSells(m_BuyID, True)
                End If

                Save_Buy()

                ' Series creation is skipped when a current holding is edited.
                If tPortSettings.AutoCreateSeries And TransactionType <> Enumerators.TransactionType.CURRENT_HOLDING_EDIT Then CreateSeriesCurrentHoldings(False, False)

                ' CancelPressed is cleared only on a successful commit.
                CancelPressed = False
                Clipboard.Clear()
                DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every early Exit Function leaves the result at its default of False. Only the last line
    ''' returns True.
    ''' </summary>
    Private Function Validate_Renamed() As Boolean
        Dim sError As String
        Dim sValidateMsg As String
        Dim OpenTrades As Integer ' 9/06/2017: To enforce maximum allowable trades option on MM settings screen
        Dim AllowedTrades As Integer
        '--------------------------------------------------------------------------------------------------------------
        ' PURPOSE:  To validate the input in the dialogue fields.
        '
        ' RETURN:   True if validation succeeds.
        '--------------------------------------------------------------------------------------------------------------

        'Update the combo boxes to refresh the selected items
        SetComboSelection(cmbShareCode, cmbShareCode.Text)
        sError = "A Selection is required"
        sValidateMsg = "An Entry is required"

        'Make sure a Security Identifier is selected
        If Not CheckCombo(cmbShareCode, "You must select a Share Code", sError) Then Exit Function

        'Make sure an Entry Code is selected
        If Not CheckCombo(cmbEntryCode, "You must select a Buy Signal", sError) Then Exit Function

        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ATRVE Then
            If Not CheckTextEntry(txtATRVE, "You must enter an ATRVE value", sValidateMsg) Then Exit Function
        End If

        ' A new buy on a share that already has an open trade is refused and must go in as a
        ' pyramid. An edit of a current holding skips this, because that holding is itself open.
        If TransactionType <> Enumerators.TransactionType.CURRENT_HOLDING_EDIT And IsAnOpenTrade(m_AssetID, -1) Then
            MessageBox.Show("The Share Code '" & cmbShareCode.Text & "' represents an Open Trade." & _
                            vbNewLine & "Please enter this transaction as a pyramid.", "Current Open Trade", _
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
            Validate_Renamed = False
            Exit Function
        End If

        If TransactionType = Enumerators.TransactionType.CURRENT_HOLDING_EDIT Then
            ' This runs before the remaining checks. Any AllSold and IsLighten changes it finds
            ' are written to tblBuys and tblSells only when the buy is saved.
            If Not CheckEditQty() Then
                txtQuantity.Focus()
                Validate_Renamed = False
                Exit Function
            End If
        End If


        '<---- Code added 9/06/2017 (Makes sure a trade can't be saved with 'No Trade' entry risk if
        '<---- the number of allowable trades is set.
        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ZERO_BREAKEVEN And _
          lblEntryRisk.Text <> "LOW" And _
           lblEntryRisk.Text <> "MED" And _
              lblEntryRisk.Text <> "HIGH" Then
            ' Under ZERO_BREAKEVEN, any entry-risk text other than LOW, MED or HIGH, including an
            ' empty label, blocks the save.
            MsgBox("You can not save a trade with an entry risk of 'NO TRADE'", MsgBoxStyle.Exclamation)
            Validate_Renamed = False
            Exit Function
        End If

        ' Under ATRVE and PERCENTAGE_RISK, a no-trade result is found from the position-size
        ' label, not from the entry risk. NO_TRADE must match the text written to
        ' lblCARPositionSize.
        If (tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ATRVE Or _
            tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.PERCENTAGE_RISK) And _
            lblCARPositionSize.Text = NO_TRADE Then
            MsgBox("You can not save a trade categorised as a 'NO TRADE'", MsgBoxStyle.Exclamation)
            Validate_Renamed = False
            Exit Function
        End If

        If CnvtTextToDouble(txtMVRPerc.Text) <= 0 Or Trim(txtMVRPerc.Text) = "" Or _
          Not IsNumeric(CnvtTextToDouble(txtMVRPerc.Text)) Then ' <--- Added for handling of large numbers
            MsgBox("Please enter a MVR value", MsgBoxStyle.Information)
            txtMVRPerc.Focus()
            Validate_Renamed = False
            Exit Function
        End If

        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ZERO_BREAKEVEN Then '<--- Start of count of the number of open trades that match the current entry risk

            If TransactionType <> Enumerators.TransactionType.CURRENT_HOLDING_EDIT And bCommitPressed Then
                ' The + 1 counts the trade being committed. Example: LowPos = 3 with 3 open LOW
                ' trades gives 4 > 3, so the warning shows. This runs only for new buys, and only
                ' when commit was pressed.
                OpenTrades = OpenRiskTrades(modPosSizes.tPosSize.EntryRiskID) + 1

                ' If EntryRisk is not LOW, MED or HIGH, AllowedTrades stays 0, so any count goes
                ' over the limit.
                Select Case modPosSizes.tPosSize.EntryRisk
                    Case "LOW"
                        AllowedTrades = tPortSettings.LowPos
                    Case "MED"
                        AllowedTrades = tPortSettings.MedPos
                    Case "HIGH"
                        AllowedTrades = tPortSettings.HighPos
                End Select

                If OpenTrades > AllowedTrades Then
                    If (MessageBox.Show("Committing this trade will exceed the allocated number of positions for '" & _
                                            modPosSizes.tPosSize.EntryRisk & "' risk trades. " & vbLf & vbLf & _
                                            "Do you wish to commit this trade anyway?", "Save Trade", _
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then

                        ' The limit is only a warning. Answering Yes lets validation go on.
                        Validate_Renamed = False
                        Exit Function
                    End If
                End If
            End If
        End If
        ' <--- End of count of the number of open trades that match the current risk.


        Validate_Renamed = True
    End Function


    '
    ' Method to check that the edited quantity has not changed
    '
    Private Function CheckEditQty() As Boolean
        Dim lSoldSellQty As Integer
        Dim lSoldPyrmidQty As Integer
        Dim iNewQty As Integer
        Dim rs As Recordset
        Dim lReturn As Integer
        Dim sSQL As String

        iNewQty = CnvtTextToInteger(txtQuantity.Text)

        'Check if the value entered is the same as the original; if it is just return
        If lOrigBuyQty = iNewQty Then Return True

        ' ++++++++++++++
        'Check if the quantity has changed
        '
        ' 1. If we increase the quantity make then set the AllSold flag to false.
        ' 2. However if we reduce the quantity then make sure that there
        '   are enough shares left ie. the amount left after a reduction must be
        '   greater than or equal to the amount sold.
        'END Check
        ' ++++++++++++++
        If tPosSize.Editing Then

            ' Example: original 1000, new 800 reports a reduction of 200. A fully sold trade
            ' cannot shrink.
            If iNewQty < lOrigBuyQty And tPosSize.AllSold Then
                MsgBox("You are attempting to reduce the quantity of this transaction by " & lOrigBuyQty - iNewQty _
                                & vbCrLf & "This is not possible because all the shares of this trade are sold!" _
                                & vbCrLf & vbCrLf & "You must first reduce the Sell quantity before reducing the Buy quantity.", MsgBoxStyle.Exclamation)
                Return False

            ElseIf tPosSize.AllSold Then

                ' Increasing a closed trade reopens it, but only if the user confirms.
                lReturn = MsgBox("This is a closed trade." & vbLf & vbLf & _
                                 "You are attempting to increase the quantity of this transaction by " & iNewQty - lOrigBuyQty _
                                  & " which will mark it as an open trade." & vbCrLf & vbCrLf & _
                                 "Do you wish to continue with this change?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

                If lReturn = MsgBoxResult.Yes Then
                    ' Only a row with Interest = 0 is reopened. Otherwise nothing is updated, but
                    ' True is still returned.
                    m_bReopenOnSave = True

                    'Make sure that the LOSE and THIRD RULE (if set) for ALL the sell trades is disabled if the buy trade entry is updated
                    'with additional shares after having been closed. Also set the 'isLighten' flag to SAVE the CURRENT AutoSell settings
                    'so the trade reverts to the original settings when the settings are changed from ZERO BREAKEVEN.

                    Return True
                Else
                    Return False
                End If
            Else
                'At this point the position is an open position and the qty has been changed, just allow the update
            End If
        Else
            'Are we reducing the quantity?
            'First get the total number of shares sold
            sSQL = "SELECT Sum(Quantity) AS Qty FROM tblSells WHERE BuyID = " & m_BuyID
            rs = dbRalsaVel.OpenRecordset(sSQL)
            ' Sum returns Null when there are no matching rows, which is taken as 0.
            If (IsDBNull(rs.Fields("Qty").Value)) Then
                lSoldSellQty = 0
            Else
                lSoldSellQty = rs.Fields("Qty").Value
            End If

            rs.Close()
            rs = Nothing

            'Next get the total number of shares pyramided
            sSQL = "SELECT Sum(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & m_BuyID
            rs = dbRalsaVel.OpenRecordset(sSQL)
            If (IsDBNull(rs.Fields("Qty").Value)) Then
                lSoldPyrmidQty = 0
            Else
                lSoldPyrmidQty = rs.Fields("Qty").Value
            End If

            rs.Close()
            rs = Nothing

            ' Pyramided shares count with the new quantity. Example: 1500 sold, 500 pyramided, new
            ' quantity 900 gives 1500 > 1400, so this is refused, and the message names 1000 as
            ' the lowest quantity allowed.
            If lSoldSellQty > (iNewQty + lSoldPyrmidQty) Then
                MsgBox("You may only reduce the quatity to " & lSoldSellQty - lSoldPyrmidQty _
                            & vbCrLf & "as " & lSoldSellQty & " shares have already been sold.", MsgBoxStyle.Information)
                Return False
            ElseIf lSoldSellQty = (iNewQty + lSoldPyrmidQty) Then
                m_bAllSoldOnSave = True
            Else
                'At this point the number of shares sold < the total quantity purchased so all is OK, just return true
            End If
        End If

        Return True
    End Function

    Private Sub UpdateShareName()

        Dim tShareInfo As pdu.dataapi.AssetInfo
        Dim sCode As String
        Dim sGICSICB As String
        Try
            'Update the share name when a selection is made
            m_AssetID = GetAssetID(cmbShareCode.Text)
            ' GetAssetID must run first: it sets m_DB, which GetAssetInfo reads here. An unknown
            ' code returns 0 and leaves m_DB at the value from the previous lookup.
            tShareInfo = ngDB.GetAssetInfo(m_AssetID, m_DB)
            sCode = UCase(cmbShareCode.Text)

            tPosSize.ShareCode = sCode

            If sCode = "" Then
                lblShareName.Text = ""
                lblSectorName.Text = ""

            ElseIf tShareInfo IsNot Nothing Then

                lblShareName.Text = tShareInfo.Name
                SetComboSelection(cmbShareCode, cmbShareCode.Text)

                sGICSICB = SetGICSICB(tShareInfo, tShareInfo.DB)

                lblSectorName.Text = GetSectorName(sGICSICB, tShareInfo.DB)

                'Moved from above to avoid problem of setting field to nothing when TR doesn't have the code. Problem Feb 2012
                tPosSize.SectorName = lblSectorName.Text
                tPosSize.ShareName = tShareInfo.Name
            Else

                ' When editing a current holding, an unknown code keeps the names already loaded
                ' from the record.
                If TransactionType <> Enumerators.TransactionType.CURRENT_HOLDING_EDIT Then
                    lblShareName.Text = ""
                    lblSectorName.Text = ""
                    tPosSize.ShareName = ""
                End If

            End If

            ' This runs for every code, including an empty one. Any exception in this method is
            ' swallowed, so the labels may be only partly updated.
            GetShareMVR(sCode)

        Catch ex As Exception

        End Try

    End Sub

    Public Sub UpdatePosSizeVariables(ByVal rs As DAO.Recordset, ByVal _transactionType As Enumerators.TransactionType)

        Dim tShareInfo As pdu.dataapi.AssetInfo
        Dim bUpdateMSPer As Boolean
        Dim sGICSICB As String

        ' Asset info is fetched only when its database is available. Otherwise tShareInfo stays
        ' Nothing.
        If ngDB.DBAvailable(ConvertNGDatabase(rs.Fields("DB").Value)) Then
            tShareInfo = ngDB.GetAssetInfo(rs.Fields("AssetID").Value, ConvertNGDatabase(rs.Fields("DB").Value))
        End If

        With rs ' Recordset

            ' Names are cleared first so that values from an earlier record never carry over.
            tPosSize.ShareCode = ""
            tPosSize.ShareName = ""
            tPosSize.SectorName = ""

            If tShareInfo IsNot Nothing Then

                tPosSize.ShareCode = tShareInfo.Code
                tPosSize.ShareName = tShareInfo.Name

                sGICSICB = SetGICSICB(tShareInfo, tShareInfo.DB)

                tPosSize.SectorName = GetSectorName(sGICSICB, tShareInfo.DB)

            Else

                ' Stored names are used as a fallback only when editing a current holding.
                If tShareInfo Is Nothing And _transactionType = Enumerators.TransactionType.CURRENT_HOLDING_EDIT Then
                    tPosSize.ShareCode = .Fields("ShareCode").Value
                    tPosSize.ShareName = .Fields("ShareName").Value
                    tPosSize.SectorName = .Fields("SectorName").Value
                End If
            End If

            ' Partial-sell records carry Date, Liquidity and ZeroVolumeDays. Other records carry
            ' TransactionDate, AllSold, StockRisk and DollarRisk.
            If _transactionType = Enumerators.TransactionType.PARTIAL_SELL Then
                DTPicker1.Value = Format(.Fields("Date").Value, g_sDateFormat)
                tPosSize.Liquidity = .Fields("Liquidity").Value
                tPosSize.ZeroVolumeDays = .Fields("ZeroVolumeDays").Value
            Else
                DTPicker1.Value = Format(.Fields("TransactionDate").Value, g_sDateFormat)
                tPosSize.AllSold = .Fields("AllSold").Value
                tPosSize.StockRisk = .Fields("StockRisk").Value
                tPosSize.DollarRisk = .Fields("DollarRisk").Value
            End If


            tPosSize.Price = .Fields("Price").Value
            tPosSize.Quantity = .Fields("Quantity").Value
            tPosSize.Brokerage = .Fields("BROKERAGE").Value
            tPosSize.MVRPerc = .Fields("MVR").Value
            tPosSize.Comments = .Fields("Comments").Value
            tPosSize.EntryRisk = GetRiskName(.Fields("TradeRiskID").Value)
            tPosSize.EntryRiskID = .Fields("TradeRiskID").Value
            tPosSize.ATRVE = .Fields("ATRVE").Value
            tPosSize.MarketCap = .Fields("MarketCap").Value
            tPosSize.ShareCategory = .Fields("ShareCapCategory").Value
            tPosSize.GALDEVIOEntryID = .Fields("GALDEVIOEntryID").Value
            tPosSize.EntrySignal = ""
            tPosSize.Leverage = .Fields("LevFactor").Value
            ' A stored leverage of 0 is treated as 1.
            If (tPosSize.Leverage = 0) Then tPosSize.Leverage = 1

            tPosSize.MarketRiskHigh = .Fields("MarketRiskHigh").Value
            tPosSize.SectorRiskHigh = .Fields("SectorRiskHigh").Value

            If tPosSize.Editing Then
                ' When editing, a Null or 0 msper is rebuilt from the sector and market risk
                ' profile.
                If IsDBNull(.Fields("msper").Value) Then
                    bUpdateMSPer = True
                ElseIf .Fields("msper").Value = 0 Then
                    bUpdateMSPer = True
                End If

                If bUpdateMSPer Then 'Apr 13
                    tPosSize.MRSRPer = GetRiskFromProfile(.Fields("SectorRiskHigh").Value, .Fields("MarketRiskHigh").Value)
                Else
                    tPosSize.MRSRPer = .Fields("msper").Value
                End If

            End If


        End With

    End Sub

    Private Sub txtQuantity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.Leave
        If Trim(txtQuantity.Text) <> "" Then
            ' Example: 12345 becomes "12,345". The text is read back through CnvtTextToInteger.
            txtQuantity.Text = Format(CnvtTextToInteger(txtQuantity.Text), "#,##0;-#,##0")
        End If
    End Sub

    Public Sub GetShareMVR(ByRef sCode As String)

        Try
            ' MVR and brokerage are filled in only for new buys, never for holding edits or
            ' partial sells.
            If TransactionType <> Enumerators.TransactionType.CURRENT_HOLDING_EDIT And TransactionType <> Enumerators.TransactionType.PARTIAL_SELL Then


                If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then

                    ' On a leveraged exchange in a leveraged portfolio, high market risk with
                    ' ForceMVR100 fixes MVR at 100. Otherwise the share's own MVR is used.
                    If tPortSettings.ForceMVR100 And tPosSize.MarketRiskHigh Then
                        fMVRValue = 100
                    Else
                        fMVRValue = GetStockMVR(sCode)
                    End If
                Else
                    fMVRValue = tPortSettings.DefaultMVR
                End If

                txtMVRPerc.Text = fMVRValue
                tPosSize.MVRPerc = fMVRValue


                If tPosSize.AutoCalcBrok Then
                    ' Only an MVR of exactly 100 selects MinBrokerage. Any other value selects
                    ' MinBrokerageCFD.
                    If fMVRValue = 100 Then
                        txtBrokerage.Text = Format(tPortSettings.MinBrokerage, g_sFormatPrice)
                    Else
                        txtBrokerage.Text = Format(tPortSettings.MinBrokerageCFD, g_sFormatPrice)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Sub LoadSharesCodes(ByVal StockExchange As String)
        Dim i As Integer
        ' Loads the list of all Share Codes within the selected Stock Exchange.
        ' Add to cmbShareCode combobox
        '
        '***************************************
        'Altered as part of separate asset DB's
        '****************************************

        cmbShareCode.BeginUpdate()
        cmbShareCode.Items.Clear()

        If StockExchange = "USA" Then
            ' USA merges three exchanges by name, compared in upper case. Other exchanges must
            ' match exactly after ConvertStockExchangeName.
            Dim USAAssets = g_EquitiesList.FindAll(Function(p) p.ExchangeName.ToUpper = "NASDAQ" _
                                             Or p.ExchangeName.ToUpper = "NYSE ARCA" _
                                             Or p.ExchangeName.ToUpper = "NEW YORK STOCK EXCHANGE")

            For i = 0 To USAAssets.Count - 1
                cmbShareCode.Items.Add(USAAssets(i).Code)

                m_CodeDetails.AssetID = USAAssets(i).AssetID
                m_CodeDetails.Code = USAAssets(i).Code
                m_CodeDetails.DB = USAAssets(i).DB

                ' Each code goes both into the combo and into ListShareInfo, which GetAssetID
                ' searches.
                ListShareInfo.Add(m_CodeDetails)
            Next

        Else

            For i = 0 To g_EquitiesList.Count - 1
                If ConvertStockExchangeName(g_EquitiesList.Item(i).ExchangeName) = StockExchange Then
                    cmbShareCode.Items.Add(g_EquitiesList.Item(i).Code)

                    m_CodeDetails.AssetID = g_EquitiesList.Item(i).AssetID
                    m_CodeDetails.Code = g_EquitiesList.Item(i).Code
                    m_CodeDetails.DB = g_EquitiesList.Item(i).DB


                    ListShareInfo.Add(m_CodeDetails)
                End If
            Next
        End If

        cmbShareCode.EndUpdate()

    End Sub

    Public Sub LoadEntryRiskCompbo(ByRef cmbCombo As System.Windows.Forms.ComboBox)
        Dim rs As Recordset

        cmbCombo.BeginUpdate()
        cmbCombo.Items.Clear()

        ' Names are added in recordset order, since no ORDER BY is given.
        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblRiskNames")
        Do While Not rs.EOF
            cmbCombo.Items.Add(rs.Fields("Name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
        cmbCombo.EndUpdate()
    End Sub

    Public Function OpenRiskTrades(ByVal lEntryRisk As Integer) As Integer
        '*****************************************************************
        '<----- Added to count the number of open trades that match the entry risk
        'id passed as a parameter
        '******************************************
        Dim sSQL As String
        Dim rs As Recordset

        OpenRiskTrades = 0
        ' Counts unsold buys in the current portfolio with the given risk ID. Count(*) always
        ' returns one row.
        sSQL = "SELECT Count(*) AS OpenTrades FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & _
                  " AND AllSold = False AND TradeRiskID = " & lEntryRisk

        rs = dbRalsaVel.OpenRecordset(sSQL)

        OpenRiskTrades = rs.Fields("OpenTrades").Value

        rs.Close()
        rs = Nothing

    End Function
    Private Sub CheckShareCategory()

        ' Values other than "0", "1" or "2" leave the category buttons unchanged.
        Select Case tPosSize.ShareCategory
            Case "0"
                optCat1.Checked = True
            Case "1"
                optCat2.Checked = True
            Case "2"
                optCat3.Checked = True
        End Select
    End Sub

    Private Function GetAssetID(ByVal ShareCode As String) As Integer
        Dim sCodeFound As CodeDetails

        ' The match is exact and case-sensitive on Code.
        sCodeFound = ListShareInfo.Find(Function(s) s.Code = ShareCode)

        ' A Nothing Code means no match. The function then returns 0.
        If sCodeFound.Code IsNot Nothing Then
            m_DB = sCodeFound.DB
            Return sCodeFound.AssetID
        End If
    End Function
    Private Sub SetPosSizeStructure()

        ' The shared position-size code writes its results into these form controls through this
        ' structure.
        m_PosSizeStructure.CARPositionSize = Me.lblCARPositionSize
        m_PosSizeStructure.lblCARPerc = Me.lblCARPerc
        m_PosSizeStructure.lblLeverage = Me.lblLeverage
        m_PosSizeStructure.lblMarginAvail = Me.lblMarginAvail
        m_PosSizeStructure.lblMaxPosSize = Me.lblMaxPosSize
        m_PosSizeStructure.lblMRSRPerc = Me.lblMRSRPerc
        m_PosSizeStructure.picArrowPS = Me.picArrowPS
    End Sub

End Class
