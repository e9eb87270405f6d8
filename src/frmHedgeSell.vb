' Records the exit of a hedge buy, either as a new row in tblHedgeSells or as an edit of an
' existing one. The constructors only store the transaction type, IDs, signal flag and prospect.
' Load then fills the module-level tPosSize from one of three places: the sell row, the asset's
' close price or prospect, or the prospect alone. It reads the buy through GetHedgeBuyDetails and
' copies the values into the text boxes while tPosSize.DisableOnChange holds the change handlers
' off. After that, each edit updates tPosSize and calls CalcTradeValue to refresh trade value and
' profit/loss against the buy. Commit validates, writes the sell, marks the buy AllSold with its
' interest, then recalculates the portfolio value.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmHedgeSell
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The text box most recently entered; the Enter handlers pass it to HilightText.
    ''' </summary>
    Private ctrlControl As System.Windows.Forms.Control
    ''' <summary>
    ''' m_lSellID is -1 for a new exit, which makes GetCurrentQty's "ID &lt;&gt; -1" filter subtract
    ''' every sell of the buy.
    ''' </summary>
    Private m_lBuyID, m_lSellID As Integer
    ''' <summary>
    ''' Set by txtPrice_KeyPress: True when a character is accepted, False when the seven-decimal
    ''' limit rejects one.
    ''' </summary>
    Private bAddPrice As Boolean
    ''' <summary>
    ''' Only lBuyID is set before Load; GetHedgeBuyDetails fills the rest, and validation, hold
    ''' period and profit/loss all read it afterwards.
    ''' </summary>
    Private tBuyDetails As UDTBuyDetails
    ''' <summary>
    ''' While True, DTPicker1_ValueChanged returns at once, so setting the date during Load neither
    ''' recalculates interest nor the hold period.
    ''' </summary>
    Private bOnLoad As Boolean

    ''' <summary>
    ''' Filled only for a CurrentHolding entry, to look up the close price.
    ''' </summary>
    Private m_AssetInfo As pdu.dataapi.AssetInfo
    Private m_ActOnSignal As Boolean
    ''' <summary>
    ''' Copied from the buy row; only the value "Percentage" enables manual brokerage, otherwise
    ''' brokerage is forced to zero.
    ''' </summary>
    Private MarginCalculation As String
    ''' <summary>
    ''' Nothing when the second constructor is used.
    ''' </summary>
    Private ProspectInfo As EntityLayerTM.ProspectInformation
    Private TransactionType As EntityLayerTM.Enumerators.TransactionType

    ''' <summary>
    ''' Used when a new exit comes from a prospect: the sell ID is fixed at -1 and acting on the
    ''' signal is always True.
    ''' </summary>
    Public Sub New(ByVal _transactionType As EntityLayerTM.Enumerators.TransactionType, ByVal BuyID As Integer, _
                   ByVal _prospect As EntityLayerTM.ProspectInformation)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        SetEntryType(_transactionType, BuyID, -1, True, _prospect)

        ' Set after InitializeComponent so date changes are ignored until Load clears it.
        bOnLoad = True
    End Sub

    ''' <summary>
    ''' Used without a prospect; since Load reads ProspectInfo unchecked for CRMScreening, that type
    ''' needs the other constructor.
    ''' </summary>
    Public Sub New(ByVal _transactionType As EntityLayerTM.Enumerators.TransactionType, ByVal BuyID As Integer, ByVal SellID As Integer, ByVal ActOnSignal As Boolean)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        SetEntryType(_transactionType, BuyID, SellID, ActOnSignal, Nothing)

        bOnLoad = True
    End Sub

    ''' <summary>
    ''' Stores the constructor arguments; seeding tBuyDetails.lBuyID lets GetHedgeBuyDetails query
    ''' the right buy, and for an edit UpdatePosSizeVariables replaces it with the sell row's BuyID.
    ''' </summary>
    Private Sub SetEntryType(ByVal _transactionType As EntityLayerTM.Enumerators.TransactionType, ByVal lTheBuyID As Integer, _
                             ByVal lTheSellID As Integer, ByVal TheActOnSignal As Boolean, _
                             ByVal _prospect As EntityLayerTM.ProspectInformation)
        TransactionType = _transactionType
        m_lBuyID = lTheBuyID
        m_lSellID = lTheSellID
        m_ActOnSignal = TheActOnSignal
        ProspectInfo = _prospect
        tBuyDetails.lBuyID = m_lBuyID
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintForm.Click
        PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Nothing is saved and the form stays open unless every check passes; DialogResult OK tells
    ''' the caller that a sell was written.
    ''' </summary>
    Private Sub cmdCommit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommit.Click
        If Validate_AllFields() Then
            SaveHedgeTransaction()
            CreateSeriesCurrentHoldings(False, False)
            Me.DialogResult = DialogResult.OK
            My.Computer.Clipboard.Clear()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Disposes the form as soon as it closes, so it can't be shown again.
    ''' </summary>
    Private Sub frmHedgeSell_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmHedgeSell_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If (KeyCode = System.Windows.Forms.Keys.F1) Then
            GetGALDEVIOHelp()
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the combo is filled before any signal is selected, and the buy details
    ''' are read before quantity, brokerage and profit/loss, which depend on tBuyDetails and
    ''' MarginCalculation.
    ''' </summary>
    Private Sub frmHedgeSell_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim _hedgeClac As New HedgeCalculations

        ' DB Location must be set BEFORE calling any GALDEVIOClasses
        _hedgeClac.DBName = g_sDBLocation & g_sDBName


        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        bOnLoad = True

        Me.Text = "New Hedge Exit - " & tPortSettings.PortfolioName

        ' A fresh PositionSize replaces whatever tPosSize held before, so values from an earlier
        ' form don't carry over.
        tPosSize = New EntityLayerTM.PositionSize


        LoadExitSignalsCombo()

        CultureHelper.RegionalizeDatePicker(DTPicker1)
        ' Defaults the exit date to today; the edit and prospect branches overwrite it.
        DTPicker1.Value = Format(Today, g_sDateFormat)

        Select Case TransactionType
            ' Editing turns off automatic quantity and brokerage so the stored sell values are
            ' shown as saved.
            Case EntityLayerTM.Enumerators.TransactionType.EditTransaction
                tPosSize.AutoCalcQty = False
                tPosSize.AutoCalcBrok = False
                tPosSize.Editing = True
                tPosSize.FullPositionSize = True
                Me.cmdCommit.Text = "&Save"
                Me.Text = "Edit Exit - " & tPortSettings.PortfolioName
                sSQL = "SELECT * FROM tblHedgeSells WHERE ID = " & m_lSellID
                ' UpdatePosSizeVariables reads the fields of the current record, so the sell ID is
                ' expected to match a row.
                rs = dbRalsaVel.OpenRecordset(sSQL)
                UpdatePosSizeVariables(rs)
                rs.Close()

                SelectSellSignal(tPosSize.ExitSignal)

                txtComments.Text = tPosSize.Comments

            ' A new exit of a current holding starts at the asset's close price, with brokerage
            ' and comments cleared.
            Case EntityLayerTM.Enumerators.TransactionType.CurrentHolding
                m_AssetInfo = _hedgeClac.GetAssetInfo(m_lBuyID)
                tPosSize.AutoCalcQty = True
                tPosSize.AutoCalcBrok = True
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True
                tPosSize.Price = GetClosePrice(m_AssetInfo.AssetID, m_AssetInfo.DB, False, Date.MinValue)
                ' Only a prospect whose signal is acted on moves the date to the next trading day
                ' after the signal and uses its price and signal name.
                If Not ProspectInfo Is Nothing And m_ActOnSignal Then
                    DTPicker1.Value = Format(GetNextTradingDay((ProspectInfo.SignalDate)), g_sDateFormat)
                    tPosSize.Price = ProspectInfo.Price
                    SelectSellSignal(ProspectInfo.GALDEVIOEntryName)
                    tPosSize.ExitSignal = ProspectInfo.GALDEVIOEntryName
                End If
                tPosSize.Brokerage = 0
                tPosSize.Comments = ""

            ' The prospect's quantity set here is replaced by the buy quantity once the buy
            ' details are read below.
            Case EntityLayerTM.Enumerators.TransactionType.CRMScreening
                tPosSize.AutoCalcQty = True
                tPosSize.AutoCalcBrok = True
                tPosSize.Editing = False
                tPosSize.FullPositionSize = True
                DTPicker1.Value = Format(GetNextTradingDay(ProspectInfo.SignalDate), g_sDateFormat)
                tPosSize.Price = ProspectInfo.Price
                tPosSize.Quantity = ProspectInfo.Quantity
                tPosSize.Brokerage = 0
                tPosSize.Comments = ProspectInfo.Comments
                tPosSize.ExitSignal = ProspectInfo.GALDEVIOEntryName
                SelectSellSignal(tPosSize.ExitSignal)

        End Select

        ' Must run before the quantity and brokerage steps below, because they need
        ' tBuyDetails.lQty and MarginCalculation.
        GetHedgeBuyDetails()
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.CurrentHolding Or _
           TransactionType = EntityLayerTM.Enumerators.TransactionType.CRMScreening Then
            ' New exits default to the whole quantity of the buy row; brokerage is then recomputed
            ' from that quantity and the price set above.
            tPosSize.Quantity = tBuyDetails.lQty
            CalculateBrokerage()
        End If

        ' For any margin method other than "Percentage", brokerage is blanked and zeroed even if
        ' CalculateBrokerage just filled it.
        If MarginCalculation = "Percentage" Then
            lblBrokerage.Enabled = True
            txtBrokerage.Enabled = True
        Else
            txtBrokerage.Text = ""
            tPosSize.Brokerage = 0
        End If

        ' Keeps m_lBuyID in step with the buy actually read, which for an edit comes from the sell
        ' row.
        m_lBuyID = tBuyDetails.lBuyID
        ' Copies tPosSize into the text boxes with the change handlers held off, then
        ' recalculates.
        UpdateTradeDetails()

        CalcTradeValue()

        UpdateHoldPeriod()

        If TransactionType = EntityLayerTM.Enumerators.TransactionType.CurrentHolding Or _
           TransactionType = EntityLayerTM.Enumerators.TransactionType.CRMScreening Then
            ' Only new exits get interest computed; writing txtInterest now that DisableOnChange
            ' is False fires its handler, which stores the value and recalculates.
            CalculateInterest()
        End If

        ' From here on, date changes trigger hold-period and interest updates.
        bOnLoad = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ' Add hedge exits to cmbExitSignals
    Private Sub LoadExitSignalsCombo()
        Dim sSQL As String
        Dim rs As DAO.Recordset

        cmbExitSignal.Items.Clear()

        sSQL = "SELECT * FROM tblHedgeExitSignals ORDER BY ID"
        rs = dbRalsaVel.OpenRecordset(sSQL)

        cmbExitSignal.BeginUpdate()

        Do While Not rs.EOF
            cmbExitSignal.Items.Add(rs.Fields("ExitName").Value)

            rs.MoveNext()
        Loop

        cmbExitSignal.EndUpdate()

        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and only the first failure is reported and focused; on any
    ''' failure the function ends without Return and yields False.
    ''' </summary>
    Private Function Validate_AllFields() As Boolean
        If cmbExitSignal.SelectedIndex = -1 Or Trim(cmbExitSignal.Text) = "" Then
            MsgBox("Please select an exit signal", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selection Required")
            cmbExitSignal.Focus()
        ElseIf CnvtTextToDouble(txtPrice.Text) <= 0 Or Trim(txtPrice.Text) = "" Then
            MsgBox("Please enter a Price greater than $0.00", MsgBoxStyle.Information)
            txtPrice.Focus()
        ElseIf txtBrokerage.Enabled AndAlso (txtBrokerage.Text.Trim() = "") Then
            MsgBox("Please enter a Brokerage value", MsgBoxStyle.Information)
            txtBrokerage.Focus()
        ElseIf txtInterest.Text.Trim() = "" Then
            MsgBox("Please enter an Interest value", MsgBoxStyle.Information)
            txtInterest.Focus()
        ElseIf Weekday(DTPicker1.Value) = vbSunday Or Weekday(DTPicker1.Value) = vbSaturday Then
            MsgBox("'The date " & DTPicker1.Value & " is not a weekday date" & vbCrLf & "Please select a weekday date", MsgBoxStyle.Exclamation)
            DTPicker1.Focus()
        ElseIf DTPicker1.Value > Today Then
            MsgBox("You can not use a date in the future", MsgBoxStyle.Exclamation)
            DTPicker1.Focus()
        ElseIf DTPicker1.Value < tBuyDetails.dDate Then
            MsgBox("The exit date must be after the entry date", MsgBoxStyle.Exclamation)
            DTPicker1.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes through a HedgeCalculations instance rather than dbRalsaVel, then calls
    ''' ReconnectDAOConnection before CalculatePortfolioValue runs.
    ''' </summary>
    Private Sub SaveHedgeTransaction()
        Dim sSQL, sTransDate As String
        Dim clsHedgeCalc As New HedgeCalculations
        Dim dt As New DataTable
        Dim lExitSignalID As Integer

        sTransDate = Format(DTPicker1.Value, g_sDateFormat)

        With clsHedgeCalc
            .DBName = g_sDBLocation & g_sDBName
            ' The signal ID is looked up by the combo text, with single quotes doubled so a name
            ' such as Don't becomes Don''t inside the SQL literal.
            dt = .GetDataTable("SELECT ID FROM tblHedgeExitSignals WHERE ExitName = '" & Replace(cmbExitSignal.Text, "'", "''") & "'")
        End With

        If dt.Rows.Count = 0 Then
            ' When no signal has that name, the fixed ID 100 is stored.
            lExitSignalID = 100
        Else
            lExitSignalID = dt.Rows(0).Item("ID")
        End If

        ' An edit updates the row with m_lSellID; anything else inserts a new sell tied to the
        ' current portfolio and m_lBuyID.
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.EditTransaction Then
            sSQL = "UPDATE tblHedgeSells " _
                    & "SET TransDate = '" & sTransDate & "'" _
                    & ",ExitSignalID = " & lExitSignalID _
                    & ", Quantity=" & CnvtTextToInteger(txtQuantity.Text) _
                    & ",Price=" & CnvtTextToDouble(txtPrice.Text) _
                    & ",Brokerage=" & CnvtTextToDouble(txtBrokerage.Text) _
                    & ",Comments='" & Replace(txtComments.Text.Trim(), "'", "''") & " '" _
                    & " WHERE ID = " & m_lSellID
        Else
            sSQL = "INSERT INTO tblHedgeSells "
            sSQL = sSQL & "(PortfolioID, BuyID, TransDate, ExitSignalID, Quantity, Price, Comments, Brokerage) VALUES(" _
                         & Functions.tPortSettings.PortfolioID & "," & m_lBuyID & ",'" & sTransDate & "'," _
                        & lExitSignalID & "," & CnvtTextToInteger(txtQuantity.Text) & "," & CnvtTextToDouble(txtPrice.Text) _
                        & ",'" & Replace(txtComments.Text.Trim(), "'", "''") & " '," & CnvtTextToDouble(txtBrokerage.Text) & ")"
        End If

        clsHedgeCalc.ExecuteNonQuery(sSQL)

        ' The buy is marked AllSold and given the entered interest after every save, whatever
        ' quantity was sold.
        sSQL = "UPDATE tblHedgeBuys SET AllSold = True, Interest = " & CnvtTextToDouble(txtInterest.Text) _
               & " WHERE ID = " & m_lBuyID

        clsHedgeCalc.ExecuteNonQuery(sSQL)

        clsHedgeCalc.ReconnectDAOConnection()

        ' Update portfolio value table
        CalculatePortfolioValue()
    End Sub

    ''' <summary>
    ''' Skipped while UpdateTradeDetails is filling the boxes, so the formatted text isn't written
    ''' back into tPosSize mid-update.
    ''' </summary>
    Private Sub txtInterest_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.TextChanged
        If tPosSize.DisableOnChange = True Then
            Return
        End If
        tPosSize.Interest = CnvtTextToDouble(txtInterest.Text)
        CalcTradeValue()
    End Sub

    Private Sub txtInterest_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.Enter
        ctrlControl = txtInterest
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' NumbersAndDecimal returning 0 rejects the key; it is swallowed by setting KeyChar to Chr(0)
    ''' and Handled. Any accepted key turns off automatic quantity.
    ''' </summary>
    Private Sub txtInterest_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInterest.KeyPress
        Dim KeyCode As Short = Asc(eventArgs.KeyChar)
        If NumbersAndDecimal(KeyCode) = 0 Then
            KeyCode = 0
        Else
            tPosSize.AutoCalcQty = False
        End If
        eventArgs.KeyChar = Chr(KeyCode)
        If KeyCode = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty box is left empty, so Validate_AllFields can still report it.
    ''' </summary>
    Private Sub txtInterest_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterest.Leave
        If Trim(txtInterest.Text) = "" Then Exit Sub
        txtInterest.Text = Format(CnvtTextToDouble(txtInterest.Text), g_sFormatCurrency)
    End Sub

    Private Sub txtPrice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Enter
        ctrlControl = txtPrice
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' The decimal limit is measured on the current text: for "1.2345678", iPos is 2 and Len is 9,
    ''' so 9 - 2 = 7 and the next digit is refused. Backspace always passes.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim KeyCode As Short = Asc(eventArgs.KeyChar)
        Dim iPos As Short
        If NumbersAndDecimal(KeyCode) = 0 Then
            KeyCode = 0
        Else
            iPos = InStr(1, txtPrice.Text, ".")
            If iPos > 0 And KeyCode <> System.Windows.Forms.Keys.Back Then
                If Len(txtPrice.Text) - iPos >= 7 Then
                    MsgBox("A maximum of 7 decimal places is allowed for the sell price.", MsgBoxStyle.Information)
                    KeyCode = 0
                    bAddPrice = False
                    GoTo EventExitSub
                End If
            End If
            bAddPrice = True
        End If
EventExitSub:
        eventArgs.KeyChar = Chr(KeyCode)
        If KeyCode = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtPrice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.TextChanged
        If tPosSize.DisableOnChange = True Then
            Return
        End If
        tPosSize.Price = CnvtTextToDouble(txtPrice.Text)
        CalcTradeValue()
    End Sub

    Private Sub txtPrice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrice.Leave
        If Trim(txtPrice.Text) = "" Then Exit Sub
        ' Reformats to seven decimals, matching the key press limit.
        txtPrice.Text = Format(CnvtTextToDouble(txtPrice.Text), g_sFormatPrice7Dec)
    End Sub

    ''' <summary>
    ''' Only digits pass NumbersOnly, so the quantity can't take a decimal point.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        Dim KeyCode As Short = Asc(eventArgs.KeyChar)
        If NumbersOnly(KeyCode) = 0 Then
            KeyCode = 0
        Else
            tPosSize.AutoCalcQty = False
        End If
        eventArgs.KeyChar = Chr(KeyCode)
        If KeyCode = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Answers whether the entered quantity may be sold in full on dSellDate, given the available
    ''' quantity.
    ''' </summary>
    Public Function CanSellAllHoldings(ByRef BuyID As Integer, ByRef dSellDate As Date, ByRef lAvailQty As Integer) As Boolean
        Dim sSQL As String
        Dim rs As DAO.Recordset

        If TransactionType = EntityLayerTM.Enumerators.TransactionType.EditTransaction = False Then
            Return True
        End If

        ' A partial sell, below the available quantity, is always allowed.
        If CnvtTextToInteger(txtQuantity.Text) < lAvailQty Then Return True


        ' Can not sell all if equals or less than date of a pyramid after this date
        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & BuyID & " and date >= " & CLng(dSellDate.ToOADate)
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If rs.EOF = False Then
            rs.Close()
            Return False
        End If
        rs.Close()
        rs = Nothing

        ' Can not sell all if less than date of a sell after this date
        sSQL = "SELECT * FROM tblHedgeSells WHERE BuyID = " & BuyID & " and date > " & CLng(dSellDate.ToOADate)
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If rs.EOF = False Then
            rs.Close()
            Return False
        End If
        rs.Close()
        rs = Nothing

        Return True
    End Function

    ''' <summary>
    ''' The available quantity is the buy quantity plus every pyramid, minus every other sell. For
    ''' example, 1000 bought, 500 pyramided and 300 sold elsewhere gives 1200. It relies on
    ''' tBuyDetails.lQty already being loaded.
    ''' </summary>
    Public Function GetCurrentQty(ByRef BuyID As Integer) As Integer
        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim lQty As Integer

        ' Total Qty purchased
        lQty = tBuyDetails.lQty

        ' Add all pyramids
        sSQL = "SELECT Sum(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & BuyID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        ' Sum returns Null when no rows match, hence the IsDBNull checks instead of adding zero.
        If Not IsDBNull(rs.Fields("Qty").Value) Then
            lQty = lQty + rs.Fields("Qty").Value
        End If
        rs.Close()
        rs = Nothing

        ' subtract all sells except this one
        sSQL = "SELECT Sum(Quantity) as Qty FROM tblHedgeSells WHERE BuyID = " & BuyID & " AND ID <> " & m_lSellID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not IsDBNull(rs.Fields("Qty").Value) Then
            lQty = lQty - rs.Fields("Qty").Value
        End If
        rs.Close()
        rs = Nothing

        Return lQty
    End Function

    ''' <summary>
    ''' Non-numeric or empty text gives zero interest.
    ''' </summary>
    Public Sub GetInterestValue()
        If IsNumeric(txtInterest.Text) Then
            tPosSize.Interest = CnvtTextToDouble(txtInterest.Text)
        Else
            tPosSize.Interest = 0
        End If
    End Sub

    ''' <summary>
    ''' Exposure is quantity times price and margin is MVRPerc percent of it: 1000 at 2.50 gives
    ''' 2500, and with MVRPerc 10 a margin of 250. Trade value is exposure minus brokerage and
    ''' interest.
    ''' </summary>
    Public Function SellTransactionValues() As Boolean
        Dim e As Exception

        ' Set an error handler
        Try
            tPosSize.Exposure = tPosSize.Quantity * tPosSize.Price
            ' With both quantity and price at zero or below, every value is zeroed and False
            ' returned; brokerage is kept unless it is automatic.
            If tPosSize.Quantity > 0 Or tPosSize.Price > 0 Then
                tPosSize.Margin = tPosSize.Exposure * (tPosSize.MVRPerc / 100)

                tPosSize.Brokerage = ExactBrokerage(tPosSize.Exposure)

                tPosSize.TradeValue = tPosSize.Exposure - tPosSize.Brokerage - tPosSize.Interest
                Return True
            Else
                tPosSize.Exposure = 0
                tPosSize.Margin = 0
                If tPosSize.AutoCalcBrok = True Then tPosSize.Brokerage = 0
                tPosSize.TradeValue = 0
                Return False
            End If

            ' This code is called if any errors occur
        Catch e
            ' Tell the user the error information.
            MsgBox("Error " & Err.Number & " (" & e.Message & ") in procedure SellTransactionValues of Form frmBuy" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
            ' After the message, the function returns its default of False.
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Reads the current record of a tblHedgeSells recordset; setting tBuyDetails.lBuyID here makes
    ''' GetHedgeBuyDetails load the buy this sell belongs to.
    ''' </summary>
    Public Sub UpdatePosSizeVariables(ByVal rs As DAO.Recordset)
        With rs
            tBuyDetails.lBuyID = .Fields("BuyID").Value
            DTPicker1.Value = Format(.Fields("TransDate").Value, g_sDateFormat)
            tPosSize.Price = .Fields("Price").Value
            tPosSize.Quantity = .Fields("Quantity").Value
            tPosSize.Brokerage = .Fields("Brokerage").Value
            tPosSize.Comments = .Fields("Comments").Value
            tPosSize.ExitSignal = GetExitSignal(.Fields("ExitSignalID").Value)
        End With
    End Sub

    ''' <summary>
    ''' Returns "Other" when no signal has the ID, whereas GetExitName returns an empty string.
    ''' </summary>
    Public Function GetExitSignal(ByVal lExitID As Integer) As String
        Dim sSQL As String
        Dim rs As DAO.Recordset

        sSQL = "SELECT * FROM tblHedgeExitSignals WHERE ID = " & lExitID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If rs.EOF = False Then
            GetExitSignal = rs.Fields("ExitName").Value
        Else
            GetExitSignal = "Other"
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' The match is on the exact item text; an unknown name selects the first signal instead of
    ''' leaving the combo blank.
    ''' </summary>
    Public Sub SelectSellSignal(ByRef sSignal As String)
        Dim I As Short
        I = cmbExitSignal.Items.IndexOf(sSignal)
        If I = -1 Then
            cmbExitSignal.SelectedIndex = 0
        Else
            cmbExitSignal.SelectedIndex = I
        End If
    End Sub


    ''' <summary>
    ''' Profit is buy cost minus buy brokerage minus the sell figure. For example, selling 1000 at
    ''' 2.50 with brokerage 20 and interest 5 gives 2515; against 1000 bought at 2.00 with brokerage
    ''' 10 that is 1990 - 2515 = -525, or -26.38%. A profit of exactly zero is shown in red.
    ''' </summary>
    Public Sub CalcTradeValue()
        Dim dProfitLoss, dProfitLossPerc, dSellTradeValue As Double

        dSellTradeValue = tPosSize.Price * tPosSize.Quantity + tPosSize.Brokerage - tPosSize.Interest
        lblTradeValue.Text = Format(dSellTradeValue, g_sFormatPrice)


        ' Calc Profit/Loss and Profit Loss %
        ' NOTE: User must select buy before this select will work because ave price is updated.
        dProfitLoss = (tBuyDetails.lQty * tBuyDetails.fPrice) - tBuyDetails.fBrokerage - dSellTradeValue
        lblProfitLoss.Text = Format(dProfitLoss, g_sFormatPrice)

        dProfitLossPerc = dProfitLoss / (tBuyDetails.lQty * tBuyDetails.fPrice - tBuyDetails.fBrokerage)
        lblProfitLossPerc.Text = Format(dProfitLossPerc, "0.00%")
        If dProfitLoss > 0 Then
            lblProfitLoss.ForeColor = RGB_GREEN
            lblProfitLossPerc.ForeColor = RGB_GREEN
        Else
            lblProfitLoss.ForeColor = RGB_RED
            lblProfitLossPerc.ForeColor = RGB_RED
        End If
    End Sub

    ''' <summary>
    ''' Uses the quantity in the text box, so it must run after txtQuantity is filled. Interest is
    ''' charged only when the portfolio charges it at a non-zero rate, and the buy's MVR isn't 100
    ''' unless InterestOnAllMVR is set.
    ''' </summary>
    Public Sub CalculateInterest()
        Dim lQty As Integer

        lQty = CnvtTextToInteger(txtQuantity.Text)

        If tPortSettings.InterestCharged = True And tPortSettings.InterestRate <> 0 Then
            If tPortSettings.InterestCharged Then
                If tBuyDetails.fMVR <> 100 Or tPortSettings.InterestOnAllMVR Then
                    txtInterest.Text = Format(GetHedgeInterest(m_lBuyID, DTPicker1.Value, lQty), g_sFormatPrice)
                Else
                    txtInterest.Text = Format(0, g_sFormatPrice)
                End If
            End If
        Else
            txtInterest.Text = Format(0, g_sFormatPrice)
        End If
    End Sub

    ''' <summary>
    ''' Loads one tblHedgeBuys row; a Null brokerage or interest becomes 0. If no row matches,
    ''' tBuyDetails and MarginCalculation keep their previous values.
    ''' </summary>
    Public Sub GetHedgeBuyDetails()
        Dim rs As DAO.Recordset
        Dim sSQL As String
        Dim dBrok As Double

        '1. get the buy and sell values for the stock chosen
        sSQL = "SELECT tblHedgeBuys.TransDate AS BuyDate, tblHedgeBuys.InstrumentType as InstrumentType, " _
               & "tblHedgeBuys.Brokerage as Brokerage, tblHedgeBuys.MarginCalculation as MarginCalculation, tblHedgeBuys.ShareCode AS Share_Code, " _
               & "tblHedgeBuys.Quantity AS Qty, " _
               & "tblHedgeBuys.Price AS Price, " _
               & "tblHedgeBuys.AllSold AS ALL_SOLD, " _
               & "tblHedgeBuys.Interest AS Interest, " _
               & "AssetID as Asset_ID, " _
               & "DB as Asset_DB From tblHedgeBuys WHERE tblHedgeBuys.ID = " & tBuyDetails.lBuyID

        rs = dbRalsaVel.OpenRecordset(sSQL)

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("Brokerage").Value) Then
                dBrok = rs.Fields("Brokerage").Value
            Else
                dBrok = 0
            End If
            tBuyDetails.dDate = rs.Fields("BuyDate").Value
            tBuyDetails.sCode = rs.Fields("Share_Code").Value
            tBuyDetails.lQty = rs.Fields("Qty").Value
            tBuyDetails.fPrice = rs.Fields("Price").Value
            tBuyDetails.fBrokerage = dBrok
            tBuyDetails.bAllSold = rs.Fields("ALL_SOLD").Value
            tBuyDetails.AssetID = CInt(rs.Fields("Asset_ID").Value)
            tBuyDetails.DB = CInt(rs.Fields("Asset_DB").Value)
            If Not IsDBNull(rs.Fields("Interest").Value) Then
                tBuyDetails.fInterest = rs.Fields("Interest").Value
            Else
                tBuyDetails.fInterest = 0
            End If
            ' Seeds the sell's interest with whatever was already stored on the buy.
            tPosSize.Interest = tBuyDetails.fInterest

            lblInstrumentType.Text = tBuyDetails.sCode
            MarginCalculation = rs.Fields("MarginCalculation").Value
        End If
        rs.Close()
        rs = Nothing

        ' Shows that the buy was already closed, for example when editing its exit.
        If tBuyDetails.bAllSold Then
            lblCompletedTrade.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Holds the text-box change handlers off while copying values, so that reformatting doesn't
    ''' overwrite tPosSize, then runs CalcTradeValue once before re-enabling them.
    ''' </summary>
    Private Sub UpdateTradeDetails()

        tPosSize.DisableOnChange = True

        ' A non-zero GALDEVIOExitID overrides the signal with the name stored under that ID.
        If tPosSize.GALDEVIOExitID <> 0 Then
            tPosSize.ExitSignal = GetExitName(tPosSize.GALDEVIOExitID)
            SetComboSelection(cmbExitSignal, tPosSize.ExitSignal)
        End If

        txtPrice.Text = Format(tPosSize.Price, g_sFormatPrice7Dec)

        txtQuantity.Text = tPosSize.Quantity
        ' Brokerage text is written only for "Percentage" edits; for new exits CalculateBrokerage
        ' has already set it, and for other margin methods it stays blank.
        If TransactionType = EntityLayerTM.Enumerators.TransactionType.EditTransaction And MarginCalculation = "Percentage" Then
            txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatPrice)
        End If
        txtInterest.Text = Format(tPosSize.Interest, g_sFormatPrice)

        txtComments.Text = tPosSize.Comments

        ' Recalc profit/loss
        CalcTradeValue()

        tPosSize.DisableOnChange = False

    End Sub

    ''' <summary>
    ''' Returns an empty string when no signal has the ID.
    ''' </summary>
    Public Function GetExitName(ByRef lID As Integer) As String
        Dim sSQL As String
        Dim rs As DAO.Recordset

        GetExitName = ""

        sSQL = "SELECT * FROM tblHedgeExitSignals WHERE ID = " & lID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not rs.EOF Then
            GetExitName = rs.Fields("ExitName").Value
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' Counts calendar days, weekends included: a buy on a Monday exited the following Friday shows
    ''' "4 Days".
    ''' </summary>
    Public Sub UpdateHoldPeriod()
        lblHoldPeriod.Text = DateDiff(Microsoft.VisualBasic.DateInterval.Day, tBuyDetails.dDate, DTPicker1.Value) & " Days"
    End Sub

    ''' <summary>
    ''' Interest follows the date only for current holdings; edits and CRM screenings keep their
    ''' interest when the date changes.
    ''' </summary>
    Private Sub DTPicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPicker1.ValueChanged
        If bOnLoad = True Then Exit Sub
        UpdateHoldPeriod()
        If Me.TransactionType = EntityLayerTM.Enumerators.TransactionType.CurrentHolding Then
            CalculateInterest()
        End If
    End Sub

    Private Sub txtBrokerage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrokerage.Enter
        ctrlControl = txtBrokerage
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' Skipped during UpdateTradeDetails for the same reason as the price and interest handlers.
    ''' </summary>
    Private Sub txtBrokerage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrokerage.TextChanged
        If tPosSize.DisableOnChange = True Then
            Exit Sub
        End If
        tPosSize.Brokerage = CnvtTextToDouble(txtBrokerage.Text)
        CalcTradeValue()
    End Sub

    Private Sub txtBrokerage_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrokerage.Leave
        If Trim(txtBrokerage.Text) <> "" Then
            txtBrokerage.Text = Format(CnvtTextToDouble(txtBrokerage.Text), g_sFormatPrice)
        End If
    End Sub

    ''' <summary>
    ''' Rejects a key only by setting Handled, without clearing KeyChar, and unlike the interest and
    ''' quantity boxes it leaves automatic quantity on.
    ''' </summary>
    Private Sub txtBrokerage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBrokerage.KeyPress
        Dim KeyCode As Short = Asc(e.KeyChar)
        If NumbersAndDecimal(KeyCode) = 0 Then
            KeyCode = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Brokerage comes from the current price and quantity plus the portfolio's CFD threshold, rate
    ''' and minimum, so both must be set before this is called.
    ''' </summary>
    Private Sub CalculateBrokerage()
        Dim _hedgeClass As New HedgeCalculations
        tPosSize.Brokerage = _hedgeClass.CalculateBrokerage(tPosSize.Price, _
                                                            tPosSize.Quantity, _
                                                            tPortSettings.BrokPerThresholdCFD, _
                                                            tPortSettings.BrokPerCFD, _
                                                            tPortSettings.MinBrokerageCFD)
        txtBrokerage.Text = Format(tPosSize.Brokerage, g_sFormatPrice)
    End Sub


End Class
