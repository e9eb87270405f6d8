' Loads the saved portfolio settings from tPortSettings into the form's controls and builds the
' navigation tree, whose nodes choose which settings panel is shown. It also validates the risk
' table, interest and UPAR inputs, and recomputes a three-row leverage grid in which risk
' distribution, leverage, margin requirement and portfolio percentage are derived from one
' another. LoadSavedValues sets the tPanels hide flags that AddTreeStructure reads, so it has to
' run first for the Interest and Leverage branches to match the loaded settings. Selecting a node
' passes from TV1_AfterSelect into TV1_NodeMouseClick, which maps the node to a panel key through
' GetPBID or the node's Tag. The leverage helpers read labels that the other helpers write, so the
' order in which they are called decides which values are current.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM
Imports EntityLayerTM.Enumerators
Imports MoneyManagement


Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every settings control from tPortSettings, one section at a time. Any exception is
    ''' caught and shown in a message box with Err.Number and the exception text, so controls after
    ''' the failing line keep whatever they held before.
    ''' </summary>
    Public Sub LoadSavedValues()
        Try
            '--------------CAP ALLOCATION-------------------
            CapAllocationInfo()

            '----------------RISK TOLERANCE-------------------
            txtRisk0.Text = Format(tPortSettings.MarketRisk, "#0.00")
            txtRisk1.Text = Format(tPortSettings.SectorRisk, "#0.00")
            txtRisk2.Text = Format(tPortSettings.MarketSectorRisk, "#0.00")
            txtMaxOpenPositions.Text = Format(tPortSettings.MaxOpenPositions, "#,##0")

            ' Each radio pair mirrors one saved boolean. The skip option takes the flag and the
            ' reduction option takes its opposite, so exactly one button in each pair ends up
            ' checked.
            rbSkipTradesHighMR.Checked = tPortSettings.Skip_Trades_High_MR
            rbMRReduciton.Checked = Not rbSkipTradesHighMR.Checked
            rbSkipTradesHighSR.Checked = tPortSettings.Skip_Trades_High_SR
            rbSRReduction.Checked = Not rbSkipTradesHighSR.Checked
            rbSkipTradesHighMRSR.Checked = tPortSettings.Skip_Trades_High_MRSR
            rbMRSRReduciton.Checked = Not rbSkipTradesHighMRSR.Checked

            ''---------------------EXCHANGE-----------------------
            If Trim(tPortSettings.Exchange) <> "" Then
                cboExchange.Text = tPortSettings.Exchange
                sPreviousExchange = tPortSettings.Exchange
            Else
                cboExchange.Text = tPortSettings.Exchange
            End If

            '--------------LEVERAGE - Search whether exchange has been configured for leverage------------------------
            Dim bExchangeEnabledForLeverage As Boolean = ExchangeEnabledForLeverage(GetMarketID(tPortSettings.Exchange))
            ' If the exchange is not set up for leverage, the checkbox is disabled, the leverage
            ' frame is hidden, interest is unchecked and both branches are hidden, whatever the
            ' saved Leveraged flag says.
            If bExchangeEnabledForLeverage = False Then
                chkLeverage.Enabled = False
                tPanels.bHideInterest = True
                tPanels.bHideLeverage = True
                frmLeverage.Visible = False
                chkInterestCharged.CheckState = System.Windows.Forms.CheckState.Unchecked
            ElseIf tPortSettings.Leveraged And bExchangeEnabledForLeverage Then
                chkLeverage.Enabled = True
                chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked
                tPanels.bHideInterest = False       'Do not hide interest if exchange is configured for leverage AND portfolio is leveraged 
                tPanels.bHideLeverage = False       'Do not hide leverage if exchange is configured for leverage AND portfolio is leveraged
            ElseIf tPortSettings.Leveraged = False Then
                tPanels.bHideLeverage = True
                tPanels.bHideInterest = True
            End If
            ' This is assigned after the branch block, so the checkbox always ends up equal to the
            ' saved flag, including when it is disabled.
            chkLeverage.Checked = tPortSettings.Leveraged
            ' The change handler is called directly in the non-leveraged cases, so its effects run
            ' even when assigning Checked did not actually change the state.
            If tPortSettings.Leveraged = False Or bExchangeEnabledForLeverage = False Then
                chkLeverage_CheckStateChanged(chkLeverage, New System.EventArgs())
            End If

            ' Category bounds go through CStr, so they appear with no fixed decimals. ATRVE is
            ' forced to three decimals, so 1.2 shows as "1.200".
            txtCat2Low.Text = CStr(tPortSettings.LowCategory)
            txtCat2High.Text = CStr(tPortSettings.HighCategory)
            txtATRVEValue.Text = Format(tPortSettings.ATRVE, "0.000")

            '------------------BROKERAGE----------------------------
            txtBrokerage.Text = Format(tPortSettings.MinBrokerage, sFormatPrice)
            txtBrokPer.Text = Format(tPortSettings.BrokPer, "0.00####")
            txtBrokAbove.Text = Format(tPortSettings.BrokPerThreshold, sFormatCurrNoDecimals)
            ' The box follows HedgeBrokerage, so it is cleared when HedgeBrokerage is False.
            chkHedgeBrokerage.Checked = tPortSettings.HedgeBrokerage
            txtCFDBrokerage.Text = Format(tPortSettings.MinBrokerageCFD, sFormatPrice)
            txtCFDBrokPer.Text = Format(tPortSettings.BrokPerCFD, "0.00####")
            txtCFDBrokAbove.Text = Format(tPortSettings.BrokPerThresholdCFD, sFormatCurrNoDecimals)
            txtWarnBrok.Text = Format(tPortSettings.BrokLimitPer, "0.00")
            txtNoTradeLimit.Text = CStr(tPortSettings.NoTradeLimit)

            '----------------SERIES DETAILS------------------------------
            If bLoadProfile = False Then       'do not need to update series name if performing a preview
                txtMMSeriesName.Text = tPortSettings.SeriesName
            End If
            ' Each saved boolean in this and the following blocks maps to Checked or Unchecked
            ' only; no indeterminate state is ever set.
            If tPortSettings.BrokCheck Then
                chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If tPortSettings.AutoCreateSeries Then
                chkSeries.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkSeries.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '----------------PYRAMIDS------------------------------
            txtMVRSource.Text = tPortSettings.MVRFile
            txtDefaultMVR.Text = CStr(tPortSettings.DefaultMVR)
            txtMaxPyramids.Text = CStr(tPortSettings.MaxPyramids)
            If tPortSettings.DBPyrOnly Then
                chkDBPyramids.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDBPyramids.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '-----------------LIGHTENS-----------------------------
            txtMaxLightens.Text = CStr(tPortSettings.MaxLightens)

            '----------------INTEREST----------------------
            If tPortSettings.InterestCharged Then
                chkInterestCharged.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkInterestCharged.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' An InterestType of 0 selects the first option. Any other value, not only 1, selects
            ' the second.
            If tPortSettings.InterestType = 0 Then
                optInterestType0.Checked = True
            Else
                optInterestType1.Checked = True
            End If
            ' The rate keeps one to six decimals, so 5 shows as "5.0" and 4.25 shows as "4.25".
            txtInterestRate.Text = Format(tPortSettings.InterestRate, "0.0#####")
            If tPortSettings.InterestOnAllMVR Then
                chkInterestMVR.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkInterestMVR.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            '--------------LEVERAGE - MARKET RISK-----------------
            If tPortSettings.ForceLev1 Then
                chkForceLev1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkForceLev1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If tPortSettings.ForceMVR100 Then
                chkForceMVR100.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkForceMVR100.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If tPortSettings.MRLPyrNow Then
                chkMRLPyrNow.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkMRLPyrNow.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If tPortSettings.MRHLtnNow Then
                chkMRHLtnNow.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkMRHLtnNow.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' ValidateLevMR later requires this box to hold a number whenever chkMRHLtnNow is
            ' checked.
            txtUPAR_Threshold.Text = CStr(tPortSettings.UPARThreshold)
            txb_atrve_low.Text = Format(tPortSettings.ATRVE_LOW, "0.00")
            txb_atrve_high.Text = Format(tPortSettings.ATRVE_HIGH, "0.00")

            txtLiquidityMultiple.Text = Format(tPortSettings.LiquidityMultiple, "0.0")
            ' The combo text is set again here to the same saved exchange name.
            cboExchange.Text = tPortSettings.Exchange

            txb_Pct_Risk.Text = Format(tPortSettings.Pct_Risk, "0.00")
        Catch excep As Exception
            MsgBox("Error " & Err.Number & " (" & excep.Message & ")" _
             & " in procedure LoadSavedValues" & _
             " of Form frmPortProfile" & vbLf & vbLf & _
             "Please contact Northwind Trading Tools with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only digits (codes 48 to 57), backspace (8) and the period (46) get through. Any other key
    ''' is replaced with Chr(0) and marked handled, so the text box ignores it.
    ''' </summary>
    Private Sub txtWarnBrok_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWarnBrok.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If (KeyAscii < 48 Or KeyAscii > 57) Then
            If Not (KeyAscii = 8) And Not (KeyAscii = 46) Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the top-level nodes in the order General, Money Management, Costs, Signals and then,
    ''' optionally, Leverage. GetPBID relies on indexes 0 to 4 following this order. Each child's
    ''' Tag is the panel key that TV1_NodeMouseClick hands to GetSelectedPanel.
    ''' </summary>
    Public Sub AddTreeStructure()
        Dim parentNode As TreeNode
        parentNode = TV1.Nodes.Add("General", "General", 3, 3)
        parentNode.Nodes.Add("Portfolio", "Portfolio", "arrow")
        parentNode.Nodes(0).Tag = "Portfolio"

        ' The displayed text differs from the node key. It is the Tag "MarketMaster" that selects
        ' this node's panel.
        parentNode.Nodes.Add("Market Master", "Beyond Charts", "arrow")
        parentNode.Nodes(1).Tag = "MarketMaster"

        parentNode = TV1.Nodes.Add("Money Management", "Money Management", 4, 4)
        AddMoneyManagementNodes(parentNode)

        parentNode = TV1.Nodes.Add("Costs", "Costs", 0, 0)
        parentNode.Nodes.Add("Brokerage", "Brokerage", "arrow")
        parentNode.Nodes(0).Tag = "Brokerage"
        ' The Interest child is added only when LoadSavedValues left bHideInterest False. Because
        ' it is added second, Nodes(1) refers to it.
        If tPanels.bHideInterest = False Then
            parentNode.Nodes.Add("Interest", "Interest", "arrow")
            parentNode.Nodes(1).Tag = "Interest"
        End If


        parentNode = TV1.Nodes.Add("Signals", "Signals", 5, 5)
        parentNode.Nodes.Add("Pyramids", "Pyramids", "arrow")
        parentNode.Nodes(0).Tag = "Pyramids"

        parentNode.Nodes.Add("Lightens", "Lightens", "arrow")
        parentNode.Nodes(1).Tag = "Lightens"
        ' The Leverage root is added last and only when it is not hidden; without it, the tree has
        ' four roots.
        If tPanels.bHideLeverage = False Then
            parentNode = TV1.Nodes.Add("Leverage", "Leverage", 1, 1)
            parentNode.Nodes.Add("Environment", "Environment", "arrow")
            parentNode.Nodes(0).Tag = "Environment"
            parentNode.Nodes.Add("MarketRisk", "Market Risk", "arrow")
            parentNode.Nodes(1).Tag = "MarketRisk"
        End If


    End Sub

    ''' <summary>
    ''' Expands each root node by index. Child nodes added by AddTreeStructure under General, Costs,
    ''' Signals and Leverage have no children of their own.
    ''' </summary>
    Public Sub ExpandAllItems()
        Dim i As Integer
        For i = 0 To TV1.Nodes.Count - 1
            TV1.Nodes(i).Expand()
        Next i
    End Sub

    ''' <summary>
    ''' Maps a root node's name to the key of its first panel, expands that root, and selects the
    ''' node whose Text or Tag matches the key. An unrecognised name returns "" with index left at
    ''' 0, so the General root is expanded.
    ''' </summary>
    Public Function GetPBID(ByVal sNodeKey As String) As String
        GetPBID = "" : Dim index As Integer
        Select Case sNodeKey
            Case "General"
                GetPBID = "Portfolio"
                index = 0
            Case "Money Management"
                GetPBID = "Allocation"
                index = 1
            Case "Costs"
                GetPBID = "Brokerage"
                index = 2
            Case "Signals"
                GetPBID = "Pyramids"
                index = 3
            Case "Leverage"
                GetPBID = "Environment"
                index = 4
        End Select
        ' Index 4 exists only when AddTreeStructure added the Leverage root. Setting SelectedNode
        ' raises AfterSelect, which routes the selection on to TV1_NodeMouseClick.
        TV1.Nodes(index).Expand()
        TV1.SelectedNode = GetNode(GetPBID, TV1.Nodes)
        Return GetPBID
    End Function

    ''' <summary>
    ''' Searches depth-first, checking each node before its children and then its later siblings. It
    ''' returns the first node whose Text or Tag equals txt, or Nothing if none matches.
    ''' </summary>
    Private Function GetNode(ByVal txt As String, _
    ByVal parentCollection As TreeNodeCollection) As TreeNode
        Dim retNode As TreeNode = Nothing
        For Each tn As TreeNode In parentCollection
            If tn.Text = txt Or tn.Tag = txt Then
                retNode = tn
                Exit For
            End If
            If tn.GetNodeCount(False) > 0 Then
                ' The result of the recursive search is kept only if a node was found; otherwise
                ' retNode stays Nothing and the loop moves on to the next sibling.
                retNode = GetNode(txt, tn.Nodes)
            End If
            If retNode IsNot Nothing Then Exit For
        Next
        Return retNode
    End Function

    ''' <summary>
    ''' Appends the names of enabled exchanges in ListExchanges order. Existing items are not
    ''' cleared first.
    ''' </summary>
    Public Sub AddExchangeOptions()
        Dim ExchangeInfo As ExchangeInformation
        For Each ExchangeInfo In ListExchanges
            If ExchangeInfo.ExchangeEnabled Then
                cboExchange.Items.Add(ExchangeInfo.ExchangeName)
            End If
        Next
    End Sub

    ''' <summary>
    ''' When the file is missing, shows a message naming the exchange; the caller receives only the
    ''' Boolean.
    ''' </summary>
    Public Function DefaultsXMLFileExists(sFileName As String, sExchange As String) As Boolean

        If Not FileExists(sFileName) Then
            MsgBox("Could not locate the default settings file for the " & sExchange & " exchange", MsgBoxStyle.Information)
            DefaultsXMLFileExists = False
        Else
            DefaultsXMLFileExists = True
        End If

    End Function

    ''' <summary>
    ''' Under FixedRisk, a table must be chosen in cboRiskTables. Under TableRisk, every row in both
    ''' the low and high volatility lists needs an entry risk in the third column (SubItems(2)). Any
    ''' other rule passes at once.
    ''' </summary>
    Public Function ValidateRiskTables() As Boolean
        Dim i As Integer
        Dim Lvw As System.Windows.Forms.ListView
        Dim sVolType As String

        If tmpMoneyManagement = MoneyManagementRules.FixedRisk AndAlso cboRiskTables.Text = "" Then
            MessageBox.Show("Please select a Risk Table", "Risk Table", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf tmpMoneyManagement = MoneyManagementRules.TableRisk Then
            sVolType = "Low Volatility"
            Lvw = lvLowVolatility
            ' j only counts the two passes. Lvw and sVolType switch to the high-volatility list at
            ' the end of the first pass, and the same assignment after the second pass has no
            ' further effect.
            For j As Integer = 0 To 1
                For i = 0 To Lvw.Items.Count - 1
                    If Lvw.Items(i).SubItems(2).Text = "" Then
                        MsgBox("Please select an entry risk for the following:" & (vbLf & vbLf) _
                               & "Risk: " & sVolType & vbLf _
                               & "Signal: " & Lvw.Items(i).Text & vbLf _
                               & "Category: " & Lvw.Items(i).SubItems(1).Text, MsgBoxStyle.Information)
                        Return False
                    End If

                Next i
                sVolType = "High Volatility"
                Lvw = lvHighVolatility
            Next j

        End If

        Return True
    End Function

    ''' <summary>
    ''' A CheckState of 1 means Checked. Exit Function returns the default False, so a blank rate, a
    ''' non-numeric rate, or a rate outside 1 to 50 inclusive (for example 0.5 or 60) fails.
    ''' </summary>
    Public Function ValidateInterest() As Boolean
        If chkInterestCharged.CheckState = 1 Then
            ' The blank and numeric checks run before the range test, so an empty box gets the
            ' "enter a rate" message rather than the range message.
            If Trim(txtInterestRate.Text) = "" Or Not IsNumeric(CnvtTextToDouble(txtInterestRate.Text)) Then
                MsgBox("Please enter an Interest rate", MsgBoxStyle.Information)
                Exit Function
            End If
            If (CnvtTextToDouble(txtInterestRate.Text) < 1) Or (CnvtTextToDouble(txtInterestRate.Text) > 50) Then
                MsgBox("The Interest rate must be between 1% and 50%", MsgBoxStyle.Information)
                Exit Function
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns False only when lighten-now is checked and the threshold is blank or not numeric. No
    ''' range is enforced on the threshold.
    ''' </summary>
    Public Function ValidateLevMR() As Boolean
        If chkMRHLtnNow.CheckState = 1 Then
            If Trim(txtUPAR_Threshold.Text) = "" Or Not IsNumeric(CnvtTextToDouble(txtUPAR_Threshold.Text)) Then
                MsgBox("Please enter a UPAR Lighten Threshold value", MsgBoxStyle.Information)
                Exit Function
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' For each of the three rows, the risk % label is set to distribution × leverage; for example,
    ''' 40 and 2.5 give "100.00". A blank distribution clears the label. UpdateMarginReq and
    ''' UpdateLeverage read these labels afterwards.
    ''' </summary>
    Public Sub UpdateRiskPer()
        Dim txtRisk As System.Windows.Forms.TextBox = Nothing
        Dim lblPer As System.Windows.Forms.Label = Nothing
        For count As Integer = 0 To 2
            Select Case count
                Case 0
                    txtRisk = txtRiskDistribution0
                    lblPer = lblRiskPer0
                Case 1
                    txtRisk = txtRiskDistribution1
                    lblPer = lblRiskPer1
                Case 2
                    txtRisk = txtRiskDistribution2
                    lblPer = lblRiskPer2
            End Select

            If Trim(CStr(txtRisk.Text)) <> "" Then
                lblPer.Text = Format(CnvtTextToDouble(txtRisk.Text) * CnvtTextToDouble(txtLeverage.Text), "0.00")
            Else
                lblPer.Text = ""
            End If
        Next count
    End Sub

    ''' <summary>
    ''' Each row's leverage is set to risk % ÷ portfolio %; for example, 100 ÷ 40 gives "2.50". When
    ''' the portfolio % converts to 0, the leverage is shown as "1.00" instead of dividing. A blank
    ''' txtLeverage clears both the leverage and risk % labels.
    ''' </summary>
    Public Sub UpdateLeverage()
        Dim lblLevExcl, lblPercExcl As System.Windows.Forms.Label
        Dim txtPercInclExcl As System.Windows.Forms.TextBox

        For count As Integer = 0 To 2
            Select Case count
                Case 0
                    lblLevExcl = lblLeverage0
                    lblPercExcl = lblRiskPer0
                    txtPercInclExcl = txtPercentage0
                Case 1
                    lblLevExcl = lblLeverage1
                    lblPercExcl = lblRiskPer1
                    txtPercInclExcl = txtPercentage1
                Case Else
                    lblLevExcl = lblLeverage2
                    lblPercExcl = lblRiskPer2
                    txtPercInclExcl = txtPercentage2
            End Select

            If Trim(txtLeverage.Text) = "" Then
                lblLevExcl.Text = ""
                lblPercExcl.Text = ""
            Else
                If CnvtTextToDouble(txtPercInclExcl.Text) <> 0 Then
                    lblLevExcl.Text = Format(CnvtTextToDouble(lblPercExcl.Text) / CnvtTextToDouble(txtPercInclExcl.Text), "0.00")
                Else
                    If CnvtTextToDouble(txtPercInclExcl.Text) = 0 Then
                        lblLevExcl.Text = "1.00"
                    End If
                End If
            End If
        Next count
    End Sub

    ''' <summary>
    ''' Only rows 0 and 1 are computed as margin ÷ total × 100; row 2 takes the remainder so the
    ''' three always add up to 100. For margins 30, 50 and 20 (total 100), that gives 30.00, 50.00
    ''' and 100 − 80 = 20.00.
    ''' </summary>
    Public Sub UpdatePortfolioPer()
        Dim TotalPerc As Double
        Dim lblMarginReqExcl As System.Windows.Forms.Label = Nothing
        Dim lblLevExcl As System.Windows.Forms.Label = Nothing
        Dim txtPerc As System.Windows.Forms.TextBox = Nothing


        If CnvtTextToDouble((lblMarginReqTotal.Text)) <> 0 Then
            For count As Integer = 0 To 1
                Select Case count
                    Case 0
                        txtPerc = txtPercentage0
                        lblMarginReqExcl = lblMarginReq0
                        lblLevExcl = lblLeverage0
                    Case 1
                        txtPerc = txtPercentage1
                        lblMarginReqExcl = lblMarginReq1
                        lblLevExcl = lblLeverage1
                End Select

                txtPerc.Text = Format((CnvtTextToDouble(lblMarginReqExcl.Text) / CnvtTextToDouble((lblMarginReqTotal.Text))) * 100, "0.00")
                If CnvtTextToDouble(txtPerc.Text) = 0 Then lblLevExcl.Text = "1.00"
                ' The total adds the two-decimal formatted text, converted back to a number
                ' implicitly under Option Strict Off, so row 2's remainder absorbs the rounding of
                ' rows 0 and 1.
                TotalPerc = TotalPerc + Format((CnvtTextToDouble(lblMarginReqExcl.Text) / CnvtTextToDouble((lblMarginReqTotal.Text))) * 100, "0.00")
            Next count

            txtPercentage2.Text = Format(100 - TotalPerc, "0.00")
            If CnvtTextToDouble(txtPercentage2.Text) = 0 Then lblLeverage2.Text = "1.00"
        Else
            ' When the margin total is zero, all three percentages are reset to 0.00, which avoids
            ' dividing by zero.
            txtPercentage0.Text = "0.00"
            txtPercentage1.Text = "0.00"
            txtPercentage2.Text = "0.00"
        End If
    End Sub

    ''' <summary>
    ''' Each row's margin requirement is average MVR × risk % ÷ 100; for example, MVR 50 with risk %
    ''' 100 gives "50.00". A blank MVR, risk % or leverage clears that row. The rows are summed into
    ''' lblMarginReqTotal, which UpdatePortfolioPer divides by.
    ''' </summary>
    Public Sub UpdateMarginReq()
        Dim sglTotalMarginReq As Double
        Dim txtMVR, lblPercIncl, lblMarginReq As System.Windows.Forms.Control
        For count As Short = 0 To 2
            Select Case count
                Case 0
                    txtMVR = txtAvgMVR0
                    lblPercIncl = lblRiskPer0
                    lblMarginReq = lblMarginReq0
                Case 1
                    txtMVR = txtAvgMVR1
                    lblPercIncl = lblRiskPer1
                    lblMarginReq = lblMarginReq1
                Case Else
                    txtMVR = txtAvgMVR2
                    lblPercIncl = lblRiskPer2
                    lblMarginReq = lblMarginReq2
            End Select

            If Trim(txtMVR.Text) <> "" And Trim(lblPercIncl.Text) <> "" And Trim(txtLeverage.Text) <> "" Then
                lblMarginReq.Text = Format(CnvtTextToDouble(txtMVR.Text) * CnvtTextToDouble(lblPercIncl.Text) / 100, "0.00")
            Else
                lblMarginReq.Text = ""
            End If
            ' Rows that were cleared are still passed through CnvtTextToDouble when they are added
            ' to the running total.
            sglTotalMarginReq = (sglTotalMarginReq + CnvtTextToDouble(lblMarginReq.Text))
        Next count
        ' A zero total leaves the total label blank rather than showing "0.00".
        If sglTotalMarginReq <> 0 Then
            lblMarginReqTotal.Text = Format(sglTotalMarginReq, "0.00")
        Else
            lblMarginReqTotal.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' An empty box counts as fully selected, because both its selection length and its text length
    ''' are zero.
    ''' </summary>
    Public Sub CheckFieldHighlighted(ByRef ctrl As System.Windows.Forms.TextBox)
        'Checks if the contents of the text box are highlighted.
        'If yes, the textbox is cleared when a number is pressed.
        'If no, the number is added to what is in the box
        If ctrl.SelectionLength = Len(ctrl.Text) Then
            m_AddNumber = False
        Else
            m_AddNumber = True
        End If
    End Sub

    ''' <summary>
    ''' m_FormLoad is held True only while the three copies run and is reset afterwards. Each row's
    ''' distribution is copied straight from its own portfolio %.
    ''' </summary>
    Public Sub UpdateRiskDistFromPortfolioPer()
        'Update the risk per (column 4) entry when the Portfolio % is updated
        m_FormLoad = True
        txtRiskDistribution0.Text = txtPercentage0.Text
        txtRiskDistribution1.Text = txtPercentage1.Text
        txtRiskDistribution2.Text = txtPercentage2.Text
        m_FormLoad = False
    End Sub

    ''' <summary>
    ''' Only the exact, case-sensitive string "True" gives 1. Anything else, including "true" or an
    ''' empty string, gives 0.
    ''' </summary>
    Public Function ConvertINI(ByRef sString As String) As Short
        If sString = "True" Then
            ConvertINI = 1
        Else
            ConvertINI = 0
        End If
    End Function

    ''' <summary>
    ''' The defaults are dollar-prefixed formats with the minus sign after the symbol. Only the
    ''' exchange "JSX" switches to an "R " prefix. The six labels take CurrencySymbol as passed in,
    ''' independently of the exchange.
    ''' </summary>
    Public Sub SetCurrencyFormats(ByVal sExchange As String, ByVal CurrencySymbol As String)
        Dim myCurrencySymbol As String = Chr(163)

        'Set default formats
        sFormatCurrNoDecimals = "$#,###,##0;-$#,###,##0"
        sFormatPrice = "$#,##0.00;-$#,##0.00"

        If sExchange = "JSX" Then
            sFormatCurrNoDecimals = "R #,###,##0;R -#,###,##0"
            sFormatPrice = "R #,##0.00;R -#,##0.00"
        End If

        lblDollar0.Text = CurrencySymbol
        lblDollar1.Text = CurrencySymbol

        lblDollar2.Text = CurrencySymbol
        lblDollar3.Text = CurrencySymbol

        lblDollar4.Text = CurrencySymbol

        lblDollar5.Text = CurrencySymbol
    End Sub

    ''' <summary>
    ''' Enables or disables the CFD frame and its six controls together. The parameter is ByRef but
    ''' is never assigned.
    ''' </summary>
    Public Sub CheckCFDBrokerageFrame(ByRef bEnable As Boolean)
        fmCFD.Enabled = bEnable
        lblBrokerage23.Enabled = bEnable
        lblBrokPerc24.Enabled = bEnable
        lblBrokThreshold25.Enabled = bEnable
        txtCFDBrokerage.Enabled = bEnable
        txtCFDBrokPer.Enabled = bEnable
        txtCFDBrokAbove.Enabled = bEnable
    End Sub

    Private Sub TV1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TV1.AfterSelect
        ' The flag is raised while the click handler is called from here and stays raised
        ' afterwards.
        m_SelectNode = True
        ' Passes SelectedNode with MouseButtons.None, so keyboard and programmatic selections
        ' reach the same panel logic as mouse clicks.
        TV1_NodeMouseClick(TV1.SelectedNode, New System.Windows.Forms.TreeNodeMouseClickEventArgs(TV1.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
        m_SelectNode = True
    End Sub

    ''' <summary>
    ''' Does nothing unless m_SelectNode is True. A root node goes through GetPBID, which also
    ''' expands that root and reselects its first panel's node; a child node uses its Tag directly.
    ''' </summary>
    Private Sub TV1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TV1.NodeMouseClick
        Dim PanelSelect As System.Windows.Forms.Panel
        If m_SelectNode = False Then Exit Sub
        Dim nodeKey As String = ""
        If e.Node.Level = 0 Then
            nodeKey = GetPBID(e.Node.Name)
        Else
            nodeKey = CStr(e.Node.Tag)
        End If

        PanelSelect = GetSelectedPanel(nodeKey)

        ' The chosen panel is given fixed bounds to the right of the tree and brought to the
        ' front. Other panels are not hidden here, only covered.
        PanelSelect.Top = 25
        PanelSelect.Width = 473
        PanelSelect.Left = 196
        PanelSelect.Height = 353
        ' RGB builds an OLE colour value, which ColorTranslator converts to a Color for the panel
        ' background.
        PanelSelect.BackColor = ColorTranslator.FromOle(RGB(244, 243, 238))
        PanelSelect.Visible = True
        PanelSelect.BringToFront()
    End Sub

End Class
