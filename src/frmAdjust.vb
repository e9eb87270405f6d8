' A dialog for entering a new portfolio adjustment or editing an existing one, with one tab per
' adjustment kind; tab indexes 0 to 5 map to TypeID values 10, 20, 30, 40, 60 and 70 in
' tblAdjustments. A constructor records the entry type, record ID and dividend data, then the Load
' handler fills share codes, dates and (when editing) the stored values. While the tab is frozen,
' it stays on one tab. On OK, GetAdjustInfo copies the selected tab's controls into m_AdjustInfo,
' Validate_Renamed checks them, and SaveAdjustment writes the record through DAO and recalculates
' the portfolio value. Every getter, the validation and the save key off
' TabControl1.SelectedIndex, so the selected tab decides which controls are read.
Option Strict Off
Option Explicit On
Friend Class frmAdjust

    ''' <summary>
    ''' Snapshot of the selected tab's inputs, filled by GetAdjustInfo before validation and save;
    ''' Code is empty unless the tab is 2 or 3, and Franking and Tax are 0 unless the tab is 2.
    ''' </summary>
    Private Structure AdjustmentInfo
        Dim AdjDate As Date
        Dim Amount As Double
        Dim Code As String
        Dim Franking As Double
        Dim Tax As Double
        Dim Comments As String
    End Structure

    Private ctrlControl As Control
    ''' <summary>
    ''' 0 means a new adjustment and 1 means edit; any other value makes Load skip both branches,
    ''' and SaveAdjustment then adds a new record.
    ''' </summary>
    Private m_iEntryType As Short
    ''' <summary>
    ''' Row ID in tblAdjustments, used in queries only when the entry type is 1.
    ''' </summary>
    Private m_AdjustmentID As Integer
    ''' <summary>
    ''' When True, the SelectedIndexChanged handler forces the tab back to m_FrozenTab, so an edited
    ''' or dividend-driven entry cannot change its kind.
    ''' </summary>
    Private m_FreezeTab As Boolean = False
    Private m_AdjustInfo As AdjustmentInfo
    Private m_ActOnDivi As Boolean
    Private m_FrozenTab As Integer = 0
    ''' <summary>
    ''' Set only by the four-argument constructor and read by Load when m_ActOnDivi is True.
    ''' </summary>
    Private m_DividendInfo As modStructures.ALTALIXDividendInfo

    Public Sub New(ByVal TransactionType As Integer, ByVal AdjustID As Integer, ByVal IsDividend As Boolean)

        InitializeComponent()

        Me.m_ActOnDivi = IsDividend

        ' Regionalize DatePickers
        RegionalizeDatePickers()
        ' Set adjustment Id and entry type
        SetEntryType(TransactionType, AdjustID)
    End Sub

    ''' <summary>
    ''' Variant used to start a dividend entry prefilled from _DiviInfo; the other constructors
    ''' leave m_DividendInfo at its default.
    ''' </summary>
    Public Sub New(ByVal TransactionType As Integer, ByVal AdjustID As Integer, ByVal IsDividend As Boolean, ByVal _DiviInfo As modStructures.ALTALIXDividendInfo)

        InitializeComponent()
        ' Regionalize DatePickers
        RegionalizeDatePickers()
        Me.m_ActOnDivi = IsDividend
        ' Set adjustment Id and entry type
        SetEntryType(TransactionType, AdjustID)
        Me.m_DividendInfo = _DiviInfo

    End Sub

    Public Sub New(ByVal TransactionType As Integer, ByVal AdjustID As Integer)

        InitializeComponent()

        ' Regionalize DatePickers
        RegionalizeDatePickers()
        Me.m_ActOnDivi = False
        ' Set adjustment Id and entry type
        SetEntryType(TransactionType, AdjustID)
    End Sub

    ' This sub records the tranaction type and sets private module level vars
    Private Sub SetEntryType(ByVal iEType As Integer, ByVal AdjustID As Integer)

        ' The Integer argument is narrowed into a Short field.
        m_iEntryType = iEType
        m_AdjustmentID = AdjustID
    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, because it needs the date pickers to exist.
    ''' </summary>
    Private Sub RegionalizeDatePickers()
        CultureHelper.RegionalizeDatePicker(dtpInjection)
        CultureHelper.RegionalizeDatePicker(dtpWithdrawal)
        CultureHelper.RegionalizeDatePicker(dtpIntRec)
        CultureHelper.RegionalizeDatePicker(dtpIntPaid)
        CultureHelper.RegionalizeDatePicker(dtpFees)
        CultureHelper.RegionalizeDatePicker(dtpDividends)
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        ' Get rid of this transaction object
        Me.Close()

    End Sub

    ''' <summary>
    ''' GetAdjustInfo must run first because validation reads m_AdjustInfo rather than the controls;
    ''' if validation fails, the dialog stays open and no DialogResult is set.
    ''' </summary>
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        ' Retrieve the data from form controls
        GetAdjustInfo()
        ' Validate the data in the form controls
        If Validate_Renamed() = True Then
            ' Save adjustment to database
            SaveAdjustment()
            ' Set result to OK.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ' Get rid of this adjustment object
            Me.Close()
        End If
    End Sub

    ' This fuction validates the data in the controls on the form.
    Private Function Validate_Renamed() As Boolean

        ' Each early Exit Function returns the Boolean default False; negative amounts pass this
        ' check.
        If m_AdjustInfo.Amount = 0 Then
            MsgBox("Please enter an adjustment amount", MsgBoxStyle.Exclamation)
            Exit Function
        End If

        ' The franking limit applies only on the dividend tab for an XASX portfolio; for example,
        ' an amount of 70 with franking of 30 passes, and franking of 80 is rejected.
        If TabControl1.SelectedIndex = 2 Then
            If (Functions.tPortSettings.Exchange = "XASX") Then
                If (m_AdjustInfo.Franking > m_AdjustInfo.Amount) Then
                    MsgBox("The Franking Credit amount must be equal or less than the Dividend Amount", MsgBoxStyle.Exclamation)
                    Exit Function
                End If
            End If
        End If
        ' Validation ends here with a check that tabs 2 and 3 have a share code picked from the
        ' list.
        If CodeSelected() = False Then Exit Function
        Return True

    End Function

    Private Sub frmAdjust_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Escape calls GetGALDEVIOHelp and does not close the form.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            GetGALDEVIOHelp()
        End If
    End Sub

    Private Sub frmAdjust_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Activated to Load in order to get the Controlsource to work

        Dim SQL As String
        Dim rs As DAO.Recordset

        'Set DateTimepicker's Value
        dtpInjection.Value = Format(Today, g_sDateFormat)
        ' Every tab's picker starts at today; in edit mode the stored date replaces this later.
        SetAllDates(Today)

        Me.txtInjectAmount.Text = ""

        ' New adjustment
        If m_iEntryType = 0 Then
            'Set form caption
            Me.Text = "New Adjustment - " & tPortSettings.PortfolioName
            ' Only new entries load the share list; in edit mode the combos hold just the stored
            ' code added by SetAdjustmentValues.
            LoadAllBuys()
        End If

        ' Edit adjustment
        If m_iEntryType = 1 Then

            ' Set form caption
            Me.Text = "Edit Adjustment - " & tPortSettings.PortfolioName
            ' The ID is an Integer, so concatenating it into the SQL cannot introduce quotes.
            SQL = "SELECT * FROM tblAdjustments" & " WHERE ID = " & m_AdjustmentID
            rs = dbRalsaVel.OpenRecordset(SQL)

            With rs
                ' This is the inverse of GetAdjustmentType; a TypeID outside these six values
                ' leaves whichever tab was already selected.
                If .Fields("TypeID").Value = 10 Then
                    TabControl1.SelectTab(0)
                ElseIf .Fields("TypeID").Value = 20 Then
                    TabControl1.SelectTab(1)
                ElseIf .Fields("TypeID").Value = 30 Then
                    TabControl1.SelectTab(2)
                ElseIf .Fields("TypeID").Value = 40 Then
                    TabControl1.SelectTab(3)
                ElseIf .Fields("TypeID").Value = 60 Then
                    TabControl1.SelectTab(4)
                ElseIf .Fields("TypeID").Value = 70 Then
                    TabControl1.SelectTab(5)
                End If
                ' The tab must be selected before SetAdjustmentValues, which picks the amount box
                ' by SelectedIndex, and before the freeze, so the frozen index is the stored kind.
                m_FrozenTab = TabControl1.SelectedIndex()
                SetAdjustmentValues(.Fields("Comments").Value, .Fields("Share Code").Value, .Fields("Amount").Value)
                SetAllDates(.Fields("Date").Value)


                ' Only dividend records carry franking and tax; franking is shown only for XASX,
                ' and a null Imputation is shown as "$0.00".
                If .Fields("TypeID").Value = 30 Then
                    If (Functions.tPortSettings.Exchange = "XASX") Then
                        If Not IsDBNull(.Fields("Imputation").Value) Then
                            txtFranking.Text = Format(.Fields("Imputation").Value, g_sFormatCurrency)
                        Else
                            txtFranking.Text = "$0.00"
                        End If
                    End If
                    txtTax.Text = Format(.Fields("taxwithheld").Value, g_sFormatCurrency)
                End If
                .Close()
                ' The freeze is switched on only after SelectTab, so the tab change above was not
                ' reverted by the handler while m_FrozenTab still held 0.
                m_FreezeTab = True
            End With

        End If

        ' A dividend prefill overrides any tab choice and freezes the form on the dividend tab.
        If m_ActOnDivi = True Then
            TabControl1.SelectTab(2)
            m_FrozenTab = 2
            m_FreezeTab = True
            dtpDividends.Value = m_DividendInfo.DivPaidDate
            ' The amount is the per-share dividend multiplied by the quantity held before the
            ' ex-dividend date; for example, 0.35 × 200 shares gives 70.
            Dim dShareDividend As Double = (m_DividendInfo.DivAmount * GetCurrentQty(m_DividendInfo.Code, m_DividendInfo.ExDivDate))
            Me.txtDiviAmount.Text = Format(dShareDividend, g_sFormatPrice)
            ' The franking amount uses the ratio 0.3 / 0.7: a fully franked 70 gives 70 / 0.7 ×
            ' 0.3 = 30, and 50% franking gives 70 × 0.5 × 0.3 / 0.7 = 15. The general formula with
            ' 100 gives the same value as the first branch.
            If m_DividendInfo.Franking = 100 Then
                'fully franked
                Me.txtFranking.Text = Format(dShareDividend / 0.7 * 0.3, g_sFormatPrice)
            Else
                Me.txtFranking.Text = Format(dShareDividend * (m_DividendInfo.Franking / 100) * 0.3 / 0.7, g_sFormatPrice)
            End If

            'load the code
            Me.cboDiviShares.SelectedIndex = Me.cboDiviShares.Items.IndexOf(m_DividendInfo.Code)

        End If
        SetAutoComplete(Me.cboIntRecCode)
        SetAutoComplete(Me.cboDiviShares)

        ' Set mouse cursor
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ' This function saves the adjustment info in the form to the database.
    Private Sub SaveAdjustment()

        Dim SQL As String
        Dim rs As DAO.Recordset

        ' Determine whether we are saving a new adjustment or updating an existing one.
        If m_iEntryType = 1 Then
            ' Retrieve the record with adjustment id to edit
            SQL = "SELECT * FROM tblAdjustments" & " WHERE tblAdjustments.ID = " & m_AdjustmentID
            rs = dbRalsaVel.OpenRecordset(SQL)
            ' Set flag so that we will update the existing record
            rs.Edit()
        Else
            rs = dbRalsaVel.OpenRecordset("tblAdjustments")
            rs.AddNew()
        End If

        ' Set values in recordset
        With rs
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            ' The type always comes from the current tab, which the freeze keeps equal to the
            ' stored kind when editing.
            .Fields("TypeID").Value = GetAdjustmentType(TabControl1.SelectedIndex)
            .Fields("Date").Value = m_AdjustInfo.AdjDate
            .Fields("Share Code").Value = m_AdjustInfo.Code
            ' Imputation is reset to 0 each time and overwritten only for an XASX dividend, so
            ' other kinds never keep a stale franking value.
            .Fields("Imputation").Value = 0.0#
            If TabControl1.SelectedIndex = 2 Then
                If (Functions.tPortSettings.Exchange = "XASX") Then
                    .Fields("Imputation").Value = m_AdjustInfo.Franking
                End If
            End If
            .Fields("Amount").Value = m_AdjustInfo.Amount
            .Fields("taxwithheld").Value = m_AdjustInfo.Tax
            .Fields("Comments").Value = m_AdjustInfo.Comments
            .Update(, 0)
            .Close()
        End With

        ' The portfolio totals are recalculated only after the record is updated and closed, so
        ' they include this adjustment.
        CalculatePortfolioValue()

    End Sub

    'This function checks that the stock was selected in appropriate controls
    Public Function CodeSelected() As Boolean

        ' SelectedIndex is also -1 when the user typed text that matches no list item, so only
        ' listed codes are accepted; tabs other than 2 and 3 need no code.
        If Me.TabControl1.SelectedIndex = 2 And Me.cboDiviShares.SelectedIndex = -1 Then
            MsgBox("Please select a Share Code from the drop down list", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Me.TabControl1.SelectedIndex = 3 And Me.cboIntRecCode.SelectedIndex = -1 Then
            MsgBox("Please select a Share Code from the drop down list", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Any index other than 0 to 4, including -1, maps to 70.
    ''' </summary>
    Public Function GetAdjustmentType(ByVal iTabIndex As Short) As Integer

        Select Case iTabIndex
            Case 0
                GetAdjustmentType = 10
            Case 1
                GetAdjustmentType = 20
            Case 2
                GetAdjustmentType = 30
            Case 3
                GetAdjustmentType = 40
            Case 4
                GetAdjustmentType = 60
            Case Else
                GetAdjustmentType = 70
        End Select

    End Function

    Public Sub LoadAllBuys()

        Dim rs As DAO.Recordset
        Dim SQL As String

        Me.cboDiviShares.Items.Clear()

        ' GROUP BY yields each share code once, sorted ascending, from this portfolio's buys.
        SQL = "SELECT tblBuys.ShareCode AS SXCode FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " GROUP BY ShareCode  ORDER BY ShareCode ASC"
        rs = dbRalsaVel.OpenRecordset(SQL)
        Me.cboDiviShares.BeginUpdate()
        While Not rs.EOF
            Me.cboDiviShares.Items.Add(rs.Fields("SXCode").Value)
            ' The same codes also fill the interest-received combo, which is neither cleared nor
            ' batch-updated here.
            Me.cboIntRecCode.Items.Add(rs.Fields("SXCode").Value)
            rs.MoveNext()
        End While
        rs.Close()
        Me.cboDiviShares.EndUpdate()
        Me.cboDiviShares.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Returns 0 when no open buy exists before the ex-date, because the early exit leaves the
    ''' Integer default.
    ''' </summary>
    Public Function GetCurrentQty(ByRef SXCode As String, ByRef dExDivDate As Date) As Integer

        Dim rsBuy As DAO.Recordset
        Dim sSQL As String
        Dim lBuyID As Integer
        Dim iQuantity As Integer

        'Find out the current Quantity: look for oldest shareholding entry in portfolio with share code and don't worry about average cost for this operation
        '1. Look for previous trades (cumulative qty at time of the dividend)
        sSQL = "SELECT * FROM tblBuys WHERE ShareCode = '" & Replace(SXCode, "'", "''") & "' AND PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = 0 AND TransactionDate < " & CLng(dExDivDate.ToOADate)
        rsBuy = dbRalsaVel.OpenRecordset(sSQL)

        If rsBuy.EOF() Then
            rsBuy.Close()
            Exit Function
        End If

        ' For example, 1000 bought, plus 200 in pyramid trades, minus 300 sold before the ex-date,
        ' gives 900.
        iQuantity = rsBuy.Fields("Quantity").Value
        lBuyID = rsBuy.Fields("ID").Value
        rsBuy.Close()
        rsBuy = Nothing

        '2. Look at subsequent pyramiding trades (cumulative Qty at time of the dividend)
        sSQL = "SELECT SUM(Quantity) AS Qty FROM tblPyramids WHERE BuyID = " & lBuyID & " AND TransactionDate < " & CLng(dExDivDate.ToOADate)
        rsBuy = dbRalsaVel.OpenRecordset(sSQL)

        ' SUM returns null when no rows match, hence the IsDBNull guard before adding.
        If Not IsDBNull(rsBuy.Fields("Qty").Value) Then iQuantity += rsBuy.Fields("Qty").Value

        rsBuy.Close()
        rsBuy = Nothing

        '3. Look at all sells since then (cumulative amount at Ex Divi Date)
        sSQL = "SELECT SUM(Quantity) AS Qty FROM tblSells WHERE BuyID = " & lBuyID & " AND TransactionDate < " & CLng(dExDivDate.ToOADate)
        rsBuy = dbRalsaVel.OpenRecordset(sSQL)
        If Not IsDBNull(rsBuy.Fields("Qty").Value) Then iQuantity -= rsBuy.Fields("Qty").Value
        rsBuy.Close()
        rsBuy = Nothing

        Return iQuantity

    End Function
    ' This function retrieves the adjustment info from screen controls and sets members of
    ' AdjustInfo structure
    Private Sub GetAdjustInfo()

        ' Each getter reads the control that belongs to the currently selected tab.
        m_AdjustInfo.AdjDate = GetAdjustmentDate()
        m_AdjustInfo.Amount = GetAdjustmentAmount()
        m_AdjustInfo.Code = GetAdjustmentCode()
        m_AdjustInfo.Franking = GetAdjustmentFranking()
        m_AdjustInfo.Tax = GetAdjustmentTax()
        m_AdjustInfo.Tax = GetAdjustmentTax()
        m_AdjustInfo.Comments = GetAdjustmentComments()

    End Sub

    Friend Function GetAdjustmentDate() As Date

        ' Index 5, and any other index not listed, falls through to the fees picker.
        Select Case TabControl1.SelectedIndex
            Case 0
                Return dtpInjection.Value
            Case 1
                Return dtpWithdrawal.Value
            Case 2
                Return dtpDividends.Value
            Case 3
                Return dtpIntRec.Value
            Case 4
                Return dtpIntPaid.Value
            Case Else
                Return dtpFees.Value
        End Select

    End Function

    Private Function GetAdjustmentAmount() As Double

        Select Case TabControl1.SelectedIndex
            Case 0
                Return CnvtTextToDouble(Me.txtInjectAmount.Text)
            Case 1
                Return CnvtTextToDouble(Me.txtWithdrawalAmount.Text)
            Case 2
                Return CnvtTextToDouble(Me.txtDiviAmount.Text)
            Case 3
                Return CnvtTextToDouble(Me.txtIntRecAmount.Text)
            Case 4
                Return CnvtTextToDouble(Me.txtIntPaidAmount.Text)
            Case Else
                Return CnvtTextToDouble(Me.txtFeesAmount.Text)
        End Select

    End Function

    ''' <summary>
    ''' Only tabs 2 and 3 have a share code; other kinds store an empty string.
    ''' </summary>
    Private Function GetAdjustmentCode() As String

        Select Case TabControl1.SelectedIndex
            Case 2
                Return Me.cboDiviShares.Text
            Case 3
                Return Me.cboIntRecCode.Text
        End Select
        Return ""

    End Function

    ''' <summary>
    ''' Any tab other than 2 returns the Double default of 0.
    ''' </summary>
    Private Function GetAdjustmentFranking() As Double

        Select Case TabControl1.SelectedIndex
            Case 2
                Return CnvtTextToDouble(Me.txtFranking.Text)
        End Select

    End Function

    ''' <summary>
    ''' Any tab other than 2 returns 0.
    ''' </summary>
    Private Function GetAdjustmentTax() As Double

        Select Case TabControl1.SelectedIndex
            Case 2
                Return CnvtTextToDouble(Me.txtTax.Text)
        End Select

    End Function

    Private Function GetAdjustmentComments() As String
        Select Case TabControl1.SelectedIndex
            Case 0
                Return txtInjectComments.Text
            Case 1
                Return txtWithdrawalComments.Text
            Case 2
                Return txtDivComments.Text
            Case 3
                Return txtIntRecComments.Text
            Case 4
                Return txtIntPaidComments.Text
            Case Else
                Return txtFeesComments.Text
        End Select
    End Function

    ' This sub sets the form values from the adjustment retrieved from the database
    Private Sub SetAdjustmentValues(ByVal Comments As String, ByVal ShareCode As String, ByVal Amount As Double)

        ' The comment text is copied to every tab, but the amount goes only to the selected tab,
        ' so the caller must select the tab first.
        txtInjectComments.Text = Comments
        txtWithdrawalComments.Text = Comments
        txtDivComments.Text = Comments
        txtIntRecComments.Text = Comments
        txtIntPaidComments.Text = Comments
        txtFeesComments.Text = Comments

        Select Case TabControl1.SelectedIndex
            Case 0
                txtInjectAmount.Text = Format(Amount, g_sFormatCurrency)

            Case 1
                txtWithdrawalAmount.Text = Format(Amount, g_sFormatCurrency)
            Case 2
                txtDiviAmount.Text = Format(Amount, g_sFormatCurrency)
                ' The stored code is added because edit mode does not load the buy list, and
                ' selection would otherwise find nothing.
                cboDiviShares.Items.Add(ShareCode)
                SetComboSelection(cboDiviShares, ShareCode)
            Case 3
                txtIntRecAmount.Text = Format(Amount, g_sFormatCurrency)
                cboIntRecCode.Items.Add(ShareCode)
                SetComboSelection(cboIntRecCode, ShareCode)
            Case 4
                txtIntPaidAmount.Text = Format(Amount, g_sFormatCurrency)
            Case Else
                txtFeesAmount.Text = Format(Amount, g_sFormatCurrency)
        End Select

    End Sub

    'This procedure sets all date (time)pickers to the same date
    Private Sub SetAllDates(ByVal dDate As Date)

        'Set DateTimepicker's Value
        dtpInjection.Value = Format(dDate, g_sDateFormat)
        ' With Option Strict Off, the formatted string is converted back to a Date on assignment,
        ' so this relies on g_sDateFormat being parseable in the current culture.
        dtpWithdrawal.Value = Format(dDate, g_sDateFormat)
        dtpDividends.Value = Format(dDate, g_sDateFormat)
        dtpIntRec.Value = Format(dDate, g_sDateFormat)
        dtpIntPaid.Value = Format(dDate, g_sDateFormat)
        dtpFees.Value = Format(dDate, g_sDateFormat)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' While frozen, any attempt to switch tabs is undone by reselecting m_FrozenTab.
        If m_FreezeTab = True Then
            'suspend layout logic
            TabControl1.SuspendLayout()
            TabControl1.SelectTab(m_FrozenTab)
            TabControl1.ResumeLayout(True)
        Else
            'do nothing
        End If

    End Sub

    ''' <summary>
    ''' One handler serves every amount box, including franking and tax, and discards any keystroke
    ''' that NumbersAndDecimal rejects by returning 0.
    ''' </summary>
    Private Sub txtInjectAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInjectAmount.KeyPress, txtDiviAmount.KeyPress, txtIntPaidAmount.KeyPress, txtIntRecAmount.KeyPress, txtWithdrawalAmount.KeyPress, txtFeesAmount.KeyPress, txtTax.KeyPress, txtFranking.KeyPress

        With e
            Dim KeyAscii As Integer = Asc(.KeyChar)
            If NumbersAndDecimal(KeyAscii) = 0 Then
                .Handled = True
            End If
        End With

    End Sub

    Private Sub txtInjectAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInjectAmount.Leave, txtDiviAmount.Leave, txtIntPaidAmount.Leave, txtIntRecAmount.Leave, txtWithdrawalAmount.Leave, txtFeesAmount.Leave, txtTax.Leave, txtFranking.Leave

        'Format amount if any amount entered
        With sender
            ' Non-empty text is normalised to the currency format when focus leaves; an empty box
            ' stays empty rather than becoming 0.
            If Trim(.Text) <> "" Then .Text = Format(CnvtTextToDouble(.Text), g_sFormatCurrency)
        End With

    End Sub

    Private Sub txtInjectAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInjectAmount.Enter, txtDiviAmount.Enter, txtIntPaidAmount.Enter, txtIntRecAmount.Enter, txtWithdrawalAmount.Enter, txtFeesAmount.Enter, txtTax.Enter, txtFranking.Enter
        'HilightText is called on getting the focus. It selects all the contents in the textbox
        'so simply by typing the deletion of the prior entry need not be done separately
        'If a selected text is changed it is in effect deleted and the new one is added in its
        'place.

        'Hilight any text in field when entering it
        ctrlControl = sender
        ' The sender is kept in ctrlControl and passed to HilightText.
        HilightText(ctrlControl)
    End Sub

End Class
