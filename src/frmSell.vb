' Runs the dialog that records a sell against an open buy, either as a committed row in tblSells
' or as a sell prospect in tblProspects, and edits existing rows of both. Load picks the mode from
' the transaction type passed to a constructor. It fills the shared modPosSizes.tPosSize from the
' database or the prospect, and hands the form's controls to module routines through
' m_TradeValueStructure. After that, the TextChanged handlers of price, quantity, brokerage,
' interest and sell percentage feed tPosSize and call UpdateSellFields or ManualSellPercCalcs.
' tPosSize.DisableOnChange and bOnLoad stop the text those routines write from re-entering the
' handlers. Save writes a prospect and Commit writes a sell, each only after Validate_Renamed and
' ValidateTransaction both pass.
Option Strict Off
Option Explicit On

Imports EntityLayerTM

''' <summary>
''' A dialog whose calculation state lives mostly in the module-level tPosSize, which Load replaces
''' with a new PositionSize, so only one open instance can use it at a time.
''' </summary>
Friend Class frmSell
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The control whose change started the current recalculation; it is passed to
	''' UpdateSellFields, which skips some refreshes depending on its Name, and handlers reset it to
	''' Nothing afterwards.
	''' </summary>
	Private ctrlControl As System.Windows.Forms.Control
    ''' <summary>
    ''' Id of the buy being sold against; Load overwrites it from GetOpenBuyID or from tBuyDetails
    ''' after GetBuyDetails runs.
    ''' </summary>
    Dim m_lBuyID As Integer
    Dim m_lSellID As Integer
    ''' <summary>
    ''' Quantity of the sell as first loaded when editing, and 0 for a new entry; CheckEditQty
    ''' compares against it to detect a changed quantity.
    ''' </summary>
    Dim lOrigSellQty As Integer
    ''' <summary>
    ''' Id of the prospect row being edited, or -1 from the first constructor, which does not take
    ''' one.
    ''' </summary>
    Dim m_lProspectID As Integer
	Dim bAddPrice As Boolean
	''' <summary>
	''' Tells ValidateTransaction whether the Commit button or the Save button started validation.
	''' </summary>
	Dim bCommitPressed As Boolean
	Dim tBuyDetails As modPosSizes.UDTBuyDetails
	''' <summary>
	''' Date of the row being edited, kept so IsDateUnique can pass an edit whose date was left
	''' unchanged.
	''' </summary>
	Dim dEditDate As Date
	''' <summary>
	''' When True, the next txtSellPerc change recomputes the quantity from the percentage through
	''' ManualSellPercCalcs instead of the other way round.
	''' </summary>
	Dim bManSellPerc As Boolean
	Dim fPlannedSellPerc As Double
	''' <summary>
	''' True while Load runs, so handlers fired by Load's own assignments skip recalculating the
	''' planned sell percentage and quantity.
	''' </summary>
	Dim bOnLoad As Boolean
	Dim bManualBrok As Boolean
    ''' <summary>
    ''' Interest read from a prospect row during Load; it is reapplied after UpdateSellFields, which
    ''' would otherwise replace it.
    ''' </summary>
    Dim tempInterest As Double
    Dim m_TradeValueStructure As modStructures.TradeValueFields
    Dim m_PosSizeStructure As New modStructures.PositionSizeFields
    ''' <summary>
    ''' Read by the caller after the dialog closes; only the Cancel button sets it True, and both
    ''' save paths set it False.
    ''' </summary>
    Public CancelPressed As Boolean = False
    Dim ProspectInfo As ProspectInformation
    Dim TransactionType As Enumerators.TransactionType

    ''' <summary>
    ''' Used when creating a sell or a sell prospect; the sell and prospect ids are set to -1 and
    ''' the ProspectInformation may be Nothing for a plain Create.
    ''' </summary>
    Public Sub New(ByVal _transactiontype As Enumerators.TransactionType, ByVal BuyID As Integer, ByVal _prospect As ProspectInformation)
        InitializeComponent()
        SetEntryType(_transactiontype, BuyID, -1, -1, _prospect)
    End Sub

    ''' <summary>
    ''' Used when editing by id; no ProspectInformation is supplied, so ProspectInfo stays Nothing.
    ''' </summary>
    Sub New(ByVal _transactiontype As Enumerators.TransactionType, ByVal BuyID As Integer, ByVal SellID As Integer, ByVal ProspectID As Integer)
        InitializeComponent()
        SetEntryType(_transactiontype, BuyID, SellID, ProspectID, Nothing)
    End Sub

    ''' <summary>
    ''' Only records the mode and ids. Database reads wait for Load, which must run after this
    ''' because it switches on TransactionType.
    ''' </summary>
    Private Sub SetEntryType(ByVal _transactiontype As Enumerators.TransactionType, ByVal TheBuyID As Integer, ByVal TheSellID As Integer, ByVal TheProspectID As Integer, ByVal _prospect As ProspectInformation)
        TransactionType = _transactiontype
        m_lBuyID = TheBuyID
        m_lSellID = TheSellID
        m_lProspectID = TheProspectID
        ProspectInfo = _prospect
        ' GetBuyDetails in Load fills the rest of tBuyDetails using this id.
        tBuyDetails.lBuyID = m_lBuyID
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click

        CancelPressed = True

        Me.Close()

	End Sub
	
	''' <summary>
	''' Keeps tPosSize.ExitSignal in step with the combo. It also fires when Load or
	''' SelectSellSignal sets SelectedIndex, and bOnLoad stops those calls from recalculating.
	''' </summary>
	Private Sub cmbExitSignal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbExitSignal.SelectedIndexChanged

        modPosSizes.tPosSize.ExitSignal = cmbExitSignal.Text
		
		' The planned percentage comes from GetSellPercentage, which takes the signal and the
		' trade history text, and is only recomputed for new entries outside Load.
		If modPosSizes.tPosSize.Editing = False And bOnLoad = False Then
			''work out planned sell %

            fPlannedSellPerc = modPosSizes.GetSellPercentage(modPosSizes.tPosSize.ExitSignal, lblHistory.Text)
			lblSellPercPlanned.Text = Format(fPlannedSellPerc, "0.00")
			
			' Setting bManSellPerc first makes the txtSellPerc change below recompute the quantity
			' from the new percentage.
			If modPosSizes.tPosSize.AutoCalcQty = True Then
				''sell % already calculated.

                bManSellPerc = True
				' If the text already holds the value, assigning it raises no TextChanged, so the
				' handler is called directly to force the recalculation.
				If CnvtTextToDouble(txtSellPerc.Text) = fPlannedSellPerc Then
					Me.txtSellPerc_TextChanged(txtSellPerc, New System.EventArgs())
				Else
					txtSellPerc.Text = fPlannedSellPerc
				End If
				
				' Quantity may now equal the held quantity, which changes whether interest is
				' charged.
				CalculateInterest()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Save writes a sell prospect, not a sell. In edit mode this button is hidden and Commit is
	''' relabelled Save.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		
		bCommitPressed = False
		If Validate_Renamed Then

            If ValidateTransaction(m_TradeValueStructure, bCommitPressed, Enumerators.TransactionType.Sell, 1, 100) Then

                ' Applies to partial sells. It holds when the sell percentage is not 100, or when
                ' an edit of a closed trade reduces the quantity below the current quantity.
                If CnvtTextToDouble(txtSellPerc.Text) <> 100 Or (tBuyDetails.bAllSold And modPosSizes.tPosSize.Editing = True And CnvtTextToInteger(lblCurrentQty.Text) > CnvtTextToInteger(txtQuantity.Text)) Then
                    ''Lighten - check to see if can take lighten if signal not new
                    If modPosSizes.tPosSize.Editing = False And TTMSignal() = False Then
                        If tBuyDetails.bAllSold = False Then
                            ' CanTakeLighten is consulted only for a new entry on an open trade
                            ' whose signal fails TTMSignal; a False result keeps the dialog open
                            ' without saving.
                            If CanTakeLighten(m_lBuyID, lblShareCode.Text, 0) = False Then
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Reaching here means validation passed and the lighten check did not block.
                SaveSellProspect()

                CancelPressed = False
                Me.Close()

            End If

		End If
	End Sub
	
	Private Sub btnPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintForm.Click

        PrintForm(Me, True)
		
	End Sub
	
	''' <summary>
	''' Commit writes the actual sell, may create a series, and closes with DialogResult.OK so the
	''' caller can tell a commit from a cancel.
	''' </summary>
	Private Sub cmdCommit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommit.Click
        Dim lExit As Short
		
		bCommitPressed = True
		If Validate_Renamed Then

            If ValidateTransaction(m_TradeValueStructure, bCommitPressed, Enumerators.TransactionType.Sell, 1, 100) Then

                If CnvtTextToDouble(txtSellPerc.Text) <> 100 Or (tBuyDetails.bAllSold And modPosSizes.tPosSize.Editing = True And CnvtTextToInteger(lblCurrentQty.Text) > CnvtTextToInteger(txtQuantity.Text)) Then
                    ''Lighten - check to see if can take lighten if signal not new
                    If modPosSizes.tPosSize.Editing = False And TTMSignal() = False Then
                        If tBuyDetails.bAllSold = False Then
                            ' Unlike Save, Commit passes 1 to CanTakeLighten when the loaded
                            ' position is flagged as a lighten, and 0 otherwise.
                            If modPosSizes.tPosSize.IsLighten Then
                                lExit = 1
                            End If
                            If CanTakeLighten(m_lBuyID, lblShareCode.Text, lExit) = False Then
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' SaveSell writes the sell and updates the buy's AllSold and Interest columns. The
                ' series step afterwards runs only for new sells, not edits.
                SaveSell()
                If tPortSettings.AutoCreateSeries = True And TransactionType <> Enumerators.TransactionType.Edit Then
                    CreateSeriesCurrentHoldings(False, False)
                End If

                CancelPressed = False
                ' The clipboard is emptied once the sell is committed.
                System.Windows.Forms.Clipboard.Clear()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

            End If
			
		End If
	End Sub
	
    ''' <summary>
    ''' F1 opens the help; no other key is handled here.
    ''' </summary>
    Private Sub frmSell_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Select Case KeyCode

            Case System.Windows.Forms.Keys.F1
                GetGALDEVIOHelp()

        End Select
    End Sub

    ''' <summary>
    ''' Order matters here. The structures that module routines use to reach the controls are set
    ''' before GetBuyDetails and GetTradeSequence run. tPosSize is rebuilt before the mode is
    ''' chosen. bOnLoad brackets everything so the handlers fired by assignments here skip their
    ''' planned-percentage recalculations.
    ''' </summary>
    Private Sub frmSell_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset
        Dim sSQL As String
        ' This local hides the field of the same name, so values computed during Load go to the
        ' labels and text box but not into the field.
        Dim fPlannedSellPerc As Double

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Assume sell date as today and when a buy exists assume the buy date.
        ' Can only sell if the buy is more than one day old.

        CultureHelper.RegionalizeDatePicker(DTPicker1)
        ' Overwritten below with a reformatted today, and again by the mode branches that take a
        ' date from a row or a prospect.
        DTPicker1.Value = Today

        bOnLoad = True

        Me.Text = "New Sell - " & tPortSettings.PortfolioName

        ' A fresh PositionSize per dialog, so flags such as Editing and AutoCalcQty from an
        ' earlier form do not carry over.
        tPosSize = New PositionSize

        LoadExitSignalsCombo()
        SetAutoComplete(cmbExitSignal)

        ' Must precede GetBuyDetails and GetTradeSequence, which receive m_TradeValueStructure and
        ' act on the controls it references.
        SetTradeValueStructure()
        SetPosSizeStructure()

        ' Margin labels are shown only when the portfolio is leveraged and its exchange is enabled
        ' for leverage.
        If tPortSettings.Leveraged And ExchangeEnabledForLeverage(tPortSettings.MarketID) = True Then
            lblMV.Visible = True
            lblMarginValue.Visible = True
        End If

        ' Under MaximumTradeRiskReward the interest field is hidden, and LoadExitSignalsCombo
        ' lists the other signal set.
        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MaximumTradeRiskReward Then
            Label29.Visible = False
            txtInterest.Visible = False
        End If

        ''Orig sell qty
        lOrigSellQty = 0

        ' Round-trips today through g_sDateFormat so the picker holds a date-only value in the
        ' regional format.
        DTPicker1.Value = CDate(Format(Today, g_sDateFormat))

        ' Edit and EditProspect turn off auto-calculation and load stored values. Create and
        ' CreateFromProspect turn it on so quantity and brokerage follow the sell percentage and
        ' price.
        Select Case TransactionType
            Case Enumerators.TransactionType.Edit

                ''edit sell
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = True
                tPosSize.FullPositionSize = True

                cmdSave.Visible = False
                cmdCommit.Text = "&Save"
                Me.Text = "Edit Sell - " & tPortSettings.PortfolioName

                ' Loads the sell row to edit; UpdatePosSizeVariables also reads its islighten flag
                ' and keeps its quantity and date as baselines.
                sSQL = "SELECT * FROM tblSells WHERE ID = " & m_lSellID
                rs = dbRalsaVel.OpenRecordset(sSQL)
                ' Sell rows carry TransactionDate, hence ProspectTransaction False; bSkipLighten
                ' False reads islighten.
                UpdatePosSizeVariables(rs, False, False)
                rs.Close()

                ' Falls back to index 0 when the stored signal name is not in the combo, for
                ' example "Other" from GetExitSignal under a signal set that lacks it.
                Call SelectSellSignal(tPosSize.ExitSignal)

            Case (Enumerators.TransactionType.EditProspect)

                ''edit prospect
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = True
                tPosSize.FullPositionSize = True

                sSQL = "SELECT * FROM tblProspects WHERE ID = " & m_lProspectID
                rs = dbRalsaVel.OpenRecordset(sSQL)
                ' Prospect rows are read through their Date column, and their islighten is
                ' skipped.
                UpdatePosSizeVariables(rs, True, True)

                tPosSize.Comments = rs.Fields("Comments").Value
                ' Suppresses txtInterest_TextChanged so that loading the stored interest does not
                ' trigger a full recalculation.
                tPosSize.DisableOnChange = True
                txtInterest.Text = Format(rs.Fields("Interest").Value, g_sFormatPrice)
                tPosSize.Interest = CnvtTextToDouble(txtInterest.Text)
                ' UpdateSellFields below can rewrite txtInterest, so the stored value is held here
                ' and restored after it.
                tempInterest = tPosSize.Interest
                tPosSize.DisableOnChange = False

                rs.Close()

                Call SelectSellSignal(tPosSize.ExitSignal)

            ' ProspectInfo is optional in this mode; without it the price starts at 0 and the
            ' default date of today stays.
            Case Enumerators.TransactionType.Create

                ''new sell prospect from buy form
                tPosSize.AutoCalcQty = True
                tPosSize.AutoCalcBrok = True
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True
                tPosSize.Price = 0
                tPosSize.Quantity = 0
                tPosSize.Brokerage = 0
                tPosSize.Comments = ""

                ' The sell is dated the trading day after the prospect's signal date.
                If Not (ProspectInfo Is Nothing) Then
                    DTPicker1.Value = CDate(Format(GetNextTradingDay(ProspectInfo.SignalDate), g_sDateFormat))
                    tPosSize.Price = ProspectInfo.Price
                    SelectSellSignal(ProspectInfo.GALDEVIOEntryName)
                    tPosSize.ExitSignal = ProspectInfo.GALDEVIOEntryName
                End If

            ' This mode reads ProspectInfo unconditionally, so the first constructor must be given
            ' a prospect here.
            Case Enumerators.TransactionType.CreateFromProspect

                ''new sell from prospect signal
                tPosSize.AutoCalcQty = True
                tPosSize.AutoCalcBrok = True
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True

                ' The buy is found from the share code, since a prospect built this way carries no
                ' buy id.
                m_lBuyID = GetOpenBuyID(ProspectInfo.ShareCode)
                tBuyDetails.lBuyID = m_lBuyID

                DTPicker1.Value = CDate(Format(GetNextTradingDay(ProspectInfo.SignalDate), g_sDateFormat))

                'prospect entry price should equal next days open
                tPosSize.Price = ProspectInfo.Price
                tPosSize.Quantity = ProspectInfo.Quantity
                tPosSize.Brokerage = ProspectInfo.Brokerage
                tPosSize.Comments = ProspectInfo.Comments
                tPosSize.ExitSignal = ProspectInfo.GALDEVIOEntryName
                Call SelectSellSignal(tPosSize.ExitSignal)

        End Select

        ' Fills tBuyDetails, including the quantities shown in lblCurrentQty and lblMaxQty that
        ' the percentage logic below reads.
        GetBuyDetails(m_TradeValueStructure, tBuyDetails)
        m_lBuyID = tBuyDetails.lBuyID
        ' dEditDate is passed so the sequence check can treat the row being edited as its own
        ' date.
        GetTradeSequence(m_TradeValueStructure, tBuyDetails, dEditDate, -1, TransactionType)


        ' For a new entry, a missing signal or a quantity at or above the current holding means
        ' selling 100%. Otherwise the planned percentage comes from the signal. Example: quantity
        ' 1000 with current 1000 gives 100; quantity 0 with a signal gives GetSellPercentage's
        ' value.
        If tPosSize.Editing = False Then
            bManSellPerc = True
            If Trim(tPosSize.ExitSignal) <> "" Then
                If tPosSize.Quantity >= CnvtTextToInteger(lblCurrentQty.Text) Then
                    fPlannedSellPerc = 100
                Else
                    ''start with planned sell %
                    fPlannedSellPerc = modPosSizes.GetSellPercentage(tPosSize.ExitSignal, lblHistory.Text)
                End If
            Else
                fPlannedSellPerc = 100
            End If
        Else
            ' Edits derive the percentage from the loaded quantity instead of the signal.
            fPlannedSellPerc = GetEditSellPercentage()
        End If

        lblSellPercPlanned.Text = Format(fPlannedSellPerc, "0.00")
        ' With bManSellPerc True for new entries, this assignment runs ManualSellPercCalcs through
        ' txtSellPerc_TextChanged and fills quantity, brokerage and trade value.
        txtSellPerc.Text = Format(fPlannedSellPerc, "0.00")

        ' Uses ctrlControl, which is Nothing at this point, so UpdateSellFields treats the call as
        ' not coming from any one field.
        UpdateSellFields(ctrlControl)

        ' Only EditProspect sets tempInterest, so this restores a prospect's stored interest after
        ' the recalculation.
        If tempInterest <> 0 Then
            tBuyDetails.fInterest = tempInterest
            tPosSize.Interest = tempInterest
        End If

        ''Sell prospects - for non interest edits, must refresh interest value for new date
        ''Also if buying a prospect need to get the latest interest value
        If TransactionType <> Enumerators.TransactionType.Create And TransactionType <> Enumerators.TransactionType.CreateFromProspect Then
            ' Interest is taken from the buy for edits; the two create modes leave it to
            ' CalculateInterest.
            txtInterest.Text = Format(tBuyDetails.fInterest, g_sFormatPrice)
            CalculatePL()
        End If

        ' An edited prospect behaves like a new entry after loading, so later field changes
        ' auto-calculate.
        If TransactionType = Enumerators.TransactionType.EditProspect Then
            tPosSize.Editing = False
        End If

        ' Entry risk labels are hidden under both maximum-trade-risk rules.
        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MaximumTradeRiskReward Or tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MaximumTradeRisk Then
            lblEntryRisk.Visible = False
            lblERisk.Visible = False
        End If

        ' Read by GetSellPercentage when the exit signal later changes.
        lblHistory.Text = TradeHistroy.GetTradeHistroy(m_lBuyID)

        ' Cleared only at the end, so every handler fired during Load saw it as True.
        bOnLoad = False
        txtComments.Text = tPosSize.Comments

        Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub

    ''' <summary>
    ''' The money-management rule chooses which range of tblGALDEVIOExitSignals fills the combo.
    ''' </summary>
    Private Sub LoadExitSignalsCombo()

        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.MaximumTradeRiskReward Then
            LoadETFExitSignals()
        Else
            LoadGALDEVIOExitSignals()
        End If

    End Sub

    ''' <summary>
    ''' Lists signals with ID below 1000 by name; ID 313 is listed only when the market is enabled
    ''' for leverage.
    ''' </summary>
    Private Sub LoadGALDEVIOExitSignals()
        ''load exit signals to combo
        Dim rs As DAO.Recordset

        cmbExitSignal.Items.Clear()

        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOExitSignals WHERE ID < 1000 ORDER BY Name")
        Do While Not rs.EOF
            If rs.Fields("ID").Value = 313 Then
                ''Lighten trade
                If ExchangeEnabledForLeverage(tPortSettings.MarketID) = True Then
                    cmbExitSignal.Items.Add(rs.Fields("Name").Value)
                End If
            Else
                cmbExitSignal.Items.Add(rs.Fields("Name").Value)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Lists signals with ID 1000 or more, then appends "Other" and "Holidays" after the sorted
    ''' names.
    ''' </summary>
    Private Sub LoadETFExitSignals()
        ''load exit signals to combo
        Dim rs As DAO.Recordset

        cmbExitSignal.Items.Clear()

        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblGALDEVIOExitSignals ORDER BY Name")
        Do While Not rs.EOF
            If rs.Fields("ID").Value >= 1000 Then
                cmbExitSignal.Items.Add(rs.Fields("Name").Value)
            End If
            rs.MoveNext()
        Loop

        ' These two entries have no row in this query, so GetExitSignalID resolves them elsewhere.
        cmbExitSignal.Items.Add("Other")
        cmbExitSignal.Items.Add("Holidays")

        rs.Close()
        rs = Nothing
    End Sub

	''' <summary>
	''' Checks run in order and stop at the first failure, which shows a message: signal chosen,
	''' quantity within what is held, date unique, full-sale ordering, then edited quantity.
	''' CheckEditQty may write to tblBuys, so it stays last.
	''' </summary>
	Private Function Validate_Renamed() As Boolean
        Dim lHeldQty As Integer
        Dim lSellAbleQty As Integer

        lSellAbleQty = CnvtTextToInteger(lblCurrentQty.Text)

		' An empty combo text or free typing with no match leaves SelectedIndex at -1.
		If cmbExitSignal.SelectedIndex = -1 Then
            MsgBox("Please select an exit signal", MsgBoxStyle.Exclamation, "Selection Required")
			cmbExitSignal.Focus()
            Return False
		Else
            ' New entries are checked against the held quantity shown on the form. Example: 1200
            ' requested with 1000 held is refused.
            If lSellAbleQty < tPosSize.Quantity And TransactionType <> Enumerators.TransactionType.Edit Then
                MsgBox("You can not sell " & CStr(tPosSize.Quantity) & " shares when there are only " & CStr(lSellAbleQty) & " available.", MsgBoxStyle.Exclamation)
                txtQuantity.Focus()
                Return False
			Else
                ' Edits recompute what is held with the sell's own quantity added back. lHeldQty
                ' stays 0 for other modes and is then passed to CanSellAllHoldings, which returns
                ' True early for them.
                If TransactionType = Enumerators.TransactionType.Edit Then
                    lHeldQty = GetCurrentQty(m_lBuyID)
                    If tPosSize.Quantity > lHeldQty Then
                        MsgBox("You can not sell " & CStr(tPosSize.Quantity) & " shares when there are only " & CStr(lHeldQty) & " available.", MsgBoxStyle.Exclamation)
                        txtQuantity.Focus()
                        Return False
                    End If
				End If

                If IsDateUnique() = False Then
                    Return False
				End If
				
                ' lHeldQty here is the edit's available quantity, or 0 for other modes.
                If CanSellAllHoldings(m_lBuyID, DTPicker1.Value, lHeldQty) = False Then
                    MsgBox("You can not sell 100% of the current holdings as there " & vbLf & "is at least 1 transaction after " & CStr(DTPicker1.Value), MsgBoxStyle.Information)
                    Return False
				End If
				
                Return CheckEditQty()

			End If
		End If
	End Function
	
	''' <summary>
	''' Runs only for edits whose quantity changed from the loaded value. It matters only when the
	''' buy is closed, where any change reopens the trade after the user confirms.
	''' </summary>
	Private Function CheckEditQty() As Boolean
		''this routine updates the buys table if editing the quanity takes the quantity to 0
		Dim lNewQty As Integer
		Dim sSQL As String
		
        lNewQty = CnvtTextToInteger(txtQuantity.Text)
		
		' lOrigSellQty is 0 for new entries, so this branch is edit-only.
		If (TransactionType = Enumerators.TransactionType.Edit) And (lOrigSellQty <> 0) And (lOrigSellQty <> lNewQty) Then
			If tBuyDetails.bAllSold Then
				' Example: original 1000 and new 800 reports a reduction of 200.
				If MsgBox("This is a closed trade." & vbLf & vbLf & "You are attempting to reduce the quantity of this transaction by " & CStr(lOrigSellQty - lNewQty) & " which will marked the trade as Open." & vbCrLf & vbCrLf & "Do you wish to continue with this change?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If CanTakeLighten(m_lBuyID, lblShareCode.Text, 1) = False Then
                        Return False
                    End If
                    ' Reopens the buy only where its Interest is 0; the write happens at
                    ' validation, before the sell is saved.
                    sSQL = "UPDATE tblBuys SET AllSold = False WHERE ID = " & m_lBuyID & " AND Interest = 0"
                    dbRalsaVel.Execute(sSQL)
                    ' Passes False so the sells are rechecked with the trade open again.
                    CheckAllSells(m_lBuyID, False)
                    Return True
				Else
                    Return False
				End If
			End If
		End If
        Return True
    End Function
	
    ''' <summary>
    ''' Writes or updates the sell row, then recomputes the position as of today to decide whether
    ''' the buy is now fully sold. It stores that and the interest on the buy, and removes an edited
    ''' prospect.
    ''' </summary>
    Private Sub SaveSell()
        Dim tPyrDetails As tPyrDetails
        ' -1 is passed through to CalcPyramidsAndLightnenig, which fills tPyrDetails.
        Dim dAvailQty As Double = -1
        Dim fAvgPrice As Double
        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim bAllSold As Boolean

        ' Edit opens the existing row by id; other modes append a new row.
        If TransactionType = Enumerators.TransactionType.Edit Then
            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblSells WHERE tblSells.ID = " & m_lSellID)
            rs.Edit()
        Else
            rs = dbRalsaVel.OpenRecordset("tblSells")
            rs.AddNew()
        End If

        With rs
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("BuyID").Value = m_lBuyID
            .Fields("TransactionDate").Value = DTPicker1.Value
            .Fields("Date").Value = DTPicker1.Value
            ' Stores the signal's id, not its name, resolved from the combo text.
            .Fields("GALDEVIOExitID").Value = GetExitSignalID(cmbExitSignal.Text)
            .Fields("Quantity").Value = CnvtTextToInteger(txtQuantity.Text)
            .Fields("Price").Value = CnvtTextToDouble(txtPrice.Text)
            .Fields("BROKERAGE").Value = CnvtTextToDouble(txtBrokerage.Text)
            .Fields("Comments").Value = txtComments.Text
            .Update()
            .Close()
        End With

        ' Stays False unless the totals below net to zero.
        bAllSold = False

        With tPyrDetails

            CalcPyramidsAndLightnenig(m_lBuyID, Today, tPyrDetails, fAvgPrice, "", False, dAvailQty, -1, -1)

            ' Bought plus original quantity minus sold. Example: 1000 + 500 - 1500 = 0 marks the
            ' buy all sold.
            If ((.lBuyQty + .lOrigQty) - (.lSellQty)) = 0 Then
                bAllSold = True
            End If

        End With

        ' The interest on the form is written to the buy together with the AllSold flag.
        sSQL = "UPDATE tblBuys SET AllSold = " & bAllSold & ", Interest = " & CnvtTextToDouble(txtInterest.Text) & " WHERE ID = " & m_lBuyID

        dbRalsaVel.Execute(sSQL)

        ' Passes the new AllSold state for the buy's sells to be rechecked.
        CheckAllSells(m_lBuyID, bAllSold)

        ' A prospect committed as a sell is removed, so it is not listed twice.
        If TransactionType = Enumerators.TransactionType.EditProspect Then
            ''Deleting from prospect table if prospect edited into a buy.
            sSQL = "DELETE FROM tblprospects WHERE ID = " & m_lProspectID
            dbRalsaVel.Execute(sSQL)
        End If

        ' Runs last so the totals include the sell just written.
        CalculatePortfolioValue()

    End Sub
		
	''' <summary>
	''' Restores full-position auto-calculation. It drops a manual brokerage and resets the sell
	''' percentage to the signal's planned value, or 100 with no signal.
	''' </summary>
	Private Sub picFull_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picFull.Click
        tPosSize.FullPositionSize = True
        tPosSize.AutoCalcBrok = True
		tPosSize.AutoCalcQty = True
		bManualBrok = False
		''selecting full position size.
		picArrowPS.Visible = True
		' No selected signal means a full sale.
		If cmbExitSignal.SelectedIndex = -1 Then
            fPlannedSellPerc = 100
		Else
            fPlannedSellPerc = modPosSizes.GetSellPercentage(tPosSize.ExitSignal, lblHistory.Text)
		End If
		lblSellPercPlanned.Text = Format(fPlannedSellPerc, "0.00")
		bManSellPerc = True
        tPosSize.DisableOnChange = False
		' Routes through txtSellPerc_TextChanged either way; with bManSellPerc True, the quantity
		' is recomputed from the percentage.
		If fPlannedSellPerc <> CnvtTextToDouble(txtSellPerc.Text) Then
			txtSellPerc.Text = fPlannedSellPerc
		Else
			Me.txtSellPerc_TextChanged(txtSellPerc, New System.EventArgs())
		End If
	End Sub
	
	''' <summary>
	''' Gives the picture a pressed look while the mouse button is down.
	''' </summary>
	Private Sub picFull_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseDown
		picFull.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
	End Sub
	
	Private Sub picFull_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picFull.MouseUp
		picFull.BorderStyle = System.Windows.Forms.BorderStyle.None
	End Sub
	
	''' <summary>
	''' Tracks the focused field and selects its text for overtyping.
	''' </summary>
	Private Sub txtbrokerage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Enter
		ctrlControl = txtBrokerage
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' NumbersAndDecimal returning 0 rejects the key; KeyChar becomes Chr(0) and Handled stops it
    ''' reaching the box.
    ''' </summary>
    Private Sub txtBrokerage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokerage.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats to g_sFormatPrice on leave; a blank box stays blank.
    ''' </summary>
    Private Sub txtBrokerage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.Leave
        If Trim(txtBrokerage.Text) <> "" Then
            txtBrokerage.Text = Format(CnvtTextToDouble(txtBrokerage.Text), g_sFormatPrice)
        End If
    End Sub

	''' <summary>
	''' Changes made under DisableOnChange, for example by FormatField, are ignored here.
	''' </summary>
	Private Sub txtInterest_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.TextChanged
		ctrlControl = txtInterest
        If tPosSize.DisableOnChange = False Then
            tPosSize.Interest = CnvtTextToDouble(txtInterest.Text)
            UpdateSellFields(ctrlControl)
        End If
        ctrlControl = Nothing
    End Sub

    Private Sub txtInterest_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.Enter
        ctrlControl = txtInterest
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' A typed digit or decimal point clears AutoCalcQty.
    ''' </summary>
    Private Sub txtInterest_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInterest.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        Else
            tPosSize.AutoCalcQty = False
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Interest is shown in the currency format on leave, while UpdateSellFields formats it as a
    ''' price.
    ''' </summary>
    Private Sub txtInterest_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.Leave
        If Trim(txtInterest.Text) <> "" Then
            txtInterest.Text = Format(CnvtTextToDouble(txtInterest.Text), g_sFormatCurrency)
        End If
    End Sub

	''' <summary>
	''' Records the sell percentage box as the active field and selects its text.
	''' </summary>
	Private Sub txtSellPerc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSellPerc.Enter
		ctrlControl = txtSellPerc
        HilightText(ctrlControl)
	End Sub
	
    Private Sub txtPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrice.KeyDown

    End Sub

	''' <summary>
	''' A new price triggers a quantity recalculation from the sell percentage only when AutoCalcQty
	''' is on and Load is finished.
	''' </summary>
	Private Sub txtPrice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.TextChanged

		ctrlControl = txtPrice
		If tPosSize.DisableOnChange = False Then
            tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
			' Clearing bManSellPerc afterwards makes the next txtSellPerc change go through
			' UpdateSellFields instead.
			If tPosSize.AutoCalcQty = True And bOnLoad = False Then
				ManualSellPercCalcs()
				bManSellPerc = False
			End If
			UpdateSellFields(ctrlControl)
		End If
        ctrlControl = Nothing
    End Sub

    Private Sub txtPrice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Enter
        ctrlControl = txtPrice
        HilightText(ctrlControl)
	End Sub

    ''' <summary>
    ''' Filters keys and limits the price to 7 decimal places when typing after the point.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim lDecPlace As Short

        If NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        Else
            ' InStr is 1-based, so lDecPlace is the index just past the point in 0-based caret
            ' terms.
            lDecPlace = InStr(1, txtPrice.Text, ".")

            If lDecPlace > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                ' Only the caret after the point counts. Example: in "1.5" lDecPlace is 2, so a
                ' caret at 2 or later is limited, while at 1 digits can still go before the point.
                If txtPrice.SelectionStart >= lDecPlace Then
                    ' Example: "1.2345678" is 9 long with the point at 2, so 9 - 2 = 7 and the key
                    ' is refused.
                    If Len(txtPrice.Text) - lDecPlace >= 7 Then
                        MsgBox("A maximum of 7 decimal places is allowed for the sell price.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        KeyAscii = 0
                        bAddPrice = False
                        GoTo EventExitSub
                    End If
                End If
            End If

            bAddPrice = True

        End If

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	''' <summary>
	''' Rounds the display to g_sFormatPrice7Dec, matching the 7-place typing limit.
	''' </summary>
	Private Sub txtPrice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Leave
		If Trim(txtPrice.Text) <> "" Then
            txtPrice.Text = Format(CnvtTextToDouble(txtPrice.Text), g_sFormatPrice7Dec)
        End If
	End Sub
	
	''' <summary>
	''' Commas are stripped before the size check, so a formatted "1,000" reads as 1000.
	''' </summary>
	Private Sub txtQuantity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.TextChanged
        Dim sNewQuantity As String = Replace(txtQuantity.Text, ",", "")

        If Trim(sNewQuantity) <> "" Then
            If CDbl(sNewQuantity) > 999999999 Then
                MsgBox("You can not enter a quantity greater than 999,999,999", MsgBoxStyle.Exclamation)
                ' Drops the last character, which raises this handler again with the shorter text.
                txtQuantity.Text = Strings.Left(txtQuantity.Text, Len(txtQuantity.Text) - 1)
                Exit Sub
            End If
        End If

        ' Updates tPosSize and the fields, then recomputes interest, since a full-quantity sale
        ' can attract it.
        If tPosSize.DisableOnChange = False Then
            ctrlControl = txtQuantity
            tPosSize.Quantity = CnvtTextToDouble(txtQuantity.Text)
            UpdateSellFields(ctrlControl)
            ctrlControl = Nothing
            CalculateInterest()
        End If

        ''''' NEW CODE FOR INCLUDING SELL % UPDATE

        If tPosSize.Editing = False Then
            ' For new entries, unless a percentage was just typed, the percentage is derived from
            ' the quantity.
            If Trim(txtQuantity.Text) <> "" Then
                If CnvtTextToInteger(txtQuantity.Text) <> 0 Then
                    If bManSellPerc = False Then
                        Dim bOrig As Boolean
                        bOrig = tPosSize.DisableOnChange
                        ' Suppresses txtSellPerc_TextChanged so writing the percentage does not
                        ' recompute the quantity in a loop.
                        tPosSize.DisableOnChange = True
                        Dim qty As Integer = CnvtTextToInteger(lblMaxQty.Text)
                        Dim CurrentQty As Integer = CnvtTextToInteger(lblCurrentQty.Text)
                        ' Below the holding, the percentage is of lblMaxQty; otherwise it is of
                        ' the current holding. Example: max 2000 and current 1000 gives 250 as
                        ' 12.50%, and 1000 as 100.00%.
                        If CnvtTextToInteger(txtQuantity.Text) < CurrentQty Then
                            txtSellPerc.Text = Format((CnvtTextToInteger(txtQuantity.Text) / qty) * 100, "0.00")
                            picMaxQty.Visible = True
                            picCurrQty.Visible = False
                        Else
                            txtSellPerc.Text = Format((CnvtTextToInteger(txtQuantity.Text) / CurrentQty) * 100, "0.00")
                            picMaxQty.Visible = False
                            picCurrQty.Visible = True
                        End If

                        ' Converted as an integer, so 12.50 is stored as a whole number in
                        ' SellPerc here.
                        tPosSize.SellPerc = CnvtTextToInteger(txtSellPerc.Text)
                        CalculatePL()
                        tPosSize.DisableOnChange = bOrig
                    End If

                End If
            End If
        End If

	End Sub

    ''' <summary>
    ''' Any change outside DisableOnChange counts as manual brokerage.
    ''' </summary>
    Private Sub txtBrokerage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBrokerage.TextChanged
        If tPosSize.DisableOnChange = False Then
            ctrlControl = txtBrokerage
            tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
            ' bManualBrok stops UpdateSellFields from turning AutoCalcBrok back on; picFull_Click
            ' clears it.
            tPosSize.AutoCalcBrok = False
            bManualBrok = True
            UpdateSellFields(ctrlControl)
            ctrlControl = Nothing
        End If
    End Sub
	
    Private Sub txtQuantity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQuantity.Enter
        ctrlControl = txtQuantity
        HilightText(ctrlControl)
	End Sub
	
	''' <summary>
	''' Public so it can be called from outside as well as by the Save button. It inserts or updates
	''' a prospect row, then copies the interest onto the buy.
	''' </summary>
	Public Sub SaveSellProspect()
		Dim sSQL As String
		Dim rs As DAO.Recordset
		
		' EditProspect updates the loaded prospect row; other modes append a new one.
		If TransactionType = Enumerators.TransactionType.EditProspect Then
			sSQL = "SELECT * FRom tblProspects WHERE ID = " & m_lProspectID
			rs = dbRalsaVel.OpenRecordset(sSQL)
			rs.Edit()
		Else
			rs = dbRalsaVel.OpenRecordset("tblProspects")
			rs.AddNew()
		End If
		
		With rs
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("Date").Value = DTPicker1.Value
			.Fields("Quantity").Value = CnvtTextToInteger(txtQuantity.Text)
            .Fields("Price").Value = CnvtTextToDouble(txtPrice.Text)
            .Fields("Comments").Value = txtComments.Text
            ' Columns this dialog does not collect get constant values. GALDEVIOEntryID and ATRVE are
            ' written as text.
            .Fields("TradeType").Value = 300
			.Fields("BuyID").Value = m_lBuyID
            .Fields("GALDEVIOExitID").Value = GetExitSignalID(cmbExitSignal.Text)
			.Fields("BROKERAGE").Value = CnvtTextToDouble(txtBrokerage.Text)
			.Fields("Interest").Value = CnvtTextToDouble(Me.txtInterest.Text)
            ''New fields added June 2010
            .Fields("GALDEVIOEntryID").Value = "200"
            .Fields("ATRVE").Value = "1"
            .Fields("TradeRiskID").Value = 100
            .Fields("ShareCapCategory").Value = 0
            .Fields("SectorRiskHigh").Value = False
            .Fields("MarketRiskHigh").Value = False
            .Fields("Liquidity").Value = 0
            .Fields("ZeroVolumeDays").Value = 0
			.Update()
			.Close()
		End With
		rs = Nothing
		
		' Keeps the buy's interest the same as the prospect's.
		sSQL = "UPDATE tblBuys SET Interest = " & CnvtTextToDouble(txtInterest.Text) & " WHERE ID = " & m_lBuyID
		
        dbRalsaVel.Execute(sSQL)

	End Sub

	''' <summary>
	''' Quantity accepts digits only through NumbersOnly, and typing turns off AutoCalcQty.
	''' </summary>
	Private Sub txtQuantity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersOnly(KeyAscii) = 0 Then

            KeyAscii = 0

        Else

            tPosSize.AutoCalcQty = False

        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Blocks an edit that sells everything if any pyramid on or after the sell date, or any later
    ''' sell, exists for the buy. Other modes, closed trades, and quantities below lAvailQty pass at
    ''' once.
    ''' </summary>
    Function CanSellAllHoldings(ByVal BuyID As Integer, ByVal dSellDate As Date, ByVal lAvailQty As Integer) As Boolean
        Dim rs As DAO.Recordset
        Dim sSQL As String

        ' Reaching past this means an edit of an open trade selling at least what is available.
        If TransactionType <> Enumerators.TransactionType.Edit Or tBuyDetails.bAllSold Or (CnvtTextToInteger(txtQuantity.Text) < lAvailQty) Then
            Return True
        End If

        ''check for buy and sells after this date
        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & BuyID & " and date >= " & CLng(dSellDate.ToOADate)
        ' Dates are compared as the OADate rounded to a whole day; pyramids use >= and sells use
        ' >.
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not rs.EOF Then
            CanSellAllHoldings = False
            rs.Close()
        Else
            rs.Close()
            rs = Nothing
            sSQL = "SELECT * FROM tblSells WHERE BuyID = " & BuyID & " and date > " & CLng(dSellDate.ToOADate)
            rs = dbRalsaVel.OpenRecordset(sSQL)
            If Not rs.EOF Then
                CanSellAllHoldings = False
                rs.Close()
            Else
                rs.Close()
                rs = Nothing
                CanSellAllHoldings = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Held quantity for an edit: the buy's quantity plus all pyramids, minus every other sell on
    ''' the buy. The sell being edited is excluded. Example: 1000 + 500 - 300 = 1200.
    ''' </summary>
    Function GetCurrentQty(ByVal BuyID As Integer) As Integer
        Dim rs As DAO.Recordset
        Dim sSQL As String
        Dim lHeldQty As Integer

        ''If editing a buy or sell
        ''calculate max sell quantity
        lHeldQty = tBuyDetails.lQty

        ' Sum returns NULL when no rows match, hence the IsDBNull checks.
        sSQL = "SELECT Sum(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & BuyID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not IsDBNull(rs.Fields("Qty").Value) Then
            lHeldQty = lHeldQty + rs.Fields("Qty").Value
        End If
        rs.Close()
        rs = Nothing
        ' Excluding m_lSellID adds the edited sell's own quantity back into what is available.
        sSQL = "SELECT Sum(Quantity) as Qty FROM tblSells WHERE BuyID = " & BuyID & " AND ID <> " & m_lSellID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not IsDBNull(rs.Fields("Qty").Value) Then
            lHeldQty = lHeldQty - rs.Fields("Qty").Value
        End If
        rs.Close()
        rs = Nothing

        GetCurrentQty = lHeldQty

    End Function

    ''' <summary>
    ''' Hides the position-size arrows; UpdateSellFields calls it after each recalculation.
    ''' </summary>
    Public Sub HideImages()

        picArrowPS.Visible = False

        If picArrowAvailGreen.Visible = True Then
            picArrowAvailGreen.Visible = False
        End If

        If picArrowMax.Visible = True Then
            picArrowMax.Visible = False
        End If

        If picAvail.Visible = True Then
            picAvail.Visible = False
        End If

        If picArrowBrokerage.Visible = True Then
            picArrowBrokerage.Visible = False
        End If

        If picArrowTotal.Visible = True Then
            picArrowTotal.Visible = False
        End If

        If picArrowAvailRed.Visible = True Then
            picArrowAvailRed.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Typing a percentage or resetting the position turns on AutoCalcQty. With bManSellPerc set,
    ''' the quantity is recomputed from the percentage once; otherwise the shared recalculation
    ''' runs.
    ''' </summary>
    Private Sub txtSellPerc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSellPerc.TextChanged
        ctrlControl = txtSellPerc
        If tPosSize.DisableOnChange = False Then
            tPosSize.AutoCalcQty = True
            tPosSize.SellPerc = CnvtTextToDouble(txtSellPerc.Text)
            If bManSellPerc = True Then
                ManualSellPercCalcs()
                bManSellPerc = False
            Else
                UpdateSellFields(ctrlControl)
            End If
            CalculateInterest()
        End If
        ctrlControl = Nothing
    End Sub
	
	''' <summary>
	''' A non-numeric interest box, including an empty one, counts as 0.
	''' </summary>
	Public Sub GetInterestValue()
        If IsNumeric(txtInterest.Text) Then
            tPosSize.Interest = CnvtTextToDouble(txtInterest.Text)
        Else
            tPosSize.Interest = 0
        End If
    End Sub
	
	''' <summary>
	''' Derives exposure, margin, brokerage and trade value from quantity and price. Example: 500 at
	''' 10 gives exposure 5000; with MVRPerc 50, margin is 2500; trade value is 5000 minus brokerage
	''' minus interest.
	''' </summary>
	Function SellTransactionValues() As Boolean
        Try
            tPosSize.Exposure = tPosSize.Quantity * tPosSize.Price
            ' Either quantity or price being positive counts as a valid trade, even if exposure is
            ' 0.
            If tPosSize.Quantity > 0 Or tPosSize.Price > 0 Then
                tPosSize.Margin = tPosSize.Exposure * (tPosSize.MVRPerc / 100)
                tPosSize.Brokerage = ExactBrokerage(tPosSize.Exposure)
                tPosSize.TradeValue = tPosSize.Exposure - tPosSize.Brokerage - tPosSize.Interest
                Return True
            Else
                tPosSize.Exposure = 0
                tPosSize.Margin = 0
                ' A manual brokerage is kept when the values are cleared.
                If tPosSize.AutoCalcBrok Then
                    tPosSize.Brokerage = 0
                End If
                tPosSize.TradeValue = 0
                Return False
            End If
        Catch excp As Exception
            MsgBox("Error " & Err.Number & " (" & excp.Message & ") in procedure SellTransactionValues of Form frmBuy" & vbLf & vbLf & "Please contact Contoso Software with this error message", MsgBoxStyle.Exclamation)
        End Try
    End Function
	
    ''' <summary>
    ''' Copies a sell or prospect row into tPosSize and the picker, and records dEditDate and
    ''' lOrigSellQty as the baselines for later validation.
    ''' </summary>
    Sub UpdatePosSizeVariables(ByRef rs As DAO.Recordset, ByVal bSkipLighten As Boolean, ByVal ProspectTransaction As Boolean)
        With rs
            tBuyDetails.lBuyID = .Fields("BuyID").Value
            If ProspectTransaction = True Then
                DTPicker1.Value = CDate(Format(.Fields("Date").Value, g_sDateFormat))
            Else
                DTPicker1.Value = CDate(Format(.Fields("TransactionDate").Value, g_sDateFormat))
            End If
            dEditDate = DTPicker1.Value
            tPosSize.Price = .Fields("Price").Value
            tPosSize.Quantity = .Fields("Quantity").Value
            tPosSize.Brokerage = .Fields("BROKERAGE").Value
            tPosSize.Comments = .Fields("Comments").Value
            tPosSize.ExitSignal = GetExitSignal(.Fields("GALDEVIOExitID").Value)
            ' Only sell rows are read for islighten.
            If bSkipLighten = False Then
                tPosSize.IsLighten = .Fields("islighten").Value
            End If
            lOrigSellQty = .Fields("Quantity").Value
        End With
    End Sub
	
	''' <summary>
	''' Resolves an exit signal id to its name, or "Other" when no row matches.
	''' </summary>
	Function GetExitSignal(ByVal lExitID As Integer) As String
		Dim rs As DAO.Recordset
		Dim sSQL As String
		
		sSQL = "SELECT * FROM tblGALDEVIOExitSignals WHERE ID = " & lExitID
		rs = dbRalsaVel.OpenRecordset(sSQL)
		If Not rs.EOF Then
			GetExitSignal = rs.Fields("Name").Value
		Else
			GetExitSignal = "Other"
		End If
		rs.Close()
		rs = Nothing
	End Function
	
	''' <summary>
	''' Selects the named signal. An unknown name selects the first item, which raises
	''' SelectedIndexChanged and overwrites tPosSize.ExitSignal with that item.
	''' </summary>
	Sub SelectSellSignal(ByVal sSignal As String)
        Dim intSignalIndex As Integer
        intSignalIndex = cmbExitSignal.Items.IndexOf(sSignal)
        If intSignalIndex = -1 Then
            cmbExitSignal.SelectedIndex = 0
        Else
            cmbExitSignal.SelectedIndex = intSignalIndex
        End If
    End Sub

    ''' <summary>
    ''' Central recalculation after a field change. It computes values, hands them to
    ''' UpdateTransactionDetails, reformats interest, restores the auto-calc flags, refreshes the
    ''' sell percentage, and redraws P&amp;L. ctrlField names the field that changed, or Nothing.
    ''' </summary>
    Public Sub UpdateSellFields(ByRef ctrlField As System.Windows.Forms.Control)
        Dim ctrlMain As System.Windows.Forms.Control = Nothing
        Dim ctrlOther As System.Windows.Forms.Control = Nothing
        Dim bContinue As Boolean

        GetInterestValue()

        ' With no quantity or price, the detail routine is told to stop and the interest box is
        ' cleared.
        If SellTransactionValues() Then
            ''If not editing, update the auto calc flags

            If tPosSize.Editing = False Then
                ' Switched off during the update so UpdateTransactionDetails does not overwrite
                ' the field the user just changed.
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
            End If

            bContinue = True

            UpdateTransactionDetails(bContinue, Me.Name, ctrlField, m_TradeValueStructure)
            If Not ctrlField Is Nothing Then
                ctrlMain = ctrlField
            End If

            ' Blocks handlers while FormatField rewrites the interest box.
            tPosSize.DisableOnChange = True
            ctrlOther = txtInterest
            FormatField(ctrlMain, tPosSize.Interest, g_sFormatPrice, ctrlOther)
            tPosSize.DisableOnChange = False

            ''If not editing, update the auto calc flags for next run

            If tPosSize.Editing = False Then
                ' Brokerage goes back to automatic unless it was typed; quantity goes back to
                ' automatic unless the change came from the quantity box.
                If Not bManualBrok Then
                    tPosSize.AutoCalcBrok = True
                End If
                If Not ctrlField Is Nothing Then
                    If ctrlField.Name <> "txtQuantity" Then
                        tPosSize.AutoCalcQty = True
                    End If
                Else
                    tPosSize.AutoCalcQty = True
                End If
            End If

        Else
            bContinue = False
            UpdateTransactionDetails(bContinue, Me.Name, ctrlField, m_TradeValueStructure)
            txtInterest.Text = ""
        End If

        HideImages()
        ' The percentage is refreshed from the quantity unless the change came from the percentage
        ' box itself or the sale is 100%.
        If Not ctrlField Is Nothing Then
            If ctrlField.Name <> "txtSellPerc" Then
                If tPosSize.SellPerc <> 100 Then
                    GetSellPerc()
                End If
            End If
        End If

        CalculatePL()

    End Sub
	
	''' <summary>
	''' Sets the percentage to quantity over lblMaxQty. Example: 300 of 1200 gives 25.00.
	''' </summary>
	Sub GetSellPerc()
		Dim lMaxQty As Integer
		
		tPosSize.DisableOnChange = True
		
        lMaxQty = CnvtTextToDouble(lblMaxQty.Text)
		
		' A zero quantity leaves SellPerc unchanged.
		If tPosSize.Quantity > 0 Then
            tPosSize.SellPerc = (tPosSize.Quantity * 100) / lMaxQty
		End If
		
        ' Only rewrites the box when the value differs, and DisableOnChange keeps the write from
        ' recalculating.
        If CnvtTextToDouble(txtSellPerc.Text) <> tPosSize.SellPerc Then
            txtSellPerc.Text = Format(tPosSize.SellPerc, "0.00")
        End If

        tPosSize.DisableOnChange = False
    End Sub
	
    ''' <summary>
    ''' Turns a sell percentage into a quantity and recomputes exposure, brokerage, trade value and
    ''' P&amp;L, then writes them back with handlers suppressed.
    ''' </summary>
    Sub ManualSellPercCalcs()
        Dim lMaxQty As Integer
        Dim lCurrentQty As Integer

        tPosSize.DisableOnChange = True

        lMaxQty = CnvtTextToDouble(lblMaxQty.Text)
        lCurrentQty = CnvtTextToDouble(lblCurrentQty.Text)

        ' Edits keep their loaded quantity; only the value fields are recomputed.
        If Not tPosSize.Editing Then

            ' Below 100 the quantity is a share of lblMaxQty. Example: 25% of 2000 gives 500.
            If tPosSize.SellPerc < 100 Then
                tPosSize.Quantity = lMaxQty * (tPosSize.SellPerc / 100)
                picMaxQty.Visible = True
                picCurrQty.Visible = False
            Else
                ' At 100 or above, the whole current holding is sold.
                tPosSize.Quantity = lCurrentQty
                picMaxQty.Visible = False
                picCurrQty.Visible = True
            End If


        End If

        tPosSize.Exposure = tPosSize.Price * tPosSize.Quantity

        tPosSize.Brokerage = ExactBrokerage(tPosSize.Exposure)

        tPosSize.TradeValue = tPosSize.Exposure - tPosSize.Brokerage - tPosSize.Interest

        CalculatePL()

        ' Field writes happen under DisableOnChange, so they do not re-enter the TextChanged
        ' handlers.
        lblTradeValue.Text = Format(tPosSize.TradeValue, g_sFormatPrice)
        txtQuantity.Text = Format(tPosSize.Quantity, "#,##0;-#,##0")
        txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatPrice)

        tPosSize.DisableOnChange = False
    End Sub

    ''' <summary>
    ''' Typing a valid key makes the next percentage change drive the quantity.
    ''' </summary>
    Private Sub txtSellPerc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSellPerc.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If NumbersAndDecimal(KeyAscii) = 0 Then
            KeyAscii = 0
        Else
            bManSellPerc = True
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	''' <summary>
	''' Shows profit or loss against the average cost of the quantity sold, colours it by sign, and
	''' shows it as a percentage of the margin allocated to that share, with the proportional margin
	''' value.
	''' </summary>
	Sub CalculatePL()
		Dim dAvePrice As Double
        Dim dPL As Double
        Dim lOrigQty As Integer
        Dim dMargPerc As Double
        Dim fLeverage As Double

        lOrigQty = CnvtTextToInteger(lblCurrentQty.Text)

        ' Cost of the whole current holding at the average price.
        dAvePrice = tPosSize.AvgPrice * lOrigQty
        If tPosSize.Exposure = 0 Then
            lblProfitLossPerc.Text = ""
            lblProfitLoss.Text = ""
            lblMarginValue.Text = ""

            ' During Load an empty trade clears the input boxes instead of showing zeros.
            If bOnLoad = True Then
                txtPrice.Text = ""
                txtQuantity.Text = ""
                txtBrokerage.Text = ""
                txtInterest.Text = ""
            End If
        Else

            ' A full sale deducts the whole cost and tPosSize.Costs.
            If tPosSize.SellPerc = 100 Or tPosSize.Quantity = lOrigQty Or lOrigQty = 0 Then
                dPL = tPosSize.Exposure - dAvePrice - tPosSize.Costs - tPosSize.Brokerage - tPosSize.Interest
            Else
                ' Partial sale cost is prorated. Example: cost 4000, selling 500 of 1000 at
                ' exposure 5000 with brokerage 20 gives 5000 - 20 - 2000 = 2980.
                dPL = tPosSize.Exposure - tPosSize.Brokerage - (dAvePrice * (tPosSize.Quantity / lOrigQty)) - tPosSize.Interest
            End If

            If dPL < 0 Then
                If lblProfitLoss.ForeColor <> RGB_RED Then
                    lblProfitLoss.ForeColor = RGB_RED
                End If
            End If
            If dPL = 0 Then
                If lblProfitLoss.ForeColor <> RGB_BLACK Then
                    lblProfitLoss.ForeColor = RGB_BLACK
                End If
            End If
            If dPL > 0 Then
                If lblProfitLoss.ForeColor <> RGB_GREEN Then
                    lblProfitLoss.ForeColor = RGB_GREEN
                End If
            End If

            If System.Drawing.ColorTranslator.ToOle(lblProfitLossPerc.ForeColor) <> System.Drawing.ColorTranslator.ToOle(lblProfitLoss.ForeColor) Then
                lblProfitLossPerc.ForeColor = lblProfitLoss.ForeColor
            End If


            lblProfitLoss.Text = Format(dPL, g_sFormatPrice)

            If dPL <> 0 And tPosSize.Quantity <> 0 Then

                ' calc P&L%
                tPosSize.PortLev = 1
                ' PortLev is forced to 1 just above, so leverage is always 1 here.
                If tPosSize.PortLev = 0 Then
                    If tPosSize.Leverage <> 0 Then
                        fLeverage = tPosSize.Leverage
                    End If
                Else
                    fLeverage = tPosSize.PortLev
                End If

                ' Example: 2980 over a margin of 4000 × 0.5 = 2000 gives 1.49, shown as 149.00% by
                ' the percent format.
                dMargPerc = dPL / ((tPosSize.MarginAllocated) * (tPosSize.Quantity / lOrigQty)) * fLeverage

                If CnvtTextToDouble(lblProfitLossPerc.Text) <> dMargPerc Then
                    lblProfitLossPerc.Text = Format(dMargPerc, "#,##0.00%;-#,##0.00%")
                End If
            Else
                lblProfitLossPerc.Text = Format(0, "#,##0.00%;-#,##0.00%")
            End If

            ' calc Margin Value %
            dMargPerc = tPosSize.Quantity / lOrigQty
            ' Margin value is the allocated margin prorated by quantity sold, for example 4000 ×
            ' 0.5 = 2000.
            dMargPerc = tPosSize.MarginAllocated * dMargPerc
            lblMarginValue.Text = Format(dMargPerc, g_sFormatPrice)

        End If
    End Sub
	
	''' <summary>
	''' An edit selling the whole current holding counts as 100%; otherwise the percentage is of
	''' lblMaxQty. Example: 500 with max 2000 gives 25.
	''' </summary>
	Function GetEditSellPercentage() As Double
		Dim lMaxQty As Integer
        Dim lCurrentQty As Integer

        lMaxQty = CnvtTextToInteger(lblMaxQty.Text)
        lCurrentQty = CnvtTextToInteger(lblCurrentQty.Text)

        If tPosSize.Quantity = lCurrentQty Then
            GetEditSellPercentage = 100
        Else
            GetEditSellPercentage = (tPosSize.Quantity / lMaxQty) * 100
        End If
    End Function
	
	''' <summary>
	''' Sets interest to what GetInterest returns only for a new sale of the whole holding. This
	''' applies when the portfolio charges a non-zero rate and the buy's fMVR is not 100, or
	''' interest applies to all MVR. Every other case writes 0, which raises
	''' txtInterest_TextChanged.
	''' </summary>
	Sub CalculateInterest()
        Dim lHeldQty As Integer
        Dim lPurchaseQty As Integer

        lHeldQty = CnvtTextToInteger(lblCurrentQty.Text)
        lPurchaseQty = CnvtTextToInteger(txtQuantity.Text)

        If tPortSettings.InterestCharged = True Then
            If tPortSettings.InterestRate <> 0 Then
                ' Only a sale of exactly the held quantity attracts interest.
                If lHeldQty = lPurchaseQty Then
                    If Me.TransactionType = Enumerators.TransactionType.Create Or Me.TransactionType = Enumerators.TransactionType.CreateFromProspect Then
                        If tPortSettings.InterestCharged = True Then
                            ' Interest is charged only when fMVR is not 100 or InterestOnAllMVR is
                            ' set.
                            If tBuyDetails.fMVR <> 100 Or tPortSettings.InterestOnAllMVR = True Then
                                txtInterest.Text = Format(GetInterest(m_lBuyID, DTPicker1.Value, lPurchaseQty), g_sFormatPrice)
                            Else
                                txtInterest.Text = Format(0, g_sFormatPrice)
                            End If
                        Else
                            txtInterest.Text = Format(0, g_sFormatPrice)
                        End If
                    Else
                        txtInterest.Text = Format(0, g_sFormatPrice)
                    End If
                Else
                    txtInterest.Text = Format(0, g_sFormatPrice)
                End If
            Else
                txtInterest.Text = Format(0, g_sFormatPrice)
            End If
        Else
            txtInterest.Text = Format(0, g_sFormatPrice)
        End If
    End Sub

    ''' <summary>
    ''' True when the selected signal's id is between 230 and 280 inclusive or equals 313. Example:
    ''' 250 gives True, 300 gives False.
    ''' </summary>
    Function TTMSignal() As Boolean
        Dim lSignalID As Integer

        lSignalID = GetExitSignalID(cmbExitSignal.Text)

        If (230 <= lSignalID And lSignalID <= 280) Or (lSignalID = 313) Then
            TTMSignal = True
        Else
            TTMSignal = False
        End If
    End Function

    ''' <summary>
    ''' Gives the module routines references to this form's controls so they can read and update
    ''' them directly.
    ''' </summary>
    Private Sub SetTradeValueStructure()
        ''setup tradevalue structure for modPosSizes.GetTradeSequence to run
        With m_TradeValueStructure
            .txtQuantity = txtQuantity
            .txtBrokerage = txtBrokerage
            .lblTradeValue = lblTradeValue
            .txtPrice = txtPrice
            .picArrowAvailRed = picArrowAvailRed
            .picAvail = picAvail
            .picArrowAvailGreen = picArrowAvailGreen
            .picArrowMax = picArrowMax
            .picArrowTotal = picArrowTotal
            .picArrowBrokerage = picArrowBrokerage
            .picFull = picFull
            .DTPicker1 = DTPicker1
            .lblOriginalDate = lblOriginalDate
            .FormName = Me.Name
            .lblCompletedTrade = lblCompletedTrade
            .lblShareCode = lblShareCode
            .lblEntryRisk = lblEntryRisk
            ''for stop class - added 240306
            .txtInterest = txtInterest
            .lblHistory = lblHistory
            .lblMaxQty = lblMaxQty
            .lblCurrentQty = lblCurrentQty
        End With
    End Sub
	
	''' <summary>
	''' Only the position-size arrow is shared with the module routines.
	''' </summary>
	Private Sub SetPosSizeStructure()
        m_PosSizeStructure.picArrowPS = picArrowPS
	End Sub
	
	'used to check the new sell transaction is on a unique date.
	Private Function IsDateUnique() As Boolean
		Dim rs As DAO.Recordset
		Dim sSQL As String
		Dim tmpSellDate As Date
        Dim bIsUnique As Boolean

        tmpSellDate = DTPicker1.Value

        ''assume validation failed
        bIsUnique = False
		
		' An edit that keeps its original date passes without a query, since it would find its own
		' row.
		If TransactionType = Enumerators.TransactionType.Edit Then
            If tmpSellDate = dEditDate Then
                bIsUnique = True
                Return bIsUnique
			End If
		End If
		
		' Compares against the whole-day OADate; any existing sell on the buy for that day is a
		' duplicate.
		sSQL = "SELECT * FROM tblSells WHERE BuyID = " & m_lBuyID & " And Date = " & CLng(tmpSellDate.ToOADate)
        rs = dbRalsaVel.OpenRecordset(sSQL)
		
		If rs.EOF Then
			bIsUnique = True
		Else
			MsgBox("A sell for '" & lblShareCode.Text & "' on " & tmpSellDate & " already exists." & vbCrLf & vbCrLf & "Please combine the details of this sell with the existing one.", MsgBoxStyle.Exclamation, "Duplicate '" & lblShareCode.Text & "' sell on " & tmpSellDate)
			bIsUnique = False
		End If

        rs.Close()
        IsDateUnique = bIsUnique
    End Function
End Class
