' Validates the portfolio profile form's input, one area per function, and at the first broken
' rule shows a message box and returns False. ValidateGeneral and ValidateCatAndATRVE write a
' section name into the ByRef NodeTag before each group of checks, so after a failure NodeTag
' names the section whose rule failed. ValidateGeneral scans tblPortfolios through dbRalsaVel for
' duplicate names and judges them by the shared form state m_ProfileType, bLoadProfile and
' m_OriginalPortfolioName. ValidateCatAndATRVE picks its rules from tmpMoneyManagement, while
' ValidateBrokerage and ValidateLeverage follow the form's check boxes. Each Exit Function in
' these Boolean functions returns the default False, the same as Return False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM.Enumerators
Partial Friend Class frmPortProfile
	Inherits System.Windows.Forms.Form
	
	Public Function ValidateGeneral(ByRef NodeTag As String) As Boolean
		
      NodeTag = "Portfolio"
		
		Dim IllegalCharset As String
		' The doubled quote inside the literal is one double-quote character, so the bracket class
		' holds backslash, slash, colon, apostrophe, asterisk, question mark, angle brackets and
		' the double quote.
		IllegalCharset = "[\\/:'*?<>""]"
		
		' The leading and trailing * wildcards make Like match when any one of the class
		' characters appears anywhere in the name.
		If txtPortName.Text Like "*" & IllegalCharset & "*" Then
         
         MsgBox("The characters \/:*?<>' and double quotes can not be used as a Portfolio Name." & vbLf & vbLf & "Please remove any of these character and re-save your portfolio.", MsgBoxStyle.Exclamation)
         
			Return False
		End If
		
      'If the portfolio name is empty then
		If VB.Trim(Me.txtPortName.Text) = vbNullString Then
			MsgBox("Please enter a Portfolio Name",  MsgBoxStyle.Exclamation)
			Return False
         
		ElseIf Len(txtPortName.Text) > 50 Then
			MsgBox("The portfolio name must contain no more than 50 characters",  MsgBoxStyle.Information)
         Return False
		End If
		
		If Trim(Me.cboExchange.Text) = vbNullString Then
			MsgBox("Please select an exchange for this portfolio", MsgBoxStyle.Information)
			Return False
		End If

      Dim nameMatches As Short
      Dim rsTemp As DAO.Recordset

      rsTemp = dbRalsaVel.OpenRecordset("tblPortfolios")

      ' Every row is read and compared case-insensitively; the typed name is trimmed but stored
      ' names are not, so " Growth " typed matches a stored "growth" and adds one.
      Do While Not rsTemp.EOF
         If LCase(rsTemp.Fields("Name").Value) = VB.Trim(LCase(Me.txtPortName.Text)) Then
            nameMatches = nameMatches + 1
         End If
         rsTemp.MoveNext()
      Loop
      rsTemp.Close()

      ' On INSERT any match is a duplicate. On CHANGE while bLoadProfile is set, the portfolio's
      ' own row already gives one match, so only a second one counts.
      If (m_ProfileType = TransactionType.INSERT And nameMatches > 0) Or (bLoadProfile And m_ProfileType = TransactionType.CHANGE And nameMatches > 1) Then

         MsgBox("The portfolio with the name '" & Trim$(Me.txtPortName.Text) & "' already exists." & vbLf & vbLf & "Please enter a new portfolio name.", MsgBoxStyle.Information)
         Return False
      ElseIf (m_ProfileType = TransactionType.CHANGE And Trim(LCase(Me.txtPortName.Text)) <> LCase(m_OriginalPortfolioName) And nameMatches > 0 And Not bLoadProfile) Or (bLoadProfile And nameMatches > 1) Then

         MsgBox("The portfolio with the name '" & VB.Trim(Me.txtPortName.Text) & "' already exists." & vbLf & vbLf & "Please enter a new portfolio name.", MsgBoxStyle.Information)
			Return False
		End If
		
		
      ' Later failures are reported against the watch-list section.
      NodeTag = "MarketMaster"
		
		If Trim$(Me.txtMMSeriesName.Text) = vbNullString Then
			MsgBox("Please enter a name for the BeyondCharts watch list", MsgBoxStyle.Information)
         Return False

		ElseIf ValidatePortfolioName(Me.txtMMSeriesName.Text) = False Then
			Return False
		End If
		
		Return True
	End Function
	Private Function ValidateCatAndATRVE(ByRef NodeTag As String) As Boolean
		' The category and NO TRADE rules apply only under ATR money management.
		If tmpMoneyManagement = MoneyManagementRules.moneyATR Then
				
			NodeTag = "Categories"
				
			' This range test runs before the numeric test at the next step.
			If CnvtTextToDouble(txtCat2High.Text) <= CnvtTextToDouble(txtCat2Low.Text) Then
         MsgBox("The Category 2 'High' figure must be greater than the Category 2 'Low' value", MsgBoxStyle.Information)
					Return False
			End If
				
			If IsNumeric(txtCat2High.Text) = False Or IsNumeric(txtCat2Low.Text) = False Or VB.Trim(txtCat2High.Text) = "" Or VB.Trim(txtCat2Low.Text) = "" Then
					
				MsgBox("Please enter numeric vales for the Category 2 'High' and 'Low' fields", MsgBoxStyle.Information)
					Return False
			End If
				
			If VB.Trim(txtNoTradeLimit.Text) = "" Or IsNumeric(txtNoTradeLimit.Text) = False Then
					
				MsgBox("Please enter a value for the 'NO TRADE' limit", MsgBoxStyle.Information)
				Return False
					
			End If
				
			' NO TRADE must be strictly below Category 2 Low; with Low 2.0, a NO TRADE of 2.0
			' fails because the test is >=.
			If CnvtTextToDouble(txtNoTradeLimit.Text) >= CnvtTextToDouble(txtCat2Low.Text) Then
            MsgBox("The 'NO TRADE' value must be less than the 'Category 3' value", MsgBoxStyle.Information)
					Return False
			End If
				
		End If
		
		' NodeTag becomes Volatility in both money-management modes.
		NodeTag = "Volatility"
			
		If tmpMoneyManagement = MoneyManagementRules.moneyATR Then
				
			If VB.Trim(txtATRVEValue.Text) = "" Or IsNumeric(txtATRVEValue.Text) = False Then
					
            MsgBox("Please enter an ATRVE value", MsgBoxStyle.Information)
					Return False
					
			End If
				
		   ' The range 1 to 99 is inclusive, and the box is cleared on failure so a new value has
		   ' to be typed.
		   If CnvtTextToDouble(txtATRVEValue.Text) < 1 Or CnvtTextToDouble(txtATRVEValue.Text) > 99 Then

            MsgBox("Please enter an ATRVE value between 1 and 99", MsgBoxStyle.Information)
            Me.txtATRVEValue.Text = ""
            Return False

         End If
		Else
			
			' In every other mode the ATRVE minimum and maximum must each be numeric and within 0
			' to 100 inclusive.
			If VB.Trim(txb_atrve_low.Text) = vbNullString Or IsNumeric(txb_atrve_low.Text) = False Then
				MsgBox("Please enter an ATRVE minimum value", MsgBoxStyle.Information)
				Return False
				
         ElseIf CnvtTextToDouble(txb_atrve_low.Text) < 0 Or CnvtTextToDouble(txb_atrve_low.Text) > 100 Then
            MsgBox("Please enter an ATRVE minimum value between 0 and 100", MsgBoxStyle.Information)
            Exit Function
         End If
			
			If Trim(txb_atrve_high.Text) = vbNullString Or IsNumeric(txb_atrve_high.Text) = False Then
				MsgBox("Please enter an ATRVE maximum value", MsgBoxStyle.Information)
				Exit Function
				
         ElseIf CnvtTextToDouble(txb_atrve_high.Text) < 0 Or CnvtTextToDouble(txb_atrve_high.Text) > 100 Then
            MsgBox("Please enter an ATRVE maximum value between 0 and 100", MsgBoxStyle.Information)
				Exit Function
			End If
			
			' The minimum must be strictly lower, so a minimum of 20 with a maximum of 20 fails.
			If CnvtTextToDouble(txb_atrve_low.Text) >= CnvtTextToDouble(txb_atrve_high.Text) Then
            MsgBox("ATRVE minimum value must be lower than ATRVE maximum value", MsgBoxStyle.Information)
				Return False
			End If
			
			If VB.Trim(txtLiquidityMultiple.Text) = vbNullString Or IsNumeric(txtLiquidityMultiple.Text) = False Then
            MsgBox("Please enter a Liquidity Multiple value", MsgBoxStyle.Information)
				Return False

         ElseIf CnvtTextToDouble(txtLiquidityMultiple.Text) < 0 Or CnvtTextToDouble(txtLiquidityMultiple.Text) > 100 Then
            MsgBox("Please enter a Liquidity Multiple value between 0 and 100", MsgBoxStyle.Information)
				Return False
			End If
		End If
		
		Return True
	End Function
	
   Public Function ValidateBrokerage() As Boolean

      'Code to validate the brokerage screen
		If VB.Trim(txtBrokerage.Text) = vbNullString Or IsNumeric(Replace(Replace(txtBrokerage.Text, "$", ""), "R", "")) = False Then

            MsgBox("Please enter the Minimum equities brokerage", MsgBoxStyle.Information)
			Exit Function
			
		End If
			
		' The rate and threshold are tested by passing CnvtTextToDouble's result to IsNumeric,
		' unlike the minimum brokerage above.
		If VB.Trim(txtBrokPer.Text) = vbNullString Or IsNumeric(CnvtTextToDouble(txtBrokPer.Text)) = False Then
			
            MsgBox("Please enter a Percentage Equities brokerage rate", MsgBoxStyle.Information)

			Exit Function
			
		End If
		
		If VB.Trim(txtBrokAbove.Text) = vbNullString Or IsNumeric(CnvtTextToDouble(txtBrokAbove.Text)) = False Then
			
        MsgBox("Please enter the Percentage Equities Threshold; the amount above which brokerage is charged at the Percentage rate", MsgBoxStyle.Information)

        Exit Function
			
		End If
			
		' The CFD/Hedge fields are required only when leverage or hedge brokerage is checked.
		If Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked Or Me.chkHedgeBrokerage.Checked Then
				
			If VB.Trim(txtCFDBrokerage.Text) = vbNullString Or IsNumeric(CnvtTextToDouble(txtCFDBrokerage.Text)) = False Then
                MsgBox("Please enter the Minimum CFD/Hedge brokerage", MsgBoxStyle.Information)

                Exit Function
			End If
				
			If VB.Trim(txtCFDBrokPer.Text) = vbNullString Or IsNumeric(CnvtTextToDouble(txtCFDBrokPer.Text)) = False Then
                MsgBox("Please enter a Percentage CFD/Hedge brokerage rate", MsgBoxStyle.Information)
                Exit Function
			End If
				
			If VB.Trim(txtCFDBrokAbove.Text) = vbNullString Or IsNumeric(CnvtTextToDouble(txtCFDBrokAbove.Text)) = False Then
               MsgBox("Please enter the Percentage CFD/Hedge Threshold; the amount above which brokerage is charged at the Percentage rate", MsgBoxStyle.Information)
               Exit Function
			End If
				
        End If

        ' With the warning box checked, the warning amount must be non-empty, numeric and above
        ' zero; unchecked, the field is not tested.
        If ((Me.chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Checked And Trim$(txtWarnBrok.Text) = vbNullString) Or (Me.chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Checked And Not IsNumeric(CnvtTextToDouble(txtWarnBrok.Text)))) Or (Me.chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Checked And CnvtTextToDouble(txtWarnBrok.Text) <= 0) Then
            MsgBox("Please enter a percentage brokerage warning amount greater than 0%", MsgBoxStyle.Information)
            Exit Function
        End If

        Return True
      
    End Function

    Public Function ValidateLeverage() As Boolean
        ' All leverage rules apply only while chkLeverage is checked.
        If (Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked And VB.Trim$(txtDefaultMVR.Text) = vbNullString) Or (Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked And Not IsNumeric(CnvtTextToDouble(txtDefaultMVR.Text))) Then
            MsgBox("Please enter a default MVR value", MsgBoxStyle.Information)
            Exit Function
        End If

        ' Val reads the leading number, so "50%" gives 50 and passes; the bounds 1 and 100 are
        ' inclusive.
        If (Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked And Val(txtDefaultMVR.Text) < 1) Or (Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked And Val(txtDefaultMVR.Text) > 100) Then
            MsgBox("Please enter a default MVR value between 1 and 100", MsgBoxStyle.Information)
            Exit Function
        End If

        ' A blank MVR source path is allowed; only a non-blank path whose file is not found fails.
        If Me.chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked And (Trim$(Me.txtMVRSource.Text) <> vbNullString) And FileExists(Me.txtMVRSource.Text) = False Then

            MsgBox("The current path for the MVR source file does not exist." & vbLf & vbLf & "Please browse and select the MVR source file.", MsgBoxStyle.Exclamation)
            Exit Function
        End If

        Return True
    End Function

	Private Sub txtbrokerage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Enter
		' On entering the minimum brokerage box, ctrlControl is set to it and then passed to
		' HilightText.
		ctrlControl = txtBrokerage
		HilightText(ctrlControl)
    End Sub

End Class
