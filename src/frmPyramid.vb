' Provides a form for entering, editing or confirming a pyramid (an added quantity on an existing
' buy) and for saving it either to tblPyramids or as a tblProspects row. The constructors fix the
' transaction mode and IDs. Load then rebuilds the shared modPosSizes.tPosSize from a database row
' or from ProspectInfo, works out the planned pyramid percentage and sizes the trade through the
' path chosen by tPortSettings.MoneyManagementRules (0, 1 or 2). Text box handlers feed user edits
' back into tPosSize and recalculate through the same three paths. tPosSize.DisableOnChange tells
' those handlers whether a change was written by code, so code writes do not count as user edits.
' Commit validates, updates the buy's open or closed state, and only then writes the pyramid row.
Imports EntityLayerTM
Imports MoneyManagement
Imports MoneyManagement.GenericMethods
Friend Class frmPyramid
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the text box being edited so it can be passed to CalculateCARPositionSize and
	''' CalculateTransaction; each TextChanged handler sets it and clears it again, and FormClosed
	''' drops it.
	''' </summary>
	Private ctrlControl As System.Windows.Forms.Control
	
	''' <summary>
	''' Row ID whose meaning depends on the mode: the tblPyramids ID when editing, the tblProspects
	''' ID when confirming a prospect, and -1 from the buy-and-prospect constructor.
	''' </summary>
	Private m_lPyramidID As Integer
	''' <summary>
	''' The buy this pyramid adds to; Load may replace the constructor's value from the loaded row
	''' or from GetOpenBuyID, and tBuyDetails.lBuyID is kept equal to it.
	''' </summary>
	Private m_lBuyID As Integer
	''' <summary>
	''' Quantity of the row as loaded, or 0 for a new entry; CheckEditQty and CheckIfOpenTrade
	''' subtract it so the old row is not counted twice.
	''' </summary>
	Private lOrigPyrQty As Integer
	
	''' <summary>
	''' Date of the loaded row; IsDateUnique skips the duplicate search while the picker still shows
	''' it, and GetTradeSequence receives it.
	''' </summary>
	Private dEditDate As Date
	''' <summary>
	''' True for Commit and False for Save; handed to Functions.ValidateTransaction so it can treat
	''' the two buttons differently.
	''' </summary>
	Private bCommitPressed As Boolean
	''' <summary>
	''' Buy details filled by GetBuyDetails in Load; bAllSold, lQty and fMVR are read later by
	''' validation and the open-trade check.
	''' </summary>
	Private tBuyDetails As modPosSizes.UDTBuyDetails
	''' <summary>
	''' These structures carry references to this form's controls so shared routines can read and
	''' write them; the Set...Structure methods fill them in Load before any calculation runs.
	''' </summary>
	Private m_TradeValueStructure As modStructures.TradeValueFields
	Private m_PosSizeStructure As modStructures.PositionSizeFields = New modStructures.PositionSizeFields
	Private m_LeverageStructure As modStructures.LeveragePortfolioFields
	
    ''' <summary>
    ''' Public result flag for the caller: Cancel sets it True and a successful Commit sets it
    ''' False, while Save leaves it as it was.
    ''' </summary>
    Public CancelPressed As Boolean = False
	
	''' <summary>
	''' Nothing unless the buy-and-prospect constructor supplies it. The ConfirmingSignal branch of
	''' Load reads it without a Nothing check, so that mode needs this constructor.
	''' </summary>
	Private ProspectInfo As ProspectInformation
	Private TransactionType As Enumerators.TransactionType
    ''' <summary>
    ''' Does not call SetEntryType, so the IDs stay 0 and TransactionType keeps its default value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' New entry on a known buy, optionally from a prospect; the pyramid ID is -1 because no row
    ''' exists yet.
    ''' </summary>
    Public Sub New(ByVal BuyID As Integer, ByVal _transactionType As Enumerators.TransactionType, ByVal _prospect As ProspectInformation)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SetEntryType(_transactionType, -1, BuyID, _prospect)
    End Sub

    ''' <summary>
    ''' Opens by row ID only; the buy ID starts at -1 and Load reads the real one from the row
    ''' through UpdatePosSizeVariables.
    ''' </summary>
    Public Sub New(ByVal PyramidID As Integer, ByVal _transactionType As Enumerators.TransactionType)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SetEntryType(_transactionType, PyramidID, -1, Nothing)
    End Sub

    ''' <summary>
    ''' Supplies both IDs and no prospect.
    ''' </summary>
    Public Sub New(ByVal BuyID As Integer, ByVal _transactionType As Enumerators.TransactionType, ByVal PyramidID As Integer)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SetEntryType(_transactionType, PyramidID, BuyID, Nothing)
    End Sub
	
    ''' <summary>
    ''' Only stores state; every database read and calculation waits until Load. tBuyDetails.lBuyID
    ''' is copied so GetBuyDetails later looks up the same buy.
    ''' </summary>
    Private Sub SetEntryType(ByVal _transactionType As Enumerators.TransactionType, ByVal ThePyramidID As Integer, ByVal TheBuyID As Integer, ByVal _prospect As ProspectInformation)

        Me.TransactionType = _transactionType
        m_lPyramidID = ThePyramidID
        m_lBuyID = TheBuyID
        ProspectInfo = _prospect
        tBuyDetails.lBuyID = m_lBuyID
    End Sub
	
	
	''' <summary>
	''' Closes without writing anything; CancelPressed lets the caller tell this apart from a
	''' commit.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		CancelPressed = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Form validation runs first, then Functions.ValidateTransaction with the leverage figure
	''' parsed from lblLeverage and the buy's MVR. Either failure leaves the form open.
	''' </summary>
	Private Sub cmdCommit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommit.Click
		
		bCommitPressed = True
		If Not Validate_Renamed Then Exit Sub
		If Not Functions.ValidateTransaction(m_TradeValueStructure, bCommitPressed, 2, modUtil.CnvtTextToDouble(lblLeverage.Text), tBuyDetails.fMVR) Then Exit Sub
		
		' The integer quantity is used as a Boolean, so a zero quantity skips the open or closed
		' update. It must run before SavePyramid: CheckIfOpenTrade sums tblPyramids as it stands
		' and offsets the old row with lOrigPyrQty, so running it after the save would count the
		' new quantity twice.
		If modPosSizes.tPosSize.Quantity Then CheckIfOpenTrade(modPosSizes.tPosSize.Quantity, lOrigPyrQty)
		SavePyramid()
		
		CancelPressed = False
		System.Windows.Forms.Clipboard.Clear()
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
		
	End Sub
	
	Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
		modPrint.PrintForm(Me, True)
	End Sub
	
	''' <summary>
	''' Saves the entry as a prospect instead of a pyramid, after the same validation as Commit. It
	''' skips the open-trade update and sets no DialogResult.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		bCommitPressed = False
		If Not Validate_Renamed Then Exit Sub
		If Not Functions.ValidateTransaction(m_TradeValueStructure, bCommitPressed, 2, modUtil.CnvtTextToDouble(lblLeverage.Text), tBuyDetails.fMVR) Then Exit Sub
		
		SaveProspect()
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Only Escape is acted on; it calls GetGALDEVIOHelp.
	''' </summary>
	Private Sub frmPyramid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Escape Then
			GetGALDEVIOHelp()
		End If
	End Sub
	
	''' <summary>
	''' Load order matters: tPosSize is replaced, labels are laid out, the signal list is loaded,
	''' the control structures are filled, the mode-specific values are loaded, and only then is the
	''' position size calculated.
	''' </summary>
	Private Sub frmPyramid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim rs As DAO.Recordset
		
		Dim sSQL As String
		Dim lSequence, i As Integer
		Dim fPyrPerc As Double
		Dim bEventState As Boolean
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Replaces the module-level PositionSize so nothing carries over from a previous form;
		' every later step reads and writes this new object.
		modPosSizes.tPosSize = New EntityLayerTM.PositionSize
		
        ' These two rule values hide the CAR and entry-risk labels and show the percentage-risk
        ' labels; all other rules do the reverse.
        If (tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ExchangeTradedFunds Or tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MoneyManagementV3) Then
            lblERisk.Visible = False
            lblcar.Visible = False
            lblPPP.Visible = False
            lblEntryRisk.Visible = False
            lblCARPerc.Visible = False
            lblPyrPercPlanned.Visible = False
            lbl_pct_risk_label.Visible = True
            ' Right-aligns the risk label with the portfolio value label, e.g. Left 100 and Width
            ' 80 give a right edge of 180, so a 50-wide label starts at 130.
            lbl_PctRisk.Left = (lblPortfolioValue.Left + lblPortfolioValue.Width) - lbl_PctRisk.Width
            lbl_PctRisk.Visible = True
            lblLev.Visible = False
            lblLeverage.Visible = False

            ' Editing is only assigned further down, so this test sees whatever a fresh
            ' PositionSize starts with.
            If Not tPosSize.Editing Then
                lbl_PctRisk.Text = tPortSettings.Pct_Risk.ToString
                ' Portfolio value times the maximum position percentage times portfolio leverage,
                ' e.g. 200,000 × 10/100 × 2 = 40,000.
                tPosSize.MaxPositionSize = (g_fPortfolioValue * (tPortSettings.MaxPosSize / 100)) * tPortSettings.PortfolioLev

                lblMaxPosSize.Text = Format(tPosSize.MaxPositionSize, g_sFormatCurrency)
                tPosSize.MarginAvail = modPosSizes.CalculateMarginAvailable()
                lblMarginAvail.Text = Format(tPosSize.MarginAvail, g_sFormatCurrency)
            End If


        Else
            lblERisk.Visible = True
            lblcar.Visible = True
            lblPPP.Visible = True
            lblEntryRisk.Visible = True
            lblCARPerc.Visible = True
            lblPyrPercPlanned.Visible = True
            lbl_pct_risk_label.Visible = False
            lbl_dollarRisk_Label.Visible = False
            lbl_StockRisk_label.Visible = False
            lbl_PctRisk.Visible = False
            lbl_DollarRisk.Visible = False
            lbl_StockRisk.Visible = False
        End If


        CultureHelper.RegionalizeDatePicker(DTPicker1)
		DTPicker1.Value = Today
		Me.Text = "New Pyramid - " & tPortSettings.PortfolioName
		AddToolTips()
		' The ETF rule gets a single fixed "OTHER" entry; every other rule reads the signals from
		' the database. The list must be filled before SelectPyramidSignal is called below.
		If Functions.tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ExchangeTradedFunds Then LoadETFPyramidSignals() Else LoadGALDEVIOPyramidSignals()
		modPosSizes.SetAutoComplete(cmbPyrCode)
        ' The leverage structure must be filled before CheckLeveragePortfolio reads its labels.
        SetLeverageStructure()
        CheckLeveragePortfolio(m_LeverageStructure, False)
		lblPortfolioValue.Text = Format(g_fPortfolioValue, g_sFormatPrice)
		StatusScreenValues(tPosSize.CollateralAvailable, 0, 0, 0, tPosSize.OpenTradePL_Low, tPosSize.OpenTradePL_Med, tPosSize.OpenTradePL_High, tPosSize.MarginAllocatedLow, tPosSize.MarginAllocatedMed, tPosSize.MarginAllocatedHigh, 0, 0, 0, tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, 0, 0, 0, False)
		' Keeps the collateral figure StatusScreenValues produced, before any sizing changes it.
		tPosSize.OrigCollateralAvailable = tPosSize.CollateralAvailable
		tPosSize.MarketRiskHigh = False
		tPosSize.SectorRiskHigh = False
		tPosSize.EntrySignal = ""
		lOrigPyrQty = 0
		
		' Both structures must exist before the text boxes are written below, because their
		' TextChanged handlers pass them to the shared calculations.
		Call SetTradeValueStructure()
		Call SetPosSizeStructure()
		
		' Editing turns automatic quantity and brokerage off so the saved figures are shown
		' unchanged. The percentage box and the separate Save button are disabled, and Commit is
		' relabelled Save.
		If TransactionType = Enumerators.TransactionType.ExistingTransaction Then
			'editing an existing entry
			tPosSize.AutoCalcQty = False
			tPosSize.AutoCalcBrok = False
			tPosSize.Editing = True
			tPosSize.FullPositionSize = True
			txtPyrPerc.Enabled = False
			cmdSave.Visible = False
			cmdCommit.Text = "&Save"
			Me.Text = "Edit Pyramid - " & tPortSettings.PortfolioName
			sSQL = "SELECT * FROM tblPyramids WHERE ID = " & CStr(m_lPyramidID)
			rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
			Call UpdatePosSizeVariables(rs, False)
			rs.Close()
			txtComments.Text = tPosSize.Comments
			lblTPos.Visible = False
			lblTotalPos.Visible = False
			
		ElseIf TransactionType = Enumerators.TransactionType.ConfirmingProspect Then 
			tPosSize.AutoCalcQty = False
			tPosSize.AutoCalcBrok = False
			tPosSize.Editing = False
			tPosSize.FullPositionSize = True
            tPosSize.AutoCalcPyr = True
			sSQL = "SELECT * FROM tblProspects WHERE ID = " & CStr(m_lPyramidID)
			rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
			Call UpdatePosSizeVariables(rs, True)
			rs.Close()
			txtComments.Text = tPosSize.Comments
			tPosSize.ATRVE = tPortSettings.ATRVE_LOW
			
		ElseIf TransactionType = Enumerators.TransactionType.NewTransaction Then 
			
			tPosSize.AutoCalcQty = True
			tPosSize.AutoCalcBrok = True
			tPosSize.Editing = False
			tPosSize.FullPositionSize = True
            tPosSize.AutoCalcPyr = False
			tPosSize.Quantity = 0
			tPosSize.Brokerage = 0
			tPosSize.Comments = ""
			If ProspectInfo IsNot Nothing Then
				DTPicker1.Value = Format(Functions.GetNextTradingDay(ProspectInfo.SignalDate), g_sDateFormat)
				tPosSize.Price = ProspectInfo.Price
                SelectPyramidSignal(ProspectInfo.GALDEVIOEntryName)
			Else
				DTPicker1.Value = Format(Today.Date, g_sDateFormat)
                tPosSize.Price = 0
			End If
		ElseIf TransactionType = Enumerators.TransactionType.ConfirmingSignal Then
			
			tPosSize.AutoCalcQty = True
			tPosSize.AutoCalcBrok = True
			tPosSize.Editing = False
			tPosSize.FullPositionSize = True
            tPosSize.AutoCalcPyr = False
			
			tPosSize.ATRVE = ProspectInfo.ATRVE
			m_lBuyID = GetOpenBuyID(ProspectInfo.ShareCode)
			tBuyDetails.lBuyID = m_lBuyID
			DTPicker1.Value = Format(ProspectInfo.SignalDate, g_sDateFormat)
			tPosSize.Price = ProspectInfo.Price
			tPosSize.Quantity = 0
			tPosSize.Brokerage = 0
			tPosSize.Comments = ""
            tPosSize.EntrySignal = ProspectInfo.GALDEVIOEntryName
            SelectPyramidSignal(tPosSize.EntrySignal)
			
		End If
		
		' GetBuyDetails must fill tBuyDetails before GetTradeSequence, which uses it together with
		' dEditDate to return lSequence.
		Call GetBuyDetails(m_TradeValueStructure, tBuyDetails)
		GetTradeSequence(m_TradeValueStructure, tBuyDetails, dEditDate, lSequence, 0)
		
		' The planned percentage halves from 50 once per sequence step, e.g. lSequence 2 gives 50
		' → 25 → 12.5.
		fPyrPerc = 50
		For i = 1 To lSequence
			fPyrPerc = fPyrPerc / 2
		Next 
        tPosSize.PlannedPyrPerc = fPyrPerc

        tPosSize.UserPyrPerc = fPyrPerc
		lblPyrPercPlanned.Text = Format(tPosSize.PlannedPyrPerc, "0.00")
		tPosSize.MRSRPer = 100
		
		' Saved so each guarded write below can put the flag back afterwards.
		bEventState = tPosSize.DisableOnChange
		
        ' Rule 0 sizes through CalculateCARPositionSize. Rules 1 and 2 write the loaded values
        ' into the boxes and then size through their own routines.
        Select Case tPortSettings.MoneyManagementRules
            Case Is = 0
                Call CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)

            Case Is = 2
                If Not tPosSize.Editing Then
                    tPosSize.DisableOnChange = True
                    ' Written with DisableOnChange set so the percentage handler does not treat it
                    ' as a user edit, which would reset the auto-calculation flags.
                    txtPyrPerc.Text = Format(tPosSize.UserPyrPerc, "0.00")
                    tPosSize.DisableOnChange = bEventState
                End If
                txtPrice.Text = Format(tPosSize.Price, g_sFormatPrice7Dec)
                txtQuantity.Text = CStr(tPosSize.Quantity)
                tPosSize.DisableOnChange = True
                ' Brokerage is written with the flag set. Otherwise txtBrokerage_TextChanged would
                ' treat it as typed and turn AutoCalcBrok off.
                txtBrokerage.Text = CStr(tPosSize.Brokerage)
                tPosSize.DisableOnChange = bEventState
                CalculateETFPositionSize()

            Case Is = 1
                If Not tPosSize.Editing Then
                    tPosSize.DisableOnChange = True
                    txtPyrPerc.Text = Format(tPosSize.UserPyrPerc, "0.00")
                    tPosSize.DisableOnChange = bEventState
                End If
                txtPrice.Text = Format(tPosSize.Price, g_sFormatPrice7Dec)
                txtQuantity.Text = CStr(tPosSize.Quantity)
                tPosSize.DisableOnChange = True
                txtBrokerage.Text = CStr(tPosSize.Brokerage)
                tPosSize.DisableOnChange = bEventState
                CalculateNewMMPositionSize()
        End Select

		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' Drops the control reference when the form closes.
	''' </summary>
	Private Sub frmPyramid_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		ctrlControl = Nothing
	End Sub
	
	''' <summary>
	''' Switches to sizing by available cash: with FullPositionSize False, rules 1 and 2 derive the
	''' quantity from MarginAvail minus a brokerage allowance instead of the pyramid parameters.
	''' </summary>
	Private Sub picAvail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picAvail.Click
		
		tPosSize.FullPositionSize = False
		tPosSize.AutoCalcBrok = True
		tPosSize.AutoCalcQty = True
        tPosSize.AutoCalcPyr = True
		picArrowPS.Visible = False
		picArrowAvailGreen.Visible = True
		picArrowAvailRed.Visible = False
		
        'Let's calculate a new figure for this Quantity, Brokerage and Trade Value based on available Cash
		Select Case tPortSettings.MoneyManagementRules
            Case Is = 0
                Call CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)

            Case Is = 1
                CalculateNewMMPositionSize()

            Case Is = 2
                CalculateETFPositionSize()

        End Select
	End Sub
	
	''' <summary>
	''' The MouseDown and MouseUp handlers only give the picture a pressed look.
	''' </summary>
	Private Sub picAvail_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAvail.MouseDown
		picAvail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
	End Sub
	
	Private Sub picAvail_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAvail.MouseUp
		picAvail.BorderStyle = System.Windows.Forms.BorderStyle.None
	End Sub
	
	''' <summary>
	''' Returns to full-size sizing and resets the user percentage to the planned one from Load.
	''' </summary>
	Private Sub picFull_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picFull.Click
		
		tPosSize.FullPositionSize = True
		tPosSize.AutoCalcBrok = True
		tPosSize.AutoCalcQty = True
        tPosSize.AutoCalcPyr = False
		picArrowPS.Visible = True
		picArrowAvailGreen.Visible = False
		tPosSize.UserPyrPerc = tPosSize.PlannedPyrPerc

        Select Case tPortSettings.MoneyManagementRules
            Case Is = 0
                Call CalculateCARPositionSize(Me.Name, ctrlControl, m_PosSizeStructure, m_TradeValueStructure, 0)

            Case Is = 1
                ' If DisableOnChange is clear, this write also runs txtPyrPerc_TextChanged, which
                ' recalculates through the same routine.
                txtPyrPerc.Text = Format(tPosSize.UserPyrPerc, "0.00")
                CalculateNewMMPositionSize()

            Case Is = 2
                CalculateETFPositionSize()

        End Select
		
	End Sub
	
	Private Sub picFull_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseDown
		picFull.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
	End Sub
	
	Private Sub picFull_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseUp
		picFull.BorderStyle = System.Windows.Forms.BorderStyle.None
	End Sub
	
	''' <summary>
	''' A code write (flag set) only stores the figure and recomputes the trade value for rules 1
	''' and 2, and does nothing for rule 0. A typed change turns AutoCalcBrok off so later
	''' recalculations keep the user's brokerage.
	''' </summary>
	Private Sub txtBrokerage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.TextChanged
        ctrlControl = txtBrokerage
        If tPosSize.DisableOnChange = True Then
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 1
                    tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
                    Call CalculateTradeValue()

                Case Is = 2
                    tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
                    Call CalculateTradeValue()
            End Select

        Else
            tPosSize.AutoCalcBrok = False
            tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 0
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case Is = 1
                    Call CalculateTradeValue()
                Case Is = 2
                    Call CalculateTradeValue()
            End Select

        End If

        ctrlControl = Nothing
    End Sub
	
	Private Sub txtbrokerage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Enter
		ctrlControl = txtBrokerage
		HilightText(CType(ctrlControl, System.Windows.Forms.TextBox))
	End Sub
	
	''' <summary>
	''' Keys rejected by NumbersAndDecimal are replaced with Chr(0) and marked handled, so they
	''' never reach the box.
	''' </summary>
	Private Sub txtBrokerage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokerage.KeyPress
		
		Dim intAsciCode As Short
		
		intAsciCode = Asc(eventArgs.KeyChar)
		If NumbersAndDecimal(intAsciCode) Then
		Else
			intAsciCode = 0
		End If
		eventArgs.KeyChar = Chr(intAsciCode)
		
		If intAsciCode = 0 Then eventArgs.Handled = True
		
	End Sub
	
	''' <summary>
	''' Reformats on leaving; a blank box is left blank.
	''' </summary>
	Private Sub txtBrokerage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Leave
		
		If Trim(txtBrokerage.Text) <> "" Then txtBrokerage.Text = Format(CnvtTextToDouble(txtBrokerage.Text), g_sFormatPrice)
		
	End Sub
	
	''' <summary>
	''' A typed price re-sizes the whole trade for rules 1 and 2. A code write only stores the price
	''' and recomputes the trade value, so the quantity already set is kept.
	''' </summary>
	Private Sub txtPrice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.TextChanged
		
		ctrlControl = txtPrice
		If Not tPosSize.DisableOnChange Then
			tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
			
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 0
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case Is = 1
                    CalculateNewMMPositionSize()
                Case Is = 2
                    CalculateETFPositionSize()

            End Select
		Else
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 1
                    tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
                    CalculateTradeValue()
                Case Is = 2
                    tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
                    CalculateTradeValue()
            End Select
		End If
		
		
		ctrlControl = Nothing
	End Sub
	
	Private Sub txtPrice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Enter
		ctrlControl = txtPrice
		HilightText(CType(ctrlControl, System.Windows.Forms.TextBox))
	End Sub
	
	''' <summary>
	''' Limits the price to seven decimals. For "1.2345678", InStr gives 2 and 9 − 2 = 7, so another
	''' digit typed after the point is refused. Backspace (8) and keys typed before the point still
	''' pass.
	''' </summary>
	Private Sub txtPrice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
		Dim intAsciCode As Short
		Dim intDecPos As Integer
		
		intAsciCode = Asc(eventArgs.KeyChar)
		
		If NumbersAndDecimal(intAsciCode) Then
			intDecPos = InStr(1, txtPrice.Text, ".")
			
			If CBool(intDecPos > 0) And intAsciCode <> 8 Then
				If txtPrice.SelectionStart >= intDecPos Then
					If Len(txtPrice.Text) - intDecPos >= 7 Then
						MsgBox("A maximum of 7 decimal places is allowed for the pyramid price.", MsgBoxStyle.Information)
						intAsciCode = 0
						eventArgs.Handled = True
					End If
				End If
			End If
		Else
			intAsciCode = 0
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Reformats to seven decimals; a blank box is left blank.
	''' </summary>
	Private Sub txtPrice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Leave
		
		If Trim(txtPrice.Text) <> "" Then txtPrice.Text = Format(CnvtTextToDouble(txtPrice.Text), g_sFormatPrice7Dec)
		
	End Sub
	
	''' <summary>
	''' Typing a percentage returns to automatic full-size sizing with automatic brokerage and hides
	''' the cash arrows. Code writes with the flag set are ignored entirely.
	''' </summary>
	Private Sub txtPyrPerc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPyrPerc.TextChanged
		
		ctrlControl = txtPyrPerc
		If Not tPosSize.DisableOnChange Then
			
			tPosSize.AutoCalcQty = True
			tPosSize.FullPositionSize = True
			tPosSize.AutoCalcPyr = False
			tPosSize.AutoCalcBrok = True
			picArrowPS.Visible = False
			picArrowAvailGreen.Visible = False
			picArrowAvailRed.Visible = False
			
			tPosSize.UserPyrPerc = modUtil.CnvtTextToDouble(txtPyrPerc.Text)
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 0
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case Is = 1
                    CalculateNewMMPositionSize()
                Case Is = 2
                    CalculateETFPositionSize()

            End Select
		End If
		ctrlControl = Nothing
	End Sub
	
	Private Sub txtPyrPerc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPyrPerc.Enter
		ctrlControl = txtPyrPerc
		HilightText(CType(ctrlControl, System.Windows.Forms.TextBox))
	End Sub
	
	''' <summary>
	''' Same filter as the brokerage box, but the key is only marked handled and KeyChar is left
	''' unchanged.
	''' </summary>
	Private Sub txtPyrPerc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPyrPerc.KeyPress
		Dim intAsciCode As Short

		intAsciCode = Asc(eventArgs.KeyChar)
		
		If NumbersAndDecimal(intAsciCode) Then
			'do nowt
		Else
			intAsciCode = 0
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' The cap check runs for both typed and code writes. Trimming the last character writes to the
	''' box again, so this handler re-runs with the shorter text, e.g. "9999999999" becomes
	''' "999999999".
	''' </summary>
	Private Sub txtQuantity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.TextChanged
		
		Dim sCheck As String = ""
		
		sCheck = Replace(txtQuantity.Text, ",", "")
		If Trim(sCheck) <> "" Then
			If CDbl(sCheck) > 999999999 Then
				MsgBox("You can not enter a quantity greater than 999,999,999", MsgBoxStyle.Exclamation)
				txtQuantity.Text = Microsoft.VisualBasic.Left(txtQuantity.Text, Len(txtQuantity.Text) - 1)
				Exit Sub
			End If
		End If
		
		' A typed quantity is fixed (AutoCalcQty False), and the pyramid percentage becomes the
		' derived value (AutoCalcPyr True). Only the trade value is recomputed, not the quantity.
		If Not tPosSize.DisableOnChange Then
			
			ctrlControl = txtQuantity
			tPosSize.AutoCalcQty = False
			tPosSize.AutoCalcPyr = True
            picArrowPS.Visible = False
            picArrowAvailGreen.Visible = False
            picArrowAvailRed.Visible = False

            tPosSize.Quantity = CInt(modUtil.CnvtTextToDouble(txtQuantity.Text))
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 0
                    Call CalculateTransaction(Me.Name, ctrlControl, m_TradeValueStructure)
                Case Is = 1
                    CalculateTradeValue()

                Case Is = 2
                    CalculateTradeValue()

            End Select
		Else
            Select Case tPortSettings.MoneyManagementRules
                Case Is = 1
                    tPosSize.Quantity = CInt(modUtil.CnvtTextToDouble(txtQuantity.Text))
                    CalculateTradeValue()
                Case Is = 2
                    tPosSize.Quantity = CInt(modUtil.CnvtTextToDouble(txtQuantity.Text))
                    CalculateTradeValue()
            End Select
		End If
	End Sub
	
	''' <summary>
	''' Checks run in order and the first failure shows its own message and returns False: a signal
	''' is selected, the signal passes IsDBPyramid, the date is free, the edited quantity is
	''' allowed, and for the two percentage-risk rules the sizing did not give "NO TRADE".
	''' </summary>
	Private Function Validate_Renamed() As Boolean
		
		If cmbPyrCode.SelectedIndex = -1 Then
			MsgBox("Please select a Pyramid signal", MsgBoxStyle.Information)
            Validate_Renamed = False
            Exit Function
		End If
		
        If Not IsDBPyramid(cmbPyrCode.Text, True) Then Validate_Renamed = False : Exit Function
		
        If Not IsDateUnique() Then Validate_Renamed = False : Exit Function
		
        If Not CheckEditQty() Then Validate_Renamed = False : Exit Function
		
        If (tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ExchangeTradedFunds Or tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MoneyManagementV3) And lblCARPositionSize.Text = "NO TRADE" Then
            MsgBox("You can not save a trade categorised as a 'NO TRADE'", MsgBoxStyle.Exclamation)
            Validate_Renamed = False
            Exit Function
        End If

        Validate_Renamed = True
		
	End Function
	
	''' <summary>
	''' Only matters when editing a pyramid on a buy already marked all sold. A lower quantity is
	''' refused outright, e.g. from 500 to 300 reports a reduction of 200. A higher one reopens the
	''' trade and needs a Yes. An equal quantity passes.
	''' </summary>
	Private Function CheckEditQty() As Boolean
		'Check that the quantity entered doesn't make trade go from closed to open if this is an edit
		
		If TransactionType = Enumerators.TransactionType.ExistingTransaction Then
			If tBuyDetails.bAllSold And modPosSizes.tPosSize.Quantity < lOrigPyrQty Then
				MsgBox("You are attempting to reduce the quantity of this trade by " & CStr(lOrigPyrQty - modPosSizes.tPosSize.Quantity) & " which is not possible as the trade is closed.", MsgBoxStyle.Exclamation)
				Return False
			ElseIf tBuyDetails.bAllSold And modPosSizes.tPosSize.Quantity > lOrigPyrQty Then 
				Dim eTMsg As Integer = MsgBox("This is a closed trade." & vbLf & vbLf & "You are attempting to increase the quantity of this transaction by " & CStr(modPosSizes.tPosSize.Quantity - lOrigPyrQty) & " which will mark it as an open trade." & vbCrLf & vbCrLf & "Do you wish to continue with this change?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
				If eTMsg = MsgBoxResult.No Then Return False
			End If
		End If
		
		Return True
	End Function
	
	''' <summary>
	''' Updates the loaded row when editing and appends a new row otherwise. The values come from
	''' the text boxes rather than tPosSize, and both date columns get the picker value.
	''' </summary>
	Private Sub SavePyramid()
		
		Dim rs As DAO.Recordset
		Dim sSQL As String
		
		If TransactionType = Enumerators.TransactionType.ExistingTransaction Then
			rs = modUtil.dbRalsaVel.OpenRecordset("SELECT * FROM tblPyramids WHERE tblPyramids.ID = " & m_lPyramidID)
			rs.Edit()
		Else
			rs = modUtil.dbRalsaVel.OpenRecordset("tblPyramids")
			rs.AddNew()
		End If
		
		With rs
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
			.Fields("BuyID").Value = m_lBuyID
			.Fields("TransactionDate").Value = DTPicker1.Value
			.Fields("Date").Value =  DTPicker1.Value
			.Fields("Quantity").Value = CnvtTextToInteger(txtQuantity.Text)
			.Fields("Price").Value = CnvtTextToDouble(txtPrice.Text)
			.Fields("BROKERAGE").Value = CnvtTextToDouble(txtBrokerage.Text)
			.Fields("Comments").Value = txtComments.Text
            .Fields("PyramidSignalID").Value = GetEntrySignalID(cmbPyrCode.Text)
			.Update()
		End With
		rs.Close()
		rs = Nothing
		
		' Runs after the row is written so the new pyramid is included in the portfolio value.
		CalculatePortfolioValue()
		
		' A confirmed prospect is removed once its pyramid exists; m_lPyramidID holds the prospect
		' ID in this mode.
		If TransactionType = Enumerators.TransactionType.ConfirmingProspect Then
			sSQL = "DELETE FROM tblProspects WHERE ID = " & CStr(m_lPyramidID)
			dbRalsaVel.Execute(sSQL)
		End If
		
	End Sub
	
	''' <summary>
	''' Refuses a second pyramid on the same buy and day. When editing, an unchanged date passes
	''' without a query; a changed date cannot match the row itself because that row still holds the
	''' old date.
	''' </summary>
	Private Function IsDateUnique() As Boolean
		Dim rs As DAO.Recordset
		Dim dTransactionDate As Date
		Dim sSQL As String
		Dim intResponse As Integer
		
		With Me
			
			dTransactionDate = DTPicker1.Value
			
			If TransactionType = Enumerators.TransactionType.ExistingTransaction Then
				' So we're editting
				' check if date has been changed
				If DateTime.Compare(dTransactionDate, dEditDate) = 0 Then
					IsDateUnique = True
                    Exit Function
				End If
			End If		
			
			' The Date column is compared with CLng of the OLE Automation day number, so the
			' picker date is matched as a whole day count.
			sSQL = "SELECT * FROM tblPyramids " & "WHERE BuyID = " & m_lBuyID & " And Date = " & CStr(CLng(dTransactionDate.ToOADate()))
			rs = dbRalsaVel.OpenRecordset(sSQL)
			If rs.EOF Then
                IsDateUnique = True
			Else 
				intResponse = MsgBox("A Pyramid for '" & .lblShareCode.Text & "' on " & dTransactionDate & " already exists." & vbCrLf & vbCrLf & "Please combine the details of this Pyramid with the existing one.", MsgBoxStyle.Exclamation, "Duplicate '" & .lblShareCode.Text & "' Pyramid on " & dTransactionDate)
				IsDateUnique = False
			End If
			
			rs.Close()
			
		End With
	End Function
	
	''' <summary>
	''' Stores the entry as a pyramid prospect: a confirmed prospect updates its own row, anything
	''' else appends one. The risk, liquidity, trade type and exit columns get fixed values instead
	''' of figures from the form.
	''' </summary>
	Public Sub SaveProspect()
		'Saves the details as a Prospect table record
		'It ain't nowt to do with Probability!!!
		Dim rs As DAO.Recordset
		Dim sSQL As String
		
		If TransactionType = Enumerators.TransactionType.ConfirmingProspect Then
			sSQL = "SELECT * FRom tblProspects WHERE ID = " & CStr(m_lPyramidID)
			rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
			rs.Edit()
		Else
			rs = modUtil.dbRalsaVel.OpenRecordset("tblProspects")
			rs.AddNew()
			rs.Fields("BuyID").Value = m_lBuyID
		End If
		
		With rs
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
			.Fields("Date").Value = DTPicker1.Value
			.Fields("Quantity").Value = CnvtTextToInteger(txtQuantity.Text)
			.Fields("Price").Value = CnvtTextToDouble(txtPrice.Text)
			.Fields("Comments").Value = txtComments.Text
			.Fields("TradeType").Value = 200
			.Fields("BuyID").Value = m_lBuyID
			.Fields("GALDEVIOExitID").Value = "200"
			.Fields("BROKERAGE").Value = CnvtTextToDouble(txtBrokerage.Text)
            .Fields("GALDEVIOEntryID").Value = GetEntrySignalID(cmbPyrCode.Text)
			.Fields("ATRVE").Value = "1"
			.Fields("TradeRiskID").Value = 100
			.Fields("ShareCapCategory").Value = 0
			.Fields("SectorRiskHigh").Value = False
			.Fields("MarketRiskHigh").Value = False
			.Fields("Liquidity").Value = 0
			.Fields("ZeroVolumeDays").Value = 0
			.Update()
		End With
		
		rs.Close()
		rs = Nothing
		
	End Sub
	
	''' <summary>
	''' Decides whether the buy is fully sold once this quantity replaces the old one. Example: buy
	''' 1000, new quantity 300, pyramids summing 500 that include the old 200, sells 1600 gives 1000
	''' + 300 + (500 − 200) − 1600 = 0, so all sold.
	''' </summary>
	Public Sub CheckIfOpenTrade(ByRef lNewQty As Integer, ByRef OrigPyrQty As Integer)
		'If yes then updates buy trade status and deletes any lightens
		Dim rs As DAO.Recordset
		Dim lSellQty As Double
		Dim lPyrQty As Double
		Dim sSQL As String
		Dim bAllSold As Boolean
		
		sSQL = "SELECT Sum(Quantity) AS Qty FROM tblSells WHERE BuyID = " & m_lBuyID
		rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
		' Sum returns null when the buy has no rows, which is treated as 0; the same applies to
		' the pyramid sum below.
		If IsDBNull(rs.Fields("Qty").Value) Then
			lSellQty = 0
		Else
			lSellQty = rs.Fields("Qty").Value
		End If
		rs.Close()
		
		sSQL = "SELECT Sum(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & m_lBuyID
		rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
		If IsDBNull(rs.Fields("Qty").Value) Then
			lPyrQty = 0
		Else
			lPyrQty = rs.Fields("Qty").Value
		End If
		rs.Close()
        If Not (tBuyDetails.lQty + lNewQty) + (lPyrQty - OrigPyrQty) - lSellQty = 0 Then
            bAllSold = False
        Else
            bAllSold = True
        End If

		' The Boolean is concatenated into the SQL as its text form; Interest is reset to 0 in
		' both cases.
		sSQL = "UPDATE tblBuys SET AllSold = " & bAllSold & ", Interest = 0 WHERE ID = " & m_lBuyID
		modUtil.dbRalsaVel.Execute(sSQL)
		
		' A closed trade is passed to CheckAllSells; an open one has every sell on the buy marked
		' as a lighten.
		If bAllSold Then
			Call CheckAllSells(m_lBuyID, True)
		Else
			sSQL = "UPDATE tblSells SET IsLighten = True WHERE BuyID = " & m_lBuyID
			modUtil.dbRalsaVel.Execute(sSQL)
		End If
		
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' When DBPyrOnly is set and the entry is new or confirming a signal, only IDs 260 to 999 are
	''' listed, without ordering. Every other case lists all IDs below 1000 sorted by name.
	''' </summary>
	Public Sub LoadGALDEVIOPyramidSignals()
		'modifiedModification made: 03/10/2004
		Dim rs As DAO.Recordset
        Dim sSQL As String

        If Not tPortSettings.DBPyrOnly Or (TransactionType <> Enumerators.TransactionType.NewTransaction And TransactionType <> Enumerators.TransactionType.ConfirmingSignal) Then 
			sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE ID <1000 ORDER BY Name"
		Else
			sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE ID >=260 AND ID <1000"
		End If
		
		rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
		
		cmbPyrCode.BeginUpdate()
		Do While Not rs.EOF 
			cmbPyrCode.Items.Add(rs.Fields("Name").Value)
			rs.MoveNext()
		Loop 
		cmbPyrCode.EndUpdate()
		
		rs.Close()
		rs = Nothing
	End Sub
	
    ''' <summary>
    ''' Gives the ETF rule a one-item list so SelectPyramidSignal and validation always have an
    ''' entry to select.
    ''' </summary>
    Public Sub LoadETFPyramidSignals()
        cmbPyrCode.BeginUpdate()
        cmbPyrCode.Items.Add("OTHER")
        cmbPyrCode.EndUpdate()
    End Sub
	
	''' <summary>
	''' An unknown name selects the first entry, so the list must already be filled, as Load does
	''' before any call here.
	''' </summary>
	Public Sub SelectPyramidSignal(ByVal sSignal As String)
		
		Dim lIndex As Integer
		
		lIndex = cmbPyrCode.Items.IndexOf(sSignal)
		If lIndex = -1 Then
			cmbPyrCode.SelectedIndex = 0
		Else
			cmbPyrCode.SelectedIndex = lIndex
		End If
		
	End Sub
	
	''' <summary>
	''' Looks up a signal name by ID and returns "DB1 Pyramid" when no row has that ID.
	''' </summary>
	Public Function GetPyrSignal(ByVal SignalID As Integer) As String
		
		Dim sSQL As String
		Dim rs As DAO.Recordset
		
		sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE ID = " & CStr(SignalID)
		rs = modUtil.dbRalsaVel.OpenRecordset(sSQL)
		
		If rs.EOF Then
			GetPyrSignal = "DB1 Pyramid"
		Else
			GetPyrSignal = rs.Fields("Name").Value
		End If
		
		rs.Close()
		
		rs = Nothing
		
	End Function
	
	''' <summary>
	''' The tooltip on lblCARPositionSize is later cleared or replaced with the failure message by
	''' the sizing routines.
	''' </summary>
	Public Sub AddToolTips()
		Me.ToolTip1.SetToolTip(lblPortfolioValue, " Includes cash + unrealised Profits/Losses. ")
		Me.ToolTip1.SetToolTip(lblCARPerc, " Capital Allocation Ratio of Portfolio Value. ")
        Me.ToolTip1.SetToolTip(txtPyrPerc, " Pyramid Percentage. ")
		Me.ToolTip1.SetToolTip(lblCARPositionSize, " Amount for this Pyramid. ")
		Me.ToolTip1.SetToolTip(lblMaxPosSize, " Max Position Size for any Trade in this Portfolio. ")
        Me.ToolTip1.SetToolTip(lblHistory, "'B' = Buy, 'P' = Pyramid and 'L' = Lighten")
		
	End Sub
	
    ''' <summary>
    ''' Copies a stored row into tPosSize and the date picker. tPosSize.Editing must be set
    ''' beforehand because it decides which signal column is read.
    ''' </summary>
    Public Sub UpdatePosSizeVariables(ByRef rs As DAO.Recordset, ByVal ProspectTransaciton As Boolean)

        With rs
            If ProspectTransaciton Then
                ' Prospect rows keep their date in Date, and pyramid rows in TransactionDate.
                DTPicker1.Value = Format(.Fields("Date").Value, g_sDateFormat)
            Else
                DTPicker1.Value = Format(.Fields("TransactionDate").Value, g_sDateFormat)
            End If
            ' Captured for IsDateUnique so an edit that keeps its date is not reported as a
            ' duplicate of itself.
            dEditDate = DTPicker1.Value
            tPosSize.Price = .Fields("Price").Value
            tPosSize.Quantity = .Fields("Quantity").Value
            tPosSize.Brokerage = .Fields("BROKERAGE").Value
            tPosSize.Comments = .Fields("Comments").Value
            ' tblProspects keeps the signal in GALDEVIOEntryID and tblPyramids in PyramidSignalID. A
            ' null PyramidSignalID falls back to 280.
            If Not tPosSize.Editing Then
                tPosSize.GALDEVIOEntryID = .Fields("GALDEVIOEntryID").Value
            Else
                If Not IsDBNull(.Fields("PyramidSignalID").Value) Then tPosSize.GALDEVIOEntryID = .Fields("PyramidSignalID").Value Else tPosSize.GALDEVIOEntryID = 280
            End If
            SelectPyramidSignal(Functions.GetGALDEVIOEntryName(tPosSize.GALDEVIOEntryID))
            ' The row's buy ID replaces the constructor's value, which is -1 for the
            ' pyramid-ID-only constructor.
            m_lBuyID = .Fields("BuyID").Value
            tBuyDetails.lBuyID = m_lBuyID
        End With
        ' Kept so later checks can subtract this row's original quantity.
        lOrigPyrQty = tPosSize.Quantity
    End Sub
	
	Private Sub txtQuantity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.Enter
		ctrlControl = txtQuantity
		HilightText(CType(ctrlControl, System.Windows.Forms.TextBox))
	End Sub
	
	''' <summary>
	''' NumbersOnly returning 0 rejects the key. Any key press, even a rejected one, turns automatic
	''' quantity off.
	''' </summary>
	Private Sub txtQuantity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
		
		Dim intAsciCode As Short
		
		intAsciCode = Asc(eventArgs.KeyChar)
		
		If NumbersOnly(intAsciCode) = 0 Then
			intAsciCode = 0
		End If
		
		eventArgs.KeyChar = Chr(intAsciCode)
		
		If intAsciCode = 0 Then eventArgs.Handled = True
		
		tPosSize.AutoCalcQty = False
		
	End Sub
	
	''' <summary>
	''' Gathers the trade-value controls so shared routines such as GetBuyDetails, GetTradeSequence,
	''' ValidateTransaction and CalculateTransaction can reach them.
	''' </summary>
	Private Sub SetTradeValueStructure()
		'Create the TradeValue structure
		m_TradeValueStructure.txtQuantity = txtQuantity
		m_TradeValueStructure.txtBrokerage = txtBrokerage
		m_TradeValueStructure.lblTradeValue = lblTradeValue
		m_TradeValueStructure.txtPrice = txtPrice
		m_TradeValueStructure.lblTotalPos = lblTotalPos
        m_TradeValueStructure.txtPyrPerc = txtPyrPerc
		m_TradeValueStructure.lblExposure = lblExposure
		m_TradeValueStructure.lblMargin = lblMargin
		m_TradeValueStructure.picArrowAvailRed = picArrowAvailRed
		m_TradeValueStructure.picAvail = picAvail
		m_TradeValueStructure.picArrowAvailGreen = picArrowAvailGreen
		m_TradeValueStructure.picArrowMax = picArrowMax
		m_TradeValueStructure.picArrowTotal = picArrowTotal
		m_TradeValueStructure.picArrowBrokerage = picArrowBrokerage
		m_TradeValueStructure.picFull = picFull
		m_TradeValueStructure.DTPicker1 = DTPicker1
		m_TradeValueStructure.lblOriginalDate = lblOriginalDate
		m_TradeValueStructure.lblMaxPosSize = lblMaxPosSize
		m_TradeValueStructure.lblMarginAvail = lblMarginAvail
		m_TradeValueStructure.FormName = Me.Name
		m_TradeValueStructure.lblCompletedTrade = lblCompletedTrade
		m_TradeValueStructure.lblShareCode = lblShareCode
		m_TradeValueStructure.lblEntryRisk = lblEntryRisk
		m_TradeValueStructure.lblMVRPerc = lblMVRPerc
		m_TradeValueStructure.lblLeverage = lblLeverage
		m_TradeValueStructure.lblHistory = lblHistory
		m_TradeValueStructure.lblCurrentValue = lblCurrentValue
	End Sub
	
	''' <summary>
	''' Gathers the labels the CAR sizing routine writes its results to.
	''' </summary>
	Private Sub SetPosSizeStructure()
		
		'create the PositionSize structure
		m_PosSizeStructure.CARPositionSize = lblCARPositionSize
		m_PosSizeStructure.lblCARPerc = lblCARPerc
		m_PosSizeStructure.lblLeverage = lblLeverage
		m_PosSizeStructure.lblMarginAvail = lblMarginAvail
		m_PosSizeStructure.lblMaxPosSize = lblMaxPosSize
		m_PosSizeStructure.picArrowPS = picArrowPS
		
	End Sub
	
    ''' <summary>
    ''' Gathers the exposure, margin and leverage labels that CheckLeveragePortfolio updates.
    ''' </summary>
    Private Sub SetLeverageStructure()
        'create the leverage structure
        m_LeverageStructure.lblExp = lblExp
        m_LeverageStructure.lblExposure = lblExposure
        m_LeverageStructure.lblLev = lblLev
        m_LeverageStructure.lblLeverage = lblLeverage
        m_LeverageStructure.lblMargin = lblMargin
        m_LeverageStructure.lblMarginValue = lblMarginValue
        m_LeverageStructure.lblMVR = lblMVR
        m_LeverageStructure.lblMVRPerc = lblMVRPerc
        m_LeverageStructure.lblTotalPos = lblTotalPos
        m_LeverageStructure.lblTPos = lblTPos
    End Sub

	
    ''' <summary>
    ''' Sizes the pyramid for rule 1. DisableOnChange is held True throughout so writing txtQuantity
    ''' is not taken as a typed quantity, and its earlier value is restored at the end.
    ''' </summary>
    Private Sub CalculateNewMMPositionSize()
        Dim Parameters As New List(Of Parameters)
        Dim PyramidSignal As MoneyManagement.LongPyramid = New MoneyManagement.LongPyramid
        Dim ValidationResult As ValidationResponse

        'Calculate the Quantity for New Money Management..
        Dim p As Boolean = tPosSize.DisableOnChange
        ' Without a prospect the liquidity passed to the parameters is 0.
        Dim LiquidityValue As Double = If(ProspectInfo Is Nothing, 0, ProspectInfo.Liquidity)
		
		tPosSize.DisableOnChange = True
		
        ' With AutoCalcQty off, the typed or loaded quantity is kept and only the trade value is
        ' recomputed.
        If tPosSize.AutoCalcQty Then
            If Not tPosSize.FullPositionSize Then

                'Status screen one shows % pot sizes based on Cash as % of Portfolio Value
                'tPosSize.MarginAvail is the max amount of cash allowable to be used for transactions.
                'This figure must include a brokerage allowance.

                'Calculate Brokerage percentage based on threshold
                Dim fBrok As Double
                ' Brokerage allowance is a percentage of available cash above the threshold,
                ' otherwise the minimum fee. Example: MarginAvail 10,000 over a 5,000 threshold at
                ' 0.1% gives 10, so at price 2.50 the quantity is 9,990 / 2.50 = 3,996.
                If tPosSize.MarginAvail > tPortSettings.BrokPerThreshold Then
                    fBrok = tPosSize.MarginAvail * (tPortSettings.BrokPer / 100)
                Else
                    fBrok = tPortSettings.MinBrokerage
				End If
					
                'Adjust the max cash available to allow for a brokerage fee
                tPosSize.Quantity = modUtil.CnvtTextToInteger(CStr((tPosSize.MarginAvail - fBrok) / tPosSize.Price))
			Else
                'The ATR will not be set on the main form when confirming a prospect and will therefore
                'need to be set before it is passed as a parameter to the CalculatePosition Sub below

                'Ensure the ATRVE & Signal is set as the BuyID may not be the Prospect ID in the Sub that follows
                If Not ProspectInfo Is Nothing Then
                    tPosSize.ATRVE = ProspectInfo.ATRVE
                    tPosSize.EntrySignal = ProspectInfo.GALDEVIOEntryName
                End If
                ' The current holding is read from the database for this buy, and the user's
                ' percentage and price come from tPosSize.
                Parameters = GetPyramidParameters(tPortSettings, g_fPortfolioValue,
                    GetCurrentQuantity(m_lBuyID, dbRalsaVel, tPortSettings.PortfolioID),
                    tPosSize.UserPyrPerc, tPosSize.Price, LiquidityValue)
                ValidationResult = PyramidSignal.ValidateSignal(Parameters)
                ' A failed validation sets the quantity to 0 and "NO TRADE", which
                ' Validate_Renamed then refuses to save. The failure reason goes into the label's
                ' tooltip.
                If ValidationResult.ValidationPassed Then
                    Dim PositionSizeResult As New PositionSizeResponse
                    PositionSizeResult = PyramidSignal.CalculatePositionSize(Parameters)

                    ToolTip1.SetToolTip(lblCARPositionSize, "")
                    tPosSize.Quantity = PositionSizeResult.PositionSizeQuantity
                    lblCARPositionSize.Text = Format(tPosSize.Quantity * tPosSize.Price, g_sFormatCurrency)
                Else
                    tPosSize.Quantity = 0
                    tPosSize.EntryRisk = "NO TRADE"
                    lblCARPositionSize.Text=tPosSize.EntryRisk
                    ToolTip1.SetToolTip(lblCARPositionSize, ValidationResult.ValidationFailedMessage)
                    lbl_DollarRisk.Text = ""
                    lbl_StockRisk.Text = ""
                End If

            End If
            txtQuantity.Text = CStr(tPosSize.Quantity)
        End If
        CalculateTradeValue()
        tPosSize.DisableOnChange = p
    End Sub

    ''' <summary>
    ''' Same flow as CalculateNewMMPositionSize, but uses the ETF pyramid class.
    ''' </summary>
    Private Sub CalculateETFPositionSize()
        Dim Parameters As New List(Of Parameters)
        Dim PyramidSignal As MoneyManagement.ETF.ETFLongPyramid = New MoneyManagement.ETF.ETFLongPyramid
        Dim ValidationResult As ValidationResponse

        'Calculate the Quantity for ETFs using New Money Management..
        Dim p As Boolean = tPosSize.DisableOnChange
        Dim LiquidityValue As Double = If(ProspectInfo Is Nothing, 0, ProspectInfo.Liquidity)
        tPosSize.DisableOnChange = True

        If tPosSize.AutoCalcQty Then
            If Not tPosSize.FullPositionSize Then

                'Status screen one shows % pot sizes based on Cash as % of Portfolio Value
                'tPosSize.MarginAvail is the max amount of cash allowable to be used for transactions.
                'This figure must include a brokerage allowance.

                'Calculate Brokerage percentage based on threshold
                Dim fBrok As Double
                If tPosSize.MarginAvail > tPortSettings.BrokPerThreshold Then
                    fBrok = tPosSize.MarginAvail * (tPortSettings.BrokPer / 100)
                Else
                    fBrok = tPortSettings.MinBrokerage
                End If

                'Adjust the max cash available to allow for a brokerage fee
                tPosSize.Quantity = modUtil.CnvtTextToInteger(CStr((tPosSize.MarginAvail - fBrok) / tPosSize.Price))
            Else
                'The ATR will not be set on the main form when confirming a prospect and will therefore
                'need to be set before it is passed as a parameter to the CalculatePosition Sub below

                'Ensure the ATRVE & Signal is set as the BuyID may not be the Prospect ID in the Sub that follows
                If Not ProspectInfo Is Nothing Then
                    tPosSize.ATRVE = ProspectInfo.ATRVE
                    tPosSize.EntrySignal = ProspectInfo.GALDEVIOEntryName
                End If
                Parameters =
                    GetPyramidParameters(tPortSettings, g_fPortfolioValue,
                        GetCurrentQuantity(m_lBuyID, dbRalsaVel, tPortSettings.PortfolioID),
                        tPosSize.UserPyrPerc, tPosSize.Price, LiquidityValue)
                ValidationResult = PyramidSignal.ValidateSignal

                If ValidationResult.ValidationPassed Then
                    Dim PositionSizeResult As New PositionSizeResponse
                    ' This CalculatePositionSize also receives the auto-brokerage flag, the
                    ' current brokerage, MVRPerc and exposure.
                    PositionSizeResult = PyramidSignal.CalculatePositionSize(Parameters, tPosSize.AutoCalcBrok, tPosSize.Brokerage, 100, tPosSize.MVRPerc, tPosSize.Exposure)

                    ToolTip1.SetToolTip(lblCARPositionSize, "")
                    tPosSize.Quantity = PositionSizeResult.PositionSizeQuantity
                    lblCARPositionSize.Text = Format(tPosSize.Quantity * tPosSize.Price, g_sFormatCurrency)

                Else
                    tPosSize.Quantity = 0
                    tPosSize.EntryRisk = "NO TRADE"
                    lblCARPositionSize.Text = tPosSize.EntryRisk
                    ToolTip1.SetToolTip(lblCARPositionSize, ValidationResult.ValidationFailedMessage)
                    lbl_DollarRisk.Text = ""
                    lbl_StockRisk.Text = ""
                End If

            End If
            txtQuantity.Text = CStr(tPosSize.Quantity)
        End If

        CalculateTradeValue()
        tPosSize.DisableOnChange = p
    End Sub

    ''' <summary>
    ''' Trade value is price × quantity plus brokerage. Example: 1,000 × 2.50 = 2,500 plus 10
    ''' brokerage gives 2,510; with 5,000 already held, the total position shows 7,510.
    ''' </summary>
    Private Sub CalculateTradeValue()
        'Calculates Trade Value in terms of Price and Qty only

        Dim fTradeValue As Double
        Dim fTempTradeValue As Double
        Dim bEventState As Boolean
        Dim fTotalPos As Double

        'can't calc fTradevalue for pyramid yet as there's no brokerage value so add that on at the end
        'this means that isn't calculated twice !!
        fTradeValue = tPosSize.Price * tPosSize.Quantity

        If tPosSize.AutoCalcBrok Then
			' Automatic brokerage comes from GetTradeBrokerage on the gross value. It is written
			' with the flag set so txtBrokerage_TextChanged does not turn AutoCalcBrok off.
			fTempTradeValue = GetTradeBrokerage(fTradeValue, Functions.tPortSettings, tPosSize.MVRPerc)

            bEventState = tPosSize.DisableOnChange
            tPosSize.DisableOnChange = True
            tPosSize.Brokerage = fTempTradeValue
            txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatCurrency)
            tPosSize.DisableOnChange = bEventState
        End If
		
        ' Only leveraged portfolios show exposure and margin. Margin is exposure × MVRPerc%, e.g.
        ' 2,500 at 20% gives 500, and is left untouched when both quantity and price are 0.
        If tPortSettings.Leveraged Then
            'Need to Calculate exposure means have to multiply P.Price with P.Qty - Added 02/06/04
            tPosSize.Exposure = tPosSize.Quantity * tPosSize.Price
            lblExposure.Text = Format(tPosSize.Exposure, g_sFormatCurrency)
            'Calculate margin if portfolio leveraged
            If tPosSize.Quantity <> 0 Or tPosSize.Price <> 0 Then
                tPosSize.Margin = tPosSize.Exposure * (tPosSize.MVRPerc / 100)
                lblMargin.Text = Format(tPosSize.Margin, g_sFormatCurrency)
            End If
        End If

        'now we can calc fTradeValue
        fTradeValue = fTradeValue + tPosSize.Brokerage

        lblTradeValue.Text = Format(fTradeValue, g_sFormatCurrency)

        fTotalPos = CnvtTextToDouble(lblCurrentValue.Text)
        lblTotalPos.Text = Format(fTradeValue + fTotalPos, g_sFormatCurrency)
        ' The sized-amount label is refreshed only for new entries with a positive quantity and
        ' price, so an edit keeps the figure shown at load.
        If tPosSize.Quantity > 0 And tPosSize.Price > 0 Then
            If Not tPosSize.Editing Then
                lblCARPositionSize.Text = Format((tPosSize.Quantity * tPosSize.Price) + tPosSize.Brokerage, g_sFormatCurrency)
            End If
        End If
        DoTradeValueChecks(fTradeValue)
    End Sub

    ''' <summary>
    ''' Skipped when editing. Otherwise the red arrow and the cash button show when the trade value
    ''' exceeds available cash, and the max arrow shows when the current holding plus this trade
    ''' exceeds the maximum position size.
    ''' </summary>
    Private Sub DoTradeValueChecks(ByVal TradeValue As Double)
        If Not tPosSize.Editing Then
            picArrowAvailRed.Visible = False
            picArrowAvailGreen.Visible = False
            picArrowMax.Visible = False
            picAvail.Visible = False

            If TradeValue > tPosSize.MarginAvail Then
                picArrowAvailRed.Visible = True
                picAvail.Visible = True
            End If

            Dim fAmountCurrentlyHeld As Double
            fAmountCurrentlyHeld = CnvtTextToDouble(lblCurrentValue.Text)
            If fAmountCurrentlyHeld + TradeValue > tPosSize.MaxPositionSize Then picArrowMax.Visible = True
        End If

    End Sub

	''' <summary>
	''' Keeps tPosSize.EntrySignal equal to the selected signal name, including selections made by
	''' code.
	''' </summary>
	Private Sub cmbPyrCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPyrCode.SelectedIndexChanged
		
		tPosSize.EntrySignal = cmbPyrCode.Text
		
	End Sub

End Class
