' Handles the buy form's input events: the share category, market risk and sector risk radio
' buttons, and the ATRVE, price, quantity, brokerage and MVR text boxes. Each handler writes its
' parsed value into the shared tPosSize record and then reruns the position size or trade value
' calculation chosen by tPortSettings.MoneyManagementRules (CAR, MoneyMan or ETF). m_FormLoad and
' tPosSize.DisableOnChange gate that work, and ctrlControl records which box is being edited so
' the CAR calculations can receive it. Save_Buy and SaveProspect write the current tPosSize values
' to tblBuys or tblProspects through DAO recordsets.
Option Strict Off
Option Explicit On

Imports EntityLayerTM

Partial Friend Class frmBuy
    Inherits System.Windows.Forms.Form

#Region "PositionSize Controls/Category Events"
    ''' <summary>
    ''' The three category buttons share this handler. CheckedChanged fires both for the button
    ''' losing its check and for the one gaining it, so the Checked test keeps only the newly
    ''' selected button. ctrlControl is cleared so that no previously focused text box stays
    ''' recorded as the control being edited.
    ''' </summary>
    Private Sub optCat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCat3.CheckedChanged, optCat2.CheckedChanged, optCat1.CheckedChanged
        ' Option Strict Off lets eventSender, typed as Object, have Checked and name resolved
        ' late-bound at runtime. m_FormLoad stops checks made while the form is loading from
        ' triggering a recalculation.
        If eventSender.Checked And Not m_FormLoad Then
            ctrlControl = Nothing
            ' Both DisableOnChange and Editing must be false. Otherwise the category is neither
            ' stored nor used for a recalculation.
            If Not tPosSize.DisableOnChange And Not tPosSize.Editing Then
                ' The category is mapped by control name: optCat1 gives 0, optCat2 gives 1 and
                ' optCat3 gives 2. A name matching no case leaves ShareCategory unchanged, yet
                ' CalculateEntryRisk still runs.
                Select Case eventSender.name
                    'UPGRADE_WARNING: Couldn't resolve default property of object tPosSize.ShareCategory. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Case "optCat1" : tPosSize.ShareCategory = 0
                        'UPGRADE_WARNING: Couldn't resolve default property of object tPosSize.ShareCategory. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Case "optCat2" : tPosSize.ShareCategory = 1
                        'UPGRADE_WARNING: Couldn't resolve default property of object tPosSize.ShareCategory. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Case "optCat3" : tPosSize.ShareCategory = 2
                End Select
                Call CalculateEntryRisk()
            End If
        End If
    End Sub

    ''' <summary>
    ''' MarketRiskHigh is set even when DisableOnChange is true, so a later save records the choice.
    ''' Only the recalculation is skipped in that case.
    ''' </summary>
    Private Sub optMarket_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMarketHigh.CheckedChanged, optMarketLow.CheckedChanged

        If eventSender.Checked And Not m_FormLoad Then
            If eventSender.Name = "optMarketLow" Then
                tPosSize.MarketRiskHigh = False
            Else
                tPosSize.MarketRiskHigh = True
            End If
            ' The share's MVR is refreshed before any sizing branch runs, so every branch sizes
            ' with the current value.
            If Not tPosSize.DisableOnChange Then
                '3.113 Get MVR for share according to the cap category
                Call GetShareMVR(tPosSize.ShareCode)
                ' CAR first recomputes position size and then the transaction, both through the
                ' shared m_PosSizeStructure and m_TradeValueStructure. CalculateTransaction
                ' therefore sees whatever CalculateCARPositionSize left in them. MoneyMan and ETF
                ' resize the position and then reapply the market and sector reduction. Any other
                ' rule value does nothing.
                Select Case tPortSettings.MoneyManagementRules
                    Case Enumerators.MoneyManagementRules.CAR
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.MarketCapLev. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        '3.114 Added additional parameter to get the Original Trade Value
                        Call CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)
                        Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                    Case Enumerators.MoneyManagementRules.MoneyMan
                        Call CalculateNewMMPositionSize()
                        Call SetMarketAndSectorRiskReduction()
                    Case Enumerators.MoneyManagementRules.ETF
                        Call CalculateETFPositionSize()
                        Call SetMarketAndSectorRiskReduction()
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' This handler follows the same pattern as the market handler, but it skips the MVR refresh. A
    ''' sector change therefore resizes with the MVR already held.
    ''' </summary>
    Private Sub optSector_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSectorHigh.CheckedChanged, optSectorLow.CheckedChanged

        If eventSender.Checked And Not m_FormLoad Then
            If eventSender.Name = "optSectorLow" Then
                tPosSize.SectorRiskHigh = False
            Else
                tPosSize.SectorRiskHigh = True
            End If
            If Not tPosSize.DisableOnChange Then
                Select Case tPortSettings.MoneyManagementRules
                    Case Enumerators.MoneyManagementRules.CAR
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.MarketCapLev. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        '3.114 Added additional parameter to get the Original Trade Value
                        Call CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)
                        Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                    Case Enumerators.MoneyManagementRules.MoneyMan
                        Call CalculateNewMMPositionSize()
                        Call SetMarketAndSectorRiskReduction()
                    Case Enumerators.MoneyManagementRules.ETF
                        Call CalculateETFPositionSize()
                        Call SetMarketAndSectorRiskReduction()
                End Select
            End If
        End If

    End Sub

#End Region

#Region "Quantity/Price/Brokerage Events"
    ''' <summary>
    ''' Each Enter handler records its box in ctrlControl and highlights the text, so typing
    ''' replaces the whole value.
    ''' </summary>
    Private Sub txtATRVE_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtATRVE.Enter
        ctrlControl = txtATRVE
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtATRVE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtATRVE.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim X As Integer
        ' A zero result from NumbersAndDecimal marks the key as invalid, and Handled = True
        ' discards it.
        If Functions.NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
            eventArgs.Handled = True
        Else
            X = InStr(1, txtATRVE.Text, ".")
            ' SelectionStart is 0-based, so the limit only applies when the caret is after the
            ' point. Typing before the point is never limited.
            If X > 0 And Not (KeyAscii = 8) And txtATRVE.SelectionStart >= X Then
                ' For example, with "1.234" and the caret at the end, X is 2 (the 1-based position
                ' of the point) and Len is 5. 5 - 2 = 3 meets the limit, so a fourth decimal is
                ' refused. Backspace (8) is never refused.
                If Len(txtATRVE.Text) - X >= 3 Then
                    MsgBox("A maximum of 3 decimal places is allowed for the ATRVE.", MsgBoxStyle.Information)
                    KeyAscii = 0
                    eventArgs.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtATRVE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtATRVE.TextChanged
        ' The value is stored and entry risk recomputed only when neither flag is set.
        If Not tPosSize.DisableOnChange And Not tPosSize.Editing Then
            tPosSize.ATRVE = CnvtTextToDouble(txtATRVE.Text)
            Call CalculateEntryRisk()
        End If
        'Set the ATRVE value in the Position Size
        If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan Then
            ' Under MoneyMan, ATRVE is stored again with no flag check. The record therefore
            ' follows the box even while DisableOnChange or Editing blocks the recalculation
            ' above.
            tPosSize.ATRVE = CnvtTextToDouble(txtATRVE.Text)
        End If

    End Sub
    Private Sub txtBrokerage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokerage.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Rejected keys are written back as Chr(0) and marked handled, so nothing is inserted.
        If Functions.NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtPrice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Enter
        ctrlControl = txtPrice
        Call HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' The price check works the same way as ATRVE, but with seven decimals.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim X As Integer
        If Functions.NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
            eventArgs.Handled = True
        Else
            X = InStr(1, txtPrice.Text, ".")
            If X > 0 And Not (KeyAscii = 8) And txtPrice.SelectionStart >= X Then
                ' For example, "12.3456789" gives X = 3 and Len = 10. 10 - 3 = 7, so an eighth
                ' decimal is refused.
                If Len(txtPrice.Text) - X >= 7 Then
                    MsgBox("A maximum of 7 decimal places is allowed for the buy price.", MsgBoxStyle.Information)
                    KeyAscii = 0
                    eventArgs.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtPrice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.TextChanged
        ctrlControl = txtPrice
        ' Price is stored on every change, whatever the flags.
        tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
        ' When changes are enabled, CAR recalculates the transaction with ctrlControl pointing at
        ' txtPrice, while MoneyMan and ETF resize the whole position.
        If Not tPosSize.DisableOnChange Then
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)

                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    Call CalculateNewMMPositionSize()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    Call CalculateETFPositionSize()
            End Select

        Else
            ' With DisableOnChange set, MoneyMan and ETF still refresh the trade value, but CAR
            ' does nothing.
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    Call CalculateTradeValue()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    Call CalculateTradeValue()
            End Select
        End If
        ' ctrlControl is cleared so that later handlers do not treat txtPrice as the edited
        ' control.
        ctrlControl = Nothing
    End Sub
    Private Sub txtPrice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Leave

        ' An empty box is left empty rather than formatted.
        If Trim(txtPrice.Text) <> "" Then
            'Add decimal places after data has been entered by the user
            'The decimal places are removed when the textbox is entered
            txtPrice.Text = Format(CnvtTextToDouble(txtPrice.Text), g_sFormatPrice7Dec)
        End If
    End Sub
    Private Sub txtQuantity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.Enter
        ctrlControl = txtQuantity
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtQuantity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        'Allow numeric values only
        If Functions.NumbersOnly(KeyAscii) = 0 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        tPosSize.AutoCalcQty = False

    End Sub
    Private Sub txtQuantity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.TextChanged

        Dim TempNumber As String
        ' Thousands separators are stripped before the numeric test.
        TempNumber = Replace(txtQuantity.Text, ",", "")
        If Trim(TempNumber) <> "" And IsNumeric(TempNumber) Then
            ' For example, "1,000,000,000" strips to 1000000000, which is above 999999999. The
            ' message shows and the last character is removed. That assignment re-enters this
            ' handler with the shorter text, and the nested call stores the quantity; Exit Sub
            ' then stops the outer call from repeating the work. The cap also keeps the value
            ' inside Integer range for the CInt below.
            If CDbl(TempNumber) > 999999999 Then
                MsgBox("You can not enter a quantity greater than 999,999,999", MsgBoxStyle.Exclamation)
                txtQuantity.Text = Strings.Left(txtQuantity.Text, Len(txtQuantity.Text) - 1)
                Exit Sub
            End If
        End If
        ' Quantity is stored on every change, whatever the flags.
        tPosSize.Quantity = CInt(CnvtTextToDouble(txtQuantity.Text))

        If Not tPosSize.DisableOnChange Then
            ' A user-driven change records txtQuantity as the edited control and marks the
            ' quantity as not auto-calculated.
            ctrlControl = txtQuantity
            tPosSize.AutoCalcQty = False
            'the quantity has changed therfore hide the 
            'position size arrow
            picArrowPS.Visible = False
            ' The green and red availability arrows are hidden as well.
            picArrowAvailGreen.Visible = False
            picArrowAvailRed.Visible = False
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    CalculateTradeValue()
                    ' MoneyMan follows the trade value with a liquidity check on the stored
                    ' Liquidity figure, in both branches.
                    DoLiquidityCheck(tPosSize.Liquidity)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    CalculateTradeValue()
            End Select
            ctrlControl = Nothing
        Else
            ' With DisableOnChange set, AutoCalcQty and the arrows are left alone, but MoneyMan
            ' and ETF still refresh the trade value.
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    CalculateTradeValue()
                    DoLiquidityCheck(tPosSize.Liquidity)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    CalculateTradeValue()
            End Select
        End If

    End Sub
    Private Sub txtbrokerage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Enter
        ctrlControl = txtBrokerage
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtBrokerage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.TextChanged
        ctrlControl = txtBrokerage
        ' Brokerage is stored on every change. AutoCalcBrok is cleared only for changes made while
        ' DisableOnChange is false, so values filled in with the flag set keep it as it was.
        tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
        If Not tPosSize.DisableOnChange Then
            tPosSize.AutoCalcBrok = False
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    Call CalculateTradeValue()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    Call CalculateTradeValue()
            End Select
        Else
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    Call CalculateTradeValue()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    Call CalculateTradeValue()
            End Select
        End If
        ctrlControl = Nothing
    End Sub
    Private Sub txtBrokerage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Leave

        If Trim(txtBrokerage.Text) <> "" Then
            'Add decimal places after data has been entered by the user
            'The decimal places are removed when the textbox is entered
            txtBrokerage.Text = Format(CnvtTextToDouble(txtBrokerage.Text), g_sFormatPrice)
        End If
    End Sub
#Region "Market/Sector/Mvr Events"

    Private Sub txtMVRPerc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMVRPerc.Enter
        ctrlControl = txtMVRPerc
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtMVRPerc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMVRPerc.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        'If an invalid key press then set to 0
        If Functions.NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub txtMVRPerc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMVRPerc.TextChanged
        ' MVR is stored and recalculated only outside form load and while changes are enabled. CAR
        ' receives whatever ctrlControl holds, which is txtMVRPerc after the box was entered.
        If Not tPosSize.DisableOnChange And Not m_FormLoad Then
            tPosSize.MVRPerc = CnvtTextToDouble(txtMVRPerc.Text)
            Select Case tPortSettings.MoneyManagementRules
                Case EntityLayerTM.Enumerators.MoneyManagementRules.CAR
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.CurrentLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_TradeValueStructure.NewLeverage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.MoneyMan
                    Call CalculateTradeValue()
                Case EntityLayerTM.Enumerators.MoneyManagementRules.ETF
                    Call CalculateTradeValue()
            End Select
        End If

    End Sub
    Private Sub txtMVRPerc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMVRPerc.Leave
        If Trim(txtMVRPerc.Text) = "" Then Exit Sub
        ' Val reads only the leading number, so "abc" gives 0 and "150" gives 150; both fail the 1
        ' to 100 range and keep focus in the box. An empty box is allowed through.
        If Val(txtMVRPerc.Text) < 1 Or Val(txtMVRPerc.Text) > 100 Then
            MsgBox("Please enter a MVR value between 1 and 100", MsgBoxStyle.Information)
            txtMVRPerc.Focus()
            Exit Sub
        Else
            ' A valid value is stored again here, with no flag check, so the record matches the
            ' box even while DisableOnChange blocked the TextChanged update.
            If IsNumeric(txtMVRPerc.Text) Then
                tPosSize.MVRPerc = CnvtTextToDouble(txtMVRPerc.Text)
            End If
        End If

    End Sub
#End Region
    Public Sub ClearCurrentPosAmts()
        lblMargin.Text = ""
        lblExposure.Text = ""
        lblTradeValue.Text = ""
        ' Clearing txtQuantity raises its TextChanged handler. That writes the parsed empty text
        ' into tPosSize.Quantity and reruns whichever calculation that handler selects.
        txtQuantity.Text = ""
        lblCARPositionSize.Text = ""
    End Sub

    Public Sub AddToolTips()
        Call ToolTip1.SetToolTip(picFull, "Refresh trade value to Position Size amount")
        Call ToolTip1.SetToolTip(picAvail, "Reduce trade value to Available amount")
        Call ToolTip1.SetToolTip(lblMS, "Market and Sector Risk reduction percentage")
        Call ToolTip1.SetToolTip(picArrowMax, "Trade Value is greater than Maximum Position Size amount")
        ' The brokerage tooltip text is built from BrokLimitPer when this runs. A later change to
        ' that setting shows only after AddToolTips is called again.
        Call ToolTip1.SetToolTip(picArrowBrokerage, "Brokerage is greater than " & tPortSettings.BrokLimitPer & "% of the Trade Value")
        Call ToolTip1.SetToolTip(picArrowAvailRed, "Trade Value is greater than Available amount")
    End Sub
    Private Sub SaveProspect()
        Dim sSQL As String
        Dim rs As DAO.Recordset


        ' When editing a prospect, only the row whose ID equals m_BuyID is opened and edited. Any
        ' other transaction type appends a new row to the whole table.
        If TransactionType = Enumerators.TransactionType.PROSPECT Then
            sSQL = "SELECT * FROM tblProspects WHERE ID = " & m_BuyID
            rs = dbRalsaVel.OpenRecordset(sSQL) 'OPEN TABLE RECORDSET
            rs.Edit()
        Else
            rs = dbRalsaVel.OpenRecordset("tblProspects") '  OPEN TABLE RECORDSET
            rs.AddNew()
        End If

        With rs

            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("Date").Value = DTPicker1.Value
            .Fields("AssetID").Value = m_AssetID
            .Fields("DB").Value = CStr(m_DB)
            .Fields("GALDEVIOEntryID").Value = GetEntrySignalID(cmbEntryCode.Text)
            .Fields("ATRVE").Value = tPosSize.ATRVE
            .Fields("Quantity").Value = tPosSize.Quantity
            .Fields("Price").Value = tPosSize.Price

            .Fields("TradeRiskID").Value = tPosSize.EntryRiskID
            .Fields("MVR").Value = tPosSize.MVRPerc
            ' The exit ID, trade type and BuyID are written as fixed values, not taken from the
            ' form.
            .Fields("GALDEVIOExitID").Value = "200"
            .Fields("BROKERAGE").Value = tPosSize.Brokerage
            .Fields("ShareCapCategory").Value = tPosSize.ShareCategory
            .Fields("SectorRiskHigh").Value = tPosSize.SectorRiskHigh
            .Fields("MarketRiskHigh").Value = tPosSize.MarketRiskHigh
            .Fields("Comments").Value = txtComments.Text
            .Fields("TradeType").Value = 100 'Buy Position
            .Fields("MarketCap").Value = tPosSize.MarketCap
            .Fields("LevFactor").Value = tPosSize.Leverage
            .Fields("Liquidity").Value = tPosSize.Liquidity
            .Fields("ZeroVolumeDays").Value = tPosSize.ZeroVolumeDays
            .Fields("BuyID").Value = 0

            ' Update must come before Close. DAO discards a pending Edit or AddNew when the
            ' recordset closes without it.
            .Update()
            .Close()
        End With
    End Sub

#End Region

#Region "Button Clicks"

    Private Sub picFull_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseDown
        ' The Fixed3D border while the mouse button is down gives the picture a pressed look, and
        ' MouseUp removes it.
        picFull.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub

    Private Sub picFull_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseUp
        picFull.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub

    ''' <summary>
    ''' picAvail uses the same pressed-look border as picFull.
    ''' </summary>
    Private Sub picAvail_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAvail.MouseDown
        picAvail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub

    Private Sub picAvail_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAvail.MouseUp
        picAvail.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub

#End Region

#Region "Add New Share to Portfolio and Update Database"
    ''' <summary>
    ''' Save the Buy or Update Buy details
    ''' </summary>
    Private Sub Save_Buy()

        Dim sSQL As String
        Dim rs As DAO.Recordset

        ' A BUY transaction edits the existing tblBuys row with ID m_BuyID. Any other type adds a
        ' row with AllSold set to False.
        If TransactionType = Enumerators.TransactionType.BUY Then
            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblBuys WHERE tblBuys.ID = " & m_BuyID) 'OPEN TABLE RECORDSET
            rs.Edit()
        Else
            rs = dbRalsaVel.OpenRecordset("tblBuys") '  OPEN TABLE RECORDSET
            rs.AddNew()
            rs.Fields("AllSold").Value = False
        End If


        With rs

            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("TransactionDate").Value = DTPicker1.Value
            .Fields("Date").Value = DTPicker1.Value
            .Fields("AssetID").Value = m_AssetID
            .Fields("DB").Value = CStr(m_DB)
            .Fields("ShareCode").Value = tPosSize.ShareCode
            .Fields("ShareName").Value = tPosSize.ShareName
            .Fields("SectorName").Value = tPosSize.SectorName

            .Fields("GALDEVIOEntryID").Value = GetEntrySignalID(cmbEntryCode.Text)
            .Fields("ATRVE").Value = tPosSize.ATRVE
            .Fields("ShareCapCategory").Value = tPosSize.ShareCategory
            .Fields("SectorRiskHigh").Value = tPosSize.SectorRiskHigh
            ' PortLev is first taken from the portfolio. It is overwritten with 1 when market risk
            ' is high and the portfolio's ForceLev1 is set.
            .Fields("PortLev").Value = tPortSettings.PortfolioLev
            .Fields("MarketRiskHigh").Value = tPosSize.MarketRiskHigh
            If tPosSize.MarketRiskHigh Then
                If tPortSettings.ForceLev1 Then
                    .Fields("PortLev").Value = 1
                End If
            End If

            ' Only CAR stores the computed entry risk ID; the other rules store the fixed value
            ' 100.
            If tPortSettings.MoneyManagementRules = EntityLayerTM.Enumerators.MoneyManagementRules.CAR Then
                .Fields("TradeRiskID").Value = tPosSize.EntryRiskID
            Else
                .Fields("TradeRiskID").Value = 100
            End If
            .Fields("Quantity").Value = tPosSize.Quantity
            .Fields("Price").Value = tPosSize.Price
            .Fields("BROKERAGE").Value = tPosSize.Brokerage
            .Fields("Comments").Value = txtComments.Text
            .Fields("MVR").Value = tPosSize.MVRPerc
            .Fields("MarketCap").Value = tPosSize.MarketCap

            .Fields("msper").Value = tPosSize.MRSRPer
            .Fields("LevFactor").Value = tPosSize.Leverage
            .Fields("ExchangeID").Value = GetMarketID(tPortSettings.Exchange)
            .Fields("Interest").Value = 0
            .Fields("StockRisk").Value = tPosSize.StockRisk
            .Fields("DollarRisk").Value = tPosSize.DollarRisk

            .Update()
            .Close()
        End With

        ' When a prospect is converted, m_BuyID holds the prospect's ID, and that row is deleted
        ' only after the buy row is saved. If the save throws, the prospect therefore remains.
        If TransactionType = Enumerators.TransactionType.PROSPECT Then

            sSQL = "DELETE FROM tblProspects WHERE ID = " & m_BuyID
            dbRalsaVel.Execute(sSQL)
        End If

        ' Portfolio value is recalculated last, so it includes the saved buy.
        Call CalculatePortfolioValue()

    End Sub
#End Region

End Class
