Option Strict Off
Option Explicit On

''' <summary>
''' Enters a new hedge (tblHedgeBuys row) or edits one. The number of contracts is the value to
''' hedge times the hedge factor of the cycle over the price (HedgeCalculations), and brokerage
''' follows the CFD rates, as for the hedge exit.
''' </summary>
Friend Class frmHedgeBuy
    Inherits System.Windows.Forms.Form

    ' modAutoEntries gives hedge prospects this MVR; it is the default when nothing else gives one.
    Private Const HEDGE_MVR As Double = 5

    Private m_lBuyID As Integer
    Private ProspectInfo As EntityLayerTM.ProspectInformation
    Private m_AssetID As Integer = -1
    Private m_DB As pdu.dataapi.Database
    Private m_ShareCode As String = ""
    Private m_ShareName As String = ""
    Private m_fValueToHedge As Double
    Private m_bAutoQty, m_bAutoBrok As Boolean
    Private bOnLoad, bBusy As Boolean
    Private m_Instruments As New List(Of pdu.dataapi.AssetInfo)
    Private m_EntrySignalIDs As New List(Of Integer)

    ' The callers pass several transaction types (tBuy, New_Entry, Buy, Edit) for the same cases,
    ' so the form goes by the prospect and the ID: -1 is a new entry, any other ID is edited.
    Public Sub New(ByVal _transactionType As EntityLayerTM.Enumerators.TransactionType, ByVal _prospect As EntityLayerTM.ProspectInformation)
        Me.New(_transactionType, -1)
        ProspectInfo = _prospect
    End Sub

    Public Sub New(ByVal _transactionType As EntityLayerTM.Enumerators.TransactionType, ByVal HedgeBuyID As Integer)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_lBuyID = HedgeBuyID
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintForm.Click
        PrintForm(Me, True)
    End Sub

    Private Sub cmdCommit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommit.Click
        If Validate_AllFields() Then
            SaveHedgeTransaction()
            CreateSeriesCurrentHoldings(False, False)
            Me.DialogResult = DialogResult.OK
            My.Computer.Clipboard.Clear()
            Me.Close()
        End If
    End Sub

    Private Sub frmHedgeBuy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmHedgeBuy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim rs As DAO.Recordset
        Dim _hedgeCalc As New HedgeCalculations

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        bOnLoad = True

        Me.Text = "New Hedge Entry - " & tPortSettings.PortfolioName
        LoadEntrySignalsCombo()
        cmbHedgeCycle.SelectedIndex = 0
        CultureHelper.RegionalizeDatePicker(DTPicker1)
        DTPicker1.Value = Today
        txtMVR.Text = Format(HEDGE_MVR, "0.00")

        If m_lBuyID <> -1 Then
            Me.Text = "Edit Hedge Entry - " & tPortSettings.PortfolioName
            cmdCommit.Text = "&Save"

            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblHedgeBuys WHERE ID = " & m_lBuyID)
            m_AssetID = rs.Fields("AssetID").Value
            m_DB = ConvertNGDatabase(rs.Fields("DB").Value)
            m_ShareCode = rs.Fields("ShareCode").Value & ""
            m_ShareName = rs.Fields("ShareName").Value & ""
            DTPicker1.Value = rs.Fields("TransDate").Value
            cmbEntrySignal.SelectedIndex = m_EntrySignalIDs.IndexOf(rs.Fields("EntrySignalID").Value)
            If rs.Fields("HedgeCycle").Value >= 1 And rs.Fields("HedgeCycle").Value <= 4 Then
                cmbHedgeCycle.SelectedIndex = rs.Fields("HedgeCycle").Value - 1
            End If
            txtPrice.Text = Format(rs.Fields("Price").Value, g_sFormatPrice7Dec)
            txtQuantity.Text = rs.Fields("Quantity").Value
            If Not IsDBNull(rs.Fields("Brokerage").Value) Then txtBrokerage.Text = Format(rs.Fields("Brokerage").Value, g_sFormatPrice)
            If Not IsDBNull(rs.Fields("MVR").Value) Then txtMVR.Text = Format(rs.Fields("MVR").Value, "0.00")
            txtComments.Text = Trim(rs.Fields("Comments").Value & "")
            rs.Close()
            rs = Nothing
        Else
            ' The same value to hedge as an auto entry gets (modAutoEntries).
            If tPortSettings.Leveraged And ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
                m_fValueToHedge = _hedgeCalc.CalculateHedgeValue
            Else
                m_fValueToHedge = g_fPortfolioValue
            End If
            lblHedgeValue.Text = Format(m_fValueToHedge, g_sFormatPrice)
            m_bAutoQty = True
            m_bAutoBrok = True

            If ProspectInfo IsNot Nothing Then
                m_AssetID = ProspectInfo.AssetID
                m_DB = ProspectInfo.DB
                m_ShareCode = ProspectInfo.ShareCode & ""
                m_ShareName = ProspectInfo.ShareName & ""
                DTPicker1.Value = GetNextTradingDay((ProspectInfo.SignalDate))
                ' A signal that is not a hedge entry signal selects the first one.
                cmbEntrySignal.SelectedIndex = Math.Max(0, cmbEntrySignal.FindStringExact(ProspectInfo.GALDEVIOEntryName & ""))
                If ProspectInfo.HedgeCycle >= 1 And ProspectInfo.HedgeCycle <= 4 Then cmbHedgeCycle.SelectedIndex = ProspectInfo.HedgeCycle - 1
                If ProspectInfo.MVR > 0 Then txtMVR.Text = Format(ProspectInfo.MVR, "0.00")
                If ProspectInfo.Price > 0 Then txtPrice.Text = Format(ProspectInfo.Price, g_sFormatPrice7Dec)
                txtComments.Text = ProspectInfo.Comments & ""
            End If
        End If

        ' The instrument is fixed when the row or the prospect names it; otherwise it is picked
        ' from the index and futures lists. A prospect without an asset ID is found by its code.
        If m_AssetID > 0 Then
            lblInstrumentType.Text = m_ShareCode
        Else
            m_Instruments.AddRange(g_IndicesList)
            m_Instruments.AddRange(g_FuturesList)
            For Each ai As pdu.dataapi.AssetInfo In m_Instruments
                cmbInstrument.Items.Add(ai.Code)
            Next
            lblInstrumentType.Visible = False
            cmbInstrument.Visible = True
            cmbInstrument.SelectedIndex = cmbInstrument.FindStringExact(m_ShareCode)
        End If

        ' Without a price the latest close is used.
        If m_lBuyID = -1 And CnvtTextToDouble(txtPrice.Text) = 0 And m_AssetID > 0 Then
            txtPrice.Text = Format(GetClosePrice(m_AssetID, m_DB, False, Date.MinValue), g_sFormatPrice7Dec)
        End If

        bOnLoad = False
        Recalculate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub LoadEntrySignalsCombo()
        Dim rs As DAO.Recordset

        cmbEntrySignal.Items.Clear()
        m_EntrySignalIDs.Clear()

        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblHedgeEntrySignals ORDER BY ID")
        Do While Not rs.EOF
            cmbEntrySignal.Items.Add(rs.Fields("EntryName").Value)
            m_EntrySignalIDs.Add(rs.Fields("ID").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    Private Sub cmbInstrument_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInstrument.SelectedIndexChanged
        If cmbInstrument.SelectedIndex = -1 Then Exit Sub

        With m_Instruments(cmbInstrument.SelectedIndex)
            m_AssetID = .AssetID
            m_DB = .DB
            m_ShareCode = .Code
            m_ShareName = .Name
        End With
        ' A prospect keeps its price while the form loads.
        If Not bOnLoad Or CnvtTextToDouble(txtPrice.Text) = 0 Then
            txtPrice.Text = Format(GetClosePrice(m_AssetID, m_DB, False, Date.MinValue), g_sFormatPrice7Dec)
        End If
    End Sub

    ''' <summary>
    ''' Fills the worked-out boxes: contracts and brokerage while they are not typed in, then the
    ''' factor, margin and trade value (contracts x price less brokerage, as the hedge lists show it).
    ''' </summary>
    Private Sub Recalculate()
        Dim _hedgeCalc As New HedgeCalculations
        Dim fPrice, fFactor, fValue As Double
        Dim lQty As Integer

        If bOnLoad Or bBusy Then Exit Sub
        bBusy = True

        fPrice = CnvtTextToDouble(txtPrice.Text)
        fFactor = _hedgeCalc.GetHedgeFactor(cmbHedgeCycle.SelectedIndex + 1)
        lblHedgeFactor.Text = Format(fFactor, "0.##")

        If m_bAutoQty Then txtQuantity.Text = CStr(_hedgeCalc.CalculateQuantity(m_fValueToHedge, fPrice, fFactor))
        lQty = CnvtTextToInteger(txtQuantity.Text)

        If m_bAutoBrok Then
            txtBrokerage.Text = Format(_hedgeCalc.CalculateBrokerage(fPrice, lQty, tPortSettings.BrokPerThresholdCFD, _
                                                                     tPortSettings.BrokPerCFD, tPortSettings.MinBrokerageCFD), g_sFormatPrice)
        End If

        fValue = fPrice * lQty
        lblMargin.Text = Format(fValue * CnvtTextToDouble(txtMVR.Text) / 100, g_sFormatPrice)
        lblTradeValue.Text = Format(fValue - CnvtTextToDouble(txtBrokerage.Text), g_sFormatPrice)

        bBusy = False
    End Sub

    Private Sub Values_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtPrice.TextChanged, txtQuantity.TextChanged, txtBrokerage.TextChanged, txtMVR.TextChanged, cmbHedgeCycle.SelectedIndexChanged
        Recalculate()
    End Sub

    Private Sub txtBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtPrice.Enter, txtQuantity.Enter, txtBrokerage.Enter, txtMVR.Enter
        HilightText(sender)
    End Sub

    ' A typed quantity or brokerage is no longer worked out.
    Private Sub txtDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtPrice.KeyPress, txtBrokerage.KeyPress, txtMVR.KeyPress
        If NumbersAndDecimal(Asc(e.KeyChar)) = 0 Then
            e.Handled = True
        ElseIf sender Is txtBrokerage Then
            m_bAutoBrok = False
        End If
    End Sub

    Private Sub txtQuantity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        If NumbersOnly(Asc(e.KeyChar)) = 0 Then
            e.Handled = True
        Else
            m_bAutoQty = False
        End If
    End Sub

    Private Function Validate_AllFields() As Boolean
        If m_AssetID <= 0 Then
            MsgBox("Please select an instrument", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selection Required")
            cmbInstrument.Focus()
        ElseIf cmbEntrySignal.SelectedIndex = -1 Then
            MsgBox("Please select an entry signal", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selection Required")
            cmbEntrySignal.Focus()
        ElseIf CnvtTextToDouble(txtPrice.Text) <= 0 Then
            MsgBox("Please enter a Price greater than $0.00", MsgBoxStyle.Information)
            txtPrice.Focus()
        ElseIf CnvtTextToInteger(txtQuantity.Text) <= 0 Then
            MsgBox("Please enter a number of Contracts greater than 0", MsgBoxStyle.Information)
            txtQuantity.Focus()
        ElseIf txtBrokerage.Text.Trim() = "" Then
            MsgBox("Please enter a Brokerage value", MsgBoxStyle.Information)
            txtBrokerage.Focus()
        ElseIf CnvtTextToDouble(txtMVR.Text) < 1 Or CnvtTextToDouble(txtMVR.Text) > 100 Then
            MsgBox("Please enter an MVR from 1 to 100", MsgBoxStyle.Information)
            txtMVR.Focus()
        ElseIf Weekday(DTPicker1.Value) = vbSunday Or Weekday(DTPicker1.Value) = vbSaturday Then
            MsgBox("'The date " & DTPicker1.Value & " is not a weekday date" & vbCrLf & "Please select a weekday date", MsgBoxStyle.Exclamation)
            DTPicker1.Focus()
        ElseIf DTPicker1.Value > Today Then
            MsgBox("You can not use a date in the future", MsgBoxStyle.Exclamation)
            DTPicker1.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the row through the recordset, so no entered text goes into SQL. A new row starts
    ''' unsold without interest (the exit stores it) and with the instrument values that
    ''' AddNewHedgeFields gives existing hedges.
    ''' </summary>
    Private Sub SaveHedgeTransaction()
        Dim rs As DAO.Recordset
        Dim _hedgeCalc As New HedgeCalculations

        If m_lBuyID = -1 Then
            rs = dbRalsaVel.OpenRecordset("tblHedgeBuys")
            rs.AddNew()
            rs.Fields("PortfolioID").Value = tPortSettings.PortfolioID
            rs.Fields("AllSold").Value = False
            rs.Fields("AssetID").Value = m_AssetID
            rs.Fields("DB").Value = CInt(m_DB)
            rs.Fields("ShareCode").Value = m_ShareCode
            rs.Fields("ShareName").Value = m_ShareName
            rs.Fields("Interest").Value = 0
            rs.Fields("InstrumentType").Value = "CFD"
            rs.Fields("MarginCalculation").Value = "Percentage"
            rs.Fields("FixedMargin").Value = 0
            rs.Fields("MinValuePerContract").Value = 0
        Else
            rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblHedgeBuys WHERE ID = " & m_lBuyID)
            rs.Edit()
        End If

        rs.Fields("TransDate").Value = DTPicker1.Value.Date
        rs.Fields("EntrySignalID").Value = m_EntrySignalIDs(cmbEntrySignal.SelectedIndex)
        rs.Fields("HedgeCycle").Value = cmbHedgeCycle.SelectedIndex + 1
        rs.Fields("HedgeFactor").Value = _hedgeCalc.GetHedgeFactor(cmbHedgeCycle.SelectedIndex + 1)
        rs.Fields("Quantity").Value = CnvtTextToInteger(txtQuantity.Text)
        rs.Fields("Price").Value = CnvtTextToDouble(txtPrice.Text)
        rs.Fields("Brokerage").Value = CnvtTextToDouble(txtBrokerage.Text)
        rs.Fields("MVR").Value = CnvtTextToDouble(txtMVR.Text)
        ' The trailing space keeps the comment from being empty, as the other hedge saves do.
        rs.Fields("Comments").Value = txtComments.Text.Trim() & " "
        rs.Update()
        rs.Close()
        rs = Nothing

        ' Update portfolio value table
        CalculatePortfolioValue()
    End Sub

End Class
