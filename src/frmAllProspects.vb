' Shows trading prospects in three tabbed list views (buys, pyramids and sells) and lets the user
' save, delete, export, turn into a watch list, or act on one by opening the matching trade
' dialog. The entry type given to the constructor picks the mode before Load runs. Type 3 reads
' saved rows from tblProspects through the Get*Prospects methods, and each item's Tag holds the
' row ID. Any other type shows the in-memory ListProspects scan results through the DisplayMulti*
' methods, and each Tag holds the ProspectInformation object itself. SetListViewheadings fixes the
' column positions that every fill method, the detail readers and cmdAct rely on, so these must
' change together.
#Region " Imports "

Imports System.Data.OleDb
Imports EntityLayerTM.Enumerators
Imports EntityLayerTM


#End Region

''' <summary>
''' The form writes into shared module state rather than returning values: itmX and clmX are shared
''' item and column variables, tPosSize is updated while brokerage is worked out, and m_nProcessType
''' is set before saving or exporting. tPortSettings supplies the portfolio ID used in every query.
''' </summary>
Friend Class frmAllProspects
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Starts at 0 to match the tab shown on open, so a change event that lands back on the same
    ''' tab does not reload it.
    ''' </summary>
    Private m_PreviousTabIndex As Integer = 0
    ''' <summary>
    ''' Load tests this for 3 (saved prospects from the database). cmdDelete_Click and
    ''' GetSelectedTab test it for 0, which is the scan-results mode where Delete acts as Save.
    ''' </summary>
    Private m_EntryType As Integer
    ''' <summary>
    ''' One sort state shared by all three list views, handed to SortListView on every fill and
    ''' every column click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

#End Region

    ''' <summary>
    ''' The entry type is stored before Load fires, so the Load handler already sees the correct
    ''' mode.
    ''' </summary>
    Public Sub New(ByVal TransactionType As Integer)
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        Me.SetEntryType(TransactionType)

    End Sub

    Public Sub SetEntryType(ByVal iEType As Integer)
        m_EntryType = iEType
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Acts on exactly one selected row of the current tab. It runs the tab's eligibility checks,
    ''' opens the buy, pyramid, sell or hedge dialog, and removes the row when that dialog returns
    ''' OK. The "&amp;Save" caption on cmdDelete is the mode test: in scan mode the Tag is a
    ''' ProspectInformation, and in saved mode it is an integer prospect ID.
    ''' </summary>
    Private Sub cmdAct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAct.Click
        Dim vCode As Integer
        Dim iIndex As Integer
        Dim selectedIndex As Integer
        Dim iCount As Integer
        Dim bHedgeTrade As Boolean = False
        Dim lNewID As Integer

        Dim bDeleteItem As Boolean
        Dim prospect As New ProspectInformation
        Dim sShareCode As String
        Try

            bDeleteItem = False
            Dim lv As ListView = GetSelectedListView()

            ' Return before the loop, so an empty selection never reaches the dialogs.
            If NoneSelected(lv) Then Return

            ' Every selected row is visited so they can be counted. prospect, vCode and
            ' selectedIndex end up holding the last selected row, which is only used once the
            ' count is confirmed as 1.
            For iIndex = 0 To lv.Items.Count - 1
                If lv.Items(iIndex).Selected = True Then
                    If cmdDelete.Text = "&Save" Then
                        prospect = DirectCast(lv.Items(iIndex).Tag, EntityLayerTM.ProspectInformation)
                    Else
                        vCode = lv.Items(iIndex).Tag
                    End If
                    selectedIndex = iIndex
                    iCount = iCount + 1
                End If
            Next iIndex

            ' Rejects multi-selection after the scan. Ctrl+A and the MultiSelect setting make
            ' multi-selection possible, so this check is what stops it here.
            If iCount > 1 Then
                MsgBox("Please select only 1 prospect to 'Act On'", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Tab 0 (buys): the trade-count limit, the "NO TRADE" comment and, for hedge signals,
            ' an open hedge trade are checked before any dialog opens.
            If TabControl1.SelectedIndex = 0 Then
                If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub
                ' The check reads prospect.Comments. In saved mode prospect is still the empty
                ' object created above, because only vCode was taken from the Tag.
                If prospect.Comments = "NO TRADE" Then
                    MsgBox("You can not act on a trade with an entry risk of 'NO TRADE'", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                Dim tHedge As New HedgeCalculations
                tHedge.DBName = g_sDBLocation & g_sDBName
                ' Column 5 holds the entry signal name in lvBuys, so the decision to treat the row
                ' as a hedge is made from the displayed signal text.
                bHedgeTrade = tHedge.IsHedgeTrade(lv.Items(selectedIndex).SubItems(5).Text)
                If bHedgeTrade Then
                    ' lNewID is filled by CurrentOpenHedgeTrade and passed to frmHedgeSell. A
                    ' False result stops the action.
                    If Not tHedge.CurrentOpenHedgeTrade(lNewID) Then
                        Exit Sub
                    End If
                End If

                ' In scan mode the dialogs receive the ProspectInformation object. In saved mode
                ' they receive the prospect ID, so the dialog loads the row itself.
                If cmdDelete.Text = "&Save" Then
                    If Not bHedgeTrade Then
                        Dim f As New frmBuy(EntityLayerTM.Enumerators.TransactionType.tBuy, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)
                        End If
                    Else
                        Dim f As New frmHedgeSell(EntityLayerTM.Enumerators.TransactionType.tBuy, lNewID, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)
                        End If
                    End If

                Else
                    If Not bHedgeTrade Then
                        Dim f As New frmBuy(EntityLayerTM.Enumerators.TransactionType.tAutoEntry, vCode)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)
                        End If
                    Else
                        ' A hedge row in saved mode has no object in its Tag, so a
                        ' ProspectInformation is rebuilt from the displayed columns. This depends
                        ' on the column layout from SetListViewheadings.
                        prospect = GetBuyProspectDetails(lv, selectedIndex)

                        Dim f As New frmHedgeSell(EntityLayerTM.Enumerators.TransactionType.tBuy, lNewID, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            ' Once the hedge sell dialog succeeds, the saved prospect row (ID
                            ' vCode) is deleted directly, so it does not come back on the next
                            ' reload.
                            lv.Items.RemoveAt(selectedIndex)
                            'Delete the Prospect
                            tHedge.ExecuteNonQuery("DELETE FROM tblProspects WHERE ID = " & vCode)

                        End If
                    End If

                End If

            ElseIf TabControl1.SelectedIndex = 1 Then

                ' Tab 1 (pyramids): the trade limit, the pyramid-count limit for the open buy, the
                ' pyramid signal type and the trade being open are all checked, and any failure
                ' exits before a dialog opens.
                If Not clsGALDEVIOLite.CanTakeNewTrade() Then Exit Sub

                'Check that the buy id is valid for pyramiding
                If ExceededTotalPyramids(GetCurrentBuyID(lvPyramids.Items(selectedIndex).SubItems(0).Text),
                    tPortSettings.MaxPyramids, True) Then Exit Sub

                'Check that the trade is a pyramid
                If Not IsDBPyramid(lvPyramids.Items(selectedIndex).SubItems(5).Text, True) Then
                    Exit Sub
                End If

                'Check that the trade is a buy which is still open and still has shares

                Dim sTradeName As String
                sTradeName = lvPyramids.Items(selectedIndex).SubItems(2).Text
                ' Column 0 of lvPyramids is the hidden AssetID column, which is converted here for
                ' the open-trade check.
                Dim iAssetID As Integer = CInt(lvPyramids.Items(selectedIndex).SubItems(0).Text)

                ' -1 is passed as the second argument of IsOpenTrade. A False result names the
                ' code from column 2 in the message.
                If Not IsOpenTrade(iAssetID, -1) Then
                    MsgBox("'" & sTradeName & "' is not an open trade in the current portfolio so can not be pyramided", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' frmPyramid takes -1 plus the prospect in scan mode, or the saved prospect ID in
                ' saved mode.
                If cmdDelete.Text = "&Save" Then

                    Dim f As New frmPyramid(-1, EntityLayerTM.Enumerators.TransactionType.tBuy, prospect)
                    If f.ShowDialog = DialogResult.OK Then
                        lv.Items.RemoveAt(selectedIndex)
                    End If
                Else

                    Dim f As New frmPyramid(vCode, EntityLayerTM.Enumerators.TransactionType.tAutoEntry)
                    If f.ShowDialog = DialogResult.OK Then
                        lv.Items.RemoveAt(selectedIndex)
                    End If
                End If
            ElseIf TabControl1.SelectedIndex = 2 Then
                ' Lets pending UI messages run before the hedge database checks start.
                Application.DoEvents()

                Dim tHedge As New HedgeCalculations
                tHedge.DBName = g_sDBLocation & g_sDBName
                ' Column 5 of lvSells holds the exit signal name. Hedge rows are checked for an
                ' already open hedge instead of for lighten limits and an open equity trade.
                bHedgeTrade = tHedge.IsHedgeTrade(lvSells.Items(selectedIndex).SubItems(5).Text)
                If bHedgeTrade Then
                    ' An open hedge trade blocks this action. The True argument is passed, unlike
                    ' the False used by the display methods.
                    If tHedge.IsHedgeTradeOpen(True) Then
                        Exit Sub
                    End If
                Else
                    ' The signal text is matched without regard to case. Only "High Risk + DS"
                    ' signals are subject to the lighten limit for the current buy of that asset.
                    If InStr(1, lvSells.Items(selectedIndex).SubItems(5).Text, "High Risk + DS", CompareMethod.Text) Then
                        If Not CanTakeLighten(GetCurrentBuyID(CInt(lvSells.Items(selectedIndex).SubItems(0).Text)), "", 0) Then
                            MsgBox("Maximum number of Lightens already reached for this trade", MsgBoxStyle.Information)
                            ' Exit Try jumps past End Try to the end of the sub, so the tab is not
                            ' reloaded after this message.
                            Exit Try

                        End If
                    End If
                    ' The share code comes from column 2 and is used only to build the message
                    ' below.
                    sShareCode = lvSells.Items(selectedIndex).SubItems(2).Text
                    Dim iAssetID As Integer = CInt(lvSells.Items(selectedIndex).SubItems(0).Text)

                    If Not IsOpenTrade(iAssetID, -1) Then
                        MsgBox("'" & sShareCode & "' is not an open trade in the current portfolio so can not be sold", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If

                ' The same mode split as the buy tab. The hedge variants use frmHedgeBuy, and the
                ' non-hedge saved case passes -1, -1 and the prospect ID to frmSell.
                If cmdDelete.Text = "&Save" Then
                    If Not bHedgeTrade Then
                        Dim f As New frmSell(EntityLayerTM.Enumerators.TransactionType.tBuy, -1, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)
                        End If
                    Else
                        'Be sure to convert the Prospect object from the Hedge to Equity trade
                        Dim f As New frmHedgeBuy(EntityLayerTM.Enumerators.TransactionType.tBuy, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)

                        End If
                    End If
                Else
                    If Not bHedgeTrade Then
                        Dim f As New frmSell(EntityLayerTM.Enumerators.TransactionType.tAutoEntry, -1, -1, vCode)
                        If f.ShowDialog = DialogResult.OK Then

                            lv.Items.RemoveAt(selectedIndex)
                        End If
                    Else
                        'Remove the duplicate Sell Prospect which was created and passed to the screen 
                        'in the event that it gets created successfully
                        prospect = GetPyramidSellProspectDetails(lv, selectedIndex)

                        ' A rebuilt prospect from the sell columns is passed in. On OK the saved
                        ' prospect row is deleted by ID, the same way as on the buy tab.
                        Dim f As New frmHedgeBuy(EntityLayerTM.Enumerators.TransactionType.tBuy, prospect)
                        If f.ShowDialog = DialogResult.OK Then
                            lv.Items.RemoveAt(selectedIndex)
                            'Delete the Prospect
                            tHedge.ExecuteNonQuery("DELETE FROM tblProspects WHERE ID = " & vCode)

                        End If
                    End If
                End If

            End If
            ' On normal completion this reaches GetSelectedTab, which only re-queries the database
            ' in saved mode. In scan mode the list stays as left by the RemoveAt calls above.
            If bDeleteItem Then
                lv.Items.RemoveAt(selectedIndex)
            Else
                GetSelectedTab()
            End If

            Exit Sub
        Catch exp As Exception

            ' Any exception in the checks or dialogs is shown and swallowed, so the form stays
            ' open.
            MessageBox.Show(exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' In scan mode (entry type 0), Save writes the selected ProspectInformation objects to
    ''' tblProspects. In any other mode the button deletes the selected rows by the IDs held in
    ''' their Tags, then reloads the tab.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim arProspectsToDelete As New ArrayList
        Dim ListProspectsToSave As New List(Of ProspectInformation)
        Dim iIndex As Integer

        Dim lv As ListView = GetSelectedListView()
        If NoneSelected(lv) Then Return

        For iIndex = 0 To lv.Items.Count - 1

            If lv.Items(iIndex).Selected = True Then
                ' The cast only succeeds in scan mode, where Tags hold objects. In saved mode the
                ' Tag values are the integer IDs that DeleteProspects puts into its SQL.
                If m_EntryType = 0 Then
                    ListProspectsToSave.Add(DirectCast(lv.Items(iIndex).Tag, ProspectInformation))
                Else
                    arProspectsToDelete.Add(lv.Items(iIndex).Tag)
                End If
            End If
        Next iIndex

        ' Saved rows stay in the list after saving, so saving them again would insert duplicate
        ' prospect rows.
        If m_EntryType = 0 Then
            'Save the buy
            SaveSelectedProspects(ListProspectsToSave)

        Else
            'Delete the sell
            DeleteProspects(arProspectsToDelete)
            ''Refresh the listview
            GetSelectedTab()
            ' Series is turned off after the reload because the selection it depended on is gone.
            ' The selection handlers turn it back on.
            cmdSeries.Enabled = False
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Refuses an empty list before any shared state changes.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click
        Dim lv As ListView
        lv = GetSelectedListView()

        If lv.Items.Count = 0 Then
            MsgBox("There are no transactions to export", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The shared process type is set before the progress form opens. That form receives the
        ' list view to export.
        m_nProcessType = 99
        Dim f As New frmProgress(lv)
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' The tab index gives the label passed to CreateWatchList. An index other than 0, 1 or 2
    ''' leaves it as an empty string.
    ''' </summary>
    Private Sub cmdSeries_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSeries.Click
        Dim lv As ListView = GetSelectedListView()
        Dim sType As String = ""

        If TabControl1.SelectedIndex = 0 Then
            sType = "Buys"
        ElseIf TabControl1.SelectedIndex = 1 Then
            sType = "Pyramids"
        ElseIf TabControl1.SelectedIndex = 2 Then
            sType = "Sells"
        End If

        CreateWatchList(lv, sType)

    End Sub

    ''' <summary>
    ''' The size is saved under the form's Name, and Load reads it back under the same key.
    ''' </summary>
    Private Sub frmAllProspects_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Width and height are stored on every close, including a close triggered from btnCancel.
        SaveFormSize(Me.Name, Me.Width, Me.Height)

    End Sub

    Private Sub frmAllProspects_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then GetGALDEVIOHelp()

    End Sub

    ''' <summary>
    ''' Column headers must be created before any fill method runs, because those methods add
    ''' subitems by position.
    ''' </summary>
    Private Sub frmAllProspects_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim iWidth As Integer
        Dim iHeight As Integer

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Set to 2 here and cleared on close. Nothing in this form reads it.
        Me.Tag = 2

        lvBuys.View = View.Details
        lvPyramids.View = View.Details
        lvSells.View = View.Details

        SetListViewheadings()

        ' Saved mode loads plain buys first and then hedge buys. GetBuyHedgeProspects appends
        ' without clearing, so this order is what puts both sets into lvBuys.
        If m_EntryType = 3 Then
            Me.Text = "Saved Prospects - " & tPortSettings.PortfolioName
            GetBuyProspects()
            GetBuyHedgeProspects()
        Else
            ' The caption change also switches cmdAct and other code into scan-mode handling,
            ' because they test this text.
            cmdDelete.Text = "&Save"
            Me.Text = "GALDEVIO Scan Results - " & tPortSettings.PortfolioName
            DisplayMultipleProspects()
        End If

        ' The form is resized and centred only when a saved size exists. Otherwise the designer
        ' size and position are kept.
        If SavedFormSize(Me.Name, iWidth, iHeight) Then
            Me.Height = iHeight
            Me.Width = iWidth
            ' The division gives a Double that is rounded into the Integer property. For example,
            ' a working width of 1921 and a form of 1000 give 460.5, which rounds to 460.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the Tag and disposes the form once it has closed.
    ''' </summary>
    Private Sub frmAllProspects_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Tag = ""
        Me.Dispose(True)

    End Sub

    ''' <summary>
    ''' Reloads only the tab now showing, and only in database modes. Scan-mode lists are never
    ''' rebuilt here, because ListProspects is read just once, at Load.
    ''' </summary>
    Public Sub GetSelectedTab()

        ' Scan mode (0) has nothing to re-query, so a tab switch keeps whatever rows were added at
        ' load.
        If m_EntryType <> 0 Then

            If TabControl1.SelectedIndex = 0 Then
                'Get all buy entries
                GetBuyProspects()
                GetBuyHedgeProspects()
            ElseIf TabControl1.SelectedIndex = 1 Then
                'Get all pyramids
                GetPyramidProspects()
            ElseIf TabControl1.SelectedIndex = 2 Then
                'Get all sell entries
                GetSellProspects()
                GetSellHedgeProspect()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lvBuys from the saved buy prospects of the current portfolio, joined to the entry
    ''' signal table for the signal name. Each row is enriched with asset details from ngDB, and
    ''' rows whose MarketCap is -1 are left out. GetBuyHedgeProspects relies on this running first.
    ''' </summary>
    Public Sub GetBuyProspects()
        Try

            ' The inner join means a prospect whose entry ID has no matching entry signal is not
            ' returned, which leaves hedge buys to GetBuyHedgeProspects.
            Dim sSql As String = "SELECT" & " tblProspects.AssetID AS AssetID," & " tblProspects.DB AS DB," & " tblProspects.ID AS ID," & " tblProspects.Date AS ProspectDate," & " tblProspects.ATRVE AS ATRVE," & " tblProspects.ShareCapCategory AS CATEGORY," & " tblProspects.Price AS PRICE," & " tblProspects.Quantity AS QUANTITY, " & " tblProspects.TradeRiskID AS ENTRY_RISK," & " tblProspects.Comments AS COMMENTS," & " tblGALDEVIOEntrySignals.Name AS ENTRY_CODE," & " tblProspects.MVR as MVR," & " tblProspects.Brokerage AS BROKERAGE," & " tblProspects.SectorRiskHigh AS SectorRisk," & " tblprospects.MarketRiskHigh AS MarketRisk, tblProspects!MarketCap as MarketCap, tblProspects!Liquidity as Liquidity, tblProspects!ZeroVolumeDays as ZeroVolumeDays" & " From tblProspects, tblGALDEVIOEntrySignals" & " WHERE tblProspects.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID" & " And tblProspects.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " And  tblProspects.TradeType = " & TradeType.tBuy & " ORDER BY tblProspects.Date"

            Dim rdo As DAO.Recordset
            rdo = dbRalsaVel.OpenRecordset(sSql)
            ' The list is cleared here, and only here, for the buy tab.
            lvBuys.Items.Clear()
            lblWarning.Text = ""

            If Not rdo.EOF Then
                Dim sSector As String
                Dim sMarketRisk As String
                Dim sSectorRisk As String
                Do While Not rdo.EOF

                    ' MarketCap -1 marks rows that are not listed on this tab. The hedge method
                    ' lists rows through a different signal table and applies no such filter.
                    If rdo.Fields("MarketCap").Value <> -1 Then

                        sSectorRisk = "LOW"
                        sMarketRisk = "LOW"
                        'Get the stock information
                        Dim stockInfo As pdu.dataapi.AssetInfo

                        If Not IsDBNull(rdo.Fields("AssetID").Value) Then
                            ' The DB column is converted before the asset lookup. The returned
                            ' code, name and sector replace anything stored in the prospect row.
                            stockInfo = ngDB.GetAssetInfo(rdo.Fields("AssetID").Value, ConvertNGDatabase(rdo.Fields("DB").Value))
                        End If
                        If Not stockInfo Is Nothing Then

                            itmX = lvBuys.Items.Add(rdo.Fields("AssetID").Value)
                            itmX.Tag = rdo.Fields("ID").Value
                            ' Subitems are added in exactly the column order from
                            ' SetListViewheadings. Inserting or reordering one here shifts every
                            ' later index used by GetBuyProspectDetails.
                            itmX.SubItems.Add(Format(rdo.Fields("ProspectDate").Value, g_sDateFormat))
                            itmX.SubItems.Add(stockInfo.Code)
                            itmX.SubItems.Add(stockInfo.Name)

                            'Get the sector names
                            sSector = SetGICSICB(stockInfo, stockInfo.DB)
                            itmX.SubItems.Add(GetSectorName(sSector, stockInfo.DB))

                            itmX.SubItems.Add(rdo.Fields("ENTRY_CODE").Value)
                            If rdo.Fields("MarketRisk").Value = True Then sMarketRisk = "HIGH"
                            If rdo.Fields("SectorRisk").Value = True Then sSectorRisk = "HIGH"
                            itmX.SubItems.Add(sMarketRisk)
                            itmX.SubItems.Add(sSectorRisk)

                            itmX.SubItems.Add(Format(rdo.Fields("ATRVE").Value, "#0.000"))
                            itmX.SubItems.Add(Format(rdo.Fields("Liquidity").Value, g_sFormatCurrNoDecimals))
                            itmX.SubItems.Add(rdo.Fields("ZeroVolumeDays").Value)
                            ' The stored category is shown plus one. GetBuyProspectDetails
                            ' subtracts the one back, so a stored 0 shows as 1.
                            itmX.SubItems.Add(rdo.Fields("Category").Value + 1)
                            itmX.SubItems.Add(GetRiskName(rdo.Fields("ENTRY_RISK").Value))

                            ' The MVR column exists only when the market allows leverage and the
                            ' portfolio is leveraged, which is the same condition used when the
                            ' headers were built.
                            If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
                                itmX.SubItems.Add(rdo.Fields("MVR").Value)
                            End If

                            itmX.SubItems.Add(Format(rdo.Fields("Price").Value, g_sFormatPrice3Dec))
                            itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, "#,##0;-#,##0"))
                            itmX.SubItems.Add(Format(rdo.Fields("BROKERAGE").Value, g_sFormatPrice))
                            ' The trade value is quantity times price plus brokerage. For example,
                            ' 1,000 × 2.50 + 20 = 2,520.
                            itmX.SubItems.Add(Format((rdo.Fields("Quantity").Value * rdo.Fields("Price").Value) + rdo.Fields("BROKERAGE").Value, g_sFormatCurrency))
                            If Not IsDBNull(rdo.Fields("Comments").Value) Then
                                itmX.SubItems.Add(rdo.Fields("Comments").Value)
                            End If
                            itmX.SubItems.Add(rdo.Fields("MarketCap").Value)

                        End If

                    End If

                    rdo.MoveNext()

                Loop

                ' Sorts on column 2, the share code.
                SortListView(2, lvBuys, m_SortingColumn)

                lvBuys.MultiSelect = True

                ' The Cancel tab stop is 4 when there are rows, and moves to 0 when the list is
                ' empty.
                btnCancel.TabIndex = 4

            Else

                btnCancel.TabIndex = 0

                lblWarning.Visible = True
                lblWarning.Text = "There are no buy prospects saved for this portfolio."

            End If
            rdo.Close()


            ' Applied after each fill because this method only changes column widths, and the
            ' keyed columns must already exist.
            HideColumnsForNewMoneyManagementRules()

        Catch exp As Exception
            ' Errors are reported with the procedure name and then swallowed, leaving whatever
            ' rows were already added.
            MsgBox("Error " & CStr(Err.Number) & " (" & exp.Message & ") in procedure GetBuyProspects of Form frmAllProspects" & vbLf & vbLf & "Please contact BrideMex Systems with this error message", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Appends hedge buy prospects to lvBuys using the same columns as GetBuyProspects. Sector risk
    ''' shows "Unknown".
    ''' </summary>
    Public Sub GetBuyHedgeProspects()

        Try

            ' Reads the same tBuy rows as GetBuyProspects but lists those whose GALDEVIOEntryID matches
            ' a hedge exit signal.
            Dim sSql As String = "SELECT tblProspects.AssetID AS AssetID," & " tblProspects.ID AS ID," & " tblProspects.DB AS DB," & " tblProspects.Date AS ProspectDate," & " tblProspects.ATRVE AS ATRVE," & " tblProspects.ShareCapCategory AS CATEGORY," & " tblProspects.Price AS PRICE," & " tblProspects.Quantity AS QUANTITY, " & " tblProspects.TradeRiskID AS ENTRY_RISK," & " tblProspects.Comments AS COMMENTS," & " tblHedgeExitSignals.ExitName AS ENTRY_CODE," & " tblProspects.MVR as MVR," & " tblProspects.Brokerage AS BROKERAGE," & " tblProspects.SectorRiskHigh AS SectorRisk," & " tblprospects.MarketRiskHigh AS MarketRisk, tblProspects!MarketCap as MarketCap, tblProspects!Liquidity as Liquidity, tblProspects!ZeroVolumeDays as ZeroVolumeDays" & " From tblProspects, tblHedgeExitSignals" & " WHERE tblProspects.GALDEVIOEntryID=tblHedgeExitSignals.ID" & " And tblProspects.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " And  tblProspects.TradeType = " & TradeType.tBuy & " ORDER BY tblProspects.Date"

            Dim rdo As DAO.Recordset
            Dim sSector As String
            Dim sMarketRisk As String

            ' The warning label is cleared, but the earlier list is kept.
            rdo = dbRalsaVel.OpenRecordset(sSql)
            'Don't remove the items in the listview as it should display both

            lblWarning.Text = ""

            If Not rdo.EOF Then

                Do While Not rdo.EOF

                    ' Market risk is reset for every row, so one HIGH row does not carry over to
                    ' the next.
                    sMarketRisk = "LOW"

                    'Get the stock information
                    Dim stockInfo As pdu.dataapi.AssetInfo

                    If Not IsDBNull(rdo.Fields("AssetID").Value) Then
                        stockInfo = ngDB.GetAssetInfo(rdo.Fields("AssetID").Value, ConvertNGDatabase(rdo.Fields("DB").Value))
                    End If
                    If Not stockInfo Is Nothing Then

                        itmX = lvBuys.Items.Add(rdo.Fields("AssetID").Value)
                        itmX.Tag = rdo.Fields("ID").Value
                        itmX.SubItems.Add(Format(rdo.Fields("ProspectDate").Value, g_sDateFormat))
                        itmX.SubItems.Add(stockInfo.Code)
                        itmX.SubItems.Add(stockInfo.Name)

                        'Get the sector names
                        sSector = SetGICSICB(stockInfo, stockInfo.DB)
                        itmX.SubItems.Add(GetSectorName(sSector, stockInfo.DB))

                        itmX.SubItems.Add(rdo.Fields("ENTRY_CODE").Value)
                        If rdo.Fields("MarketRisk").Value = True Then sMarketRisk = "HIGH"
                        itmX.SubItems.Add(sMarketRisk)
                        ' The SR column gets a fixed "Unknown" so the later columns stay in step
                        ' with the headers.
                        itmX.SubItems.Add("Unknown")

                        itmX.SubItems.Add(Format(rdo.Fields("ATRVE").Value, "#0.000"))
                        itmX.SubItems.Add(Format(rdo.Fields("Liquidity").Value, g_sFormatCurrNoDecimals))
                        itmX.SubItems.Add(rdo.Fields("ZeroVolumeDays").Value)
                        itmX.SubItems.Add(rdo.Fields("Category").Value + 1)
                        itmX.SubItems.Add(GetRiskName(rdo.Fields("ENTRY_RISK").Value))

                        If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
                            itmX.SubItems.Add(rdo.Fields("MVR").Value)
                        End If

                        itmX.SubItems.Add(Format(rdo.Fields("Price").Value, g_sFormatPrice3Dec))
                        itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, "#,##0;-#,##0"))
                        itmX.SubItems.Add(Format(rdo.Fields("BROKERAGE").Value, g_sFormatPrice))
                        itmX.SubItems.Add(Format((rdo.Fields("Quantity").Value * rdo.Fields("Price").Value) + rdo.Fields("BROKERAGE").Value, g_sFormatCurrency))
                        itmX.SubItems.Add(rdo.Fields("Comments").Value)
                        itmX.SubItems.Add(rdo.Fields("MarketCap").Value)

                    End If

                    rdo.MoveNext()


                Loop

                ' The combined list is sorted again on the code column once hedge rows are
                ' appended.
                SortListView(2, lvBuys, m_SortingColumn)

                lvBuys.MultiSelect = True

                btnCancel.TabIndex = 4

            Else

                btnCancel.TabIndex = 0
                ' The empty warning appears only if neither method added a row. An empty hedge
                ' query does not hide buys added earlier.
                If lvBuys.Items.Count = 0 Then
                    lblWarning.Visible = True
                    lblWarning.Text = "There are no buy prospects saved for this portfolio."
                End If

            End If
            rdo.Close()

        Catch exp As Exception
            MsgBox("Error " & CStr(Err.Number) & " (" & exp.Message & ") in procedure GetBuyProspects of Form frmAllProspects" & vbLf & vbLf & "Please contact BrideMex Systems with this error message", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Fills lvPyramids from saved pyramid prospects joined to their buy, the buy's risk name and
    ''' the signal name. Share details come from tblBuys instead of the asset lookup. This method
    ''' has no error handler, so a failure propagates to the caller.
    ''' </summary>
    Public Sub GetPyramidProspects()

        Dim rdo As DAO.Recordset
        Dim dblBuyTotal As Double

        ' The portfolio filter is on tblBuys, so a pyramid prospect is listed under the portfolio
        ' of the buy it points to.
        Dim sSql As String = "SELECT tblProspects.ID AS ID,tblBuys.AssetID as AssetID, tblBuys.ShareCode AS SHARE_CODE, tblBuys.SectorName AS SectorName," & " tblBuys.ShareName AS SHARE_NAME, tblBuys.TransactionDate AS ORIG_DATE," & " tblBuys.MVR AS MARGIN, tblRiskNames.Name AS ENTRY_RISK, tblProspects.Date AS PYR_DATE," & " tblProspects.Quantity AS QUANTITY, " & " tblProspects.Price AS PRICE," & " tblProspects.Brokerage AS Brokerage," & " tblProspects.Comments AS THECOMMENTS, tblBuys!ID AS BuyID, tblGALDEVIOEntrySignals.Name AS PyramidSignal" & " From tblBuys, tblRiskNames, tblprospects, tblGALDEVIOEntrySignals" & " WHERE tblProspects.BuyID = tblBuys.ID " & " And tblBuys.TradeRiskID=tblRiskNames.ID AND tblProspects.GALDEVIOEntryID = tblGALDEVIOEntrySignals.ID And tblBuys.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " AND tblProspects.TradeType = " & TradeType.tPyramid & " ORDER BY tblProspects.Date"

        rdo = dbRalsaVel.OpenRecordset(sSql)
        lvPyramids.Items.Clear()
        lblWarning.Text = ""

        If Not rdo.EOF Then

            Do While Not rdo.EOF
                itmX = lvPyramids.Items.Add(rdo.Fields("AssetID").Value)
                itmX.Tag = rdo.Fields("ID").Value
                itmX.SubItems.Add(Format(rdo.Fields("PYR_DATE").Value, g_sDateFormat))
                itmX.SubItems.Add(rdo.Fields("Share_Code").Value)
                itmX.SubItems.Add(rdo.Fields("Share_Name").Value)
                itmX.SubItems.Add(rdo.Fields("SectorName").Value)
                itmX.SubItems.Add(rdo.Fields("PyramidSignal").Value)
                itmX.SubItems.Add(Format(rdo.Fields("ORIG_DATE").Value, g_sDateFormat))
                itmX.SubItems.Add(rdo.Fields("ENTRY_RISK").Value)
                itmX.SubItems.Add(Format(rdo.Fields("Price").Value, g_sFormatPrice3Dec))
                itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, "#,##0;-#,##0"))
                itmX.SubItems.Add(Format(rdo.Fields("BROKERAGE").Value, g_sFormatCurrency))

                ' The buy total is quantity × price + brokerage. For example, 200 × 5.00 + 15 =
                ' 1,015.
                dblBuyTotal = (rdo.Fields("Quantity").Value * rdo.Fields("Price").Value) + rdo.Fields("BROKERAGE").Value
                itmX.SubItems.Add(Format(dblBuyTotal, g_sFormatCurrency))
                ' The Comments subitem is skipped when it is null, so such a row ends one column
                ' short.
                If Not IsDBNull(rdo.Fields("THECOMMENTS").Value) Then
                    itmX.SubItems.Add(rdo.Fields("THECOMMENTS").Value)
                End If

                rdo.MoveNext()
            Loop

            ' Sorted on column 2 (code), like the other tabs.
            SortListView(2, lvPyramids, m_SortingColumn)

            lvPyramids.MultiSelect = True
            lvPyramids.MultiSelect = True

            btnCancel.TabIndex = 4
        Else
            lblWarning.Visible = True
            lblWarning.Text = "There are no pyramid prospects saved for this portfolio."

            btnCancel.TabIndex = 0
        End If
        rdo.Close()

    End Sub

    ''' <summary>
    ''' Fills lvSells from saved sell prospects joined to their buy, the buy's risk name and the
    ''' exit signal name. GetSellHedgeProspect appends afterwards without clearing.
    ''' </summary>
    Public Sub GetSellProspects()

        Try

            Dim rdo As DAO.Recordset
            Dim dblBuyTotal As Double
            Dim dblSellTotal As Double

            ' Sell rows carry their signal in GALDEVIOExitID. The inner join on the exit signal
            ' table excludes rows whose signal belongs to the hedge entry table.
            Dim sSql As String = "SELECT tblProspects.ID AS ID, tblBuys.AssetID as ASsetID, tblBuys.ShareCode AS SHARE_CODE, tblBuys.ShareName AS SHARE_NAME, tblBuys.SectorName AS Sector," & " tblProspects.Date AS ProspectDate," & " tblProspects.Quantity AS QUANTITY, tblProspects.Price AS PRICE," & " tblProspects.MarketCap AS MarketCap," & " tblBuys.TransactionDate as BuyDate," & " tblProspects.Comments AS THECOMMENTS, tblProspects.Brokerage AS BROKERAGE," & " tblBuys.AllSold AS AllSold, tblGALDEVIOExitSignals.Name AS ExitSignal, tblRiskNames.Name AS RiskName" & " From tblProspects, tblBuys, tblRiskNames, tblGALDEVIOExitSignals" & " WHERE tblProspects.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " AND tblProspects.TradeType = " & TradeType.tSell & " AND tblBuys.ID = tblProspects.BuyID AND tblRiskNames.ID = tblBuys.TradeRiskID AND tblProspects.GALDEVIOExitID = tblGALDEVIOExitSignals.ID" & " ORDER BY tblProspects.Date"

            rdo = dbRalsaVel.OpenRecordset(sSql)
            lvSells.Items.Clear()
            lblWarning.Text = ""

            ' An empty result clears the list, shows the warning and moves the Cancel tab stop to
            ' 0.
            If Not rdo.EOF Then

                Do While Not rdo.EOF

                    itmX = lvSells.Items.Add(rdo.Fields("AssetID").Value)
                    itmX.Tag = rdo.Fields("ID").Value
                    itmX.SubItems.Add(Format(rdo.Fields("ProspectDate").Value, g_sDateFormat))
                    itmX.SubItems.Add(rdo.Fields("Share_Code").Value)
                    itmX.SubItems.Add(rdo.Fields("Share_Name").Value)
                    itmX.SubItems.Add(rdo.Fields("Sector").Value)
                    itmX.SubItems.Add(rdo.Fields("ExitSignal").Value)
                    itmX.SubItems.Add(Format(rdo.Fields("BuyDate").Value, g_sDateFormat))
                    itmX.SubItems.Add(rdo.Fields("RiskName").Value)
                    itmX.SubItems.Add(Format(rdo.Fields("Price").Value, g_sFormatPrice3Dec))
                    itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, "#,##0;-#,##0"))
                    itmX.SubItems.Add(Format(rdo.Fields("BROKERAGE").Value, g_sFormatCurrency))

                    dblSellTotal = (rdo.Fields("Quantity").Value * rdo.Fields("Price").Value) - rdo.Fields("BROKERAGE").Value - dblBuyTotal
                    itmX.SubItems.Add(Format(dblSellTotal, g_sFormatCurrency))

                    itmX.SubItems.Add(rdo.Fields("THECOMMENTS").Value)

                    rdo.MoveNext()
                Loop

                SortListView(2, lvSells, m_SortingColumn)

                lvSells.MultiSelect = True
                lvSells.MultiSelect = True

                btnCancel.TabIndex = 4

            Else
                lblWarning.Visible = True
                lblWarning.Text = "There are no sell prospects saved for this portfolio."

                btnCancel.TabIndex = 0
            End If
            rdo.Close()
            Exit Sub

        Catch exp As Exception
            MsgBox("Error " & CStr(Err.Number) & " (" & exp.Message & ") in procedure GetSellProspects of Form frmAllProspects" & vbLf & vbLf & "Please contact BrideMex Systems with this error message", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Appends hedge sell prospects to lvSells after GetSellProspects. It has no tblBuys join, so
    ''' the code and name come from the asset lookup on the stored AssetID and DB.
    ''' </summary>
    Public Sub GetSellHedgeProspect()

        Try
            Dim sSql As String
            Dim rdo As DAO.Recordset
            Dim dblSellTotal As Double
            Dim stockInfo As pdu.dataapi.AssetInfo

            ' Hedge sells are tSell rows whose GALDEVIOExitID matches a hedge entry signal. Sector and
            ' risk show "Unknown", and Date Opened repeats the prospect date.
            sSql = "SELECT tblProspects.ID AS ID, tblProspects.AssetID as AssetID, tblProspects.DB as Asset_DB, tblProspects.Date AS ProspectDate," & " tblProspects.Quantity AS QUANTITY, tblProspects.Price AS PRICE," & " tblProspects.Comments AS THECOMMENTS, tblProspects.Brokerage AS BROKERAGE," & " tblHedgeEntrySignals.EntryName AS ExitSignal" & " From tblProspects,  tblHedgeEntrySignals" & " WHERE tblProspects.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " AND tblProspects.TradeType = " & TradeType.tSell & " AND tblProspects.GALDEVIOExitID = tblHedgeEntrySignals.ID" & " ORDER BY tblProspects.Date"

            rdo = dbRalsaVel.OpenRecordset(sSql)

            If Not rdo.EOF Then

                Do While Not rdo.EOF

                    ' Rows are only added when the asset lookup returns an object.
                    If Not IsDBNull(rdo.Fields("AssetID").Value) Then
                        stockInfo = ngDB.GetAssetInfo(rdo.Fields("AssetID").Value, ConvertNGDatabase(rdo.Fields("Asset_DB").Value))
                    End If
                    If Not stockInfo Is Nothing Then
                        itmX = lvSells.Items.Add(rdo.Fields("AssetID").Value)
                        itmX.Tag = rdo.Fields("ID").Value
                        itmX.SubItems.Add(Format(rdo.Fields("ProspectDate").Value, g_sDateFormat))
                        itmX.SubItems.Add(stockInfo.Code)
                        itmX.SubItems.Add(stockInfo.Name)
                        ' The Sector column is "Unknown", and the Date Opened column repeats the
                        ' prospect date, which keeps the column count at 13.
                        itmX.SubItems.Add("Unknown")
                        itmX.SubItems.Add(rdo.Fields("ExitSignal").Value)
                        itmX.SubItems.Add(Format(rdo.Fields("ProspectDate").Value, g_sDateFormat))
                        itmX.SubItems.Add("Unknown")
                        itmX.SubItems.Add(Format(rdo.Fields("Price").Value, g_sFormatPrice3Dec))
                        itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, "#,##0;-#,##0"))
                        itmX.SubItems.Add(Format(rdo.Fields("BROKERAGE").Value, g_sFormatCurrency))
                        ' The hedge sell total has no brokerage deduction. For example, 100 ×
                        ' 12.50 = 1,250.
                        dblSellTotal = rdo.Fields("Quantity").Value * rdo.Fields("Price").Value
                        itmX.SubItems.Add(Format(dblSellTotal, g_sFormatCurrency))
                        itmX.SubItems.Add(rdo.Fields("THECOMMENTS").Value)
                    End If

                    rdo.MoveNext()
                Loop

                SortListView(2, lvSells, m_SortingColumn)

                lvSells.MultiSelect = True
                lvSells.MultiSelect = True

                btnCancel.TabIndex = 4

            Else
                ' The warning and tab-stop reset apply only when the sell list is still empty
                ' after both methods.
                If lvSells.Items.Count = 0 Then
                    lblWarning.Visible = True
                    lblWarning.Text = "There are no sell prospects saved for this portfolio."

                    btnCancel.TabIndex = 0
                End If
            End If
            rdo.Close()
        Catch exp As Exception
            MsgBox("Error " & CStr(Err.Number) & " (" & exp.Message & ") in procedure GetSellHedgeProspects of" & " Form frmAllProspects" & vbLf & vbLf & "Please contact BrideMex Systems with this error message", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Builds the columns of all three lists once, at Load. The positions set here are the contract
    ''' for every SubItems index used elsewhere in the form.
    ''' </summary>
    Public Sub SetListViewheadings()

        ' Width 0 hides AssetID. It stays as column 0, the item text that cmdAct converts to an
        ' asset ID.
        clmX = lvBuys.Columns.Add("AssetID", 0) 'Hidden
        clmX = lvBuys.Columns.Add("Date", 70)
        clmX = lvBuys.Columns.Add("Code", 40)
        clmX = lvBuys.Columns.Add("Share Name", 110)
        clmX = lvBuys.Columns.Add("Sector", 130)
        clmX = lvBuys.Columns.Add("Entry Signal", 105)
        clmX = lvBuys.Columns.Add("MR", 40, HorizontalAlignment.Center)
        clmX = lvBuys.Columns.Add("SR", 40, HorizontalAlignment.Center)
        clmX = lvBuys.Columns.Add("ATRVE", 60, HorizontalAlignment.Center)
        clmX = lvBuys.Columns.Add("Liquidity", 80, HorizontalAlignment.Center)
        clmX = lvBuys.Columns.Add("Zero Days", 65, HorizontalAlignment.Center)
        ' Cat and Entry Risk use the overload that sets a key, so
        ' HideColumnsForNewMoneyManagementRules can find them by name.
        clmX = lvBuys.Columns.Add("Cat", "Cat", 40, HorizontalAlignment.Center, -1)
        clmX = lvBuys.Columns.Add("Entry Risk", "Entry Risk", 70, HorizontalAlignment.Center, -1)
        ' When this leveraged-market column is present, Price and every later column shift right
        ' by one. GetBuyProspectDetails adds the same offset.
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
            clmX = lvBuys.Columns.Add("MVR", 40, HorizontalAlignment.Center)
        End If
        clmX = lvBuys.Columns.Add("Price", 70, HorizontalAlignment.Right)
        clmX = lvBuys.Columns.Add("Quantity", 55, HorizontalAlignment.Right)
        clmX = lvBuys.Columns.Add("Costs", 60, HorizontalAlignment.Right)
        clmX = lvBuys.Columns.Add("Trade Value", 80, HorizontalAlignment.Right)
        clmX = lvBuys.Columns.Add("Comments", 240)
        ' Market Cap is hidden at width 0 but still read back by GetBuyProspectDetails at index 18
        ' or 19.
        clmX = lvBuys.Columns.Add("Market Cap", 0)

        ' lvPyramids has 13 columns: 0 AssetID, 5 signal, 8 price, 9 quantity, 10 costs, 11 total
        ' and 12 comments.
        clmX = lvPyramids.Columns.Add("AssetID", 0)  'Hidden
        clmX = lvPyramids.Columns.Add("Date", 70)
        clmX = lvPyramids.Columns.Add("Code", 40)
        clmX = lvPyramids.Columns.Add("Share Name", 110)
        clmX = lvPyramids.Columns.Add("Sector", 130)
        clmX = lvPyramids.Columns.Add("Pyramid Signal", 105)
        clmX = lvPyramids.Columns.Add("Date Opened", 80, HorizontalAlignment.Center)
        clmX = lvPyramids.Columns.Add("Entry Risk", "Entry Risk", 70, HorizontalAlignment.Center, -1)
        clmX = lvPyramids.Columns.Add("Price", 70, HorizontalAlignment.Right)
        clmX = lvPyramids.Columns.Add("Quantity", 60, HorizontalAlignment.Right)
        clmX = lvPyramids.Columns.Add("Costs", 60, HorizontalAlignment.Right)
        clmX = lvPyramids.Columns.Add("Trade Value", 80, HorizontalAlignment.Right)
        clmX = lvPyramids.Columns.Add("Comments", 240, HorizontalAlignment.Left)

        'SELL
        clmX = lvSells.Columns.Add("AssetID", 0) 'Hidden
        ' lvSells follows the same 13-column layout as lvPyramids, which
        ' GetPyramidSellProspectDetails reads at indexes 1, 2, 5 and 8 to 12.
        clmX = lvSells.Columns.Add("Date", 70)
        clmX = lvSells.Columns.Add("Code", 40)
        clmX = lvSells.Columns.Add("Share Name", 110)
        clmX = lvSells.Columns.Add("Sector", 130)
        clmX = lvSells.Columns.Add("Exit Signal", 105)
        clmX = lvSells.Columns.Add("Date Opened", 80, HorizontalAlignment.Center)
        clmX = lvSells.Columns.Add("Entry Risk", "Entry Risk", 70, HorizontalAlignment.Center, -1)
        clmX = lvSells.Columns.Add("Price", 70, HorizontalAlignment.Right)
        clmX = lvSells.Columns.Add("Quantity", 60, HorizontalAlignment.Right)
        clmX = lvSells.Columns.Add("Costs", 60, HorizontalAlignment.Right)
        clmX = lvSells.Columns.Add("Trade Value", 80, HorizontalAlignment.Right)
        clmX = lvSells.Columns.Add("Comments", 240, HorizontalAlignment.Left)

    End Sub

    ''' <summary>
    ''' Routes each scan result in ListProspects to one of the display methods by trade type and
    ''' hedge flag. Anything that is neither Buy nor Sell is treated as a pyramid.
    ''' </summary>
    Public Sub DisplayMultipleProspects()

        lvBuys.MultiSelect = True
        lvPyramids.MultiSelect = True
        lvSells.MultiSelect = True

        ' Display methods take the prospect ByRef and may change its Quantity, Brokerage, Comments
        ' or Interest. Because Tags hold the same objects, a later Save writes the adjusted
        ' values.
        For Each Prospect As ProspectInformation In ListProspects

            If Prospect.TradeType = EntityLayerTM.Enumerators.TradeType.Buy Then

                If Prospect.HedgeTrade Then
                    DisplayMultiHedgeBuyProspect(Prospect)
                Else
                    DisplayMultiBuyProspect(Prospect)
                End If
            ElseIf Prospect.TradeType = EntityLayerTM.Enumerators.TradeType.Sell Then

                If Prospect.HedgeTrade Then
                    DisplayMultiHedgeSellProspect(Prospect)
                Else
                    DisplayMultiSellProspect(Prospect)
                End If
            Else
                ' No trade-type check is made here, so any other value ends up on the pyramid tab.
                DisplayMultiPyramidProspect(Prospect)
            End If
        Next

        ' Applied once after all rows are added. DisplayMultiBuyProspect also calls it for every
        ' buy.
        HideColumnsForNewMoneyManagementRules()

    End Sub

    ''' <summary>
    ''' Works out brokerage for a scanned buy under the portfolio's money-management rules, writes
    ''' it back into the prospect, and adds a row in lvBuys column order. Hedge buys go through
    ''' DisplayMultiHedgeBuyProspect instead.
    ''' </summary>
    Public Sub DisplayMultiBuyProspect(ByRef Prospect As ProspectInformation)

        Dim sSectorRisk As String = "LOW"
        Dim sMarketRisk As String = "LOW"
        'Add a check for the total dollar cost of the prospect
        If Prospect.Quantity = 0 Then
            ' A zero quantity gives zero brokerage without calling any calculator.
            Prospect.Brokerage = 0
        Else
            ' MarketCap -1 also forces zero brokerage. These prospects are still listed here,
            ' unlike in GetBuyProspects.
            If Prospect.MarketCap = -1 Then
                Prospect.Brokerage = 0
            Else
                ' tPosSize is shared state, set before the calculators run. The ETF calculator
                ' reads AutoCalcBrok, Brokerage and MVRPerc from it.
                tPosSize.AutoCalcBrok = True
                tPosSize.MVRPerc = Prospect.MVR
                ' A rule set not matched by any case leaves Brokerage at whatever value the
                ' prospect already carried.
                Select Case tPortSettings.MoneyManagementRules
                    Case Is = MoneyManagementRules.Original
                        Prospect.Brokerage = ExactBrokerage(Prospect.Price * Prospect.Quantity)
                    Case Is = MoneyManagementRules.BrideMex
                        Prospect.Brokerage = MoneyManagement.GenericMethods.GetTradeBrokerage(Prospect.Price * Prospect.Quantity, tPortSettings, Prospect.MVR)
                    Case Is = MoneyManagementRules.ExchangeTradedFunds
                        Dim cls As New MoneyManagement.ETF.ETFLongEntry
                        Prospect.Brokerage = cls.CalculateExactBrokerage(tPosSize.AutoCalcBrok, tPosSize.Brokerage, Prospect.Price * Prospect.Quantity, tPortSettings, tPosSize.MVRPerc)
                End Select
            End If
            ' MVRPerc is reassigned after the Select, leaving the shared position settings holding
            ' this prospect's MVR.
            tPosSize.MVRPerc = Prospect.MVR
        End If

        ' The Tag is the live prospect object, which cmdAct and Save cast back from the selected
        ' item.
        itmX = lvBuys.Items.Add(Prospect.AssetID)
        itmX.Tag = Prospect
        itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
        itmX.SubItems.Add(Prospect.ShareCode)
        itmX.SubItems.Add(Prospect.ShareName)
        itmX.SubItems.Add(Prospect.SectorName)
        itmX.SubItems.Add(Prospect.GALDEVIOEntryName)
        If Prospect.MarketRiskHigh Then sMarketRisk = "HIGH"
        If Prospect.SectorRiskHigh Then sSectorRisk = "HIGH"
        itmX.SubItems.Add(sMarketRisk)
        itmX.SubItems.Add(sSectorRisk)
        itmX.SubItems.Add(Format(Prospect.ATRVE, "#0.000"))
        itmX.SubItems.Add(Format(Prospect.Liquidity, g_sFormatCurrNoDecimals))
        itmX.SubItems.Add(Prospect.ZeroVolumeDays)
        ' The category is shown plus one, to match the saved-mode display and the minus one in
        ' GetBuyProspectDetails.
        itmX.SubItems.Add(Prospect.ShareCapCategory + 1)
        itmX.SubItems.Add(Prospect.EntryRisk)
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
            itmX.SubItems.Add(Prospect.MVR)
        End If
        ' The price uses a fixed three-decimal dollar pattern here, while the saved-mode fill uses
        ' g_sFormatPrice3Dec.
        itmX.SubItems.Add(Format(Prospect.Price, "$#,##0.000;-$#,##0.000"))
        itmX.SubItems.Add(Format(Prospect.Quantity, "#,##0;-#,##0"))
        itmX.SubItems.Add(Format(Prospect.Brokerage, g_sFormatPrice))
        ' Value = quantity × price + brokerage. For example, 1,000 × 2.50 + 20 = 2,520.
        itmX.SubItems.Add(Format((Prospect.Quantity * Prospect.Price) + Prospect.Brokerage, g_sFormatCurrency))
        itmX.SubItems.Add(Prospect.Comments)
        itmX.SubItems.Add(Prospect.MarketCap)

        ' Called for each row, so the rule-set column hiding holds even if this method is used on
        ' its own.
        HideColumnsForNewMoneyManagementRules()

    End Sub

    ''' <summary>
    ''' Lists a hedge buy prospect only while a hedge trade is open. The quantity shown and saved is
    ''' replaced by the quantity of the first open row in tblHedgeBuys.
    ''' </summary>
    Public Sub DisplayMultiHedgeBuyProspect(ByRef Prospect As ProspectInformation)

        Dim sSql As String
        Dim sMarketRisk As String

        Dim tHedgeCalc As New HedgeCalculations
        tHedgeCalc.DBName = g_sDBLocation & g_sDBName
        ' False is passed to IsHedgeTradeOpen here, while cmdAct passes True. When no hedge is
        ' open the prospect is not displayed at all.
        If tHedgeCalc.IsHedgeTradeOpen(False) Then

            ' The query is limited to unsold hedge buys in this portfolio. Only the first returned
            ' row is used.
            sSql = "SELECT Quantity FROM tblHedgeBuys WHERE PortfolioID= " & CStr(tPortSettings.PortfolioID) & " AND AllSold =False"

            Dim rdo As DAO.Recordset
            rdo = dbRalsaVel.OpenRecordset(sSql)

            ' Several fields are fixed placeholders ("Unknown", "0.000", category "1", zero costs)
            ' so the row still fills every lvBuys column.
            If Not rdo.EOF Then
                sMarketRisk = "LOW"
                itmX = lvBuys.Items.Add(Prospect.AssetID)
                itmX.Tag = Prospect
                itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
                itmX.SubItems.Add(Prospect.ShareCode)
                itmX.SubItems.Add(Prospect.ShareName)
                itmX.SubItems.Add("Unknown")
                itmX.SubItems.Add(Prospect.GALDEVIOEntryName)
                If Prospect.MarketRiskHigh Then sMarketRisk = "HIGH"
                itmX.SubItems.Add(sMarketRisk)
                itmX.SubItems.Add("Unknown")

                itmX.SubItems.Add("0.000")
                itmX.SubItems.Add(Format(Prospect.Liquidity, g_sFormatCurrNoDecimals))
                itmX.SubItems.Add(Prospect.ZeroVolumeDays)
                itmX.SubItems.Add("1")
                itmX.SubItems.Add(Prospect.EntryRisk)

                If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
                    itmX.SubItems.Add(Prospect.MVR)
                End If
                itmX.SubItems.Add(Format(Prospect.Price, "$#,##0.000;-$#,##0.000"))
                ' An empty format string shows the quantity in general format, without the
                ' thousands separators used on other rows.
                itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value, ""))
                itmX.SubItems.Add(Format(0, g_sFormatPrice))
                itmX.SubItems.Add(Format(rdo.Fields("Quantity").Value * Prospect.Price, g_sFormatCurrency))
                itmX.SubItems.Add(Prospect.Comments)
                itmX.SubItems.Add(Prospect.MarketCap)

                ' The prospect's quantity is overwritten after display, so the Tag object passed
                ' to Save or the dialogs carries the hedge buy quantity.
                Prospect.Quantity = rdo.Fields("Quantity").Value
            End If
            rdo.Close()
        End If

    End Sub

    ''' <summary>
    ''' Sizes a scanned sell against the open buy with the same share code. It sets
    ''' Prospect.Quantity from the trade history and the signal's sell percentage, then computes
    ''' brokerage, the net total, a lighten-limit comment and, where charged, interest. Without an
    ''' open buy the prospect is not listed.
    ''' </summary>
    Public Sub DisplayMultiSellProspect(ByRef Prospect As ProspectInformation)

        Dim rdo As DAO.Recordset
        Dim sSql As String
        Dim dblSellTotal As Double
        Dim iTempQty As Integer

        Dim sComment As String = ""
        Dim dblSectorMarketAllocationPerc As Double
        Dim bAllSold As Boolean

        Dim lBuyTransactionText As Long
        Dim lSellTransactuionText As Long

        ' The share code is quoted with single quotes doubled. Only buys in this portfolio that
        ' are not fully sold match, and the first returned row is used.
        sSql = "SELECT tblBuys.AllSold AS ALLSOLD, tblBuys.ID as BuyID, tblBuys.SectorName AS SectorName," & " tblBuys.Quantity AS Qty," & " tblGALDEVIOEntrySignals.Name AS ENTRY_CODE," & " tblBuys.TransactionDate as BuyDate," & " tblBuys.SectorRiskHigh as SectorRisk," & " tblBuys.MarketRiskHigh as MarketRisk," & " tblRiskNames.Name AS RiskName," & " tblBuys.MSPer as MarketSectorPerc" & " From tblBuys, tblGALDEVIOEntrySignals, tblRiskNames" & " WHERE tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID" & " And tblBuys.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " And tblBuys.ShareCode = '" & Replace(Prospect.ShareCode, "'", "''") & "' AND tblBuys.AllSold = False AND tblBuys.TradeRiskID = tblRiskNames.ID"

        rdo = dbRalsaVel.OpenRecordset(sSql)

        ' The sector, buy date and risk name come from the open buy row, not from the scan.
        If Not rdo.EOF Then
            itmX = lvSells.Items.Add(Prospect.AssetID)
            itmX.Tag = Prospect
            itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
            itmX.SubItems.Add(Prospect.ShareCode)
            itmX.SubItems.Add(Prospect.ShareName)
            itmX.SubItems.Add(rdo.Fields("Sectorname").Value)

            ' A null market/sector percentage is treated as 100%, and a stored 40 becomes 0.40.
            If IsDBNull(rdo.Fields("marketsectorperc").Value) Then
                dblSectorMarketAllocationPerc = 1
            Else
                dblSectorMarketAllocationPerc = rdo.Fields("marketsectorperc").Value / 100
            End If
            lBuyTransactionText = 0
            lSellTransactuionText = 0
            Dim sTransText As String
            ' GetTradeHistoryAndQuantity returns the history text and fills the two Long
            ' quantities through its ByRef arguments. Those quantities are the base for the sizing
            ' below.
            sTransText = GetTradeHistoryAndQuantity(rdo.Fields("BuyID").Value, bAllSold, _
               rdo.Fields("Qty").Value, lBuyTransactionText, lSellTransactuionText, dblSectorMarketAllocationPerc)

            ' The percentage comes from the signal name and the history text and is divided by
            ' 100. For example, 33.333 becomes 0.33333.
            Dim dblPerc As Double = GetSellPercentage(Prospect.GALDEVIOEntryName, sTransText) / 100

            ' A full (100%) sell takes the whole buy-side quantity instead of a fraction.
            If dblPerc = 1 Then
                iTempQty = lBuyTransactionText
            Else
                ' CInt rounds half to even. For example, 1,000 × 0.33333 = 333.33 becomes 333, and
                ' 7 × 0.5 = 3.5 becomes 4.
                iTempQty = CInt(lSellTransactuionText * dblPerc)
            End If

            ' The quantity is capped at the buy-side quantity. For example, a computed 1,200
            ' against 1,000 becomes 1,000.
            If iTempQty > lBuyTransactionText Then
                iTempQty = lBuyTransactionText
            End If
            Prospect.Quantity = iTempQty

            itmX.SubItems.Add(Prospect.GALDEVIOEntryName)
            itmX.SubItems.Add(Format(rdo.Fields("BuyDate").Value, g_sDateFormat))
            itmX.SubItems.Add(rdo.Fields("RiskName").Value)
            itmX.SubItems.Add(Format(Prospect.Price, "$#,##0.000;-$#,##0.000"))
            itmX.SubItems.Add(Format(iTempQty, "#,##0;-#,##0"))

            ' Brokerage uses the same rule switch as buys, applied to the newly sized quantity. A
            ' zero quantity gives zero brokerage.
            If iTempQty = 0 Then
                Prospect.Brokerage = 0
            Else
                tPosSize.AutoCalcBrok = True
                tPosSize.MVRPerc = Prospect.MVR
                Select Case tPortSettings.MoneyManagementRules
                    Case Is = MoneyManagementRules.Original
                        Prospect.Brokerage = ExactBrokerage(Prospect.Price * Prospect.Quantity)
                    Case Is = MoneyManagementRules.BrideMex
                        Prospect.Brokerage = MoneyManagement.GenericMethods.GetTradeBrokerage(Prospect.Price * Prospect.Quantity, tPortSettings, Prospect.MVR)
                    Case Is = MoneyManagementRules.ExchangeTradedFunds
                        Prospect.Brokerage = 1973
                End Select
            End If
            itmX.SubItems.Add(Format(Prospect.Brokerage, g_sFormatCurrency))
            ' Trade value deducts Prospect.Brokerage, the value shown in Costs, e.g.
            ' 330 × 4.00 − 20 = 1,300.
            dblSellTotal = (Prospect.Quantity * Prospect.Price) - Prospect.Brokerage
            itmX.SubItems.Add(Format(dblSellTotal, g_sFormatCurrency))

            ' Any signal whose name contains "High Risk" is checked against the lighten limit for
            ' this buy. When the limit is reached, the prospect comment is replaced with the
            ' message.
            If InStr(1, Prospect.GALDEVIOEntryName, "High Risk", CompareMethod.Text) Then
                If Not CanTakeLighten(rdo.Fields("BuyID").Value, "", 0) Then
                    sComment = "Maximum number of Lightens already reached"
                    Prospect.Comments = sComment
                End If
            End If
            itmX.SubItems.Add(Prospect.Comments)

            ' Interest is only set when the portfolio charges it. It applies when MVR is not 100,
            ' or when the portfolio charges interest on all MVR values.
            If tPortSettings.InterestCharged Then
                If Not Prospect.MVR = 100 Or
                    tPortSettings.InterestOnAllMVR Then
                    ' Interest is computed for the buy ID, the signal date and the sized quantity,
                    ' then formatted to two decimals before being stored on the prospect.
                    Prospect.Interest = Format(GetInterest(CInt(rdo.Fields("BuyID").Value),
                                                           Prospect.SignalDate, iTempQty), "0.00")
                Else
                    Prospect.Interest = 0
                End If
            End If

        End If

        rdo.Close()

    End Sub

    ''' <summary>
    ''' Lists a hedge sell prospect only while no hedge trade is open, with zero costs, a gross
    ''' total and a fixed comment.
    ''' </summary>
    Public Sub DisplayMultiHedgeSellProspect(ByRef Prospect As ProspectInformation)

        Dim dblSellTotal As Double
        'Check that no hedge trade is already exists
        Dim tHedgeCalc As New HedgeCalculations
        tHedgeCalc.DBName = g_sDBLocation & g_sDBName

        ' Both the hedge flag and the absence of an open hedge (checked with False) are required.
        If Prospect.HedgeTrade And Not tHedgeCalc.IsHedgeTradeOpen(False) Then
            itmX = lvSells.Items.Add(Prospect.AssetID)
            itmX.Tag = Prospect
            itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
            itmX.SubItems.Add(Prospect.ShareCode)
            itmX.SubItems.Add(Prospect.ShareName)
            itmX.SubItems.Add("Unknown")
            itmX.SubItems.Add(Prospect.GALDEVIOEntryName)
            itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
            itmX.SubItems.Add("Unknown")
            itmX.SubItems.Add(Format(Prospect.Price, "$#,##0.000;-$#,##0.000"))
            itmX.SubItems.Add(Format(Prospect.Quantity, "#,##0;-#,##0"))
            ' Costs are always shown as 0, and the total is quantity × price. For example, 100 ×
            ' 12.50 = 1,250.
            itmX.SubItems.Add(Format(0, g_sFormatCurrency))
            dblSellTotal = Prospect.Quantity * Prospect.Price
            itmX.SubItems.Add(Format(dblSellTotal, g_sFormatCurrency))

            ' The comment is written into the prospect, so Save stores this text.
            Prospect.Comments = "This is a Hedge trade"
            itmX.SubItems.Add(Prospect.Comments)

        End If

    End Sub

    ''' <summary>
    ''' Lists a scanned pyramid against the open buy with the same share code. The row gets the
    ''' buy's sector, date and risk name, a brokerage worked out by rule set, and a comment
    ''' explaining whether the pyramid is permitted.
    ''' </summary>
    Public Sub DisplayMultiPyramidProspect(ByRef Prospect As ProspectInformation)

        Dim rdo As DAO.Recordset
        Dim dblBuyTotal As Double
        Dim sSql As String
        Dim sComment As String

        ' The inner join on the entry signal table also requires the open buy to have a known
        ' entry signal.
        sSql = "SELECT tblBuys.TransactionDate AS BuyDate, tblBuys.ID as BuyID, tblRiskNames.Name AS RiskName, tblBuys.SectorName AS SectorName" & " From tblBuys, tblGALDEVIOEntrySignals, tblRiskNames" & " WHERE tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID And tblBuys.PortfolioID= " & CStr(tPortSettings.PortfolioID) & " And tblBuys.ShareCode = '" & Replace(Prospect.ShareCode, "'", "''") & "' AND tblBuys.AllSold = False AND tblBuys.TradeRiskID = tblRiskNames.ID"

        rdo = dbRalsaVel.OpenRecordset(sSql)

        ' No open buy means no row, so pyramids on closed trades are never listed.
        If Not rdo.EOF Then
            itmX = lvPyramids.Items.Add(Prospect.AssetID)
            itmX.Tag = Prospect
            itmX.SubItems.Add(Format(Prospect.SignalDate, g_sDateFormat))
            itmX.SubItems.Add(Prospect.ShareCode)
            ' The checks run in order and only the first failure is shown. Max pyramids comes
            ' before the signal type, which comes before any existing scan comment.
            If ExceededTotalPyramids(rdo.Fields("BuyID").Value, tPortSettings.MaxPyramids, False) Then
                sComment = "Pyramid not permitted as Max Pyramids reached"
            ElseIf Not IsDBPyramid(Prospect.GALDEVIOEntryName, False) Then
                sComment = "Pyramid not permitted as not a DB Pyramid"
            ElseIf Prospect.Comments <> "" Then
                sComment = Prospect.Comments
            Else
                sComment = ""
            End If
            itmX.SubItems.Add(Prospect.ShareName)
            itmX.SubItems.Add(rdo.Fields("Sectorname").Value)
            itmX.SubItems.Add(Prospect.GALDEVIOEntryName)
            itmX.SubItems.Add(Format(rdo.Fields("BuyDate").Value, g_sDateFormat))
            itmX.SubItems.Add(rdo.Fields("RiskName").Value)
            itmX.SubItems.Add(Format(Prospect.Price, "$#,##0.000;-$#,##0.000"))
            itmX.SubItems.Add(Format(Prospect.Quantity, "#,##0;-#,##0"))

            ' The same zero-quantity and rule-set brokerage logic as for buys, without the
            ' MarketCap -1 exception.
            If Prospect.Quantity = 0 Then
                Prospect.Brokerage = 0
            Else
                tPosSize.AutoCalcBrok = True
                tPosSize.MVRPerc = Prospect.MVR
                Select Case tPortSettings.MoneyManagementRules
                    Case Is = MoneyManagementRules.Original
                        Prospect.Brokerage = ExactBrokerage(Prospect.Price * Prospect.Quantity)
                    Case Is = MoneyManagementRules.BrideMex
                        Prospect.Brokerage = MoneyManagement.GenericMethods.GetTradeBrokerage(Prospect.Price * Prospect.Quantity, tPortSettings, Prospect.MVR)
                    Case Is = MoneyManagementRules.ExchangeTradedFunds
                        Prospect.Brokerage = 1973
                End Select
            End If
            itmX.SubItems.Add(Format(Prospect.Brokerage, g_sFormatCurrency))

            ' The pyramid total is quantity × price + brokerage. For example, 300 × 4.00 + 20 =
            ' 1,220.
            dblBuyTotal = (Prospect.Quantity * Prospect.Price) + Prospect.Brokerage
            itmX.SubItems.Add(Format(dblBuyTotal, g_sFormatCurrency))
            ' The permission comment is displayed only. It is not written back to
            ' Prospect.Comments, so Save stores the scan's own comment.
            itmX.SubItems.Add(sComment)

        End If

        rdo.Close()

    End Sub

    ''' <summary>
    ''' Writes each selected scan prospect to tblProspects through the method for its trade type.
    ''' Prospects of any other type are skipped without notice.
    ''' </summary>
    Private Sub SaveSelectedProspects(ByVal ListProspectsToSave As List(Of EntityLayerTM.ProspectInformation))

        ' The shared process type is reset before the writes.
        m_nProcessType = 0

        For Each prospect As EntityLayerTM.ProspectInformation In ListProspectsToSave

            If prospect.TradeType = EntityLayerTM.Enumerators.TradeType.Buy Then
                SaveSelectedBuyProspects(prospect)
            ElseIf prospect.TradeType = EntityLayerTM.Enumerators.TradeType.Pyramid Then
                SaveSelectedPyramidProspects(prospect)
            ElseIf prospect.TradeType = EntityLayerTM.Enumerators.TradeType.Sell Then
                SaveSelectedSellProspects(prospect)
            End If

        Next

        ' One confirmation is shown after the loop, including when some prospects were skipped.
        MsgBox("Prospect(s) Saved", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Appends one buy prospect row to tblProspects from the scanned object, including the
    ''' brokerage worked out at display time.
    ''' </summary>
    Public Sub SaveSelectedBuyProspects(ByVal Prospect As EntityLayerTM.ProspectInformation)

        Dim rdoBuys As DAO.Recordset
        ' Opening the table by name gives an updatable recordset for AddNew. Every field has to be
        ' set before Update commits the new row.
        rdoBuys = dbRalsaVel.OpenRecordset("tblProspects")
        rdoBuys.AddNew()

        rdoBuys.Fields("PortfolioID").Value = tPortSettings.PortfolioID
        rdoBuys.Fields("Date").Value = Prospect.SignalDate
        rdoBuys.Fields("GALDEVIOEntryID").Value = Prospect.GALDEVIOEntryID

        rdoBuys.Fields("ATRVE").Value = Prospect.ATRVE
        rdoBuys.Fields("ShareCapCategory").Value = Prospect.ShareCapCategory
        rdoBuys.Fields("SectorRiskHigh").Value = Prospect.SectorRiskHigh
        rdoBuys.Fields("MarketRiskHigh").Value = Prospect.MarketRiskHigh

        rdoBuys.Fields("Quantity").Value = Prospect.Quantity
        rdoBuys.Fields("Price").Value = Prospect.Price
        rdoBuys.Fields("MVR").Value = Prospect.MVR

        Dim iRisk As Integer
        Dim sRisk As String
        Dim dblLevFactor As Double

        ' The risk text maps to a stored ID and a leverage factor: LOW gives 100 with LevLow, MED
        ' 200, HIGH 300. Any other text gives 0 with a factor of 1.
        sRisk = Prospect.EntryRisk
        Select Case sRisk
            Case "LOW" : iRisk = 100 : dblLevFactor = tPortSettings.LevLow
            Case "MED" : iRisk = 200 : dblLevFactor = tPortSettings.LevMed
            Case "HIGH" : iRisk = 300 : dblLevFactor = tPortSettings.LevHigh
            Case Else : iRisk = 0 : dblLevFactor = 1
        End Select
        rdoBuys.Fields("TradeRiskID").Value = iRisk

        rdoBuys.Fields("Interest").Value = "0"
        rdoBuys.Fields("GALDEVIOExitID").Value = "200"
        rdoBuys.Fields("BROKERAGE").Value = Prospect.Brokerage
        ' A Nothing comment becomes an empty string before it is written.
        If IsNothing(Prospect.Comments) Then Prospect.Comments = ""
        rdoBuys.Fields("Comments").Value = Prospect.Comments
        rdoBuys.Fields("TradeType").Value = 100
        rdoBuys.Fields("BuyID").Value = 0

        rdoBuys.Fields("MarketCap").Value = Prospect.MarketCap
        rdoBuys.Fields("LevFactor").Value = dblLevFactor

        rdoBuys.Fields("AssetID").Value = Prospect.AssetID
        rdoBuys.Fields("DB").Value = Prospect.DB
        rdoBuys.Fields("Liquidity").Value = Prospect.Liquidity
        rdoBuys.Fields("ZeroVolumeDays").Value = Prospect.ZeroVolumeDays

        ' The new row exists only after Update, and the recordset is closed straight after.
        rdoBuys.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        rdoBuys.Close()

    End Sub

    ''' <summary>
    ''' Appends one sell prospect row to tblProspects, linked to the open buy for its share code.
    ''' Unused entry-side fields are filled with fixed defaults.
    ''' </summary>
    Public Sub SaveSelectedSellProspects(ByVal Prospect As ProspectInformation)

        Dim rdoSells As DAO.Recordset
        Dim rdoBuys As DAO.Recordset
        Dim iBuyID As Integer
        Dim sSql As String

        rdoSells = dbRalsaVel.OpenRecordset("tblProspects")

        With rdoSells

            .AddNew()

            'Get the buy id
            If Prospect.MarketCap = -1 Then
                ' MarketCap -1 marks a prospect with no buy link, and BuyID -1 is stored.
                iBuyID = -1
            Else
                ' The first open buy row for the share code supplies BuyID. If no open buy exists,
                ' the recordset is at EOF and reading ID raises a DAO error.
                sSql = "SELECT * FROM tblBuys WHERE PortfolioID = " & CStr(tPortSettings.PortfolioID) & " AND ShareCode = '" & Replace(Prospect.ShareCode, "'", "''") & "' AND AllSold = False"
                rdoBuys = dbRalsaVel.OpenRecordset(sSql)
                iBuyID = rdoBuys.Fields("ID").Value
                rdoBuys.Close()
                rdoBuys = Nothing
            End If

            .Fields("BuyID").Value = iBuyID
            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("Date").Value = Prospect.SignalDate
            .Fields("Quantity").Value = Prospect.Quantity
            .Fields("Price").Value = Prospect.Price
            If IsNothing(Prospect.Comments) Then Prospect.Comments = ""
            .Fields("Comments").Value = Prospect.Comments
            .Fields("TradeType").Value = 300
            ' Sell rows keep the signal ID in GALDEVIOExitID. GetSellProspects joins it to
            ' tblGALDEVIOExitSignals and GetSellHedgeProspect joins it to tblHedgeEntrySignals.
            .Fields("GALDEVIOExitID").Value = Prospect.GALDEVIOEntryID
            .Fields("BROKERAGE").Value = Prospect.Brokerage
            ' The interest worked out by DisplayMultiSellProspect is saved.
            .Fields("Interest").Value = Prospect.Interest

            .Fields("GALDEVIOEntryID").Value = "200"
            .Fields("ATRVE").Value = "1"
            .Fields("TradeRiskID").Value = "100"
            .Fields("ShareCapCategory").Value = 0
            .Fields("SectorRiskHigh").Value = False
            .Fields("MarketRiskHigh").Value = False
            .Fields("MVR").Value = "100"

            .Fields("AssetID").Value = Prospect.AssetID
            .Fields("DB").Value = Prospect.DB
            .Fields("Liquidity").Value = 0
            .Fields("ZeroVolumeDays").Value = 0

            .Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End With

        rdoSells.Close()

    End Sub
    ''' <summary>
    ''' Appends one pyramid prospect row linked to the open buy for its share code. Unlike sells, it
    ''' has no MarketCap exception.
    ''' </summary>
    Public Sub SaveSelectedPyramidProspects(ByVal Prospect As EntityLayerTM.ProspectInformation)

        Dim rdoPyrs As DAO.Recordset
        Dim rdoBuys As DAO.Recordset

        Dim sSql As String
        rdoPyrs = dbRalsaVel.OpenRecordset("tblProspects")

        With rdoPyrs
            .AddNew()

            ' As with sells, an empty result leaves no current record, so reading ID fails when
            ' the trade has no open buy.
            sSql = "SELECT * FROM tblBuys WHERE PortfolioID = " & CStr(tPortSettings.PortfolioID) & " AND ShareCode = '" & Replace(Prospect.ShareCode, "'", "''") & "' AND AllSold = False"
            rdoBuys = dbRalsaVel.OpenRecordset(sSql)
            .Fields("BuyID").Value = rdoBuys.Fields("ID").Value
            rdoBuys.Close()
            rdoBuys = Nothing

            .Fields("PortfolioID").Value = tPortSettings.PortfolioID
            .Fields("Date").Value = Prospect.SignalDate
            .Fields("Quantity").Value = Prospect.Quantity
            .Fields("Price").Value = Prospect.Price
            If IsNothing(Prospect.Comments) Then Prospect.Comments = ""
            .Fields("Comments").Value = Prospect.Comments
            .Fields("TradeType").Value = 200
            ' Pyramid rows store the signal in both columns. GetPyramidProspects joins on
            ' GALDEVIOEntryID.
            .Fields("GALDEVIOExitID").Value = Prospect.GALDEVIOEntryID
            .Fields("BROKERAGE").Value = Prospect.Brokerage
            .Fields("GALDEVIOEntryID").Value = Prospect.GALDEVIOEntryID
            .Fields("ATRVE").Value = "1"
            .Fields("TradeRiskID").Value = "100"
            .Fields("ShareCapCategory").Value = 0
            .Fields("SectorRiskHigh").Value = False
            .Fields("MarketRiskHigh").Value = False
            .Fields("MVR").Value = "100"
            .Fields("AssetID").Value = Prospect.AssetID
            .Fields("DB").Value = Prospect.DB

            .Fields("Liquidity").Value = 0
            .Fields("ZeroVolumeDays").Value = 0

            .Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End With
        rdoPyrs.Close()

    End Sub

    ''' <summary>
    ''' Returns the total pyramid quantity for a buy minus the total sold quantity for that buy. A
    ''' null sum, because there are no rows, counts as zero. For example, pyramids of 500 and sells
    ''' of 200 give 300.
    ''' </summary>
    Public Function GetPyramidLightenQty(ByVal lBuyID As Integer) As Integer

        Dim rdoPyrs As DAO.Recordset
        Dim rdoSells As DAO.Recordset
        Dim sSql As String
        Dim iTotQty As Integer

        sSql = "SELECT Sum(tblPyramids!Quantity) as Qty " & "from tblPyramids WHERE BuyID = " & lBuyID
        rdoPyrs = dbRalsaVel.OpenRecordset(sSql)

        ' Sum() returns null when no rows match, hence the null check before using it.
        If Not IsDBNull(rdoPyrs.Fields("Qty").Value) Then
            iTotQty = rdoPyrs.Fields("Qty").Value
        End If
        rdoPyrs.Close()
        rdoPyrs = Nothing

        sSql = "SELECT Sum(tblSells!Quantity) as Qty " & "from tblSells WHERE BuyID = " & lBuyID
        rdoSells = dbRalsaVel.OpenRecordset(sSql)

        If Not IsDBNull(rdoSells.Fields("Qty").Value) Then
            iTotQty = iTotQty - rdoSells.Fields("Qty").Value
        End If
        rdoSells.Close()
        rdoSells = Nothing
        GetPyramidLightenQty = iTotQty

    End Function

    ''' <summary>
    ''' Returns the ID of the first open (not fully sold) buy of the asset in this portfolio, or -1
    ''' when there is none.
    ''' </summary>
    Public Function GetCurrentBuyID(ByVal AssetID As Integer) As Integer
        Dim rdoBuys As DAO.Recordset
        Dim sSql As String

        ' The -1 default is the result whenever the query finds no rows.
        GetCurrentBuyID = -1

        'Ensure the trade is open
        sSql = "SELECT ID FROM tblBuys WHERE AssetID = " & AssetID & " AND AllSold = false and portfolioID = " & CStr(tPortSettings.PortfolioID)

        rdoBuys = dbRalsaVel.OpenRecordset(sSql)

        If Not rdoBuys.EOF Then
            GetCurrentBuyID = rdoBuys.Fields("ID").Value
        End If
        rdoBuys.Close()
        rdoBuys = Nothing

    End Function

    ''' <summary>
    ''' Maps an exit signal name to the fraction of the holding to sell. Listed IDs sell one third,
    ''' three IDs use portfolio risk percentages, and every other ID sells everything.
    ''' </summary>
    Public Function GetSellPerc(ByVal sExitSignal As String) As Double
        'Returns the percentage of the holdings that should be sold
        'based on the Exit Signal

        Dim lResult As Integer
        lResult = GetExitSignalID(sExitSignal)

        ' The Integer ID is compared with string literals, and VB converts between them, so 230
        ' matches "230".
        If lResult = "230" Or lResult = "240" Or lResult = "250" Or lResult = "260" Or lResult = "270" Or lResult = "280" Or lResult = "310" Or lResult = "313" Then
            'All sell 1/3
            GetSellPerc = 1 / 3
        ElseIf lResult = "307" Then
            'Market Risk
            GetSellPerc = tPortSettings.MarketRisk / 100
        ElseIf lResult = "304" Then
            ' The portfolio setting is divided by 100. For example, a SectorRisk of 50 gives 0.5.
            GetSellPerc = tPortSettings.SectorRisk / 100
        ElseIf lResult = "308" Then
            GetSellPerc = tPortSettings.MarketSectorRisk / 100
        Else
            'All sell
            GetSellPerc = 1
        End If

    End Function

    ''' <summary>
    ''' Any tab index other than 0 or 1 falls through to lvSells.
    ''' </summary>
    Private Function GetSelectedListView() As ListView

        If TabControl1.SelectedIndex = 0 Then
            GetSelectedListView = lvBuys
        ElseIf TabControl1.SelectedIndex = 1 Then
            GetSelectedListView = lvPyramids
        Else
            GetSelectedListView = lvSells
        End If

    End Function

    ''' <summary>
    ''' Reloads only on a real change of tab, then disables Series until a row is selected again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Some programmatic selections raise the event without a change, and this guard stops a
        ' needless re-query.
        If TabControl1.SelectedIndex = m_PreviousTabIndex Then Exit Sub
        'If the tab changes then get the details of the new selected tab
        m_PreviousTabIndex = TabControl1.SelectedIndex
        GetSelectedTab()

        cmdSeries.Enabled = False

    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes each prospect by the ID held in its Tag. The list is not
    ''' refreshed here; cmdDelete_Click reloads the tab afterwards.
    ''' </summary>
    Private Sub DeleteProspects(ByVal ListProspectsToDelete As ArrayList)

        Dim sSql As String

        ' Answering No deletes nothing. The count shown is the number of selected rows.
        If MsgBox("Please confirm your request to delete " & ListProspectsToDelete.Count & " prospects", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            For iIndex As Integer = 0 To ListProspectsToDelete.Count - 1

                ' Each ID is placed straight into its own DELETE statement.
                sSql = "DELETE FROM tblProspects WHERE ID = " & ListProspectsToDelete(iIndex)
                dbRalsaVel.Execute(sSql)

            Next

            My.Application.DoEvents()
            MsgBox("Prospect(s) deleted", MsgBoxStyle.Information)

        End If


    End Sub

    ''' <summary>
    ''' Rebuilds a ProspectInformation from a displayed lvBuys row, as the reverse of the fill
    ''' order. Fields not read here keep their defaults.
    ''' </summary>
    Private Function GetBuyProspectDetails(ByVal lv As ListView, ByVal SelectedIndex As Integer) As ProspectInformation

        Dim result As New ProspectInformation

        Dim iIndex As Integer = 0

        ' The offset is 1 when the MVR column exists, so Price is read from 14 instead of 13.
        If ExchangeEnabledForLeverage(tPortSettings.MarketID) And tPortSettings.Leveraged Then
            iIndex = 1
        End If

        ' Column 8 holds ATRVE formatted to three decimals, and that text is assigned back to the
        ' field.
        result.ATRVE = lv.Items(SelectedIndex).SubItems(8).Text
        ' Comments is read from 17 or 18 and Market Cap from 18 or 19, which are the last two
        ' columns added by the fill methods.
        result.Comments = lv.Items(SelectedIndex).SubItems(17 + iIndex).Text
        result.GALDEVIOEntryName = lv.Items(SelectedIndex).SubItems(5).Text
        result.MarketCap = CnvtTextToDouble(lv.Items(SelectedIndex).SubItems(18 + iIndex).Text)
        result.MarketRiskHigh = If(ConvertRisk(lv.Items(SelectedIndex).SubItems(6).Text) = 0, False, True)
        result.SectorName = lv.Items(SelectedIndex).SubItems(4).Text
        result.SectorRiskHigh = If(ConvertRisk(lv.Items(SelectedIndex).SubItems(7).Text) = 0, False, True)
        ' The one added for display is removed again. For example, a shown 3 becomes a stored
        ' category of 2.
        result.ShareCapCategory = CInt(lv.Items(SelectedIndex).SubItems(11).Text) - 1
        result.ShareCode = lv.Items(SelectedIndex).SubItems(2).Text
        result.ShareName = lv.Items(SelectedIndex).SubItems(3).Text
        result.SignalDate = CDate(lv.Items(SelectedIndex).SubItems(1).Text)
        result.Price = CnvtTextToDouble(lv.Items(SelectedIndex).SubItems(13 + iIndex).Text)
        result.Quantity = CInt(lv.Items(SelectedIndex).SubItems(14 + iIndex).Text)

        Return result

    End Function

    ''' <summary>
    ''' Rebuilds the sell-side fields from an lvSells row by the fixed 13-column layout. It has no
    ''' MVR offset.
    ''' </summary>
    Private Function GetPyramidSellProspectDetails(ByVal lv As ListView, ByVal SelectedIndex As Integer) As ProspectInformation

        Dim result As New ProspectInformation

        result.ShareCode = lv.Items(SelectedIndex).SubItems(2).Text
        result.SignalDate = CDate(lv.Items(SelectedIndex).SubItems(1).Text)
        result.GALDEVIOEntryName = lv.Items(SelectedIndex).SubItems(5).Text
        result.Price = CnvtTextToDouble(lv.Items(SelectedIndex).SubItems(8).Text)
        result.Quantity = CInt(lv.Items(SelectedIndex).SubItems(9).Text)
        result.Brokerage = CnvtTextToDouble(lv.Items(SelectedIndex).SubItems(10).Text)
        result.Comments = lv.Items(SelectedIndex).SubItems(12).Text

        Return result

    End Function

    ''' <summary>
    ''' Only an exact, upper-case "HIGH" counts as high risk. Any other text, including "Unknown",
    ''' gives 0.
    ''' </summary>
    Private Function ConvertRisk(ByVal RiskName As String) As Integer

        If RiskName = "HIGH" Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Each list sorts on the clicked column index, sharing one sort state.
    ''' </summary>
    Private Sub lvBuys_ColumnClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvBuys.ColumnClick
        SortListView(e.Column, lvBuys, m_SortingColumn)

    End Sub

    Private Sub lvPyramids_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPyramids.ColumnClick
        SortListView(e.Column, lvPyramids, m_SortingColumn)

    End Sub

    Private Sub lvSells_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSells.ColumnClick
        SortListView(e.Column, lvSells, m_SortingColumn)

    End Sub

    ''' <summary>
    ''' Ctrl+A arrives as character 1. Every row of the current list is selected, and the key is
    ''' marked handled.
    ''' </summary>
    Private Sub frmAllProspects_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim iIndex As Integer
        Dim lv As ListView
        lv = GetSelectedListView()
        If (e.KeyChar = Convert.ToChar(1)) Then ' Check for CTRL+A.
            ' Select all items.
            For iIndex = 0 To lv.Items.Count - 1
                lv.Items(iIndex).Selected = True
            Next
            ' Mark the event as handled, 
            ' so the beep does not sound.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each list's selection handler only ever enables the three buttons. Disabling happens
    ''' elsewhere, such as on a tab change or after a delete.
    ''' </summary>
    Private Sub lvBuys_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBuys.SelectedIndexChanged

        If lvBuys.Items.Count > 0 Then
            cmdSeries.Enabled = True
            cmdAct.Enabled = True
            cmdDelete.Enabled = True
        End If


    End Sub

    Private Sub lvPyramids_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPyramids.SelectedIndexChanged
        If lvPyramids.Items.Count > 0 Then
            cmdSeries.Enabled = True
            cmdAct.Enabled = True
            cmdDelete.Enabled = True
        End If

    End Sub

    Private Sub lvSells_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSells.SelectedIndexChanged
        If lvSells.Items.Count > 0 Then
            cmdSeries.Enabled = True
            cmdAct.Enabled = True
            cmdDelete.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Under the ETF rules or the other named rule set, Cat and Entry Risk are hidden by width 0
    ''' instead of being removed. The subitem indexes stay valid this way.
    ''' </summary>
    Private Sub HideColumnsForNewMoneyManagementRules()

        If tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.ExchangeTradedFunds Or tPortSettings.MoneyManagementRules = Enumerators.MoneyManagementRules.BrideMex Then
            ' The lookup uses the keys set by the five-argument Add overload in
            ' SetListViewheadings. Columns added without a key could not be found this way.
            lvBuys.Columns("Cat").Width = 0
            lvBuys.Columns("Entry Risk").Width = 0
            lvPyramids.Columns("Entry Risk").Width = 0
            lvSells.Columns("Entry Risk").Width = 0
        End If

    End Sub

End Class
