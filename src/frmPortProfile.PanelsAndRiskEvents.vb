' Handles navigation among the money-management panels of the portfolio profile form, and the
' input on its risk, percentage, distribution, volatility-range and percent-risk fields.
' GetSelectedPanel maps a panel name to a Panel, and shows or hides rule-specific controls
' according to tmpMoneyManagement and m_ProfileType. Key-press handlers accept digits, backspace
' and a period, and limit entry to two decimal places through the shared m_AddNumber flag.
' Text-change and leave handlers recompute totals and call UpdateRiskPer, UpdateMarginReq,
' UpdatePortfolioPer and UpdateLeverage, but only when m_FormLoad and bLoadProfile are both false.
' The default buttons load one section from an XML defaults file chosen by exchange and rule.
Imports System.Drawing.Color
Imports System.Windows.Forms.CheckState
Imports System.Windows.Forms.LeftRightAlignment
Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM
Imports MoneyManagement
Imports System.Xml
Imports System.IO

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

#Region "MMgt_pb2"
#Region "Shared Functions"


    ''' <summary>
    ''' Looks up the panel by name and also changes control visibility as a side effect, so calling
    ''' it is not a pure lookup. It returns Nothing for an unknown name, and for "Allocation" when
    ''' the rule is none of the three handled there.
    ''' </summary>
    Private Function GetSelectedPanel(ByVal PanelName As String) As Panel
        'Category Allocation, Position Sizing, Longs and Shorts, Volatility, % Risk 
        Dim pnl As Panel

        ' Stays Nothing unless a case below assigns a panel.
        pnl = Nothing

        Select Case PanelName
            Case "Portfolio"
                pnl = pnPortfolio

                ' With no system chosen in cboSystem, the trade-limits group is hidden.
                If cboSystem.SelectedIndex = -1 Then
                    HideDetailsTradeLimits(False)
                End If

            Case "MarketMaster"
                pnl = pnMarketMaster

            ' The panel depends on the current rule. Category allocation gives pnAllocation,
            ' VOLATILITY gives the volatility panel with the liquidity and ATR-VE range groups
            ' hidden, and PORTFOLIO_PER gives pnl_Pct_Risk.
            Case "Allocation"

                If tmpMoneyManagement = Enumerators.MoneyManagementRules.CATEGORY_ALLOCATION Then
                    pnl = pnAllocation

                ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.VOLATILITY Then
                    pnl = pnVolatility
                    If tmpMoneyManagement = Enumerators.MoneyManagementRules.VOLATILITY Then
                        HideDetailsVolLid(False)
                    ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.PORTFOLIO_PER Then
                        HideDetailsVolLid(True)
                    End If

                ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.PORTFOLIO_PER Then
                    pnl = pnl_Pct_Risk

                End If

            Case "PositionSizing"
                pnl = pnPositionSizing

            Case "Categories"
                pnl = pnCategories

            ' VOLATILITY hides the liquidity and ATR-VE groups and hides trade limits.
            ' PORTFOLIO_PER shows the groups and hides trade limits. Other rules leave visibility
            ' as it was.
            Case "Volatility"
                pnl = pnVolatility
                If tmpMoneyManagement = Enumerators.MoneyManagementRules.VOLATILITY Then
                    HideDetailsVolLid(False)
                    HideDetailsTradeLimits(True)
                ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.PORTFOLIO_PER Then
                    HideDetailsVolLid(True)
                    HideDetailsTradeLimits(False)
                End If

                ' This check runs after the rule branch, so a portfolio profile with no system
                ' selected ends with trade limits hidden whatever the rule.
                If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                    If cboSystem.SelectedIndex = -1 Then
                        HideDetailsTradeLimits(False)
                    End If
                End If

            Case "RiskTables"
                'Risk Table below should show depending on MM Rule Selected - Category Allocation shows the original risk tables, the other rules show the Matrix version.
                If tmpMoneyManagement <> Enumerators.MoneyManagementRules.CATEGORY_ALLOCATION Then
                    'Risk Table with Matrix Display.
                    pnl = pnNewRiskTables
                Else
                    'Original Risk Table.
                    pnl = pnRiskTables
                End If

            Case "Brokerage"

                pnl = pnBrokeage

                ' The hedge-brokerage box and CFD frame are hidden under VOLATILITY and shown
                ' under PORTFOLIO_PER. Any other rule leaves their visibility unchanged.
                Select Case tmpMoneyManagement
                    Case Enumerators.MoneyManagementRules.VOLATILITY
                        HideBorkerageDetails(False)
                    Case Enumerators.MoneyManagementRules.PORTFOLIO_PER
                        HideBorkerageDetails(True)
                End Select

            Case "Interest"

                pnl = pnInterest
            Case "Pyramids"

                pnl = pnPyramids
                ' The pyramid note controls are hidden under VOLATILITY and shown under
                ' PORTFOLIO_PER. For portfolio profiles with a system chosen, a zero maximum is
                ' then defaulted per rule.
                Select Case tmpMoneyManagement
                    Case Enumerators.MoneyManagementRules.VOLATILITY
                        HidePyramidText(False)
                        If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                            ' A zero count becomes 99 under VOLATILITY once a system is chosen.
                            ' Val reads blank or non-numeric text as zero.
                            If Val(txtMaxPyramids.Text.Trim) = 0 And cboSystem.SelectedIndex <> -1 Then
                                txtMaxPyramids.Text = 99
                            End If
                        End If
                    Case Enumerators.MoneyManagementRules.PORTFOLIO_PER
                        HidePyramidText(True)
                        ' Under PORTFOLIO_PER a zero count is rewritten as 0, so a blank box ends
                        ' up showing "0".
                        If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                            If Val(txtMaxPyramids.Text.Trim) = 0 And cboSystem.SelectedIndex <> -1 Then
                                txtMaxPyramids.Text = 0
                            End If
                        End If
                End Select
            Case "Lightens"
                pnl = pnLightens

                ' Mirrors the pyramid case, but a zero maximum becomes 99 under VOLATILITY and 1
                ' under PORTFOLIO_PER.
                Select Case tmpMoneyManagement
                    Case Enumerators.MoneyManagementRules.VOLATILITY
                        HideLightenText(False)
                        If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                            ' CDbl is used here instead of Val, so the text must parse as a
                            ' number. Blank or non-numeric text raises a conversion exception
                            ' rather than reading as zero.
                            If CDbl(txtMaxLightens.Text.Trim) = 0 And cboSystem.SelectedIndex <> -1 Then
                                txtMaxLightens.Text = 99
                            End If
                        End If
                    Case Enumerators.MoneyManagementRules.PORTFOLIO_PER
                        HideLightenText(True)
                        If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                            If CDbl(txtMaxLightens.Text.Trim) = 0 And cboSystem.SelectedIndex <> -1 Then
                                txtMaxLightens.Text = 1
                            End If
                        End If
                End Select
            Case "Environment"
                pnl = pnEnvironment
            Case "MarketRisk"
                pnl = pnMarketRisk
        End Select

        Return pnl

    End Function
    ''' <summary>
    ''' The argument is assigned straight to Visible, so True shows the group and False hides it,
    ''' despite the Hide name. The same holds for the other Hide helpers below.
    ''' </summary>
    Private Sub HideDetailsTradeLimits(ByVal isShow As Boolean)
        GroupBox3.Visible = isShow
    End Sub
    ''' <summary>
    ''' True shows both the liquidity group and the ATR-VE range group; False hides both.
    ''' </summary>
    Private Sub HideDetailsVolLid(ByVal isShow As Boolean)
        'field 4
        grpboxLiquidity.Visible = isShow
        'field 23
        gbx_atrve_range.Visible = isShow
    End Sub

    ''' <summary>
    ''' Toggles the pyramid checkbox and its two labels together.
    ''' </summary>
    Private Sub HidePyramidText(ByVal isShow As Boolean)
        chkDBPyramids.Visible = isShow
        Label118.Visible = isShow
        _Label1_19.Visible = isShow
    End Sub
    ''' <summary>
    ''' Toggles the lighten note and its label together.
    ''' </summary>
    Private Sub HideLightenText(ByVal isShow As Boolean)
        lblLightenNote.Visible = isShow
        _Label1_0.Visible = isShow
    End Sub
    ''' <summary>
    ''' Toggles the hedge-brokerage checkbox and the CFD frame together. Their enabled state is
    ''' handled separately in chkHedgeBrokerage_CheckStateChanged.
    ''' </summary>
    Private Sub HideBorkerageDetails(ByVal isShow As Boolean)
        'field 18
        chkHedgeBrokerage.Visible = isShow
        'field 19
        fmCFD.Visible = isShow
    End Sub

#End Region
#Region "Categories Tab"

    'Private Methods


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Tab 0 shows the low-volatility label, and every other tab shows the high-volatility one.
        ' optRisk0_CheckedChanged reads this label's visibility to decide which list view to edit.
        If TabControl1.SelectedIndex = 0 Then
            lblHighVol.Visible = False
            lblLowVol.Visible = True
        Else
            lblHighVol.Visible = True
            lblLowVol.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Accepts only digits (ASCII 48 to 57) and backspace (8), and swallows every other key through
    ''' e.Handled. No period is allowed, so position counts are whole numbers.
    ''' </summary>
    Private Sub txtPositionCount0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPositionCount0.KeyPress, txtPositionCount1.KeyPress, txtPositionCount2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If (KeyAscii < 48 Or KeyAscii > 57) Then
            If (KeyAscii <> 8) Then
                KeyAscii = 0
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub txtPositionCount0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionCount0.TextChanged, txtPositionCount1.TextChanged, txtPositionCount2.TextChanged
        ' Val reads blank text as zero, so counts "3", "2" and "" give a total of "5".
        lblTotalEntries.Text = CStr(Val(txtPositionCount0.Text) + Val(txtPositionCount1.Text) + Val(txtPositionCount2.Text))
        '*** CARFieldconfig.xml - Change
        UpdateCARFields()
    End Sub

    ''' <summary>
    ''' One handler serves six default buttons and dispatches on the sender's Name. The file is
    ''' Defaults_&lt;exchange&gt;_01.xml under PORTFOLIO_PER and Defaults_&lt;exchange&gt;_02.xml
    ''' under VOLATILITY, in the Profiles folder beneath the startup path. For example, exchange
    ''' "EX" under VOLATILITY gives ...\Profiles\Defaults_EX_02.xml.
    ''' </summary>
    Private Sub cmdDefaultCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultLightens.Click, cmdDefaultPyr.Click, cmdDefaultCat.Click, cmdDefaultMR.Click, cmdDefaultPosSize.Click, cmdDefaultVol.Click

        Dim sFileName As String
        Dim PortfolioProfile As New EntityLayerTM.PortfolioProfile

        ' An exchange is required because its text is part of the defaults file name.
        If Trim(cboExchange.Text) = "" Then
            MsgBox("Please select an exchange for this portfolio before attempting to apply defaults", MsgBoxStyle.Information)
            Exit Sub
        End If

        If tmpMoneyManagement = Enumerators.MoneyManagementRules.PORTFOLIO_PER Then
            sFileName = Application.StartupPath & "\Profiles\Defaults_" & Me.cboExchange.Text & "_01.xml"
        ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.VOLATILITY Then
            sFileName = Application.StartupPath & "\Profiles\Defaults_" & Me.cboExchange.Text & "_02.xml"
        End If

        ' A section is loaded only when the file exists and reads successfully into
        ' PortfolioProfile; otherwise the handler does nothing further. Each button loads only its
        ' own section, and the position-sizing button uses the MRSR loader.
        If DefaultsXMLFileExists(sFileName, Me.cboExchange.Text) Then
            If ReadDefaultSettingsXMLFile(sFileName, PortfolioProfile) Then
                Select Case sender.Name
                    Case "cmdDefaultCat"
                        LoadCategoriesFromDefaultXML(PortfolioProfile)
                    Case "cmdDefaultVol"
                        LoadATRVEFromDefaultXML(PortfolioProfile)
                    Case "cmdDefaultAllocation"
                        LoadMRSRFromDefaultXML(PortfolioProfile)
                    Case "cmdDefaultPyr"
                        LoadPyramidsFromDefaultsXML(PortfolioProfile)
                    Case "cmdDefaultLightens"
                        LoadLightensFromDefaultsXML(PortfolioProfile)
                    Case "cmdDefaultMR"
                        LoadLeverageChecksFromDefaultXML(PortfolioProfile)
                    Case "cmdDefaultPosSize"
                        LoadMRSRFromDefaultXML(PortfolioProfile)
                End Select

            End If
        End If

    End Sub



#End Region

#Region "Risk Tables"

    Private Sub pbBrowse0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBrowse0.Click
        With OpenFileDialog1

            ' CreateDirectory does nothing when the folder already exists, so the dialog always
            ' opens in an existing folder. g_sDBLocation is concatenated directly and so needs a
            ' trailing separator.
            Directory.CreateDirectory(g_sDBLocation & "MVR Lists")

            .InitialDirectory = g_sDBLocation & "MVR Lists\"
            .Filter = "MVR Source File (.csv;) |*.csv;"
            .Title = "Select A MVR Source File"
            .FileName = ""

            ' Cancelling the dialog leaves txtMVRSource unchanged.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtMVRSource.Text = .FileName
            End If


        End With
    End Sub

    ''' <summary>
    ''' Writes the checked radio button's text into column 2 of the row at m_LVSelectedIndex, in the
    ''' list view that matches the visible volatility label. While bChangeRisk is false, which it is
    ''' while ItemSelectionChanged sets a button from a row, nothing is written back.
    ''' </summary>
    Private Sub optRisk0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRisk0.CheckedChanged, optRisk1.CheckedChanged, optRisk2.CheckedChanged, optRisk3.CheckedChanged
        Dim op As RadioButton
        Dim lv As ListView

        op = CType(sender, RadioButton)

        If lblLowVol.Visible = True Then
            lv = lvLowVolatility
        Else
            lv = lvHighVolatility
        End If

        If bChangeRisk Then
            lv.Items(m_LVSelectedIndex).SubItems(2).Text = op.Text
        End If

    End Sub
    Private Sub txtAvgMVR0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAvgMVR0.Click
        ' Records the clicked box in the shared ctrlControl before the highlight check.
        ctrlControl = CType(sender, Control)
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub
    Private Sub txtAvgMVR0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAvgMVR0.Enter
        ' Enter also selects the box text through HilightText before the highlight check.
        ctrlControl = CType(sender, Control)
        HilightText(CType((ctrlControl), TextBox))
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub
    ''' <summary>
    ''' Rejects any key other than a digit, backspace (8) or period (46). Once the text contains a
    ''' period, a further non-backspace key is rejected when two or more characters already follow
    ''' it and m_AddNumber is True.
    ''' </summary>
    Private Sub txtAvgMVR0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAvgMVR0.KeyPress
        'Prevent user from entering alphanumeric and special characters

        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim checkdecimal As Short

        Dim txt As TextBox
        txt = CType(sender, TextBox)
        checkdecimal = InStr(1, txt.Text, ".")

        If (KeyAscii < 48 Or KeyAscii > 57) Then

            If (KeyAscii <> 8 And KeyAscii <> 46) Then

                KeyAscii = 0
                e.Handled = True
                Exit Sub

            End If
        End If

        'restrict the entry of decimal to two places
        If checkdecimal > 0 And KeyAscii <> 8 Then
            ' The count is taken over the whole text, not the caret position. For "1.25",
            ' checkdecimal is 2 and 4 - 2 = 2, so any further key, even one typed before the
            ' period, is blocked with a message.
            If Len(txt.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                MsgBox("A maximum of 2 decimal places is allowed for the Average MVR", MsgBoxStyle.Information)
                KeyAscii = 0
                e.Handled = True
                Exit Sub
            End If

        End If
        ' The shared m_AddNumber flag is set again after each accepted key, so the two-decimal
        ' check stays active for the next key.
        m_AddNumber = True

    End Sub
    ''' <summary>
    ''' Recalculation is skipped while the form or a profile is loading, so loaded values are not
    ''' overwritten. The order is margin, then portfolio percent, then leverage.
    ''' </summary>
    Private Sub txtAvgMVR0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvgMVR0.Leave, txtAvgMVR1.Leave, txtAvgMVR2.Leave
        'this is to recalculate risk and margin when the user chooses not to enter the portfolio % from the risk pts.
        If m_FormLoad = False And bLoadProfile = False Then
            UpdateMarginReq()
            UpdatePortfolioPer()
            UpdateLeverage()
        End If
    End Sub

#End Region

#Region "MMPB2: New code to support PCT-risk"

    ''' <summary>
    ''' Same click handling as the MVR box, shared by the three percentage boxes.
    ''' </summary>
    Private Sub txtPercentage0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPercentage0.Click, txtPercentage2.Click, txtPercentage1.Click
        ctrlControl = CType(sender, Control)
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub

    Private Sub txtPercentage0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPercentage0.Enter, txtPercentage2.Enter, txtPercentage1.Enter
        ctrlControl = CType(sender, Control)
        HilightText(CType((ctrlControl), TextBox))
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub
    ''' <summary>
    ''' Applies the same digit, period and two-decimal rules as the MVR box, with a Portfolio %
    ''' message.
    ''' </summary>
    Private Sub txtPercentage0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPercentage0.KeyPress, txtPercentage2.KeyPress, txtPercentage1.KeyPress
        'Prevent user from entering alphanumeric and special characters
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim checkdecimal As Short
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        checkdecimal = InStr(1, txt.Text, ".")
        If (KeyAscii < 48 Or KeyAscii > 57) Then
            If (KeyAscii <> 8 And KeyAscii <> 46) Then
                KeyAscii = 0
                e.Handled = True
                Exit Sub
            End If
        End If
        'restrict the entry of decimal to two places
        If checkdecimal > 0 And KeyAscii <> 8 Then
            If Len(txt.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                MsgBox("A maximum of 2 decimal places is allowed for the Portfolio %", MsgBoxStyle.Information)
                KeyAscii = 0
                e.Handled = True
                Exit Sub
            End If
        End If
        m_AddNumber = True
    End Sub

    ''' <summary>
    ''' During form load this runs only for NINJATRADER profiles; otherwise it runs whenever the
    ''' form is not loading. Val sums the three boxes, so "10", "5.5" and "" show a total of
    ''' "15.50".
    ''' </summary>
    Private Sub txtPercentage0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPercentage0.TextChanged, txtPercentage2.TextChanged, txtPercentage1.TextChanged

        Dim dTotal As Double

        'MM2: txtPercentage0.Text, txtPercentage1.Text, txtPercentage2.Text 
        If m_FormLoad = False Or m_ProfileType = Enumerators.TransactionType.NINJATRADER Then

            dTotal = Val(txtPercentage0.Text) + Val(txtPercentage1.Text) + Val(txtPercentage2.Text)

            'set total percentage
            lblTotalPercent.Text = VB.Format(dTotal, "0.00")

            ' A zero total forces leverage to 1.
            If dTotal = 0 Then
                txtLeverage.Text = 1
            End If

            '*** CARFieldconfig.xml - Change
            UpdateCARFields()
            ' The risk distribution is re-derived from the portfolio percentages only when the
            ' leverage box is unchecked and the form is not loading. For a NINJATRADER load, only
            ' the totals and CAR fields update.
            If chkLeverage.CheckState = Unchecked And m_FormLoad = False Then
                UpdateRiskDistFromPortfolioPer()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Position-count boxes only get their text selected and do not go through
    ''' CheckFieldHighlighted.
    ''' </summary>
    Private Sub txtPositionCount0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionCount0.Enter, txtPositionCount1.Enter, txtPositionCount2.Enter
        ctrlControl = CType(sender, Control)
        HilightText(CType((ctrlControl), TextBox))
    End Sub

    Private Sub txtRiskDistribution0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRiskDistribution1.Click, txtRiskDistribution2.Click, txtRiskDistribution0.Click
        ctrlControl = CType(sender, Control)
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub

    Private Sub txtRiskDistribution0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRiskDistribution1.Enter, txtRiskDistribution2.Enter, txtRiskDistribution0.Enter
        ctrlControl = CType(sender, Control)
        HilightText(CType((ctrlControl), TextBox))
        CheckFieldHighlighted(CType((CType((ctrlControl), TextBox)), TextBox))
    End Sub
    ''' <summary>
    ''' Applies the same digit, period and two-decimal rules, with a Risk Distribution message.
    ''' </summary>
    Private Sub txtRiskDistribution0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRiskDistribution1.KeyPress, txtRiskDistribution2.KeyPress, txtRiskDistribution0.KeyPress
        'Prevent user from entering alphanumeric and special characters
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim checkdecimal As Short
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        checkdecimal = InStr(1, txt.Text, ".")
        If (KeyAscii < 48 Or KeyAscii > 57) Then
            If (KeyAscii <> 8 And KeyAscii <> 46) Then
                KeyAscii = 0
                e.Handled = True
                Exit Sub
            End If
        End If
        'restrict the entry of decimal to two places
        If checkdecimal > 0 And KeyAscii <> 8 Then
            If Len(txt.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                MsgBox("A maximum of 2 decimal places is allowed for the Risk Distribution", MsgBoxStyle.Information)
                KeyAscii = 0
                e.Handled = True
                Exit Sub
            End If
        End If
        m_AddNumber = True
    End Sub
    Private Sub txtRiskDistribution0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRiskDistribution1.TextChanged, txtRiskDistribution2.TextChanged, txtRiskDistribution0.TextChanged
        Dim dTotal As Double

        ' A zero total leaves the label blank rather than showing "0.00". For example, 40, 30 and
        ' 30 show "100.00".
        dTotal = CnvtTextToDouble(txtRiskDistribution0.Text) + CnvtTextToDouble(txtRiskDistribution1.Text) + CnvtTextToDouble(txtRiskDistribution2.Text)
        If dTotal <> 0 Then
            lblRiskDistTotal.Text = VB.Format(dTotal, "0.00")
        Else
            lblRiskDistTotal.Text = ""
        End If

        ' This is to recalculate risk and margin when the user chooses not to enter the Portfolio % from the risk dist.
        If m_FormLoad = False And bLoadProfile = False Then
            UpdateRiskPer()
            UpdateMarginReq()
            UpdatePortfolioPer()
            UpdateLeverage()
        End If
    End Sub
    ''' <summary>
    ''' Maps column 2 of the row to a radio button: LOW, MED and HIGH pick the first three, other
    ''' non-empty text picks optRisk3, and empty text leaves the buttons as they are. bChangeRisk is
    ''' cleared around the change so optRisk0_CheckedChanged does not write back.
    ''' </summary>
    Private Sub lvLowVolatility_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvLowVolatility.ItemSelectionChanged, lvHighVolatility.ItemSelectionChanged
        bChangeRisk = False

        If e.Item.SubItems(2).Text = "LOW" Then
            optRisk0.Checked = True
        ElseIf e.Item.SubItems(2).Text = "MED" Then
            optRisk1.Checked = True
        ElseIf e.Item.SubItems(2).Text = "HIGH" Then
            optRisk2.Checked = True
        ElseIf e.Item.SubItems(2).Text <> "" Then
            optRisk3.Checked = True
        End If

        ' ItemSelectionChanged fires for deselection too, so the stored index is that of the last
        ' row whose selection changed.
        m_LVSelectedIndex = e.ItemIndex
        bChangeRisk = True
    End Sub
    ''' <summary>
    ''' The label shows 100 times the leverage, not a value from the MVR text. Leverage "2" shows
    ''' "200", and a blank MVR box blanks the label.
    ''' </summary>
    Private Sub txtAvgMVR0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvgMVR0.TextChanged
        If Trim(txtAvgMVR0.Text) <> "" Then
            lblRiskPerTotal.Text = CStr(100 * Val(txtLeverage.Text))
        Else
            lblRiskPerTotal.Text = ""
        End If

        'MM2
        If m_FormLoad = 0 And chkLeverage.CheckState = 1 Then
            UpdateRiskPer()
            UpdateMarginReq()
            UpdatePortfolioPer()
            UpdateLeverage()
        Else
            UpdateMarginReq()
        End If
    End Sub
    ''' <summary>
    ''' Same logic as txtAvgMVR0_TextChanged, for the second MVR box.
    ''' </summary>
    Private Sub txtAvgMVR1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvgMVR1.TextChanged
        If Trim(txtAvgMVR1.Text) <> "" Then
            lblRiskPerTotal.Text = CStr(100 * Val(txtLeverage.Text))
        Else
            lblRiskPerTotal.Text = ""
        End If

        'MM2
        If m_FormLoad = 0 And chkLeverage.CheckState = 1 Then
            UpdateRiskPer()
            UpdateMarginReq()
            UpdatePortfolioPer()
            UpdateLeverage()
        Else
            UpdateMarginReq()
        End If
    End Sub
    ''' <summary>
    ''' Same logic as txtAvgMVR0_TextChanged, for the third MVR box.
    ''' </summary>
    Private Sub txtAvgMVR2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvgMVR2.TextChanged
        If Trim(txtAvgMVR2.Text) <> "" Then
            lblRiskPerTotal.Text = CStr(100 * Val(txtLeverage.Text))
        Else
            lblRiskPerTotal.Text = ""
        End If

        'MM2
        If m_FormLoad = 0 And chkLeverage.CheckState = 1 Then
            UpdateRiskPer()
            UpdateMarginReq()
            UpdatePortfolioPer()
            UpdateLeverage()
        Else
            UpdateMarginReq()
        End If
    End Sub

    ''' <summary>
    ''' The CFD frame is enabled only while hedge brokerage is checked.
    ''' </summary>
    Private Sub chkHedgeBrokerage_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHedgeBrokerage.CheckStateChanged
        If chkHedgeBrokerage.Checked = True Then
            fmCFD.Enabled = True
        Else
            fmCFD.Enabled = False
        End If
    End Sub

    Private Sub cbx_use_new_MMgtRules_CheckedChanged(sender As Object, e As EventArgs) Handles cbx_use_old_MMgtRules.CheckedChanged
    End Sub
    ''' <summary>
    ''' Highlights the named box rather than sender, which is the same control since each handler is
    ''' wired to one box.
    ''' </summary>
    Private Sub txb_atrve_low_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_atrve_low.Enter
        ctrlControl = CType(txb_atrve_low, Control)
        HilightText(CType((ctrlControl), TextBox))
    End Sub
    Private Sub txb_atrve_high_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_atrve_high.Enter
        ctrlControl = CType(txb_atrve_high, Control)
        HilightText(CType((ctrlControl), TextBox))
    End Sub
    ''' <summary>
    ''' On leaving, the text is reformatted to two decimals through CnvtTextToDouble, so "1.5"
    ''' becomes "1.50" and "3" becomes "3.00". Blank text is left blank.
    ''' </summary>
    Private Sub txb_atrve_low_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_atrve_low.Leave
        Dim dblAmt As Double
        Dim sAmt As String
        If txb_atrve_low.Text.Trim <> "" Then
            dblAmt = CnvtTextToDouble(txb_atrve_low.Text)
            sAmt = VB.Format(dblAmt, "0.00")
            txb_atrve_low.Text = sAmt
        End If
    End Sub
    Private Sub txb_atrve_high_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_atrve_high.Leave
        Dim dblAmt As Double
        Dim sAmt As String
        If txb_atrve_high.Text.Trim <> "" Then
            dblAmt = CnvtTextToDouble(txb_atrve_high.Text)
            sAmt = VB.Format(dblAmt, "0.00")
            txb_atrve_high.Text = sAmt
        End If
    End Sub
    ''' <summary>
    ''' Rejected keys are also replaced with Chr(0) as well as marked handled.
    ''' </summary>
    Private Sub txb_atrve_low_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txb_atrve_low.KeyPress
        'Prevent user from entering alphanumeric and special characters

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If (KeyAscii < 48 Or KeyAscii > 57) Then

            If (KeyAscii <> 8 And KeyAscii <> 46) Then

                KeyAscii = 0   'backspace
                e.KeyChar = Chr(KeyAscii)
                e.Handled = True

                Exit Sub

            End If

        End If

        ' The two-decimal limit applies only when nothing is selected, because a typed key
        ' replaces a selection. m_AddNumber is set only on this path.
        If Me.txb_atrve_low.SelectionLength = 0 Then

            ' verify that the user doesn't input extra decimal points

            Dim checkdecimal As Integer

            checkdecimal = InStr(1, Me.txb_atrve_low.Text, ".")

            If checkdecimal > 0 And KeyAscii <> 8 Then

                ' For "0.75", checkdecimal is 2 and 4 - 2 = 2, so the key is dropped silently,
                ' with no message unlike the percentage boxes.
                If Len(Me.txb_atrve_low.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                    KeyAscii = 0   'backspace
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If

            End If

            m_AddNumber = True

        End If

    End Sub
    ''' <summary>
    ''' Mirrors txb_atrve_low_KeyPress for the upper bound of the range.
    ''' </summary>
    Private Sub txb_atrve_high_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txb_atrve_high.KeyPress
        'Prevent user from entering alphanumeric and special characters

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If (KeyAscii < 48 Or KeyAscii > 57) Then

            If (KeyAscii <> 8 And KeyAscii <> 46) Then
                KeyAscii = 0   'backspace
                e.KeyChar = Chr(KeyAscii)
                e.Handled = True
                Exit Sub
            End If

        End If

        If Me.txb_atrve_high.SelectionLength = 0 Then
            ' verify that the user doesn't input extra decimal points

            Dim checkdecimal As Integer

            checkdecimal = InStr(1, Me.txb_atrve_high.Text, ".")

            If checkdecimal > 0 And KeyAscii <> 8 Then
                If Len(Me.txb_atrve_high.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                    KeyAscii = 0   'backspace
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If

            m_AddNumber = True

        End If


    End Sub
    Private Sub txb_Pct_Risk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_Pct_Risk.Enter
        ctrlControl = CType(txb_Pct_Risk, Control)
        HilightText(CType((ctrlControl), TextBox))
    End Sub
    ''' <summary>
    ''' Reformats percent risk to two decimals on leave, like the ATR-VE boxes.
    ''' </summary>
    Private Sub txb_Pct_Risk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txb_Pct_Risk.Leave
        Dim dblAmt As Double
        Dim sAmt As String
        If Me.txb_Pct_Risk.Text.Trim <> "" Then
            dblAmt = CnvtTextToDouble(txb_Pct_Risk.Text)
            sAmt = VB.Format(dblAmt, "0.00")
            txb_Pct_Risk.Text = sAmt
        End If


    End Sub
    ''' <summary>
    ''' Same filter as the ATR-VE boxes: it skips the decimal check while text is selected and drops
    ''' the extra key without a message.
    ''' </summary>
    Private Sub txb_Pct_Risk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txb_Pct_Risk.KeyPress
        'Prevent user from entering alphanumeric and special characters
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < 48 Or KeyAscii > 57) Then
            If (KeyAscii <> 8 And KeyAscii <> 46) Then
                KeyAscii = 0   'backspace
                e.KeyChar = Chr(KeyAscii)
                e.Handled = True
                Exit Sub
            End If
        End If
        If Me.txb_Pct_Risk.SelectionLength = 0 Then
            ' verify that the user doesn't input extra decimal points
            Dim checkdecimal As Integer
            checkdecimal = InStr(1, Me.txb_Pct_Risk.Text, ".")
            If checkdecimal > 0 And KeyAscii <> 8 Then
                If Len(Me.txb_Pct_Risk.Text) - checkdecimal >= 2 And m_AddNumber = True Then
                    KeyAscii = 0   'backspace
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            m_AddNumber = True
        End If

    End Sub


#End Region ' MMPB2: New code to support PCT-risk
#End Region ' MMPB2


End Class
