' Handles the text-box and picture-button events of the portfolio profile form. KeyPress handlers
' filter keystrokes to digits, backspace and, for some boxes, a period; Leave handlers reformat
' what was typed; Enter and Click handlers store the active box in the shared ctrlControl field
' before highlighting it. CapAllocationInfo copies tPortSettings into the allocation controls and
' then calls UpdateCARFields, which works from the text just written. Timer1_Tick runs one-time
' setup: it builds and expands the tree, opens the Portfolio node, and then shows or hides groups
' for tmpMoneyManagement. Leverage edits update lblRiskPerTotal and trigger a chain of Update
' routines, and the decimal-limited boxes share the m_AddNumber flag.
Imports EntityLayerTM
Imports ControllerLayer
Imports System.ComponentModel

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the trade value at which the percentage charge in txtCFDBrokPer equals the flat
    ''' charge in txtCFDBrokerage, and writes it into txtCFDBrokAbove.
    ''' </summary>
    Private Sub picCFDCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picCFDCalculate.Click
        Dim dCFDBrokAbove, dCFDBrokerage, dCFDBrokPer As Double

        dCFDBrokPer = CnvtTextToDouble(txtCFDBrokPer.Text)
        dCFDBrokerage = CnvtTextToDouble(txtCFDBrokerage.Text)

        If (Trim(txtCFDBrokerage.Text) = "") Or (Not IsNumeric(dCFDBrokerage)) Or (Trim(txtCFDBrokPer.Text) = "") Or (Not IsNumeric(dCFDBrokPer)) Or dCFDBrokPer <= 0 Then Exit Sub

        ' The percentage is turned into a fraction before dividing. For example, a brokerage of 15
        ' at 0.1 percent gives 15 / 0.001 = 15000.
        dCFDBrokAbove = dCFDBrokerage / (dCFDBrokPer / 100)
        ' The result is shown with the shared whole-currency format, so any fraction of the
        ' computed value is not displayed.
        txtCFDBrokAbove.Text = Format(dCFDBrokAbove, sFormatCurrNoDecimals)

    End Sub

    ''' <summary>
    ''' The border turns sunken while the mouse is held down, and the MouseUp handler below restores
    ''' it, so the picture looks like a pressed button.
    ''' </summary>
    Private Sub picCFDCalculate_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCFDCalculate.MouseDown
        picCFDCalculate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub picCFDCalculate_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCFDCalculate.MouseUp
        picCFDCalculate.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub

    ''' <summary>
    ''' Fills the allocation controls from tPortSettings. The name fields are set only when
    ''' bLoadProfile is False; while a profile is loading, txtPortName and m_OriginalPortfolioName
    ''' keep their current values.
    ''' </summary>
    Public Sub CapAllocationInfo()
        If Not bLoadProfile Then
            m_OriginalPortfolioName = tPortSettings.PortfolioName
            txtPortName.Text = tPortSettings.PortfolioName
        End If

        txtPositionCount0.Text = tPortSettings.LowPos
        txtPositionCount1.Text = tPortSettings.MedPos
        txtPositionCount2.Text = tPortSettings.HighPos

        txtPercentage0.Text = Format(tPortSettings.LowCar, "#0.00")
        txtPercentage1.Text = Format(tPortSettings.MedCar, "#0.00")
        txtPercentage2.Text = Format(tPortSettings.HighCar, "#0.00")

        txtMaxPosSize.Text = Format(tPortSettings.MaxPosSize, "#0")
        UpdateCARFields()

        ' Only the leverage labels get an explicit two-decimal format. The risk and MVR values
        ' below are assigned through implicit string conversion, so they show however their values
        ' convert.
        lblLeverage0.Text = Format(tPortSettings.LevLow, "0.00")
        lblLeverage1.Text = Format(tPortSettings.LevMed, "0.00")
        lblLeverage2.Text = Format(tPortSettings.LevHigh, "0.00")

        txtRiskDistribution0.Text = tPortSettings.RiskDistLow
        txtRiskDistribution1.Text = tPortSettings.RiskDistMed
        txtRiskDistribution2.Text = tPortSettings.RiskDistHigh

        lblRiskPer0.Text = tPortSettings.RiskPerLow
        lblRiskPer1.Text = tPortSettings.RiskPerMed
        lblRiskPer2.Text = tPortSettings.RiskPerHigh

        txtAvgMVR0.Text = tPortSettings.AvgMVRLow
        txtAvgMVR1.Text = tPortSettings.AvgMVRMed
        txtAvgMVR2.Text = tPortSettings.AvgMVRHigh


        ' The same portfolio leverage goes into both boxes. When this changes txtLeverage's text,
        ' txtLeverage_TextChanged runs and updates lblRiskPerTotal and the margin figures.
        txtLeverage.Text = tPortSettings.PortfolioLev
        txtPortfolioLeverage.Text = tPortSettings.PortfolioLev

    End Sub

    ''' <summary>
    ''' For each band (low, medium, high), divides the percentage typed for the band by its position
    ''' count and shows the share per position with two decimals. For example, 30.00 percent over 6
    ''' positions shows 5.00.
    ''' </summary>
    Public Sub UpdateCARFields()

        Dim dCARLow, dCARMed, dCARHigh, dCARByNum As Double
        Dim iPosLow, iPosMed, iPosHigh As Integer

        dCARLow = CnvtTextToDouble(txtPercentage0.Text)
        dCARMed = CnvtTextToDouble(txtPercentage1.Text)
        dCARHigh = CnvtTextToDouble(txtPercentage2.Text)

        iPosLow = CnvtTextToInteger(txtPositionCount0.Text)
        iPosMed = CnvtTextToInteger(txtPositionCount1.Text)
        iPosHigh = CnvtTextToInteger(txtPositionCount2.Text)

        ' The result starts at zero for every band, so a band with a zero percentage or zero count
        ' shows 0.00.
        dCARByNum = 0

        ' Requiring a non-zero count keeps the label from showing an infinite or undefined result
        ' of dividing by zero.
        If dCARLow <> 0 And iPosLow <> 0 Then
            dCARByNum = dCARLow / iPosLow
        End If

        'UPGRADE_WARNING: Format has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3998A7AF"'
        lblCARLow.Text = Format(dCARByNum, "##0.00")

        ' Reset again so a skipped medium band does not inherit the low band's value.
        dCARByNum = 0

        If dCARMed <> 0 And iPosMed <> 0 Then
            dCARByNum = dCARMed / iPosMed
        End If
        'UPGRADE_WARNING: Format has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3998A7AF"'
        lblCARMed.Text = Format(dCARByNum, "##0.00")


        ' Same reset for the high band.
        dCARByNum = 0
        If dCARHigh <> 0 And iPosHigh <> 0 Then
            dCARByNum = dCARHigh / iPosHigh
        End If

        'UPGRADE_WARNING: Format has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3998A7AF"'
        lblCARHigh.Text = Format(dCARByNum, "##0.00")
    End Sub


    ''' <summary>
    ''' Each of the three rules sets the same five controls. The old rule shows fmCap2 and
    ''' cmdDefaultVol and hides the ATR VE range and liquidity groups, and the two newer rules
    ''' reverse that. Gbx_NewMMgtRules is hidden under all three. Any other value leaves visibility
    ''' as it was.
    ''' </summary>
    Private Sub FormatPortfolioProfileView()

        '********************************************************************************************
        'Description:       The Portfolio Profile form must change depending on the money management
        '                   system in use.
        'Parameters:        None
        'Returns:           None
        '********************************************************************************************

        Select Case (tmpMoneyManagement)
            Case EntityLayerTM.Enumerators.MoneyManagementRules.mmOldGaldevioThree
                fmCap2.Visible = True
                gbx_atrve_range.Visible = False
                cmdDefaultVol.Visible = True
                Gbx_NewMMgtRules.Visible = False
                grpboxLiquidity.Visible = False
            Case EntityLayerTM.Enumerators.MoneyManagementRules.mmGALDEVIOThree
                fmCap2.Visible = False
                gbx_atrve_range.Visible = True
                cmdDefaultVol.Visible = False
                Gbx_NewMMgtRules.Visible = False
                grpboxLiquidity.Visible = True
            Case EntityLayerTM.Enumerators.MoneyManagementRules.mmGALDEVIOThreeETF
                fmCap2.Visible = False
                gbx_atrve_range.Visible = True
                cmdDefaultVol.Visible = False
                Gbx_NewMMgtRules.Visible = False
                grpboxLiquidity.Visible = True

        End Select


        ' For a non-zero m_ProfileType, the combo text is also set and OnSystemChanged is called
        ' with the same string, so the dependent logic runs as if that system had been picked.
        ' Each string passed must match the text placed in cboSystem.
        If m_ProfileType <> 0 Then
            Select Case (tmpMoneyManagement)
                Case EntityLayerTM.Enumerators.MoneyManagementRules.mmOldGaldevioThree
                    cboSystem.Text = "Old GALDEVIO3 MoneyManagement"
                    OnSystemChanged("Old GALDEVIO3 MoneyManagement")
                Case EntityLayerTM.Enumerators.MoneyManagementRules.mmGALDEVIOThree
                    cboSystem.Text = "GALDEVIO3"
                    OnSystemChanged("GALDEVIO3")
                Case EntityLayerTM.Enumerators.MoneyManagementRules.mmGALDEVIOThreeETF
                    cboSystem.Text = "GALDEVIO3ETF"
                    OnSystemChanged("GALDEVIO3ETF")
            End Select
        End If


    End Sub

    ''' <summary>
    ''' The timer is disabled first, so this setup runs once per enable. The tree is built, trimmed
    ''' and expanded before the Portfolio node is looked up, so the lookup searches the finished
    ''' tree.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        AddTreeStructure()
        ' Passes True only under the old GALDEVIO3 rule, so the tree branches match the
        ' money-management rule in use.
        AddRemoveBranchesForNewMoneyManagement(tmpMoneyManagement = Enumerators.MoneyManagementRules.mmOldGaldevioThree)
        ExpandAllItems()

        TV1.SelectedNode = GetNode("Portfolio", TV1.Nodes)
        ' Calls the click handler directly with synthetic arguments (no button, zero clicks,
        ' position 0,0), so the Portfolio page loads without a user click.
        TV1_NodeMouseClick(TV1.SelectedNode, New System.Windows.Forms.TreeNodeMouseClickEventArgs(TV1.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
        TV1.Focus()
        ' Visibility is applied last, after the Portfolio page has been loaded by the simulated
        ' click.
        FormatPortfolioProfileView()

    End Sub


    ''' <summary>
    ''' Accepts digits (48 to 57), backspace (8) and the period (46). Any other key becomes
    ''' character 0 and is marked Handled, so the box never receives it.
    ''' </summary>
    Private Sub txtATRVEValue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtATRVEValue.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A non-blank value is rewritten with exactly three decimals when focus leaves, so 1.5 becomes
    ''' 1.500. A blank box stays blank.
    ''' </summary>
    Private Sub txtATRVEValue_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtATRVEValue.Leave
        'UPGRADE_WARNING: Format has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3998A7AF"'
        If txtATRVEValue.Text.Trim <> "" Then
            Dim sVEchange As String
            sVEchange = Format(CnvtTextToDouble(txtATRVEValue.Text), "0.000")
            txtATRVEValue.Text = sVEchange
        End If


    End Sub

    ''' <summary>
    ''' Enter handlers in this file record the box in ctrlControl before highlighting, so the shared
    ''' field always names the box that last gained focus.
    ''' </summary>
    Private Sub txtBrokAbove_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokAbove.Enter
        ctrlControl = txtBrokAbove
        HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Unlike txtBrokerage, this box accepts only digits and backspace, so a period cannot be typed
    ''' here.
    ''' </summary>
    Private Sub txtBrokAbove_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokAbove.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A non-blank value is reformatted with the shared price format when focus leaves.
    ''' </summary>
    Private Sub txtBrokAbove_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokAbove.Leave
        If Trim(txtBrokAbove.Text) <> "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object txtBrokAbove.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtBrokAbove.Text = Format(CnvtTextToDouble(txtBrokAbove.Text), sFormatPrice)
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and the period; other keys are swallowed.
    ''' </summary>
    Private Sub txtBrokerage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokerage.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtBrokerage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Leave
        If Trim(txtBrokerage.Text) <> "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object txtBrokerage.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtBrokerage.Text = Format(CnvtTextToDouble(txtBrokerage.Text), sFormatPrice)
        End If
    End Sub
    ''' <summary>
    ''' Runs CheckFieldHighlighted on a mouse click as well as on Enter, so clicking into a box that
    ''' already has focus gets the same treatment.
    ''' </summary>
    Private Sub txtBrokPer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokPer.Click
        ctrlControl = txtBrokPer
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    Private Sub txtBrokPer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokPer.Enter
        ctrlControl = txtBrokPer
        HilightText(ctrlControl)
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    ''' <summary>
    ''' Limits the percentage to three decimals. sDotPos is the 1-based position of the first
    ''' period, or 0 if there is none, so Len minus sDotPos counts the digits after it. For "1.234",
    ''' 5 - 2 = 3, so the next key is refused with a message. The check uses the whole text, not the
    ''' caret position.
    ''' </summary>
    Private Sub txtBrokPer_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokPer.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim sDotPos As Short

        sDotPos = InStr(1, txtBrokPer.Text, ".")

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 And KeyAscii <> 46 Then
                KeyAscii = 0
                ' Jumping to the exit skips the line that sets m_AddNumber, so a rejected key does
                ' not set the flag.
                GoTo EventExitSub
            End If
        End If

        ' Backspace is never blocked, so a user at the limit can still delete digits. The limit
        ' applies only while m_AddNumber is True.
        If sDotPos > 0 And KeyAscii <> 8 Then
            If (Len(txtBrokPer.Text) - sDotPos) >= 3 And m_AddNumber Then
                MsgBox("A maximum of 3 decimal places is allowed for the brokerage percentage.", MsgBoxStyle.Information)
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        ' Every accepted keystroke sets the shared flag, which turns the decimal limit on for the
        ' next key.
        m_AddNumber = True
' Common exit: writes back the key, which may now be character 0, and marks zeroed keys as
' Handled.
EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and the period.
    ''' </summary>
    Private Sub txtCat2High_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCat2High.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Digits and backspace only, unlike txtCat2High, which also accepts a period.
    ''' </summary>
    Private Sub txtCat2Low_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCat2Low.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtCFDBrokAbove_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokAbove.Enter
        ctrlControl = txtCFDBrokAbove
        HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Digits and backspace only, the same as txtBrokAbove.
    ''' </summary>
    Private Sub txtCFDBrokAbove_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCFDBrokAbove.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' A non-blank value is reformatted with the shared price format when focus leaves.
    ''' </summary>
    Private Sub txtCFDBrokAbove_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokAbove.Leave
        If Trim(txtCFDBrokAbove.Text) <> "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object txtCFDBrokAbove.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtCFDBrokAbove.Text = Format(CnvtTextToDouble(txtCFDBrokAbove.Text), sFormatPrice)
        End If
    End Sub
    Private Sub txtCFDBrokerage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokerage.Enter
        ctrlControl = txtCFDBrokerage
        HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and the period.
    ''' </summary>
    Private Sub txtCFDBrokerage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCFDBrokerage.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtCFDBrokerage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokerage.Leave
        If Trim(txtCFDBrokerage.Text) <> "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object txtCFDBrokerage.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtCFDBrokerage.Text = Format(CnvtTextToDouble(txtCFDBrokerage.Text), sFormatPrice)
        End If
    End Sub
    ''' <summary>
    ''' Click re-runs CheckFieldHighlighted. Unlike txtBrokPer_Enter, this box's Enter handler only
    ''' highlights.
    ''' </summary>
    Private Sub txtCFDBrokPer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokPer.Click
        ctrlControl = txtCFDBrokPer
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    Private Sub txtCFDBrokPer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCFDBrokPer.Enter
        ctrlControl = txtCFDBrokPer
        HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Same three-decimal rule as txtBrokPer_KeyPress, applied to this box's text. It shares the
    ''' one m_AddNumber flag with the other limited boxes.
    ''' </summary>
    Private Sub txtCFDBrokPer_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCFDBrokPer.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim sDotPos As Short

        sDotPos = InStr(1, txtCFDBrokPer.Text, ".")

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 And KeyAscii <> 46 Then
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        If sDotPos > 0 And KeyAscii <> 8 Then
            If (Len(txtCFDBrokPer.Text) - sDotPos) >= 3 And m_AddNumber Then
                MsgBox("A maximum of 3 decimal places is allowed for the brokerage percentage.", MsgBoxStyle.Information)
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        m_AddNumber = True

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Val reads the leading numeric part of the text, so a blank or non-numeric box counts as 0.
    ''' Anything below 1 or above 100 (for example 0 or 150) shows the message and puts focus back
    ''' in the box.
    ''' </summary>
    Private Sub txtDefaultMVR_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefaultMVR.Leave
        If CDbl(Trim(Val(txtDefaultMVR.Text))) < 1 Or CDbl(Trim(Val(txtDefaultMVR.Text))) > 100 Then
            MsgBox("Please enter a default MVR value between 1 and 100", MsgBoxStyle.Information)
            txtDefaultMVR.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Click and double-click both re-run CheckFieldHighlighted on the interest-rate box.
    ''' </summary>
    Private Sub txtInterestRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterestRate.Click
        ctrlControl = txtInterestRate
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub

    Private Sub txtInterestRate_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterestRate.DoubleClick
        ctrlControl = txtInterestRate
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    Private Sub txtInterestRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterestRate.Enter
        ctrlControl = txtInterestRate
        HilightText(ctrlControl)
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    ''' <summary>
    ''' Allows up to six decimals. For "0.123456", 8 - 2 = 6, so a seventh decimal digit is refused
    ''' with a message.
    ''' </summary>
    Private Sub txtInterestRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestRate.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim sDotPos As Short

        sDotPos = InStr(1, txtInterestRate.Text, ".")

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 And KeyAscii <> 46 Then
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        If sDotPos > 0 And KeyAscii <> 8 Then
            If (Len(txtInterestRate.Text) - sDotPos) >= 6 And m_AddNumber Then
                MsgBox("A maximum of 6 decimal places is allowed for the Intereset Rate.", MsgBoxStyle.Information)
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        m_AddNumber = True
EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' NumbersOnly decides acceptance. A zero result swallows the key; otherwise the original key
    ''' is passed on unchanged, not NumbersOnly's return value.
    ''' </summary>
    Private Sub txtDefaultMVR_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDefaultMVR.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersOnly(KeyAscii) = 0 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shows 100 times the leverage, so 1.5 displays 150. A blank box clears the label.
    ''' </summary>
    Private Sub txtLeverage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverage.TextChanged
        If Trim(txtLeverage.Text) <> "" Then
            lblRiskPerTotal.Text = 100 * Val(txtLeverage.Text)
        Else
            lblRiskPerTotal.Text = ""
        End If

        ' The full recalculation chain runs only after loading and while chkLeverage is checked.
        ' In every other case only the margin requirement is refreshed.
        If (Not m_FormLoad) And chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked Then
            Call UpdateRiskPer()
            Call UpdateMarginReq()
            Call UpdatePortfolioPer()
            Call UpdateLeverage()
        Else
            Call UpdateMarginReq()
        End If
    End Sub
    Private Sub txtLeverage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverage.Click
        ctrlControl = txtLeverage
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    Private Sub txtLeverage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverage.Enter
        ctrlControl = txtLeverage
        HilightText(ctrlControl)
        Call CheckFieldHighlighted(CType(ctrlControl, Windows.Forms.TextBox))
    End Sub
    ''' <summary>
    ''' Same pattern as the brokerage percentage, limited to two decimals. For "2.25", 4 - 2 = 2, so
    ''' a further digit is refused.
    ''' </summary>
    Private Sub txtLeverage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLeverage.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim sDotPos As Short

        sDotPos = InStr(1, txtLeverage.Text, ".")

        If KeyAscii < 48 Or KeyAscii > 57 Then 'if not a number
            If KeyAscii <> 8 And KeyAscii <> 46 Then
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        If sDotPos > 0 And KeyAscii <> 8 Then
            If (Len(txtLeverage.Text) - sDotPos) >= 2 And m_AddNumber Then
                MsgBox("A maximum of 2 decimal places is allowed for the leverage", MsgBoxStyle.Information)
                KeyAscii = 0
                GoTo EventExitSub
            End If
        End If

        m_AddNumber = True
EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Keys are filtered through NumbersOnly, as in txtDefaultMVR_KeyPress.
    ''' </summary>
    Private Sub txtMaxLightens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxLightens.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersOnly(KeyAscii) = 0 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMaxPosSize_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPosSize.Enter
        ctrlControl = txtMaxPosSize
        Call HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Accepts a period, but the Leave handler below formats with "#0", so decimals do not survive.
    ''' </summary>
    Private Sub txtMaxPosSize_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxPosSize.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Reformats with no decimals whenever focus leaves, so 12.6 becomes 13. This handler has no
    ''' blank check before formatting.
    ''' </summary>
    Private Sub txtMaxPosSize_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPosSize.Leave
        'UPGRADE_WARNING: Couldn't resolve default property of object txtMaxPosSize.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtMaxPosSize.Text = Format(CnvtTextToDouble(txtMaxPosSize.Text), "#0")
    End Sub
    ''' <summary>
    ''' Keys are filtered through NumbersOnly.
    ''' </summary>
    Private Sub txtMaxPyramids_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxPyramids.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersOnly(KeyAscii) = 0 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMMSeriesName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMMSeriesName.Enter
        ctrlControl = txtMMSeriesName
        Call HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Copies the limit into lblCat3 on every change, so the label tracks each keystroke.
    ''' </summary>
    Private Sub txtNoTradeLimit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoTradeLimit.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object txtNoTradeLimit.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblCat3.Text = txtNoTradeLimit.Text
    End Sub
    Private Sub txtNoTradeLimit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoTradeLimit.Enter
        ctrlControl = txtNoTradeLimit
        Call HilightText(ctrlControl)
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and the period.
    ''' </summary>
    Private Sub txtNoTradeLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoTradeLimit.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57)) Then
            If ((KeyAscii <> 8) And (KeyAscii <> 46)) Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtPortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPortName.Enter
        ctrlControl = txtPortName
        Call HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' The low bound is mirrored into lblCat2 on every change.
    ''' </summary>
    Private Sub txtCat2Low_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCat2Low.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object txtCat2Low.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblCat2.Text = txtCat2Low.Text
    End Sub
    ''' <summary>
    ''' The high bound is mirrored into lblCat1 on every change.
    ''' </summary>
    Private Sub txtCat2High_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCat2High.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object txtCat2High.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblCat1.Text = txtCat2High.Text
    End Sub

    Private Sub txtCat2High_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCat2High.Enter
        ctrlControl = txtCat2High
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtCat2Low_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCat2Low.Enter
        ctrlControl = txtCat2Low
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtATRVEValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtATRVEValue.Enter
        ctrlControl = txtATRVEValue
        Call HilightText(ctrlControl)
    End Sub
    Private Sub txtDefaultMVR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefaultMVR.Enter
        ctrlControl = txtDefaultMVR
        Call HilightText(ctrlControl)
    End Sub

End Class
