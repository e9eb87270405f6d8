' Checks the settings entered on the portfolio profile form before they are applied. It shows a
' message box for the first problem found and returns False, leaving a section tag in the ByRef
' NodeTag. CheckAllEntries runs the stages in order: general checks, then checks that depend on
' the money-management rule held in the shared field tmpMoneyManagement, then brokerage, interest,
' pyramid and lighten limits, leverage and market risk. A later stage runs only when every earlier
' one has passed. ValidatePortfolioName separately rejects names that contain characters the form
' does not allow.
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Math
Imports System.Data.OleDb
Imports RalsaVel.modUtil
Imports <xmlns:ns="http://www.w3.org/2001/XMLSchema">

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NodeTag is set to "Allocation" first, so any early exit reports that section. Each failure
    ''' leaves through Exit Function without assigning a result, so the Boolean default False is
    ''' returned; True comes only from the final Return.
    ''' </summary>
    Private Function ValidateCapAllocation(ByRef NodeTag As String) As Boolean
        NodeTag = "Allocation"

        Dim tbxPct As TextBox = Nothing
        Dim tbxCnt As TextBox = Nothing
        Dim tmpPctTotal As Single
        Dim iRiskType As Short
        Dim tmpPosCount As String
        Dim i As Short
        Dim strPosCount As String
        Dim tmpPct As String

        ' The capital allocation branch checks the three risk-category rows. The Else branch
        ' handles the other rule CheckAllEntries calls this for, fixed fractional, and checks %
        ' risk, leverage, risk reductions and maximum position size.
        If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.CapitalAllocationMM Then
            For i = 0 To 2
                Select Case i
                    Case 0 : tbxCnt = txtPositionCount0
                    Case 1 : tbxCnt = txtPositionCount1
                    Case 2 : tbxCnt = txtPositionCount2
                End Select

                If Trim(tbxCnt.Text) = "" Or Not IsNumeric(tbxCnt.Text) Then
                    MsgBox("Please enter the number of open trades for each risk category.", MsgBoxStyle.Exclamation, "Total Position Count")
                    Exit Function
                End If
            Next

            ' If the label is not numeric, tmpPctTotal keeps its default of 0 and fails the test
            ' below. A label showing 99.5 also fails, because only an exact 100 passes.
            If IsNumeric(lblTotalPercent.Text) = True Then
                tmpPctTotal = CDbl(lblTotalPercent.Text)
            End If

            If tmpPctTotal <> 100 Then
                MsgBox("The Total of all 'Portfolio %' entries must equal 100%", MsgBoxStyle.Exclamation, Nothing)
                Exit Function
            Else
                For iRiskType = 0 To 2
                    Select Case iRiskType
                        Case 0 : tbxCnt = txtPositionCount0
                        Case 1 : tbxCnt = txtPositionCount1
                        Case 2 : tbxCnt = txtPositionCount2
                    End Select

                    tmpPosCount = Trim(tbxCnt.Text)
                    If IsNumeric(tmpPosCount) = True Then
                    Else
                        If tmpPosCount <> "" Then
                            MsgBox("Please enter a correct numeric value", MsgBoxStyle.Exclamation, tmpPosCount)
                            Exit Function
                        End If
                    End If
                    If IsNumeric(tmpPosCount) = True Then
                    Else
                        If tmpPosCount <> "" Then
                            MsgBox("Please enter a correct numeric value", MsgBoxStyle.Exclamation, tmpPosCount)
                            Exit Function
                        End If
                    End If
                Next

                For i = 0 To 2
                    Select Case i
                        Case 0 : tbxPct = txtPercentage0 : tbxCnt = txtPositionCount0
                        Case 1 : tbxPct = txtPercentage1 : tbxCnt = txtPositionCount1
                        Case 2 : tbxPct = txtPercentage2 : tbxCnt = txtPositionCount2
                    End Select

                    ' Each row must have both a percentage and a trade count, or neither. For
                    ' example, 40% with 0 trades fails the first test, and 0% with 2 trades fails
                    ' the second. 0% with 0 trades passes both, so a category can be left unused.
                    If CnvtTextToDouble(Trim(tbxPct.Text)) > 0 And CnvtTextToInteger(Trim(tbxCnt.Text)) < 1 Then
                        MsgBox("Please enter a value in The Number of Open Trades", MsgBoxStyle.Exclamation, Nothing)
                        Exit Function
                    End If
                    If CnvtTextToDouble(Trim(tbxPct.Text)) <= 0 And CnvtTextToInteger(Trim(tbxCnt.Text)) >= 1 Then
                        MsgBox("Please enter a value in % Portfolio", MsgBoxStyle.Exclamation, Nothing)
                        Exit Function
                    End If
                Next

                ' Leverage may be anywhere from 0 to 100 inclusive in this branch, and a blank box
                ' is rejected explicitly.
                If (CnvtTextToDouble(txtLeverage.Text) < 0 Or CnvtTextToDouble(txtLeverage.Text) > 100) Or Trim(txtLeverage.Text) = "" Then
                    MsgBox("The Leverage value must be between 0 and 100", MsgBoxStyle.Exclamation, Nothing)
                    Exit Function
                End If

                ' The risk distribution and average MVR rows are checked only when leverage is
                ' ticked. tbxCnt is reused to hold these boxes in turn.
                If chkLeverage.Checked Then

                    For iRiskType = 0 To 2
                        Select Case iRiskType
                            Case 0 : tbxCnt = txtRiskDistribution0
                            Case 1 : tbxCnt = txtRiskDistribution1
                            Case 2 : tbxCnt = txtRiskDistribution2
                        End Select

                        If (CnvtTextToDouble(tbxCnt.Text) < 0 Or CnvtTextToDouble(tbxCnt.Text) > 100) Or Trim(tbxCnt.Text) = "" Then
                            MsgBox("The Risk Distribution value must be between 0 and 100", MsgBoxStyle.Exclamation, Nothing)
                            Exit Function
                        End If
                    Next
                    ' Like the portfolio percentages, the risk distribution total shown in the
                    ' label must come to exactly 100.
                    If CnvtTextToDouble(lblRiskDistTotal.Text) <> 100 Then
                        MsgBox("The Total of all 'Risk Distributions' entries must equal 100%", MsgBoxStyle.Exclamation, Nothing)
                        Exit Function
                    End If

                    For i = 0 To 2
                        Select Case i
                            Case 0 : tbxCnt = txtAvgMVR0
                            Case 1 : tbxCnt = txtAvgMVR1
                            Case 2 : tbxCnt = txtAvgMVR2
                        End Select
                        If (CnvtTextToDouble(tbxCnt.Text) < 0 Or CnvtTextToDouble(tbxCnt.Text) > 100) Or Trim(tbxCnt.Text) = "" Then
                            MsgBox("The Average MVR values must be between 0 and 100", MsgBoxStyle.Exclamation, Nothing)
                            Exit Function
                        End If
                    Next
                    ' The string "100" is converted to a number for this comparison. A total of
                    ' exactly 100 passes and 100.01 fails.
                    If CnvtTextToDouble((lblMarginReqTotal.Text)) > "100" Then
                        MsgBox("The total Margin Required can not exceed 100", MsgBoxStyle.Exclamation, Nothing)
                        Exit Function
                    End If
                End If
            End If
        Else
            ' % risk must be numeric and fall from 0.1 to 100. For example, 0.05 is rejected and
            ' 0.1 is accepted.
            If Trim(txb_Pct_Risk.Text) = "" Or Not IsNumeric(txb_Pct_Risk.Text) Then
                MsgBox("Please enter a valid % Risk Value", MsgBoxStyle.Information)
                Exit Function
            End If
            If CnvtTextToDouble(txb_Pct_Risk.Text) < 0.1 Or CnvtTextToDouble(txb_Pct_Risk.Text) > 100 Then
                MsgBox("Please enter a % Risk Value value between 0.1 and 100", MsgBoxStyle.Information)
                Exit Function
            End If
            If chkLeverage.Checked Then
                ' Here leverage must be at least 1, whereas the capital allocation branch accepts
                ' 0.
                If (CnvtTextToDouble(txtPortfolioLeverage.Text) < 1 Or CnvtTextToDouble(txtPortfolioLeverage.Text) > 100) Or Trim(txtPortfolioLeverage.Text) = "" Then
                    MsgBox("The Leverage value must be between 1 and 100", MsgBoxStyle.Exclamation, Nothing)
                    Exit Function
                End If
            End If
            ' From this point on, failures point the caller at the position sizing section instead
            ' of allocation.
            NodeTag = "PositionSizing"
            Dim tbxName As String
            ' Each of the three risk-reduction values must be numeric and within 0 to 100. tbxName
            ' supplies the category wording for the message.
            For i = 0 To 2 ' --- 3 risk categories
                Select Case i
                    Case 0 : tbxCnt = txtRisk0 : tbxName = "Market Risk reduction"
                    Case 1 : tbxCnt = txtRisk1 : tbxName = "Sector Risk reduction"
                    Case 2 : tbxCnt = txtRisk2 : tbxName = "Market and Sector risk reduction"
                End Select
                If Not IsNumeric(tbxCnt.Text) Or Trim(tbxCnt.Text) = "" Then
                    MsgBox("Please enter a value for high " & tbxName, MsgBoxStyle.Exclamation, Nothing)
                    Exit Function
                End If
                If CnvtTextToDouble(tbxCnt.Text) < 0 Or CnvtTextToDouble(tbxCnt.Text) > 100 Then
                    MsgBox("Please enter a value beteen 0 and 100 for high " & tbxName, MsgBoxStyle.Information)
                    Exit Function
                End If
            Next

            ' The maximum position size uses the same inclusive 0 to 100 range, and a blank entry
            ' is refused.
            Dim tmpMaxPosSize As String = Trim(txtMaxPosSize.Text)
            If CnvtTextToDouble(tmpMaxPosSize) < 0 Or CnvtTextToDouble(tmpMaxPosSize) > 100 Or Trim(tmpMaxPosSize) = "" Then
                MsgBox("Please enter a Maximum Position Size value beteen 0 and 100", MsgBoxStyle.Exclamation, Nothing)
                Exit Function
            End If

        End If

        ' This is the only path that returns True, and it is reached only when every check in the
        ' chosen branch has passed.
        Return True
    End Function
    ''' <summary>
    ''' The name is scanned one character at a time using 1-based Mid, and the first forbidden
    ''' character jumps to the shared error label. An empty name runs no iterations and returns
    ''' True. The name is passed ByRef but is never changed.
    ''' </summary>
    Private Function ValidatePortfolioName(ByRef sName As String) As Boolean
        ' The forbidden set is built from character codes and matches the list in the message: \ /
        ' : * ? < >.
        Dim sBadChars As String = Chr(92) & Chr(47) & Chr(58) & Chr(42) & Chr(63) & Chr(60) & Chr(62)
        Dim sChar As String
        Dim i As Short
        For i = 1 To Len(sName)
            sChar = Mid(sName, i, 1)
            If InStr(sBadChars, sChar) <> 0 Then GoTo InvalidChars
            ' The double quote, code 34, is tested on its own rather than as part of sBadChars.
            If Asc(Mid(sName, i, 1)) = 34 Then GoTo InvalidChars
        Next i
        Return True

InvalidChars:
        MsgBox("The Characters \/:*?<> or double quotes can not be used for your series name" + vbCrLf + _
            "Please remove any of these characters and apply your changes again.", MsgBoxStyle.Exclamation, Nothing)
        Return False

    End Function

    ''' <summary>
    ''' A False result comes from leaving without a Return, so the caller should read NodeTag to
    ''' find the failing section. Stages after the fixed fractional checks apply under every
    ''' money-management rule.
    ''' </summary>
    Public Function CheckAllEntries(ByRef NodeTag As String) As Boolean

        ' When ValidateGeneral fails, no other stage runs. NodeTag then holds whatever
        ' ValidateGeneral assigned.
        If Not Me.ValidateGeneral(NodeTag) Then
        Else
            ' ValidateCapAllocation runs only under FixedFractionalMM or CapitalAllocationMM.
            If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.FixedFractionalMM OrElse tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.CapitalAllocationMM Then If Not ValidateCapAllocation(NodeTag) Then Exit Function
            ' The category and ATR checks run only under fixed fractional. Like
            ' ValidateCapAllocation, they receive NodeTag and set it themselves.
            If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.FixedFractionalMM Then If Not Me.ValidateCatAndATRVE(NodeTag) Then Exit Function
            If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.FixedFractionalMM Then
                ' ValidateRiskTables takes no tag, so the section name is assigned here after it
                ' fails.
                If Not Me.ValidateRiskTables() Then
                    NodeTag = "RiskTables"
                    Exit Function
                End If
            End If
            ' The remaining checks are nested, so interest is checked only after brokerage passes,
            ' and so on down to market risk.
            If Not Me.ValidateBrokerage() Then
                NodeTag = "Brokerage"
            Else
                If Not Me.ValidateInterest() Then
                    NodeTag = "Interest"
                Else
                    If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.FixedFractionalMM Then
                        ' Pyramid and lighten limits are only required to be non-blank here, and
                        ' only under fixed fractional.
                        If Trim(txtMaxPyramids.Text) = "" Then
                            MsgBox("Please enter a Maximum Pyramids allowed value", MsgBoxStyle.Information)
                            NodeTag = "Pyramids"
                            Exit Function
                        End If
                    End If
                    If tmpMoneyManagement = EntityLayerTM.Enumerators.MoneyManagementRules.FixedFractionalMM Then
                        If Trim(txtMaxLightens.Text) = "" Then
                            MsgBox("Please enter a Maximum Lightens allowed value", MsgBoxStyle.Information)
                            NodeTag = "Lightens"
                            Exit Function
                        End If
                    End If
                    ' Leverage is checked before market risk, and each gets its own tag:
                    ' "Environment" and "MarketRisk".
                    If Not Me.ValidateLeverage() Then
                        NodeTag = "Environment"
                    Else
                        If Not Me.ValidateLevMR() Then
                            NodeTag = "MarketRisk"
                        Else

                            Return True
                        End If
                    End If
                End If
            End If

        End If

    End Function


End Class
