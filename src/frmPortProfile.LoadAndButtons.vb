' Event handlers and load logic for the portfolio profile dialog, which edits the shared
' tPortSettings record and reads per-exchange defaults from XML files. Form load copies the
' money-management rules into tmpMoneyManagement, fills the signal risk lists, and then either
' prepares a blank new profile or loads saved values. m_FormLoad stays True during load and during
' some programmatic resets, so the exchange and leverage handlers skip the defaults prompt and
' tree rebuilding. OK and Apply both validate through CheckAllEntries; on failure they jump to the
' tree node that was named, and on success they call SaveAllValues. Load imports a profile file,
' and Cancel then deletes that imported data and restores the previously open portfolio.
Imports System.Windows.Forms
Imports RalsaVel.Functions
Imports RalsaVel.modUtil
Imports ADODB
Imports RalsaVel.modNewMoneyManagement
Imports RalsaVel.modINIFile
Imports ComboBox = System.Windows.Forms.ComboBox
Imports TextBox = System.Windows.Forms.TextBox
Imports System.Drawing
Imports RalsaVel.modMessageBox
Imports RalsaVel.modGALDEVIOSight
Imports EntityLayerTM
Imports DataLayerTM
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

#Region "Class Members"
    Dim m_SelectNode As Boolean = True
    ''' <summary>
    ''' True while the form is loading or while a handler is writing values itself; the exchange and
    ''' leverage handlers read it so that these writes are not treated as user changes.
    ''' </summary>
    Dim m_FormLoad As Boolean = True
    Dim ListNewRiskTables As New List(Of RiskTablesNew)
    ''' <summary>
    ''' Filled once in form load from GetListOfAllMarkets.
    ''' </summary>
    Dim ListMarkets As New List(Of Markets)
    Dim IsGALDEVIOSelected As Boolean = True
    Dim dictionaryNode As Dictionary(Of TreeNode, Integer) = New Dictionary(Of TreeNode, Integer)()

#End Region

    Public WithEvents Label30 As System.Windows.Forms.Label

    ''' <summary>
    ''' The profile type must be stored before Load runs, because nearly every handler branches on
    ''' New versus Edit through m_ProfileType.
    ''' </summary>
    Public Sub New(ByVal ProfileType As Enumerators.TransactionType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetEntryType(ProfileType)
    End Sub

    Private Sub SetEntryType(ByRef iEType As Enumerators.TransactionType)
        m_ProfileType = iEType
    End Sub

    Private Sub cboExchange_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboExchange.SelectedIndexChanged
        Dim Portfolio As New PortfolioProfile()
        Dim ExchangeDefaultsFile As String

        ' The currency display follows every change of exchange, including those made during load
        ' and import.
        Call DisplayCurrencyForSelectedExchange(cboExchange.Text)

        ' GALDEVIO profiles read the _01 defaults file and SPAETF profiles read the _02 file, one pair
        ' per exchange name.
        If tmpMoneyManagement = Enumerators.MoneyManagementRules.GALDEVIO Then
            ExchangeDefaultsFile = Application.StartupPath & "\Profiles\Defaults_" & cboExchange.Text & "_01.xml"
        ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.SPAETF Then
            ExchangeDefaultsFile = Application.StartupPath & "\Profiles\Defaults_" & cboExchange.Text & "_02.xml"
        End If

        ' The user is asked about defaults only when the exchange text really changed, the form is
        ' not loading and no profile is being imported. sPreviousExchange is updated here, so
        ' choosing the same exchange again does not ask again.
        If sPreviousExchange <> cboExchange.Text And Not m_FormLoad And Not bLoadProfile Then
            sPreviousExchange = cboExchange.Text

            If tmpMoneyManagement = Enumerators.MoneyManagementRules.GALDEVIO Then

                ' For GALDEVIO, Yes loads every defaults section from one PortfolioProfile read
                ' from the file. If the file is missing or cannot be read, nothing changes and no
                ' success message appears. ExchangeDefaultsFile is read only inside this branch.
                If MsgBox("Would you like to apply the defaults settings for the " & cboExchange.Text & " exchange?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then

                    If DefaultsXMLFileExists(ExchangeDefaultsFile, cboExchange.Text) Then
                        If ReadDefaultSettingsXMLFile(ExchangeDefaultsFile, Portfolio) Then
                            LoadMMrulesFromDefaultsXML(Portfolio)
                            LoadRiskTablesFromDefaultsXML(Portfolio)
                            LoadLightensFromDefaultsXML(Portfolio)
                            LoadPyramidsFromDefaultsXML(Portfolio)
                            LoadBrokerageCheckFromDefaultXML(Portfolio)
                            LoadCategoriesFromDefaultXML(Portfolio)
                            LoadATRVEFromDefaultXML(Portfolio)
                            LoadLeverageChecksFromDefaultXML(Portfolio)
                            LoadMRSRFromDefaultXML(Portfolio)

                            ' Currency formats are switched to the new exchange's symbol only
                            ' after all sections have loaded.
                            Call SetCurrencyFormats(cboExchange.Text, GetCurrencySymbol(cboExchange.Text))
                            MsgBox("Default settings for " & cboExchange.Text & " exchange successfully loaded", MsgBoxStyle.Information)
                        End If
                    End If
                Else
                    ' Declining on a new profile still picks the rules checkbox by exchange: JSX
                    ' ticks the old-rules box and every other exchange clears it.
                    If m_ProfileType = Enumerators.TransactionType.NewEntry Then
                        'Old exchanges default to Use Old Mt Gtm Rules
                        'new exchanges for jse defaults to Use New Mgt rules
                        If cboExchange.Text = "JSX" Then
                            cbx_use_old_MMgtRules.Checked = True
                        Else
                            cbx_use_old_MMgtRules.Checked = False
                        End If
                    End If
                End If
            End If
        End If
        ' The risk table list is rebuilt for the selected exchange on every change, whether or not
        ' the user asked for defaults.
        LoadNewRiskTables(cboExchange.Text)


        If m_ProfileType <> Enumerators.TransactionType.NewEntry Then
            ' Existing profiles reselect their saved table by name. If that name is not in the
            ' rebuilt list, IndexOf gives -1 and the selection is cleared.
            cboRiskTables.SelectedIndex = cboRiskTables.Items.IndexOf(GetRiskTableName(tPortSettings.RiskTableID))
        End If

        ' For markets without leverage, unchecking chkLeverage runs its handler, which resets the
        ' leverage fields before the frame is hidden.
        If Not ExchangeEnabledForLeverage(GetMarketID(cboExchange.Text)) Then
            chkLeverage.Checked = False
            frmLeverage.Visible = False
        Else
            frmLeverage.Visible = True
        End If
    End Sub

    Private Sub chkForceMVR100_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkForceMVR100.CheckStateChanged
        ' Forcing MVR to 100 also forces leverage to 1 and locks that box. Unchecking MVR 100 also
        ' clears Force Lev1, so a Lev1 choice made on its own does not survive.
        If chkForceMVR100.CheckState = System.Windows.Forms.CheckState.Checked Then
            chkForceLev1.CheckState = System.Windows.Forms.CheckState.Checked
            chkForceLev1.Enabled = False
        Else
            chkForceLev1.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkForceLev1.Enabled = True
        End If
    End Sub

    Private Sub chkInterestCharged_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkInterestCharged.CheckStateChanged
        Dim EnableLabels As Boolean

        ' Turning interest off clears chkInterestMVR and disables the rate, both type options and
        ' the labels. Turning it back on enables only optInterestType0 of the two options.
        If chkInterestCharged.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            txtInterestRate.Enabled = False
            optInterestType0.Enabled = False
            optInterestType1.Enabled = False

            EnableLabels = False
            txtInterestRate.Enabled = False
            chkInterestMVR.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkInterestMVR.Enabled = False
        Else
            chkInterestMVR.Enabled = True
            txtInterestRate.Enabled = True

            optInterestType0.Enabled = True
            txtInterestRate.Enabled = True

            EnableLabels = True
        End If
        lblInterest0.Enabled = EnableLabels
        lblInterest1.Enabled = EnableLabels
        lblInterest3.Enabled = EnableLabels
        lblInterest4.Enabled = EnableLabels
        ' lblInterest2 stays disabled in both states.
        lblInterest2.Enabled = False
    End Sub

    Private Sub chkLeverage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLeverage.CheckStateChanged
        Dim X As Integer
        Dim bEnableChecks As Boolean
        Dim bAddGTM As Boolean
        Dim tmpText As System.Windows.Forms.TextBox = Nothing
        Dim tmpTextVar As System.Windows.Forms.TextBox = Nothing
        Dim tmpTextMVR As System.Windows.Forms.TextBox = Nothing

        ' The default MVR goes back to 100 whichever way leverage is toggled.
        txtDefaultMVR.Text = 100
        If chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked Then
            bEnableChecks = False
            ' The leverage text handler is called directly so that the values derived from the
            ' current leverage are recomputed as soon as leverage is switched on.
            txtLeverage_TextChanged(txtLeverage, New System.EventArgs())

            ' The tree branches are removed and rebuilt with their leveraged form, but not during
            ' load; load adds the branches itself.
            If Not m_FormLoad Then
                Call AddBranches(False)
                Call AddBranches(True)
            End If

            ' Leverage needs the taller frame; at 96 DPI, 4815 twips is 321 pixels, against 137
            ' pixels for the 2055 used without leverage.
            Frame3.Height = VB6.TwipsToPixelsY(4815)
            chkHedgeBrokerage.Visible = False
            chkHedgeBrokerage.Checked = False
            fmCFD.Enabled = True

            grpboxPortfolioLeverage.Visible = True
        Else
            bEnableChecks = True
            ' Without leverage, the leverage is fixed at 1.00 and each percentage box takes the
            ' value of its matching risk distribution box.
            txtLeverage.Text = "1.00"
            grpboxPortfolioLeverage.Visible = False
            If Not m_FormLoad Then
                Call AddBranches(False)
                ' m_FormLoad is raised while the percentage boxes are overwritten and lowered
                ' afterwards, so any handler that reads it sees these writes as part of setup.
                m_FormLoad = True
                For X = 0 To 2
                    Select Case X
                        Case 0
                            tmpText = txtPercentage0
                            tmpTextVar = txtRiskDistribution0
                        Case 1
                            tmpText = txtPercentage1
                            tmpTextVar = txtRiskDistribution1
                        Case 2
                            tmpText = txtPercentage2
                            tmpTextVar = txtRiskDistribution2
                    End Select
                    tmpText.Text = tmpTextVar.Text
                Next X
                m_FormLoad = False
            End If

            txtInterestRate.Text = 0
            ' Clearing chkInterestCharged runs its handler, which disables the interest controls.
            chkInterestCharged.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkInterestMVR.CheckState = System.Windows.Forms.CheckState.Unchecked
            Frame3.Height = VB6.TwipsToPixelsY(2055)
            ' bAddGTM records whether m_FormLoad was raised here. If this handler runs during form
            ' load, m_FormLoad is already True, it is left alone, and load stays in charge of
            ' lowering it.
            If Not m_FormLoad Then
                m_FormLoad = True
                bAddGTM = True
            End If
            txtAvgMVR0.Text = "100.00"
            txtAvgMVR1.Text = "100.00"
            txtAvgMVR2.Text = "100.00"
            If bAddGTM Then
                m_FormLoad = False
                bAddGTM = False
            End If

            ' Hedge brokerage is offered only without leverage, and the CFD frame follows that
            ' box. With leverage the box is hidden and cleared, and the CFD frame is always
            ' enabled.
            chkHedgeBrokerage.Visible = True
            If chkHedgeBrokerage.Checked Then
                fmCFD.Enabled = True
            Else
                fmCFD.Enabled = False
            End If

        End If

        ' With leverage off, the three percentage boxes are editable and the risk distribution,
        ' leverage and MVR boxes drop out of the tab order; with leverage on, this is reversed.
        For X = 0 To 2
            Select Case X
                Case 0
                    tmpText = txtPercentage0
                    tmpTextVar = txtRiskDistribution0
                    tmpTextMVR = txtAvgMVR0
                Case 1
                    tmpText = txtPercentage1
                    tmpTextVar = txtRiskDistribution1
                    tmpTextMVR = txtAvgMVR1
                Case Else
                    tmpText = txtPercentage2
                    tmpTextVar = txtRiskDistribution2
                    tmpTextMVR = txtAvgMVR2
            End Select
            tmpText.Enabled = bEnableChecks

            If Not bEnableChecks Then
                tmpTextVar.TabStop = True
                txtLeverage.TabStop = True
                tmpTextMVR.TabStop = True
            Else
                tmpTextVar.TabStop = False
                txtLeverage.TabStop = False
                tmpTextMVR.TabStop = False
            End If
        Next X
    End Sub

    Private Sub chkMRHLtnNow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMRHLtnNow.CheckStateChanged
        ' The UPAR threshold and its labels can be edited only while the box is ticked.
        If chkMRHLtnNow.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtUPAR_Threshold.Enabled = True
            lblUPAR_Threshold.Enabled = True
            lblOTPTPer.Enabled = True
        Else
            txtUPAR_Threshold.Enabled = False
            lblUPAR_Threshold.Enabled = False
            lblOTPTPer.Enabled = False
        End If
    End Sub

    Private Sub chkWarnBrokerage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWarnBrokerage.CheckStateChanged
        ' The brokerage warning amount and its labels are enabled only while the warning is
        ' ticked.
        If chkWarnBrokerage.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            txtWarnBrok.Enabled = False
            lblBrok2.Enabled = False
            lblBrok3.Enabled = False
        Else
            txtWarnBrok.Enabled = True
            lblBrok2.Enabled = True
            lblBrok3.Enabled = True
        End If
    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        Dim NodeValue As String = ""

        ' CheckAllEntries returns False and puts the tree key of the failing section in NodeValue.
        ' The tree is expanded so that node can be found and selected.
        If Not CheckAllEntries(NodeValue) Then
            ExpandAllItems()
            TV1.SelectedNode = GetNode(NodeValue, TV1.Nodes)

            ' The node click handler is called directly with a synthetic event (no mouse button)
            ' so the failing panel is shown just as if the user had clicked it.
            TV1_NodeMouseClick(TV1.SelectedNode, New TreeNodeMouseClickEventArgs(TV1.SelectedNode, MouseButtons.None, 0, 0, 0))
        Else
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Apply saves and leaves the dialog open, unlike OK.
            Call SaveAllValues()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Dim portId As Integer

        ' After an import, Cancel deletes the data saved for the imported portfolio and writes its
        ' ID back into tPortSettings. The previous portfolio is then restored, provided its name
        ' was recorded.
        If bLoadProfile Then
            portId = tPortSettings.PortfolioID
            Call DeletePortfolioData(portId)
            tPortSettings.PortfolioID = portId

            If Not Trim(sPrevPortfolioName) = "" Then Call SetNewPortfolioDetails(lPrevPortfolioID, sPrevPortfolioName)
        End If
        Me.Close()
    End Sub

    Private Sub cmdDefaultAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaultAll.Click
        Dim ExchangeDefaultsFile As String

        ' The defaults file name is built from the exchange, so an exchange must be chosen first;
        ' 64 shows the information icon.
        If Trim(cboExchange.Text) = "" Then
            MsgBox("Please select an exchange for this portfolio before attempting to apply defaults", 64)
            Exit Sub
        End If
        If tmpMoneyManagement = Enumerators.MoneyManagementRules.GALDEVIO Then
            ExchangeDefaultsFile = Application.StartupPath & "\Profiles\Defaults_" & cboExchange.Text & "_01.xml"
        ElseIf tmpMoneyManagement = Enumerators.MoneyManagementRules.SPAETF Then
            ExchangeDefaultsFile = Application.StartupPath & "\Profiles\Defaults_" & cboExchange.Text & "_02.xml"
        End If

        If m_ProfileType <> Enumerators.TransactionType.NewEntry Then
            ' Only existing profiles are asked to confirm (32 shows the question icon); a new
            ' profile takes the defaults at once.
            If MsgBox("Are you sure you want to revert all Entry Risk settings to their default values?", vbYesNo + 32) = vbNo Then
                Exit Sub
            End If
        End If

        If DefaultsXMLFileExists(ExchangeDefaultsFile, cboExchange.Text) Then
            Dim Portfolio As New PortfolioProfile()

            If ReadDefaultSettingsXMLFile(ExchangeDefaultsFile, Portfolio) Then
                ' Only the risk table section is reverted, whereas a change of exchange can load
                ' every defaults section.
                LoadRiskTablesFromDefaultsXML(Portfolio)
            End If
        End If
    End Sub

    Private Sub cmdExportRiskTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportRiskTable.Click
        ' Each risk list is exported through its own modal progress form, first the low volatility
        ' list and then the high one. The button is shown only when g_bInHouse is set.
        Dim obj As New frmProgress(lvLowVolatility)

        obj.ShowDialog()
        obj = New frmProgress(Me.lvHighVolatility)
        obj.ShowDialog()
    End Sub

    Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
        Dim blnCancel As Boolean = False

        ' The current portfolio is remembered so that Cancel can switch back to it after an
        ' import.
        If Not g_bBlankDB Then
            lPrevPortfolioID = tPortSettings.PortfolioID
            sPrevPortfolioName = tPortSettings.PortfolioName
        End If
        OpenPortfolioProfileXMLFile(0, OpenFileDialog1, True, "Select a Profile to Import", "", blnCancel, Enumerators.XMLType.PortfolioAndProfileSettings)
        ' The routine goes on only when OpenPortfolioProfileXMLFile leaves blnCancel True;
        ' otherwise it returns and nothing is changed.
        If Not blnCancel Then
            Exit Sub
        End If

        ' An imported profile is then handled as an edit. bLoadProfile stops the exchange handler
        ' from offering defaults and makes Cancel delete the import. Load is disabled so only one
        ' import happens per dialog.
        m_ProfileType = Enumerators.TransactionType.EditEntry
        bLoadProfile = True
        Call LoadSavedValues()
        Call FillRiskTablesLV()
        cmdLoad.Enabled = False
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim NodeValue As String = ""

        ' Validation matches Apply. On success, the MVR source file is also recorded, DialogResult
        ' is set to OK and the dialog closes.
        If Not CheckAllEntries(NodeValue) Then
            ExpandAllItems()
            TV1.SelectedNode = GetNode(NodeValue, TV1.Nodes)
            TV1_NodeMouseClick(TV1.SelectedNode, New TreeNodeMouseClickEventArgs(TV1.SelectedNode, MouseButtons.None, 0, 0, 0))
        Else
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Call SaveAllValues()
            AddMVRSourceFile()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub frmPortProfile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape opens help; it does not close the dialog.
        If e.KeyCode = Keys.Escape Then
            GetGALDEVIOHelp()
        End If
    End Sub

    Private Sub frmPortProfile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' This copy must come first, because the exchange handler and LoadMoneyManagementModule
        ' read tmpMoneyManagement rather than tPortSettings.
        tmpMoneyManagement = tPortSettings.MoneyManagementRules

        nodeSigIndex = -1
        If g_bInHouse = True Then cmdExportRiskTable.Visible = True
        m_FormLoad = True
        sPreviousExchange = ""

        tPanels.bHideInterest = True
        tPanels.bHideLeverage = True

        Call SetLVColumnHeaders(lvLowVolatility)
        Call SetLVColumnHeaders(lvHighVolatility)

        ' The note texts are set here at run time, not taken from the designer.
        Label118.Text = "DB Pyramid signals will not appear in BeyondCharts during periods of High Market or Sector risk. Only WCBx and WONBx signals may be used as pyramids during these times."

        lblLightenNote.Text = "TTM's and TTP's are not included in the Maximum Lighten count."


        Call ToolTip1.SetToolTip(pbBrowse0, "Select the location of the MVR source file")
        ' bLoadProfile is cleared so that an exchange chosen during load is not treated as an
        ' import.
        bLoadProfile = False 'False when form is loading.


        ListMarkets = GetListOfAllMarkets()

        Call GetListOfNewMoneyManagementRiskTables()

        Call SetCurrencyFormats("", "$")

        If m_ProfileType = Enumerators.TransactionType.NewEntry Then
            Me.Text = "New Portfolio Profile"
            cmdApply.Enabled = False

            cmdLoad.Visible = True

            txtMaxLightens.Text = 0
            txtMaxPyramids.Text = 0

            If Not g_bBlankDB Then
                lPrevPortfolioID = tPortSettings.PortfolioID

                sPrevPortfolioName = tPortSettings.PortfolioName
            End If

            ' Checking Force MVR 100 also checks and locks Force Lev1 through its handler.
            chkForceLev1.CheckState = System.Windows.Forms.CheckState.Checked
            chkForceMVR100.CheckState = System.Windows.Forms.CheckState.Checked

            frmLeverage.Visible = False
            ' Checking and then unchecking leverage runs both branches of its handler, which
            ' leaves the layout, tab stops and MVR fields in the unleveraged state. Because
            ' m_FormLoad is True, no tree branches are rebuilt.
            chkLeverage.CheckState = System.Windows.Forms.CheckState.Checked
            chkLeverage.CheckState = System.Windows.Forms.CheckState.Unchecked

            txtLeverage.Text = "1.00"
            Gbx_NewMMgtRules.Visible = False

            Call PositionATRVERangeBox()
            ' A new profile starts with 10 maximum open positions and 0 maximum lightens and
            ' pyramids.
            txtMaxOpenPositions.Text = "10"
            Call LoadMoneyManagementModule(True)
        Else
            ' Existing profiles format currency from the saved exchange before LoadSavedValues
            ' fills the controls, and only then is the system combo filled.
            Call SetCurrencyFormats(tPortSettings.Exchange, tPortSettings.Currency)
            Me.Text = "Portfolio Profile - " & tPortSettings.PortfolioName

            Call PositionATRVERangeBox()
            Call LoadSavedValues()
            Call LoadMoneyManagementModule(False)

        End If

        ' The risk lists are filled after either path, so existing profiles see their saved
        ' EntryRisk values.
        FillRiskTablesLV()
        If Not g_bBlankDB Then
            ' All six currency labels show the saved currency, trimmed, unless the database is
            ' blank.
            lblDollar0.Text = Trim(tPortSettings.Currency)
            lblDollar1.Text = Trim(tPortSettings.Currency)
            lblDollar2.Text = Trim(tPortSettings.Currency)
            lblDollar3.Text = Trim(tPortSettings.Currency)
            lblDollar4.Text = Trim(tPortSettings.Currency)
            lblDollar5.Text = Trim(tPortSettings.Currency)
        End If
        Timer1.Enabled = True

        ' Lowered last, so that only later changes by the user trigger the defaults prompt and
        ' branch rebuilding.
        m_FormLoad = False
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub LoadMoneyManagementModule(ByVal newProfile As Boolean)

        ' An existing profile is offered only its own system. OLD profiles are also offered GALDEVIO3,
        ' and only their saved exchange plus AddExchangeOptions.
        If newProfile = False Then
            Select Case tmpMoneyManagement
                Case Enumerators.MoneyManagementRules.OLD
                    cboSystem.Items.Add("Old GALDEVIO3 Money Management")
                    cboSystem.Items.Add("GALDEVIO3")

                    cboSystem.Text = "Old GALDEVIO3 Money Management"

                    ' An OLD profile gets only its saved exchange in the list, followed by
                    ' whatever AddExchangeOptions adds.
                    cboExchange.Items.Add(tPortSettings.Exchange)
                    cboExchange.Text = tPortSettings.Exchange
                    GroupBox3.Visible = False
                    txtMaxOpenPositions.Visible = False

                    AddExchangeOptions()

                Case Enumerators.MoneyManagementRules.GALDEVIO
                    cboSystem.Items.Add("GALDEVIO3")
                    cboSystem.Text = "GALDEVIO3"

                    AddGALDEVIOExchange()
                    cboExchange.Text = tPortSettings.Exchange
                    GroupBox3.Visible = False
                    txtMaxOpenPositions.Visible = False

                Case Enumerators.MoneyManagementRules.SPAETF
                    'add exchange
                    cboSystem.Items.Add("GALDEVIO3ETF")
                    cboSystem.Text = "GALDEVIO3ETF"

                    AddETFExchange()
                    cboExchange.Text = tPortSettings.Exchange
                    ' The maximum open positions group is shown only for GALDEVIO3ETF.
                    GroupBox3.Visible = True
                    txtMaxOpenPositions.Visible = True
            End Select
        Else
            ' For a new profile, each system is offered only if it has at least one exchange, and
            ' no system is preselected.
            If ListExchanges.Count > 0 Then
                cboSystem.Items.Add("GALDEVIO3")
            End If

            If ListETFExchanges.Count > 0 Then
                cboSystem.Items.Add("GALDEVIO3ETF")
            End If
            cboSystem.SelectedIndex = -1
        End If


    End Sub


    Public Sub SetLVColumnHeaders(ByVal lv As System.Windows.Forms.ListView)

        ' Each call adds three more columns to the list, so this must run once per ListView; clmX
        ' keeps only the last column added.
        clmX = lv.Columns.Add("Signal", 110)
        clmX = lv.Columns.Add("Category", 80, System.Windows.Forms.HorizontalAlignment.Center)
        clmX = lv.Columns.Add("Risk", 85, System.Windows.Forms.HorizontalAlignment.Center)

    End Sub

    Private Sub FillRiskTablesLV()
        Dim rsTmp As DAO.Recordset
        Dim SQLStatement As String
        Dim sHighVolatility As String
        Dim nPortID As Integer
        Dim X As Integer
        Dim lvTable As System.Windows.Forms.ListView

        ' New profiles read the rows stored under PortfolioID 0 and show their risk column blank.
        If m_ProfileType <> Enumerators.TransactionType.NewEntry Then
            nPortID = tPortSettings.PortfolioID
        Else
            nPortID = 0
        End If

        ' Stored 'NOTRADE' values are rewritten as 'NO TRADE' in the table before every fill.
        dbRalsaVel.Execute("UPDATE tblEntryRiskTurbo SET EntryRisk = 'NO TRADE' WHERE EntryRisk = 'NOTRADE'")
        sHighVolatility = "False"

        lvTable = lvLowVolatility
        ' The first pass fills the low volatility list with HighVolatility = False, and the second
        ' fills the high list with True.
        For X = 0 To 1
            lvTable.Items.Clear()
            SQLStatement = "SELECT * FROM tblEntryRiskTurbo WHERE HighVolatility = " & sHighVolatility & " AND " & "PortfolioID = " & nPortID & " ORDER BY EntrySignal, ShareCategory"

            rsTmp = dbRalsaVel.OpenRecordset(SQLStatement)
            Do While Not rsTmp.EOF

                itmX = lvTable.Items.Add(rsTmp.Fields("EntrySignal").Value)
                ' The category is shown one higher than stored, so a stored 0 appears as 1.
                itmX.SubItems.Add(rsTmp.Fields("ShareCategory").Value + 1)

                If m_ProfileType <> Enumerators.TransactionType.NewEntry Then
                    itmX.SubItems.Add(rsTmp.Fields("EntryRisk").Value)
                Else
                    itmX.SubItems.Add("")
                End If

                rsTmp.MoveNext()
            Loop

            rsTmp.Close()
            rsTmp = Nothing

            sHighVolatility = "True"
            lvTable = lvHighVolatility
        Next

        If m_ProfileType <> Enumerators.TransactionType.NewEntry Then
            ' As in the exchange handler, the saved risk table is reselected by name, or cleared
            ' if it is not listed.
            cboRiskTables.SelectedIndex = cboRiskTables.Items.IndexOf(GetRiskTableName(tPortSettings.RiskTableID))
        End If
    End Sub

    Private Sub frmPortProfile_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Menu items that depend on the current portfolio are refreshed whenever the dialog
        ' closes, including after Cancel.
        SetVariableMenuItems()
        Me.Close()
    End Sub


    Private Sub lblColapse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblColapse.Click
        Dim X As Integer

        ' Collapse is called only on the top-level nodes.
        For X = 0 To TV1.Nodes.Count - 1
            TV1.Nodes(X).Collapse()
        Next
    End Sub

    Private Sub lblExpand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExpand.Click
        ExpandAllItems()
    End Sub

    Private Sub picCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picCalculate.Click
        Dim sBrokerage As Double
        Dim bPerc As Double
        Dim bAbove As Double

        ' The calculation gives the trade value at which brokerage equals the given percentage.
        ' For example, brokerage 30 at 0.1 percent gives 30 / 0.001 = 30000.
        bPerc = CnvtTextToDouble(txtBrokPer.Text)
        sBrokerage = CnvtTextToDouble(txtBrokerage.Text)

        'does the field have a number in it and is it greater than 0
        If Trim(sBrokerage) = "" Or Not IsNumeric(sBrokerage) Or Trim(txtBrokPer.Text) = "" Or Not IsNumeric(bPerc) Then
            Exit Sub
        ElseIf bPerc <= 0 Then
            Exit Sub
        End If

        bAbove = sBrokerage / (bPerc / 100)
        txtBrokAbove.Text = Format(bAbove, sFormatCurrNoDecimals)

    End Sub

    Private Sub picCalculate_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCalculate.MouseDown
        ' The picture looks pressed while the mouse is down and flat again on release.
        picCalculate.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub picCalculate_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCalculate.MouseUp
        picCalculate.BorderStyle = BorderStyle.None
    End Sub


End Class
