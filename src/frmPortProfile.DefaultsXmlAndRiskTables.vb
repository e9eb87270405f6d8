' Supports the portfolio profile form: it reshapes the navigation tree, keeps the market and
' sector risk boxes in step with their skip or reduce choices, and restricts typing in several
' numeric boxes. It also reads a defaults XML file into a PortfolioProfile and copies its values
' into the controls, and lists the money management risk tables stored in the dbRalsaVel database.
' ReadDefaultSettingsXMLFile must return True before the Load...FromDefault... methods are given
' its PortfolioProfile. GetListOfNewMoneyManagementRiskTables fills ListNewRiskTables, which
' LoadNewRiskTables, GetRiskTableID and GetRiskTableName then search. ListMarkets maps an exchange
' name to its market ID and currency, and the key handlers share the m_AddNumber flag.
Option Strict Off
Option Explicit On

Imports EntityLayerTM
Imports DAO
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization


Partial Friend Class frmPortProfile
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Adds the Leverage branch and an Interest child under Costs when bAddBranches is True, and
    ''' takes both away when it is False.
    ''' </summary>
    Public Sub AddBranches(ByVal bAddBranches As Boolean)
        Dim numNodesi As Integer
        If bAddBranches = False Then
            ' The loop walks the top-level nodes from the end, so a RemoveAt does not shift the
            ' nodes still to be visited.
            For numNodesi = TV1.Nodes.Count - 1 To 0 Step -1
                If TV1.Nodes.Item(numNodesi).Text = "Leverage" Then
                    TV1.Nodes.RemoveAt(numNodesi)
                ElseIf TV1.Nodes.Item(numNodesi).Text = "Costs" Then
                    ' Interest is a child of Costs, so it is found through GetNode and removed
                    ' through TV1.SelectedNode; this changes the tree selection as a side effect.
                    TV1.SelectedNode = GetNode("Interest", TV1.Nodes)
                    If Not TV1.SelectedNode Is Nothing Then
                        TV1.SelectedNode.Remove()
                    End If
                End If
            Next

        Else
            ' Insert Leverage
            Dim LeverageNode As TreeNode
            ' Leverage goes to the end of the top-level list with image index 1 for both its
            ' normal and selected image; each child's Tag is set to its key.
            LeverageNode = TV1.Nodes.Add("Leverage", "Leverage", 1, 1)
            LeverageNode.Nodes.Add("Environment", "Environment", "arrow")
            LeverageNode.Nodes(0).Tag = "Environment"
            LeverageNode.Nodes.Add("MarketRisk", "Market Risk", "arrow")
            LeverageNode.Nodes(1).Tag = "MarketRisk"

            ' This assumes Costs exists. Interest is appended, so Nodes(1) is the new node only
            ' when Costs held exactly one child beforehand.
            TV1.SelectedNode = GetNode("Costs", TV1.Nodes)
            TV1.SelectedNode.Nodes.Add("Interest", "Interest", "arrow")
            TV1.SelectedNode.Nodes(1).Tag = "Interest"

            ExpandAllItems()
            ' The selection is moved back to Portfolio, because the lines above used SelectedNode
            ' as a work variable.
            TV1.SelectedNode = GetNode("Portfolio", TV1.Nodes)
        End If

    End Sub

    ''' <summary>
    ''' Called with the checked state of cbx_use_old_MMgtRules. False removes the Market
    ''' Capitalisation node while a top-level Money Management node exists; True rebuilds every
    ''' child of Money Management.
    ''' </summary>
    Private Sub AddRemoveBranchesForNewMoneyManagement(ByVal AddBranches As Boolean)
        Dim numNodesi As Integer
        Dim nodesi As Integer
        If AddBranches = False Then
            For numNodesi = TV1.Nodes.Count - 1 To 0 Step -1

                If TV1.Nodes.Item(numNodesi).Text = "Money Management" Then
                    TV1.SelectedNode = GetNode("Market Capitalisation", TV1.Nodes)
                    If Not TV1.SelectedNode Is Nothing Then
                        TV1.SelectedNode.Remove()
                    End If

                End If
            Next

        Else
            Dim MMNode As TreeNode
            MMNode = GetNode("Money Management", TV1.Nodes)
            ' With no Money Management node the method returns early, so the tree is neither
            ' expanded nor given a new selection.
            If MMNode Is Nothing Then Exit Sub
            ' All old children are removed first. This makes AddMoneyManagementNodes start from an
            ' empty node, so its fixed indices 0 to 4 are correct.
            For nodesi = MMNode.Nodes.Count - 1 To 0 Step -1
                MMNode.Nodes.Item(nodesi).Remove()
            Next
            AddMoneyManagementNodes(MMNode)

        End If
        ExpandAllItems()
        TV1.SelectedNode = GetNode("Portfolio", TV1.Nodes)
    End Sub

    ''' <summary>
    ''' Appends five children in a fixed order, tags each one with its key, and records each node
    ''' with its index in dictionaryNode. Node must be empty when it is passed in, or Nodes(0) to
    ''' Nodes(4) would point at older children.
    ''' </summary>
    Private Sub AddMoneyManagementNodes(ByVal Node As TreeNode)
        Node.Nodes.Add("Allocation", "Capital Allocation", "arrow")
        Node.Nodes(0).Tag = "Allocation"
        dictionaryNode.Add(Node.Nodes(0), Node.Nodes(0).Index)

        Node.Nodes.Add("Categories", "Market Capitalisation", "arrow")
        Node.Nodes(1).Tag = "Categories"
        dictionaryNode.Add(Node.Nodes(1), Node.Nodes(1).Index)

        Node.Nodes.Add("PositionSizing", "Position Sizing", "arrow")
        Node.Nodes(2).Tag = "PositionSizing"
        dictionaryNode.Add(Node.Nodes(2), Node.Nodes(2).Index)

        Node.Nodes.Add("Volatility", "Trade Restrictions", "arrow")
        Node.Nodes(3).Tag = "Volatility"
        dictionaryNode.Add(Node.Nodes(3), Node.Nodes(3).Index)

        Node.Nodes.Add("RiskTables", "Risk Tables", "arrow")
        Node.Nodes(4).Tag = "RiskTables"
        dictionaryNode.Add(Node.Nodes(4), Node.Nodes(4).Index)

    End Sub

    ''' <summary>
    ''' Checking the box rebuilds the Money Management branch, and clearing it removes the Market
    ''' Capitalisation node.
    ''' </summary>
    Private Sub cbx_use_new_MMgtRules_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_use_old_MMgtRules.CheckStateChanged
        AddRemoveBranchesForNewMoneyManagement(cbx_use_old_MMgtRules.Checked)
    End Sub
    ''' <summary>
    ''' Skipping trades makes the market risk figure meaningless here, so it is pinned at 100 and
    ''' locked.
    ''' </summary>
    Private Sub rbSkipTradesHighMR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSkipTradesHighMR.CheckedChanged
        If rbSkipTradesHighMR.Checked Then
            txtRisk0.Text = 100
            txtRisk0.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only unlocks the box; the 100 written by the skip choice stays until it is edited.
    ''' </summary>
    Private Sub rbMRReduciton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMRReduciton.CheckedChanged
        If rbMRReduciton.Checked Then
            txtRisk0.Enabled = True
        End If
    End Sub

    Private Sub rbSkipTradesHighSR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSkipTradesHighSR.CheckedChanged
        If rbSkipTradesHighSR.Checked Then
            txtRisk1.Text = 100
            txtRisk1.Enabled = False
        End If
    End Sub

    Private Sub rbSRReduction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSRReduction.CheckedChanged
        If rbSRReduction.Checked Then
            txtRisk1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Deserializes FileName into DefaultSettings and returns True only when the file both parses
    ''' and carries the expected version and file type. On a read or parse error a message is shown
    ''' and False is returned, and DefaultSettings is not set by this call.
    ''' </summary>
    Private Function ReadDefaultSettingsXMLFile(ByVal FileName As String, ByRef DefaultSettings As PortfolioProfile) As Boolean
        Try
            Dim oXmlSerializer As XmlSerializer = New XmlSerializer(GetType(PortfolioProfile))
            Using oTextReader As TextReader = New StreamReader(FileName)
            Dim oReaderSettings As New XmlReaderSettings()
            ' Prohibiting DTDs and clearing the resolver stops the reader from processing DTDs or
            ' resolving external resources while the file is parsed.
            oReaderSettings.DtdProcessing = DtdProcessing.Prohibit
            oReaderSettings.XmlResolver = Nothing
            Dim oXmlReader As XmlReader = XmlReader.Create(oTextReader, oReaderSettings)
            'Deserialize text file to a new object.
            DefaultSettings = DirectCast(oXmlSerializer.Deserialize(oXmlReader), PortfolioProfile)
            oTextReader.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("There was an error reading the selected defaults file. Please try again.", "Portfolio Defaults", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        ' Both checks are evaluated, because And does not short-circuit. A file of the right type
        ' but another version is refused in the same way as a file of the wrong type.
        If (DefaultSettings.Version = XMLPortfolioDefaultsVersion) And (DefaultSettings.FileType = Enumerators.XMLType.PortfolioDefaults) Then
            Return True
        Else
            MessageBox.Show("The defaults file is not compatible with the current version of GALDEVIO TradeMaster.", "Incompatible File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds both volatility list views from the file. Each row shows signal, category and risk;
    ''' entries whose Volatility is neither Low nor High are not shown.
    ''' </summary>
    Private Sub LoadRiskTablesFromDefaultsXML(ByVal DefaultSettings As PortfolioProfile)
        lvLowVolatility.Items.Clear()
        lvHighVolatility.Items.Clear()
        Dim ListLow As List(Of RiskTables) = DefaultSettings.ListRiskTables.FindAll(Function(rt) rt.Volatility = VolType.Low)
        Dim ListHigh As List(Of RiskTables) = DefaultSettings.ListRiskTables.FindAll(Function(rt) rt.Volatility = VolType.High)
        For Each item In ListLow
            itmX = lvLowVolatility.Items.Add(item.Signal)
            ' Category is shown one higher than stored, so a stored 0 appears as 1. With Option
            ' Strict Off the sum is converted to text for the sub-item.
            itmX.SubItems.Add(item.Category + 1)
            itmX.SubItems.Add(item.Risk)
        Next
        For Each item In ListHigh
            itmX = lvHighVolatility.Items.Add(item.Signal)
            itmX.SubItems.Add(item.Category + 1)
            itmX.SubItems.Add(item.Risk)
        Next

        ' Both lists are re-sorted on column 0 once filled; itmX is a form-level field reused for
        ' each row added.
        SortListView(0, lvLowVolatility, m_SortingColumn)
        SortListView(0, lvHighVolatility, m_SortingColumn)
    End Sub
    Private Sub LoadLightensFromDefaultsXML(ByVal DefaultSettings As PortfolioProfile)
        txtMaxLightens.Text = DefaultSettings.ListPortfolioSettings.MaxLightens
    End Sub

    Private Sub LoadPyramidsFromDefaultsXML(ByVal DefaultSettings As PortfolioProfile)
        txtMaxPyramids.Text = DefaultSettings.ListPortfolioSettings.MaxPyramids
    End Sub

    Private Sub LoadBrokerageCheckFromDefaultXML(ByVal DefaultSettings As PortfolioProfile)
        chkWarnBrokerage.Checked = DefaultSettings.ListPortfolioSettings.BrokCheck
        txtWarnBrok.Text = DefaultSettings.ListPortfolioSettings.BrokLimitPer
    End Sub

    ''' <summary>
    ''' Each category bound appears twice: LowCategory in txtCat2Low and lblCat3, and HighCategory
    ''' in txtCat2High and lblCat1, so the labels match the boxes after loading.
    ''' </summary>
    Private Sub LoadCategoriesFromDefaultXML(ByVal DefaultSettings As PortfolioProfile)
        txtCat2Low.Text = DefaultSettings.ListPortfolioSettings.LowCategory
        lblCat3.Text = DefaultSettings.ListPortfolioSettings.LowCategory
        lblCat1.Text = DefaultSettings.ListPortfolioSettings.HighCategory
        txtCat2High.Text = DefaultSettings.ListPortfolioSettings.HighCategory
        txtNoTradeLimit.Text = DefaultSettings.ListPortfolioSettings.NoTradeLimit
    End Sub

    Private Sub LoadATRVEFromDefaultXML(ByVal DefaultSettings As PortfolioProfile)
        ' Each value is formatted to its own precision: ATRVE to three decimals, for example 1.5
        ' becomes 1.500; the low and high bounds to two; the liquidity multiple to one.
        txtATRVEValue.Text = Format(DefaultSettings.ListPortfolioSettings.ATRVE, "0.000")
        txb_atrve_low.Text = Format(DefaultSettings.ListPortfolioSettings.ATRVE_LOW, "0.00")
        txb_atrve_high.Text = Format(DefaultSettings.ListPortfolioSettings.ATRVE_HIGH, "0.00")
        txtLiquidityMultiple.Text = Format(DefaultSettings.ListPortfolioSettings.LiquidityMultiple, "0.0")
    End Sub

    Private Sub LoadLeverageChecksFromDefaultXML(ByVal DefaultSettings As PortfolioProfile)
        chkForceLev1.CheckState = If(DefaultSettings.ListPortfolioSettings.ForceLev1, CheckState.Checked, CheckState.Unchecked)
        chkForceMVR100.CheckState = If(DefaultSettings.ListPortfolioSettings.ForceMVR100, CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' The risk texts are loaded before the radio buttons are set. When a skip flag is True and
    ''' that button was not already checked, its CheckedChanged handler replaces the value just
    ''' loaded with 100 and disables the box. Each pair of buttons is set to opposite values.
    ''' </summary>
    Private Sub LoadMRSRFromDefaultXML(ByVal DefaultSettings As PortfolioProfile)
        txtRisk0.Text = DefaultSettings.ListPortfolioSettings.MarketRisk
        txtRisk1.Text = DefaultSettings.ListPortfolioSettings.SectorRisk
        txtRisk2.Text = DefaultSettings.ListPortfolioSettings.MarketSectorRisk
        rbSkipTradesHighMR.Checked = DefaultSettings.ListPortfolioSettings.Skip_Trades_High_MR
        rbMRReduciton.Checked = Not DefaultSettings.ListPortfolioSettings.Skip_Trades_High_MR
        rbSkipTradesHighSR.Checked = DefaultSettings.ListPortfolioSettings.Skip_Trades_High_SR
        rbSRReduction.Checked = Not DefaultSettings.ListPortfolioSettings.Skip_Trades_High_SR
        rbSkipTradesHighMRSR.Checked = DefaultSettings.ListPortfolioSettings.Skip_Trades_High_MRSR
        rbMRSRReduciton.Checked = Not DefaultSettings.ListPortfolioSettings.Skip_Trades_High_MRSR
        txtMaxPosSize.Text = DefaultSettings.ListPortfolioSettings.MaxPosSize
    End Sub

    Private Sub LoadMMrulesFromDefaultsXML(ByVal DefaultSettings As PortfolioProfile)
        txb_Pct_Risk.Text = Format(DefaultSettings.ListPortfolioSettings.Pct_Risk, "0.00")
        txtPortfolioLeverage.Text = DefaultSettings.ListPortfolioSettings.PortfolioLev
    End Sub

    Private Sub rbSkipTradesHighMRSR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSkipTradesHighMRSR.CheckedChanged
        If rbSkipTradesHighMRSR.Checked Then
            txtRisk2.Text = 100
            txtRisk2.Enabled = False
        End If
    End Sub

    Private Sub rbMRSRReduciton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMRSRReduciton.CheckedChanged
        If rbMRSRReduciton.Checked Then
            txtRisk2.Enabled = True
        End If
    End Sub

    Private Sub txtLiquidityMultiple_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLiquidityMultiple.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Accepts digits, Backspace and Keys.Delete only. Keys.Delete has the value 46, the
        ' character code of '.', so the decimal point passes this check. A rejected key is
        ' replaced by Chr(0) and marked handled.
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> System.Windows.Forms.Keys.Delete Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
            Exit Sub
        End If
        ' When nothing is selected, one decimal place is allowed. In "12.5" the point is at
        ' position 3 and the length is 4, so 4 - 3 = 1 and any further key except Backspace is
        ' refused. The count uses the whole text, not the caret position.
        If txtLiquidityMultiple.SelectionLength = 0 Then
            Dim DP As Integer
            'Get the decimal point
            DP = InStr(1, txtLiquidityMultiple.Text, ".")
            If DP > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                If (Len(txtLiquidityMultiple.Text) - DP) >= 1 And m_AddNumber = True Then
                    KeyAscii = 0
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            ' m_AddNumber is a form-level flag shared by all these key handlers; the decimal limit
            ' applies only while it is True.
            m_AddNumber = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the focused box in the shared ctrlControl before passing it to HilightText.
    ''' </summary>
    Private Sub txtLiquidityMultiple_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidityMultiple.Enter
        ctrlControl = txtLiquidityMultiple
        HilightText(ctrlControl)
    End Sub

    Private Sub txtLiquidityMultiple_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidityMultiple.Leave
        If Not txtLiquidityMultiple.Text.Trim = "" Then
            ' Non-blank text is parsed with CnvtTextToDouble and rewritten with one decimal, so 3
            ' becomes 3.0; blank text is left unchanged.
            txtLiquidityMultiple.Text = Format(CnvtTextToDouble(txtLiquidityMultiple.Text), "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Lists the names of the risk tables whose ExchangeID equals the MarketID of the market named
    ''' Exchange, and clears the description. ListNewRiskTables must already be filled.
    ''' </summary>
    Private Sub LoadNewRiskTables(ByVal Exchange As String)


        cboRiskTables.Items.Clear()
        txtRiskTableDescription.Text = ""

        For Each RiskTable As RiskTablesNew In ListNewRiskTables
            If RiskTableFromSelectedExchange(Exchange, RiskTable.ExchangeID) Then cboRiskTables.Items.Add(RiskTable.RiskTableName)
        Next

    End Sub

    Private Sub cboRiskTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRiskTables.SelectedIndexChanged

        txtRiskTableDescription.Text = GetRiskTableDescription(cboRiskTables.Text)
        ' Stored descriptions hold the two characters backslash and n rather than real line
        ' breaks, and VB strings have no escapes, so each pair is replaced here to show as a new
        ' line.
        txtRiskTableDescription.Text = txtRiskTableDescription.Text.Replace("\n", Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Reads the description of the first tblMoneyManagement row whose RiskTableName matches. An
    ''' unknown name returns an empty string, and the recordset is closed on both paths.
    ''' </summary>
    Private Function GetRiskTableDescription(ByVal RiskProfile As String) As String
        Dim rsRiskTable As Recordset
        Dim Description As String = String.Empty
        ' Single quotes are doubled inside the SQL literal, so a name such as Tom's is sent as
        ' 'Tom''s'.
        rsRiskTable = dbRalsaVel.OpenRecordset("SELECT * FROM tblMoneyManagement WHERE RiskTableName ='" & Replace(RiskProfile, "'", "''") & "'")
        If Not rsRiskTable.EOF Then
            Description = CStr(rsRiskTable.Fields("Description").Value)
        End If
        rsRiskTable.Close()

        Return Description

    End Function
    ''' <summary>
    ''' Returns the ID of the first cached table with this exact name, or -1 when none matches.
    ''' </summary>
    Private Function GetRiskTableID(ByVal RiskTableName As String) As Integer
        Dim RiskTable As RiskTablesNew
        RiskTable = ListNewRiskTables.Find(Function(rt) rt.RiskTableName = RiskTableName)
        If RiskTable Is Nothing Then
            Return -1
        End If

        Return RiskTable.ID

    End Function

    ''' <summary>
    ''' The reverse of GetRiskTableID: returns the name for an ID, or an empty string when the ID is
    ''' not cached.
    ''' </summary>
    Private Function GetRiskTableName(ByVal RiskTableID As Integer) As String
        Dim RiskTable As RiskTablesNew
        RiskTable = ListNewRiskTables.Find(Function(rt) rt.ID = RiskTableID)
        If RiskTable Is Nothing Then
            Return ""
        End If

        Return RiskTable.RiskTableName

    End Function
    ''' <summary>
    ''' True only when the first market whose Exchange equals ExchangeName has this MarketID; an
    ''' unknown exchange gives False. The market is looked up again for each table that
    ''' LoadNewRiskTables tests.
    ''' </summary>
    Private Function RiskTableFromSelectedExchange(ByVal ExchangeName As String, ByVal MarketID As Integer) As Boolean
        Dim Exchange As Markets = ListMarkets.Find(Function(Market) Market.Exchange = ExchangeName)

        If Exchange Is Nothing Then
            Return False
        End If

        If Exchange.MarketID = MarketID Then
            Return True
        End If

        Return False

    End Function
    ''' <summary>
    ''' Shows the currency of the named exchange, and clears lblCurrency when the exchange is not in
    ''' ListMarkets.
    ''' </summary>
    Private Sub DisplayCurrencyForSelectedExchange(ByVal ExchangeName As String)
        Dim Currency As String = String.Empty
        Dim Exchange As Markets = ListMarkets.Find(Function(Market) Market.Exchange = ExchangeName)

        If Not Exchange Is Nothing Then
            Currency = Exchange.Currency

        End If

        lblCurrency.Text = Currency
    End Sub
    ''' <summary>
    ''' Returns the named exchange's currency symbol, or an empty string when the exchange is
    ''' unknown.
    ''' </summary>
    Private Function GetCurrencySymbol(ByVal ExchangeName As String) As String
        Dim CurrencySymbol As String = String.Empty
        Dim Exchange As Markets = ListMarkets.Find(Function(Market) Market.Exchange = ExchangeName)

        If Not Exchange Is Nothing Then
            CurrencySymbol = Exchange.CurrencySymbol
        End If

        Return CurrencySymbol

    End Function
    ''' <summary>
    ''' Copies every tblMoneyManagement row into ListNewRiskTables. The list is not cleared first,
    ''' so each call appends every row again.
    ''' </summary>
    Private Sub GetListOfNewMoneyManagementRiskTables()

        Dim rsRiskTable As Recordset
        rsRiskTable = dbRalsaVel.OpenRecordset("SELECT * FROM tblMoneyManagement")

        Dim RiskTable As RiskTablesNew
        While Not rsRiskTable.EOF
            RiskTable = New RiskTablesNew
            RiskTable.ID = CInt(rsRiskTable.Fields("ID").Value)
            RiskTable.Description = CStr(rsRiskTable.Fields("Description").Value)
            RiskTable.RiskTableName = CStr(rsRiskTable.Fields("RiskTableName").Value)
            RiskTable.ExchangeID = CInt(rsRiskTable.Fields("ExchangeID").Value)
            ListNewRiskTables.Add(RiskTable)
            rsRiskTable.MoveNext()
        End While

        rsRiskTable.Close()

    End Sub
    ''' <summary>
    ''' Shows the ATRVE range box in place of fmCap2 at (16, 16) and stacks the liquidity box
    ''' beneath it.
    ''' </summary>
    Private Sub PositionATRVERangeBox()
        gbx_atrve_range.Visible = True
        fmCap2.Visible = False

        'position this box
        Dim fmCap_rect As System.Drawing.Point
        fmCap_rect = gbx_atrve_range.DisplayRectangle.Location
        fmCap_rect.X = 16
        fmCap_rect.Y = 16

        gbx_atrve_range.Location = fmCap_rect

        grpboxLiquidity.Visible = True
        fmCap_rect = grpboxLiquidity.DisplayRectangle.Location
        ' The liquidity box's Y is its own DisplayRectangle top plus 16 plus the range box height.
        ' With a top of 0 and a range box 80 high, it lands at 96, right where the range box,
        ' spanning 16 to 96, ends.
        fmCap_rect.Y = fmCap_rect.Y + (16 + gbx_atrve_range.Height)
        fmCap_rect.X = 16

        grpboxLiquidity.Location = fmCap_rect
    End Sub
    Private Sub txtRisk1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRisk1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> System.Windows.Forms.Keys.Delete Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
            Exit Sub
        End If
        If txtRisk1.SelectionLength = 0 Then
            Dim DP As Integer
            'Get the decimal point
            DP = InStr(1, txtRisk1.Text, ".")
            If DP > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                ' The risk boxes allow two decimal places: in "12.34", 5 - 3 = 2, so a further key
                ' is refused.
                If (Len(txtRisk1.Text) - DP) >= 2 And m_AddNumber = True Then
                    KeyAscii = 0
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            m_AddNumber = True
        End If
    End Sub

    Private Sub txtRisk0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRisk0.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> System.Windows.Forms.Keys.Delete Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
            Exit Sub
        End If
        If txtRisk0.SelectionLength = 0 Then
            Dim DP As Integer
            'Get the decimal point
            DP = InStr(1, txtRisk0.Text, ".")
            If DP > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                If (Len(txtRisk0.Text) - DP) >= 2 And m_AddNumber = True Then
                    KeyAscii = 0
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            m_AddNumber = True
        End If
    End Sub

    Private Sub txtRisk2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRisk2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> System.Windows.Forms.Keys.Delete Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
            Exit Sub
        End If
        If txtRisk2.SelectionLength = 0 Then
            Dim DP As Integer
            'Get the decimal point
            DP = InStr(1, txtRisk2.Text, ".")
            If DP > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                If (Len(txtRisk2.Text) - DP) >= 2 And m_AddNumber = True Then
                    KeyAscii = 0
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            m_AddNumber = True
        End If
    End Sub

    Private Sub txtRisk1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk1.Enter
        ctrlControl = txtRisk1
        HilightText(ctrlControl)
    End Sub

    Private Sub txtRisk0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk0.Enter
        ctrlControl = txtRisk0
        HilightText(ctrlControl)
    End Sub

    Private Sub txtRisk2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk2.Enter
        ctrlControl = txtRisk2
        HilightText(ctrlControl)
    End Sub

    ''' <summary>
    ''' Non-blank text is normalised to two decimals, so 5 becomes 5.00; the same rule applies to
    ''' txtRisk0 and txtRisk2 below.
    ''' </summary>
    Private Sub txtRisk1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk1.Leave
        If Not txtRisk1.Text.Trim = "" Then
            txtRisk1.Text = Format(CnvtTextToDouble(txtRisk1.Text), "0.00")
        End If
    End Sub

    Private Sub txtRisk0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk0.Leave
        If Not txtRisk0.Text.Trim = "" Then
            txtRisk0.Text = Format(CnvtTextToDouble(txtRisk0.Text), "0.00")
        End If
    End Sub

    Private Sub txtRisk2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisk2.Leave
        If Not txtRisk2.Text.Trim = "" Then
            txtRisk2.Text = Format(CnvtTextToDouble(txtRisk2.Text), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' The same filter as the risk boxes, with two decimals allowed.
    ''' </summary>
    Private Sub txtPortfolioLeverage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPortfolioLeverage.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If (KeyAscii < System.Windows.Forms.Keys.D0 Or KeyAscii > System.Windows.Forms.Keys.D9) And KeyAscii <> System.Windows.Forms.Keys.Back And KeyAscii <> System.Windows.Forms.Keys.Delete Then
            KeyAscii = 0
            e.KeyChar = Chr(KeyAscii)
            e.Handled = True
            Exit Sub
        End If
        If txtPortfolioLeverage.SelectionLength = 0 Then
            Dim DP As Integer
            'Get the decimal point
            DP = InStr(1, txtPortfolioLeverage.Text, ".")
            If DP > 0 And KeyAscii <> System.Windows.Forms.Keys.Back Then
                If (Len(txtPortfolioLeverage.Text) - DP) >= 2 And m_AddNumber = True Then
                    KeyAscii = 0
                    e.KeyChar = Chr(KeyAscii)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            m_AddNumber = True
        End If
    End Sub

    Private Sub txtPortfolioLeverage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPortfolioLeverage.Enter
        ctrlControl = txtPortfolioLeverage
        HilightText(ctrlControl)
    End Sub

    Private Sub txtPortfolioLeverage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPortfolioLeverage.Leave
        If Not txtPortfolioLeverage.Text.Trim = "" Then
            txtPortfolioLeverage.Text = Format(CnvtTextToDouble(txtPortfolioLeverage.Text), "0.00")
        End If
    End Sub

    Private Sub cboSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSystem.SelectedIndexChanged
        ' The handler returns when nothing is selected, so the exchange list is only cleared for a
        ' real selection.
        If cboSystem.SelectedItem = Nothing Then Return
        Select Case cboSystem.SelectedItem.ToString
            ' The shown text differs from the enum names: "Old GALDEVIO3 MoneyManagement" maps to GALDEVIO3,
            ' and "GALDEVIO3" maps to MultiCat.
            Case "Old GALDEVIO3 MoneyManagement"
                tmpMoneyManagement = Enumerators.MoneyManagementRules.GALDEVIO3
            Case "GALDEVIO3"
                tmpMoneyManagement = Enumerators.MoneyManagementRules.MultiCat
            Case "GALDEVIO3ETF"
                tmpMoneyManagement = Enumerators.MoneyManagementRules.ETFBasic
            Case Else
                'do nothing
        End Select
        ' This runs even for text matched by Case Else, where tmpMoneyManagement keeps its
        ' previous value. cboExchange is emptied before OnSystemChanged receives the shown text.
        cboExchange.Items.Clear()
        OnSystemChanged(cboSystem.SelectedItem.ToString)
    End Sub
End Class
