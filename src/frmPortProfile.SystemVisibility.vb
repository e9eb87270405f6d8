' Adapts the portfolio profile form to the chosen money management system by showing or hiding
' tree sections, refilling the exchange list and loading default limits. OnSystemChanged is the
' entry point: for each known system name it refills cboExchange, calls the visibility helpers and
' sets tmpMoneyManagement. For portfolio profiles it also writes default text values. Hidden tree
' nodes are detached rather than made invisible, and the node objects and their indexes are kept
' in dictionaryNode or in the tsSigNode/nodeSigIndex and tsPSNode/nodePSIndex field pairs. Showing
' a node reinserts a stored node object, so it relies on that node having been saved earlier. The
' max open positions box accepts only digits through its key handler and is clamped to 1..1000 by
' its text handler.
Imports EntityLayerTM

Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

    'check the source of the money management system that was created and show hide controls

    Private Sub OnSystemChanged(ByVal strSystem As String)

        ' A name that matches none of the three cases changes nothing on the form.
        Select Case strSystem

            ' Only position sizing is shown again here; the other sections keep whatever
            ' visibility the previous system left them with.
            Case Is = "Old GALDEVIO3 MoneyManagement"

                'load exchanges
                Call AddGALDEVIOExchange()

                'show position sizing in case it was hidden
                SetVisibilityTreeNode(True, "PositionSizing")

                'do not select new money management rules by default in Old GALDEVIO3 MM
                tmpMoneyManagement = 0

            Case Is = "GALDEVIO3"
                ' The check reads tmpMoneyManagement before it is overwritten below. So the new
                ' rules group box is shown only when the profile had no money management rule
                ' before switching to this system.
                If tmpMoneyManagement = Enumerators.MoneyManagementRules.NoMoneyManagementRule Then
                    Gbx_NewMMgtRules.Visible = True
                End If

                'load exchanges
                Call AddGALDEVIOExchange()

                'show sections in case they were hidden
                SetVisibilityTreeNode(True, "Allocation")
                SetVisibilityTreeNode(True, "PositionSizing")
                SetVisibilityTreeNode(False, "Categories")

                'Since May/2017 RT are used for all Markets
                SetVisibilityTreeNode(True, "RiskTables")
                'show signals in case it was hidden earlier
                SetVisibilitySignals(True)

                'we are using new GALDEVIO3 MM
                tmpMoneyManagement = Enumerators.MoneyManagementRules.NewMoneyManagementRule

                ' Defaults are loaded only for portfolio profiles; other profile types keep their
                ' values and get their saved exchange selected by the exchange loader.
                If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then

                    'set default value for new money management
                    txtMaxOpenPositions.Text = "30"
                    ' Assigning an integer to Text relies on Visual Basic's implicit conversion,
                    ' so the box shows "0".
                    txtMaxPyramids.Text = 0
                    txtMaxLightens.Text = 1
                    ' Index -1 leaves the combo box with no selected exchange.
                    cboExchange.SelectedIndex = -1
                End If

                chkLeverage.Visible = True
                HideDetailsVolLid(True)
            Case Is = "GALDEVIO3ETF"
                'load exchanges
                Call AddETFExchange()

                'do not show sections in case they were hidden earlier
                SetVisibilityTreeNode(False, "PositionSizing")
                SetVisibilityTreeNode(False, "Allocation")
                SetVisibilityTreeNode(False, "Categories")
                SetVisibilityTreeNode(False, "RiskTables")

                'do not show signals in case it is visible
                SetVisibilitySignals(False)
                ' Runs after the risk tables node has been removed and overwrites the ATR,
                ' liquidity and position size boxes with fixed values.
                SetATRVEValueOnETFSelection()

                'we are using new GALDEVIO3 MM
                tmpMoneyManagement = Enumerators.MoneyManagementRules.NewMoneyManagementRuleBasic

                If m_ProfileType = Enumerators.TransactionType.PORTFOLIO Then
                    txtMaxOpenPositions.Text = "1"
                    cboExchange.SelectedIndex = -1
                    txtMaxPyramids.Text = 99
                    txtMaxLightens.Text = 99
                End If

                chkLeverage.Visible = False

                HideDetailsVolLid(False)
        End Select

    End Sub

    'populate drop down list with GALDEVIO exchanges
    Private Sub AddGALDEVIOExchange()

        ' Cleared first so that switching systems back and forth does not append duplicate
        ' entries.
        cboExchange.Items.Clear()

        For Each exchangeinfo As ExchangeInformation In ListExchanges
            If exchangeinfo.ExchangeEnabled Then cboExchange.Items.Add(exchangeinfo.ExchangeName)
        Next

        'select the entry if this are stats portfolio
        If m_ProfileType <> Enumerators.TransactionType.PORTFOLIO Then cboExchange.Text = tPortSettings.Exchange

    End Sub

    'populate drop down list with ETF exchanges

    Private Sub AddETFExchange()

        ' Tracks whether the combined USA entry was already added, so the four US exchange codes
        ' produce one item. Example: enabled XNAS, XLON and XNYS give the items USA and XLON, with
        ' USA placed where the first US code was met.
        Dim bUSAAdded As Boolean = False

        cboExchange.Items.Clear()

        For Each exchangeinfo As ExchangeInformation In ListETFExchanges
            If exchangeinfo.ExchangeEnabled Then
                If exchangeinfo.ExchangeName = "XNAS" Or exchangeinfo.ExchangeName = "XNYS" Or exchangeinfo.ExchangeName = "XASE" Or exchangeinfo.ExchangeName = "ARCX" Then
                    If bUSAAdded = False Then
                        cboExchange.Items.Add("USA")
                        bUSAAdded = True
                    End If
                Else
                    cboExchange.Items.Add(exchangeinfo.ExchangeName)
                End If
            End If
        Next exchangeinfo

        'select the entry if this are stats portfolio
        If m_ProfileType <> Enumerators.TransactionType.PORTFOLIO Then cboExchange.Text = tPortSettings.Exchange

    End Sub

    ''' <summary>
    ''' Hides or shows again a named child of the second top-level tree node. Hiding detaches the
    ''' node. Showing looks the name up among the dictionary keys and inserts that same node object
    ''' back at the recorded index, so a node stored with value 2 returns as the third child.
    ''' Showing returns early when a node with that name is already present, so repeated show calls
    ''' do not duplicate it.
    ''' </summary>
    Private Sub SetVisibilityTreeNode(ByVal isShow As Boolean, ByVal nodeName As String)
        ' Any exception is caught and discarded, so callers get no signal when a change fails
        ' partway.
        Try
            'temp treeview node
            Dim selectedNode As TreeNode
            If isShow = False Then
                For Each TreeNode As TreeNode In TV1.Nodes.Item(1).Nodes
                    If TreeNode.Name = nodeName Then
                        selectedNode = TreeNode
                        ' Only nodes already registered as keys get their current index recorded;
                        ' the dictionary is never extended here.
                        If dictionaryNode.ContainsKey(selectedNode) Then
                            dictionaryNode(selectedNode) = selectedNode.Index
                        End If
                        TV1.Nodes.Item(1).Nodes.RemoveAt(selectedNode.Index)
                        TV1.Refresh()
                    End If
                Next
            Else
                Dim isNodeExists As Boolean = False
                For Each TreeNode As TreeNode In TV1.Nodes.Item(1).Nodes
                    If TreeNode.Name = nodeName Then
                        isNodeExists = True
                        Exit For
                    End If
                Next
                If isNodeExists Then Return

                For Each dictionary As KeyValuePair(Of TreeNode, Integer) In dictionaryNode
                    Dim node As TreeNode = dictionary.Key
                    If node.Name = nodeName Then
                        Dim nodeIndex As Integer = dictionary.Value
                        TV1.Nodes.Item(1).Nodes.Insert(nodeIndex, node)
                        TV1.Refresh()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the top-level Signals node, but the detached node and its index are kept in
    ''' tsSigNode and nodeSigIndex. Showing restores whatever node the last hide stored.
    ''' </summary>
    Private Sub SetVisibilitySignals(ByVal isShow As Boolean)
        Try
            If isShow = False Then
                For Each TreeNode As TreeNode In TV1.Nodes
                    If TreeNode.Name = "Signals" Then
                        tsSigNode = TreeNode
                        nodeSigIndex = TreeNode.Index
                        TV1.Nodes.RemoveAt(nodeSigIndex)
                        TV1.Refresh()
                    End If
                Next
            Else
                Dim isNodeExists As Boolean = False
                For Each TreeNode As TreeNode In TV1.Nodes
                    If TreeNode.Name = "Signals" Then
                        isNodeExists = True
                        Exit For
                    End If
                Next
                If isNodeExists Then Return

                TV1.Nodes.Insert(nodeSigIndex, tsSigNode)
                TV1.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for PositionSizing under the second top-level node, using tsPSNode and
    ''' nodePSIndex. This state is separate from dictionaryNode, which SetVisibilityTreeNode uses
    ''' for the same node name.
    ''' </summary>
    Private Sub SetVisibilityPositionSizing(ByVal isShow As Boolean)
        Try
            If isShow = False Then
                For Each TreeNode As TreeNode In TV1.Nodes.Item(1).Nodes
                    If TreeNode.Name = "PositionSizing" Then
                        tsPSNode = TreeNode
                        nodePSIndex = TreeNode.Index
                        TV1.Nodes.Item(1).Nodes.RemoveAt(nodePSIndex)
                        TV1.Refresh()
                    End If
                Next
            Else
                Dim isNodeExists As Boolean = False
                For Each TreeNode As TreeNode In TV1.Nodes.Item(1).Nodes
                    If TreeNode.Name = "PositionSizing" Then
                        isNodeExists = True
                        Exit For
                    End If
                Next
                If isNodeExists Then Return

                TV1.Nodes.Item(1).Nodes.Insert(nodePSIndex, tsPSNode)
                TV1.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads fixed ETF values: Format makes the ATR range 0.00 to 99.00, the liquidity multiple 1.0
    ''' and the maximum position size 100.0.
    ''' </summary>
    Private Sub SetATRVEValueOnETFSelection()
        'If the Basic ETF MM is selected the Risk tables do not apply.
        txb_atrve_low.Text = Format(0, "0.00")
        txb_atrve_high.Text = Format(99, "0.00")
        txtLiquidityMultiple.Text = Format(1, "0.0")
        txtMaxPosSize.Text = Format(100, "0.0")
    End Sub

    Private Sub txtMaxOpenPositions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxOpenPositions.KeyPress
        ' Control characters such as Backspace still pass, so editing works. Any other non-digit
        ' is marked Handled, which drops the keystroke.
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMaxOpenPositions_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxOpenPositions.TextChanged
        ' An empty box is left alone so the user can clear it and type a new number.
        If txtMaxOpenPositions.Text = String.Empty Then
            Return
        End If

        Dim result As Integer
        ' Text that does not parse, such as a number beyond Integer range, is left unchanged.
        ' Example: 1500 is replaced by 1000 and 0 by 1. Each assignment raises TextChanged again,
        ' which then finds an in-range value and stops.
        If Integer.TryParse(txtMaxOpenPositions.Text, result) Then

            If result > 1000 Then
                txtMaxOpenPositions.Text = 1000
            ElseIf result <= 0 Then
                txtMaxOpenPositions.Text = 1
            End If

        End If

    End Sub


    Private Sub frmPortProfile_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged


    End Sub

    Private Enum MoneyManagementSystem As Integer
        GALDEVIO = 0
        ETF = 1
    End Enum

    Private Structure UDTPanels
        Dim bHideLeverage As Boolean
        Dim bHideInterest As Boolean
    End Structure
End Class
