' Lists one portfolio's buy, pyramid, lighten and sell transactions in four tabbed ListViews,
' filtered by a From/To date range, and lets the user edit, delete, export and step through a
' trade's transactions in date order. The period combo only sets the date pickers, and the Apply
' button does the reloading. LoadData holds one stale flag per list: Apply and a successful delete
' raise all four and reload the visible tab, while the other lists reload when their tab is next
' selected. Each row's Name is "Key" followed by the record ID, which is parsed back to query
' tables and to find rows again after a reload or a tab switch. bOnLoad is raised around code that
' sets the pickers, so that their change events do not reset the period to Custom.
Option Strict Off
Option Explicit On
Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmAllTrades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Earliest buy date found while loading, used as the start of the "All trades" period. It is
    ''' set to 01/01/2500 before the first load so that any real buy date compares lower.
    ''' </summary>
    Private FirstTransDate As Date
    ''' <summary>
    ''' While True, the picker change handlers leave cboPeriod alone, and GetBuyRecords widens
    ''' DTPFrom and tracks FirstTransDate. Each code path that raises it lowers it again before
    ''' returning.
    ''' </summary>
    Private bOnLoad As Boolean
    ''' <summary>
    ''' Result of the last NextTradePyramid call made by cmdNext; it is only read straight after
    ''' being set.
    ''' </summary>
    Private bNextTradePyramid As Boolean

    ''' <summary>
    ''' One sort-state column shared by all four ListViews and passed to SortListView on each header
    ''' click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Per-list stale flags; a Get*Records method returns without querying when its flag is False.
    ''' </summary>
    Private LoadData As LoadDataCheck

    ''' <summary>
    ''' Starts at 0 because the load fills the buys tab (index 0) directly, so the tab-change
    ''' handler can ignore a change event that reports the tab already shown.
    ''' </summary>
    Private m_PreviousTabIndex As Integer = 0

    ''' <summary>
    ''' One flag for each tab's ListView. SetLoadData raises all four; each loader lowers its own
    ''' flag.
    ''' </summary>
    Private Structure LoadDataCheck
        Public LoadBuys As Boolean
        Public LoadPyramids As Boolean
        Public LoadLightens As Boolean
        Public LoadSells As Boolean
    End Structure

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Period indices 0, 2, 3, 5 and 6 set both pickers. Any other index, such as 8 (Custom),
    ''' leaves the pickers as they are. Example: choosing index 6 in 2024 sets 1 Jan 2023 to 31 Dec
    ''' 2023.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.SelectedIndexChanged

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Sets the period dates from the period selected
        '-------------------------------------------------------------------------------------------------

        Dim sDateFrom, sDateTo As String, sPeriodControl As String
        Dim dtStartDate As Date
        Dim dtEndDate As Date

        sDateFrom = ""
        sDateTo = ""

        ' Raised before the pickers change so that their ValueChanged handlers do not immediately
        ' switch the combo to Custom (index 8).
        bOnLoad = True
        Select Case cboPeriod.SelectedIndex
            Case 0      'All trades
                ' All trades starts at the earliest buy date found during load. If FirstTransDate
                ' still holds 01/01/2500, it starts today.
                If FirstTransDate = "01/01/2500" Then dtStartDate = CDate(Date.Today) Else dtStartDate = FirstTransDate
                dtEndDate = CDate(Date.Today)
            Case 2      'Current Financial Year
                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dtStartDate, dtEndDate, PeriodType.CurrentYear)
            Case 3      'Previous Financial Year
                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dtStartDate, dtEndDate, PeriodType.PreviousYear)
            Case 5      'Current Calendar Year
                dtStartDate = New Date(Year(Date.Today), 1, 1)
                dtEndDate = New Date(Year(Date.Today), 12, 31)
            Case 6      'Previous Calendar Year
                dtStartDate = New Date(Year(Date.Today) - 1, 1, 1)
                dtEndDate = New Date(Year(Date.Today) - 1, 12, 31)
            ' bOnLoad must be lowered here as well, or later manual date changes would no longer
            ' mark the period as Custom.
            Case Else
                bOnLoad = False
                Exit Sub
        End Select
        ' Only the pickers change here; the lists stay as they are until Apply is clicked.
        DTPFrom.Value = dtStartDate
        DTPTo.Value = dtEndDate
        bOnLoad = False

    End Sub

    ''' <summary>
    ''' Re-checks the range itself because ValidDate only shows the message. An inverted range
    ''' therefore reloads nothing.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Lists transactions based on filter dates
        '---------------------------------------------------------------------------------------------------------

        ValidDate()
        If DTPFrom.Value > DTPTo.Value Then Exit Sub

        ' Marks all four lists stale, so the lists on the other tabs pick up the new range when
        ' their tabs are selected.
        SetLoadData()
        GetSelectedTab()


    End Sub

    ''' <summary>
    ''' Only the first selected row is deleted. Its ID comes from the item Name and its share code
    ''' from sub-item 1, the Code column.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Deletes selected transaction
        '----------------------------------------------------------------------------------------------------------

        Dim lID As Integer
        Dim ListX As System.Windows.Forms.ListView
        Dim itx As Short
        Dim sShareCode As String = ""

        ListX = GetSelectedListView()

        If NoneSelected(ListX) Then Exit Sub

        ' itx is a Short, so this loop assumes fewer than 32768 rows.
        For itx = 0 To ListX.Items.Count - 1
            If ListX.Items.Item(itx).Selected Then
                ' Strips the "Key" prefix from the Name. Example: "Key42" has length 5, 5 - 3 = 2,
                ' and Right gives "42", so the ID is 42.
                lID = CType(Strings.Right(ListX.Items.Item(itx).Name, Len(ListX.Items.Item(itx).Name) - Len("Key")), Integer)
                sShareCode = ListX.Items.Item(itx).SubItems(1).Text
                Exit For
            End If
        Next

        ' The caption reads "Confirm Delete" while the Delete* call runs and is set back to
        ' "Transactions" afterwards, whatever the outcome.
        Me.Text = "Confirm Delete - " & tPortSettings.PortfolioName
        If TabControl1.SelectedIndex = 0 Then
            If DeleteBuy(lID, sShareCode) Then
                SetLoadData()
                GetBuyRecords()

                CreateSeriesCurrentHoldings(False, False)

            End If
        ElseIf TabControl1.SelectedIndex = 1 Then
            If DeletePyramid(lID, sShareCode) Then
                SetLoadData()
                GetPyramidRecords()

                CreateSeriesCurrentHoldings(False, False)

            End If
        Else
            ' Lightens (tab 2) and sells (tab 3) are both rows of tblSells, so both go through
            ' DeleteSell. The first argument of GetSellRecords (-1 or 0) then picks which of the
            ' two is reloaded.
            If DeleteSell(lID, sShareCode) Then
                If TabControl1.SelectedIndex = 2 Then
                    SetLoadData()
                    GetSellRecords(-1, ListX)
                Else
                    SetLoadData()
                    GetSellRecords(0, ListX)
                End If

                CreateSeriesCurrentHoldings(False, False)

            End If
        End If
        Me.Text = "Transactions - " & tPortSettings.PortfolioName

    End Sub

    ''' <summary>
    ''' Opens the edit dialog that matches the current tab, then reloads only that tab's list when
    ''' the dialog was not cancelled, and reselects the edited row by its ID.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Edit selected transaction
        '----------------------------------------------------------------------------------------------------------

        Dim frmX6 As frmBuy
        Dim frmX5 As frmPyramid
        Dim frmX3 As frmSell
        Dim lID As Integer
        Dim ValidID As Boolean
        Dim ListX As ListView

        ' No dialog opens when CanEditTransaction returns False.
        If Not clsGALDEVIOLite.CanEditTransaction() Then Exit Sub

        ListX = GetSelectedListView()

        If NoneSelected(ListX) Then Exit Sub

        lID = SelectedID(ListX)

        If TabControl1.SelectedIndex = 0 Then
            System.Windows.Forms.Application.DoEvents()
            ' Only the current tab's stale flag is raised before reloading, so the other lists
            ' keep their cached rows.
            frmX6 = New frmBuy(EntityLayerTM.Enumerators.TransactionType.BuyInstruction, lID)
            frmX6.ShowDialog()
            If Not frmX6.CancelPressed Then
                System.Windows.Forms.Application.DoEvents()
                LoadData.LoadBuys = True
                GetBuyRecords()
            End If
            ReselectTrade(lID, ListX)
        ElseIf TabControl1.SelectedIndex = 1 Then
            System.Windows.Forms.Application.DoEvents()
            frmX5 = New frmPyramid(lID, EntityLayerTM.Enumerators.TransactionType.BuyInstruction)
            frmX5.ShowDialog()
            If Not frmX5.CancelPressed Then
                System.Windows.Forms.Application.DoEvents()
                LoadData.LoadPyramids = True
                GetPyramidRecords()
            End If
        Else
            ' Both the lighten and the sell tabs are edited through frmSell; the tab index then
            ' decides which list is refreshed.
            frmX3 = New frmSell(EntityLayerTM.Enumerators.TransactionType.BuyInstruction, -1, lID, -1)
            frmX3.ShowDialog()
            If Not frmX3.CancelPressed Then
                System.Windows.Forms.Application.DoEvents()
                If TabControl1.SelectedIndex = 2 Then
                    LoadData.LoadLightens = True
                    GetSellRecords(-1, ListX)
                Else
                    LoadData.LoadSells = True
                    GetSellRecords(0, ListX)
                End If
            End If
        End If

        ReselectTrade(lID, ListX)

    End Sub

    ''' <summary>
    ''' Exports whichever list the current tab shows. An empty list shows a message and opens no
    ''' dialog.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Export all transactions to Excel file
        '----------------------------------------------------------------------------------------------------------

        Dim frmP As frmProgress
        Dim lvX As System.Windows.Forms.ListView

        lvX = GetSelectedListView()

        If lvX.Items.Count = 0 Then
            MsgBox("There are no transactions to export", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Sets the shared m_nProcessType to 99 before the progress dialog is built with the list
        ' to export.
        m_nProcessType = 99
        frmP = New frmProgress(lvX)
        frmP.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resolves the selected row to its parent buy ID and its own transaction date. It then moves
    ''' to the next later pyramid or sell of that trade, whichever comes sooner.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Gets the next transaction for the selected trade
        '----------------------------------------------------------------------------------------------------------

        Dim lID, lBuyID As Integer
        Dim dDate As Date
        Dim ListX As ListView

        ListX = GetSelectedListView()

        If NoneSelected(ListX) Then Exit Sub

        lID = SelectedID(ListX)

        If TabControl1.SelectedIndex = 0 Then
            ' On the buys tab, the ID is read back from tblBuys.ID itself. On the other tabs, the
            ' row's BuyID column gives the parent buy.
            lBuyID = GetBuyID(lID, "tblBuys", "ID", dDate, "ID")
        ElseIf TabControl1.SelectedIndex = 1 Then
            lBuyID = GetBuyID(lID, "tblPyramids", "BuyID", dDate, "ID")
        Else
            lBuyID = GetBuyID(lID, "tblSells", "BuyID", dDate, "ID")
        End If

        ' The date comparison is strict, so when a pyramid and a sell share the next date, or
        ' neither exists, the sell path is taken. When that path finds no row, it reports that
        ' there are no more transactions.
        bNextTradePyramid = NextTradePyramid(lBuyID, dDate)
        If bNextTradePyramid Then
            CheckNextPyramid(lBuyID, dDate)
        Else
            CheckNextSell(lBuyID, dDate)
        End If

    End Sub

    ''' <summary>
    ''' Finds which of the trade's buy, pyramid or sell rows falls latest before the selected row's
    ''' date and selects it. Any tab other than pyramids is resolved through tblSells.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevious.Click

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Gets the previous transaction for the selected trade
        '----------------------------------------------------------------------------------------------------------

        Dim lID, lBuyID As Integer
        Dim dDate As Date
        Dim ListX As ListView

        ListX = GetSelectedListView()

        If NoneSelected(ListX) Then Exit Sub

        lID = SelectedID(ListX)

        If TabControl1.SelectedIndex = 1 Then
            lBuyID = GetBuyID(lID, "tblPyramids", "BuyID", dDate, "ID")
        Else
            lBuyID = GetBuyID(lID, "tblSells", "BuyID", dDate, "ID")
        End If

        ' An empty result means that no earlier transaction was found, and it falls through to
        ' CheckPreviousSell.
        Select Case PreviousTradeType(lBuyID, dDate)

            Case "Buy"
                CheckPreviousBuy(lBuyID)

            Case "Pyramid"
                CheckPreviousPyramid(lBuyID, dDate)

            Case Else       '"Sell"
                CheckPreviousSell(lBuyID, dDate)

        End Select

    End Sub

    ''' <summary>
    ''' A manual date change sets the combo to Custom (index 8). This is suppressed while bOnLoad is
    ''' True.
    ''' </summary>
    Private Sub DTPFrom_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPFrom.ValueChanged

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Default period selection to Custom
        '----------------------------------------------------------------------------------------------------------

        If Not bOnLoad Then cboPeriod.SelectedIndex = 8

    End Sub

    Private Sub DTPTo_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPTo.ValueChanged

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Default period selection to Custom
        '----------------------------------------------------------------------------------------------------------

        If Not bOnLoad Then cboPeriod.SelectedIndex = 8

    End Sub

    Private Sub frmAllTrades_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    ''' <summary>
    ''' Fills the period combo and the column headings, then loads every buy from 01/01/1901 onward
    ''' so that FirstTransDate can be found, and restores any saved window size.
    ''' </summary>
    Private Sub frmAllTrades_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'MODULE      : FORM frmAllTrades
        'DESCRIPTION : Initialisation - gets transactions based on period selected
        '---------------------------------------------------------------------------------------------------------

        Dim lW, lH As Integer

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Tag is set to 2 here and cleared in FormClosed.
        Me.Tag = 2

        ' Sentinel compared in the period handler and in GetBuyRecords; it must stay later than
        ' any real buy date.
        FirstTransDate = "01/01/2500"

        LoadPeriodOptions(cboPeriod)
        bOnLoad = True

        ' localization
        RegionalizeDatePickers()

        ' bOnLoad is already True, so these assignments leave the combo as LoadPeriodOptions set
        ' it.
        DTPFrom.Value = Date.Today
        DTPTo.Value = Date.Today

        SetLoadData()

        SetAllColumnsHeadings()

        ' Only the buys list is filled at load. The other lists load from the tab-change handler,
        ' since SetLoadData above left their flags raised.
        GetBuyRecords()

        bOnLoad = False

        If SavedFormSize(Me.Name, lW, lH) Then
            Me.Height = lH
            Me.Width = lW
            ' Centres the restored window on the primary screen's working area. Example: a working
            ' area 1920 wide and a form 1000 wide give Left = 460.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub RegionalizeDatePickers()
        RalsaVel.CultureHelper.RegionalizeDatePicker(DTPFrom)
        RalsaVel.CultureHelper.RegionalizeDatePicker(DTPTo)
    End Sub

    ''' <summary>
    ''' Queries the portfolio's buys in the picker range, joined to their risk name and entry
    ''' signal. Open trades come first, then newest dates. Each buy becomes one row whose sub-items
    ''' follow the lvBuys column order built in SetAllColumnsHeadings.
    ''' </summary>
    Public Sub GetBuyRecords()

        'DESCRIPTION : Gets Buys for the period specified and add them to ListView lvBuys
        '-------------------------------------------------------------------------------------------------------

        Dim objRs As Recordset
        Dim sSQL As String
        Dim nSortOrder As Integer
        Dim iMVRValue As Double

        ' During load, the range is widened so that every buy is returned and the earliest date
        ' can be tracked below.
        If bOnLoad Then DTPFrom.Value = "01/01/1901"


        ' The flag is lowered before querying, so a failure part way through still leaves the list
        ' marked as loaded.
        If LoadData.LoadBuys = False Then Exit Sub
        LoadData.LoadBuys = False

        ' Dates are compared as whole OLE Automation day numbers; for example, 1 Jan 2000 is
        ' 36526. BETWEEN includes both ends of the range.
        sSQL = "SELECT tblBuys.ID AS ID, " & _
               "tblBuys.TransactionDate AS BuyDate, " & _
               "tblBuys.ShareCode AS SHARE_CODE, " & _
               "tblBuys.ShareName AS SHARE_NAME, " & _
               "tblBuys.SectorName as Sector, " & _
               "tblBuys.ATRVE AS ATRVE, " & _
               "tblBuys.Quantity AS QUANTITY, " & _
               "tblBuys.Price AS PRICE, " & _
               "tblBuys.AllSold AS ALL_SOLD, " & _
               "tblBuys.Brokerage AS BROKERAGE, " & _
               "tblRiskNames.Name AS ENTRY_RISK, " & _
               "tblBuys.Comments As THECOMMENTS, " & _
               "tblBuys.MVR AS MVR, " & _
               "tblGALDEVIOEntrySignals.Name AS GALDEVIO_ENTRY_CODE " & _
               "From tblBuys, tblRiskNames, tblGALDEVIOEntrySignals " & _
               "WHERE tblBuys.TradeRiskID=tblRiskNames.ID " & _
               "And tblBuys.GALDEVIOEntryID=tblGALDEVIOEntrySignals.ID  " & _
               "And tblBuys.PortfolioID= " & tPortSettings.PortfolioID & " AND " & _
               "tblBuys.TransactionDate BETWEEN " & CLng(DTPFrom.Value.ToOADate) & " AND " & _
               CLng(DTPTo.Value.ToOADate) & " ORDER BY tblBuys.AllSold DESC, tblBuys.TransactionDate DESC, tblBuys.ShareCode"

        objRs = dbRalsaVel.OpenRecordset(sSQL)

        ' Layout and painting are held off while the list is cleared and refilled, and both are
        ' resumed after the recordset closes.
        lvBuys.SuspendLayout()
        lvBuys.Items.Clear()
        lvBuys.BeginUpdate()

        If objRs.EOF = False Then
            fmWarning.Visible = False
            Do While Not objRs.EOF
                ' A null or zero MVR is shown as 100. Example: a stored MVR of 70 displays as
                ' 70/100 formatted "0%", giving "70%".
                If IsDBNull(objRs.Fields("MVR").Value) Then
                    iMVRValue = 100
                Else
                    If objRs.Fields("MVR").Value = 0 Then
                        iMVRValue = 100
                    Else
                        iMVRValue = CType(objRs.Fields("MVR").Value, Double)
                    End If
                End If

                ' Name becomes "Key" followed by the record ID; SelectedID, ReselectTrade and the
                ' Check* methods parse it back.
                itmX = lvBuys.Items.Add("Key" & objRs.Fields("ID").Value, Format(objRs.Fields("BuyDate").Value, g_sDateFormat), "")
                itmX.SubItems.Add(objRs.Fields("Share_Code").Value)
                itmX.SubItems.Add(objRs.Fields("Share_Name").Value)
                itmX.SubItems.Add(objRs.Fields("SECTOR").Value)
                If objRs.Fields("ALL_SOLD").Value = True Then
                    itmX.SubItems.Add("Y")
                Else
                    itmX.SubItems.Add("N")
                End If
                itmX.SubItems.Add(objRs.Fields("GALDEVIO_ENTRY_CODE").Value)
                itmX.SubItems.Add(Format(objRs.Fields("ATRVE").Value, "#0.000"))
                itmX.SubItems.Add(objRs.Fields("ENTRY_RISK").Value)
                ' The MVR sub-item is added under the same condition as the MVR heading. If the
                ' two disagree, every later value shifts under the wrong heading.
                If ExchangeEnabledForLeverage(tPortSettings.MarketID) Then itmX.SubItems.Add(Format(iMVRValue / 100, "0%"))
                itmX.SubItems.Add(Format(objRs.Fields("Quantity").Value, "#,##0;-#,##0"))
                itmX.SubItems.Add(Format(objRs.Fields("Price").Value, g_sFormatPrice7Dec))
                itmX.SubItems.Add(Format(objRs.Fields("BROKERAGE").Value, g_sFormatPrice))
                ' Trade value is quantity times price plus brokerage. Example: 1000 × 2.50 + 19.95
                ' = 2519.95.
                itmX.SubItems.Add(Format((objRs.Fields("Quantity").Value * objRs.Fields("Price").Value) + objRs.Fields("BROKERAGE").Value, g_sFormatPrice))
                itmX.SubItems.Add(objRs.Fields("THECOMMENTS").Value)

                ' Keeps the lowest buy date seen. The query sorts open trades before closed ones,
                ' so the earliest date can arrive at any point in the loop. Moving DTPFrom here
                ' does not change the query that has already run.
                If bOnLoad Then
                    If objRs.Fields("BuyDate").Value < FirstTransDate Then
                        FirstTransDate = CDate(objRs.Fields("BuyDate").Value)
                        DTPFrom.Value = objRs.Fields("BuyDate").Value
                    End If
                End If
                objRs.MoveNext()
            Loop
        Else
            fmWarning.Visible = True
            lblWarning.Text = "There are no BUY transactions for the period specified."
        End If

        objRs.Close()
        lvBuys.EndUpdate()
        lvBuys.ResumeLayout(True)

        HideEntryRiskColumn()

    End Sub

    ''' <summary>
    ''' Loads pyramids in the picker range into lvPyramids. Share details, the open/closed state,
    ''' MVR, the opening date and entry risk come from the parent buy, while the date, quantity,
    ''' price and signal come from the pyramid itself.
    ''' </summary>
    Public Sub GetPyramidRecords()

        'DESCRIPTION : Gets Pyramids for the period specified and add them to ListView lvPyramids
        '-------------------------------------------------------------------------------------------------------

        Dim objRs As Recordset
        Dim sSQL As String
        Dim iMVRValue As Double
        Dim nTotalCost As Double

        If LoadData.LoadPyramids = False Then Exit Sub
        LoadData.LoadPyramids = False

        ' Rows are filtered by the parent buy's portfolio and by the pyramid's own transaction
        ' date.
        sSQL = "SELECT tblPyramids.ID AS ID, " & _
                       "tblBuys.ShareCode AS SHARE_CODE,  " & _
                       "tblBuys.ShareName AS SHARE_NAME, " & _
                       "tblBuys.TransactionDate AS ORIG_DATE,  " & _
                       "tblBuys.AllSold AS ALL_SOLD, " & _
                       "tblBuys!MVR as MVR, " & _
                       "tblGALDEVIOEntrySignals.Name AS PyrSignal,  " & _
                       "tblBuys.SectorName AS SECTOR, " & _
                       "tblRiskNames.Name AS ENTRY_RISK,  " & _
                       "tblPyramids.TransactionDate AS PYR_DATE, " & _
                       "tblPyramids.Quantity AS QUANTITY,  " & _
                       "tblPyramids.Price AS PRICE, " & _
                       "tblPyramids.Brokerage AS BROKERAGE,  " & _
                       "tblPyramids.Comments AS THECOMMENTS  " & _
                 "From tblPyramids, tblBuys, tblRiskNames, tblGALDEVIOEntrySignals  " & _
                 "WHERE tblPyramids.BuyID = tblBuys.ID " & _
                 "AND tblPyramids.PyramidSignalID=tblGALDEVIOEntrySignals.ID  " & _
                 "And tblBuys.TradeRiskID=tblRiskNames.ID  " & _
                 "And tblBuys.PortfolioID= " & tPortSettings.PortfolioID & " AND " & _
                 "tblPyramids.TransactionDate BETWEEN " & CLng(DTPFrom.Value.ToOADate) & " AND " & _
                 CLng(DTPTo.Value.ToOADate) & " ORDER BY tblBuys.AllSold " & "" & _
                 "DESC, tblPyramids.TransactionDate DESC, tblBuys.ShareCode"

        objRs = dbRalsaVel.OpenRecordset(sSQL)

        lvPyramids.Items.Clear()
        If objRs.EOF = False Then
            fmWarning.Visible = False
            Do While Not objRs.EOF
                If IsDBNull(objRs.Fields("MVR").Value) Then
                    iMVRValue = 100
                Else
                    If objRs.Fields("MVR").Value = 0 Then
                        iMVRValue = 100
                    Else
                        iMVRValue = CType(objRs.Fields("MVR").Value, Double)
                    End If
                End If

                itmX = lvPyramids.Items.Add("Key" & objRs.Fields("ID").Value, Format(objRs.Fields("PYR_DATE").Value, g_sDateFormat), "")
                itmX.SubItems.Add(objRs.Fields("Share_Code").Value)
                itmX.SubItems.Add(objRs.Fields("Share_Name").Value)
                itmX.SubItems.Add(objRs.Fields("Sector").Value)
                If objRs.Fields("ALL_SOLD").Value = True Then
                    itmX.SubItems.Add("Y")
                Else
                    itmX.SubItems.Add("N")
                End If
                itmX.SubItems.Add(objRs.Fields("PyrSignal").Value)
                itmX.SubItems.Add(Format(objRs.Fields("ORIG_DATE").Value, g_sDateFormat))
                itmX.SubItems.Add(objRs.Fields("ENTRY_RISK").Value)
                If ExchangeEnabledForLeverage(tPortSettings.MarketID) Then itmX.SubItems.Add(Format(iMVRValue / 100, "0%"))
                itmX.SubItems.Add(Format(objRs.Fields("Quantity").Value, "#,##0;-#,##0"))
                itmX.SubItems.Add(Format(objRs.Fields("Price").Value, g_sFormatPrice7Dec))
                itmX.SubItems.Add(Format(objRs.Fields("BROKERAGE").Value, g_sFormatPrice))
                ' As for buys: quantity × price + brokerage. Example: 500 × 4.00 + 15 = 2015.
                nTotalCost = (objRs.Fields("Quantity").Value * objRs.Fields("Price").Value) + objRs.Fields("BROKERAGE").Value
                itmX.SubItems.Add(Format(nTotalCost, g_sFormatPrice))
                itmX.SubItems.Add(objRs.Fields("THECOMMENTS").Value)
                objRs.MoveNext()
            Loop
        Else
            fmWarning.Visible = True
            lblWarning.Text = "There are no PYRAMID transactions for the period specified."
        End If
        objRs.Close()

        HideEntryRiskColumn()

    End Sub

    ''' <summary>
    ''' IsSell is compared with tblSells.IsLighten: -1 (the Access True value) selects lightens and
    ''' 0 selects sells, and lv is the list that is filled. The lv.Name checks below tie each stale
    ''' flag to the list named "lvLightens" or "lvSells".
    ''' </summary>
    Private Sub GetSellRecords(ByVal IsSell As Integer, ByVal lv As System.Windows.Forms.ListView)

        'DESCRIPTION : Gets Sells for the period specified and add them to ListView lvSells/lvLightens
        '-------------------------------------------------------------------------------------------------------

        Dim iMVRValue As Double
        Dim dInterest As Double = 0
        Dim dNetCost As Double

        Try

            ' Returns when the target list's flag is already lowered, so switching back to a tab
            ' does not query again.
            If lv.Name = "lvLightens" And LoadData.LoadLightens = False Then Exit Sub
            If lv.Name = "lvSells" And LoadData.LoadSells = False Then Exit Sub

            Dim sSQL As String
            Dim objRs As Recordset

            ' Joins each sell to its parent buy for share details, MVR and interest, to its exit
            ' signal and to its risk name.
            sSQL = "SELECT tblSells.ID AS ID, " & _
                           "tblBuys.ShareCode AS SHARE_CODE, " & _
                           "tblBuys.TransactionDate as BuyDate, " & _
                           "tblBuys.ShareName AS SHARE_NAME, " & _
                           "tblBuys.SectorName as Sector, " & _
                           "tblBuys.AllSold AS ALL_SOLD, " & _
                           "tblSells.TransactionDate AS DATE1, " & _
                           "tblBuys!MVR as MVR, " & _
                           "tblBuys!Interest AS INTEREST, " & _
                           "tblSells.Quantity AS QUANTITY, " & _
                           "tblSells.Price AS PRICE, " & _
                           "tblSells.Brokerage AS BROKERAGE, " & _
                           "tblGALDEVIOExitSignals.Name AS EXIT_CODE, " & _
                           "tblSells.Comments AS THECOMMENTS, " & _
                           "tblRiskNames.Name AS ENTRY_RISK " & _
                     " From tblBuys, tblSells, tblGALDEVIOExitSignals, tblRiskNames" & _
                     " WHERE tblSells.BuyID=tblBuys.ID" & _
                     " And tblSells.GALDEVIOExitID=tblGALDEVIOExitSignals.ID  AND tblBuys.TradeRiskID = tblRiskNames.ID AND tblsells.IsLIghten = " & IsSell & _
                     " And tblSells.PortfolioID= " & tPortSettings.PortfolioID & " AND" & _
                     " tblSells.TransactionDate BETWEEN " & CLng(DTPFrom.Value.ToOADate) & " AND " & _
                     CLng(DTPTo.Value.ToOADate) & " ORDER BY tblBuys.AllSold DESC, tblSells.TransactionDate DESC, tblBuys.ShareCode"

            objRs = dbRalsaVel.OpenRecordset(sSQL)

            lv.Items.Clear()
            If objRs.EOF = False Then
                fmWarning.Visible = False
                Do While Not objRs.EOF
                    If IsDBNull(objRs.Fields("MVR").Value) Then
                        iMVRValue = 100
                    Else
                        If objRs.Fields("MVR").Value = 0 Then
                            iMVRValue = 100
                        Else
                            iMVRValue = CType(objRs.Fields("MVR").Value, Double)
                        End If
                    End If
                    ' Interest is counted only on sells. Lighten rows, and rows with a null
                    ' interest value, use 0.
                    If IsDBNull(objRs.Fields("Interest").Value) Or lv.Name = "lvLightens" Then
                        dInterest = 0
                    Else
                        dInterest = CType(objRs.Fields("Interest").Value, Double)
                    End If
                    itmX = lv.Items.Add("Key" & objRs.Fields("ID").Value, Format(objRs.Fields("Date1").Value, g_sDateFormat), "")
                    itmX.SubItems.Add(objRs.Fields("Share_Code").Value)
                    itmX.SubItems.Add(objRs.Fields("Share_Name").Value)
                    itmX.SubItems.Add(objRs.Fields("Sector").Value)
                    If objRs.Fields("ALL_SOLD").Value = True Then
                        itmX.SubItems.Add("Y")
                    Else
                        itmX.SubItems.Add("N")
                    End If
                    itmX.SubItems.Add(objRs.Fields("EXIT_CODE").Value)
                    itmX.SubItems.Add(Format(objRs.Fields("BuyDate").Value, g_sDateFormat))
                    itmX.SubItems.Add(objRs.Fields("ENTRY_RISK").Value)
                    If ExchangeEnabledForLeverage(tPortSettings.MarketID) Then itmX.SubItems.Add(Format(iMVRValue / 100, "0%"))
                    itmX.SubItems.Add(Format(objRs.Fields("Quantity").Value, "#,##0;-#,##0"))
                    itmX.SubItems.Add(Format(objRs.Fields("Price").Value, g_sFormatPrice7Dec))
                    ' The Costs column shows brokerage plus interest. Example: 19.95 + 5.00 =
                    ' 24.95.
                    itmX.SubItems.Add(Format(objRs.Fields("BROKERAGE").Value + dInterest, g_sFormatPrice))
                    ' Net proceeds are quantity × price less brokerage and interest. Example: 1000
                    ' × 3.00 − 19.95 − 5.00 = 2975.05.
                    dNetCost = (objRs.Fields("Quantity").Value * objRs.Fields("Price").Value) - objRs.Fields("BROKERAGE").Value - dInterest
                    itmX.SubItems.Add(Format(dNetCost, g_sFormatPrice))
                    itmX.SubItems.Add(objRs.Fields("THECOMMENTS").Value)
                    objRs.MoveNext()
                Loop
            Else
                fmWarning.Visible = True
                If lv.Name = "lvLightens" Then
                    lblWarning.Text = "There are no LIGHTEN transactions for the period specified."
                Else
                    lblWarning.Text = "There are no SELL transactions for the period specified."
                    LoadData.LoadSells = False
                End If
            End If
            objRs.Close()

            ' Flags are lowered only after the list has loaded. An exception skips these lines, so
            ' that list will be queried again on its next selection.
            If lv.Name = "lvLightens" Then
                LoadData.LoadLightens = False
            ElseIf lv.Name = "lvSells" Then
                LoadData.LoadSells = False
            End If

        Catch excpt As System.Exception

            ' Any failure while loading is reported in a message box, and the list keeps whatever
            ' rows it held at that point.
            MsgBox("Error " & CStr(Err.Number) & " (" & excpt.Message & ") in procedure GetSellRecords of Form frmAllTrades" & vbLf & vbLf & "Please contact Northbridge Analytics with this error message", MsgBoxStyle.Exclamation)

        End Try

        ' Runs after both success and failure, so the Entry Risk column is still hidden when the
        ' rules require it.
        HideEntryRiskColumn()

    End Sub

    Private Sub frmAllTrades_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose(True)
        Me.Tag = ""

    End Sub

    ''' <summary>
    ''' The three menu handlers forward to the matching button handlers, so the menu and the buttons
    ''' follow the same path.
    ''' </summary>
    Public Sub mmuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuDelete.Click
        cmdDelete_Click(cmdDelete, New System.EventArgs())
    End Sub

    Public Sub mmuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuEdit.Click
        cmdEdit_Click(cmdEdit, New System.EventArgs())
    End Sub

    Public Sub mmuExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuExport.Click
        cmdExcel_Click(cmdExcel, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Only warns the user; the caller must still check the range, as cmdApply does.
    ''' </summary>
    Public Sub ValidDate()

        If DTPFrom.Value > DTPTo.Value Then
            MsgBox("The 'From' date must be less than the 'To' date", MsgBoxStyle.Information)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Tab indices are 0 buys, 1 pyramids, 2 lightens, and 3 or above sells. Each call only queries
    ''' when that list's flag is raised. Previous is disabled on the buys tab, since a buy has no
    ''' earlier transaction.
    ''' </summary>
    Sub GetSelectedTab()

        If TabControl1.SelectedIndex = 0 Then
            GetBuyRecords()
            cmdPrevious.Enabled = False
        ElseIf TabControl1.SelectedIndex = 1 Then
            GetPyramidRecords()
            cmdPrevious.Enabled = True
        Else
            If TabControl1.SelectedIndex = 2 Then
                GetSellRecords(-1, Me.lvLightens)
            Else
                GetSellRecords(0, Me.lvSells)
            End If
            cmdPrevious.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the column headings for all four lists once, at load. The headings and their order
    ''' must match the sub-item order the loaders add. Widths are given in twips and converted to
    ''' pixels.
    ''' </summary>
    Public Sub SetAllColumnsHeadings()

        Dim iX As Integer
        Dim bIsAus As Boolean

        bIsAus = ExchangeEnabledForLeverage(tPortSettings.MarketID)

        'Buy
        clmX = Me.lvBuys.Columns.Add("", "Date", CType(VB6.TwipsToPixelsX(1100), Integer))
        clmX = Me.lvBuys.Columns.Add("", "Code", CType(VB6.TwipsToPixelsX(700), Integer))
        clmX = Me.lvBuys.Columns.Add("", "Share Name", CType(VB6.TwipsToPixelsX(1300), Integer))
        clmX = Me.lvBuys.Columns.Add("", "Sector", CType(VB6.TwipsToPixelsX(2000), Integer))
        clmX = Me.lvBuys.Columns.Add("", "Closed", CType(VB6.TwipsToPixelsX(700), Integer), HorizontalAlignment.Center, "")
        clmX = Me.lvBuys.Columns.Add("", "Entry Signal", CType(VB6.TwipsToPixelsX(1600), Integer))
        clmX = Me.lvBuys.Columns.Add("", "ATRVE", CType(VB6.TwipsToPixelsX(750), Integer), HorizontalAlignment.Center, "")
        ' "Entry Risk" is the only column given a key, so that HideEntryRiskColumn can find it by
        ' name in each list.
        clmX = Me.lvBuys.Columns.Add("Entry Risk", "Entry Risk", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Center, "")
        ' MVR headings appear only when ExchangeEnabledForLeverage returns True, matching the
        ' loaders' condition.
        If bIsAus Then clmX = Me.lvBuys.Columns.Add("", "MVR", CType(VB6.TwipsToPixelsX(600), Integer), HorizontalAlignment.Center, "")
        clmX = Me.lvBuys.Columns.Add("", "Quantity", CType(VB6.TwipsToPixelsX(800), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvBuys.Columns.Add("", "Price", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvBuys.Columns.Add("", "Costs", CType(VB6.TwipsToPixelsX(750), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvBuys.Columns.Add("", "Trade Value", CType(VB6.TwipsToPixelsX(1150), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvBuys.Columns.Add("", "Comments", CType(VB6.TwipsToPixelsX(4000), Integer), HorizontalAlignment.Left, "")
        'Pyramid
        clmX = Me.lvPyramids.Columns.Add("", "Date", CType(VB6.TwipsToPixelsX(1100), Integer))
        clmX = Me.lvPyramids.Columns.Add("", "Code", CType(VB6.TwipsToPixelsX(700), Integer))
        clmX = Me.lvPyramids.Columns.Add("", "Share Name", CType(VB6.TwipsToPixelsX(1300), Integer))
        clmX = Me.lvPyramids.Columns.Add("", "Sector", CType(VB6.TwipsToPixelsX(2000), Integer))
        clmX = Me.lvPyramids.Columns.Add("", "Closed", CType(VB6.TwipsToPixelsX(700), Integer), HorizontalAlignment.Center, "")
        clmX = Me.lvPyramids.Columns.Add("", "Pyramid Signal", CType(VB6.TwipsToPixelsX(1600), Integer))
        clmX = Me.lvPyramids.Columns.Add("", "Date Opened", CType(VB6.TwipsToPixelsX(1150), Integer), HorizontalAlignment.Center, "")
        clmX = Me.lvPyramids.Columns.Add("Entry Risk", "Entry Risk", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Center, "")
        If bIsAus Then clmX = Me.lvPyramids.Columns.Add("", "MVR", CType(VB6.TwipsToPixelsX(600), Integer), HorizontalAlignment.Center, "")
        clmX = Me.lvPyramids.Columns.Add("", "Quantity", CType(VB6.TwipsToPixelsX(800), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvPyramids.Columns.Add("", "Price", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvPyramids.Columns.Add("", "Costs", CType(VB6.TwipsToPixelsX(750), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvPyramids.Columns.Add("", "Trade Value", CType(VB6.TwipsToPixelsX(1150), Integer), HorizontalAlignment.Right, "")
        clmX = Me.lvPyramids.Columns.Add("", "Comments", CType(VB6.TwipsToPixelsX(4000), Integer), HorizontalAlignment.Left, "")
        'Sell, Lighten
        For iX = 0 To 1
            Dim lv As ListView
            If iX = 0 Then lv = lvLightens Else lv = lvSells
            clmX = lv.Columns.Add("", "Date", CType(VB6.TwipsToPixelsX(1100), Integer))
            clmX = lv.Columns.Add("", "Code", CType(VB6.TwipsToPixelsX(700), Integer))
            clmX = lv.Columns.Add("", "Share Name", CType(VB6.TwipsToPixelsX(1300), Integer))
            clmX = lv.Columns.Add("", "Sector", CType(VB6.TwipsToPixelsX(2000), Integer))
            clmX = lv.Columns.Add("", "Closed", CType(VB6.TwipsToPixelsX(700), Integer), HorizontalAlignment.Center, "")
            If iX = 0 Then
                clmX = lv.Columns.Add("", "Lighten Signal", CType(VB6.TwipsToPixelsX(1600), Integer))
            Else
                clmX = lv.Columns.Add("", "Exit Signal", CType(VB6.TwipsToPixelsX(1600), Integer))
            End If
            clmX = lv.Columns.Add("", "Date Opened", CType(VB6.TwipsToPixelsX(1150), Integer), HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("Entry Risk", "Entry Risk", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Center, "")
            If bIsAus Then clmX = lv.Columns.Add("", "MVR", CType(VB6.TwipsToPixelsX(600), Integer), HorizontalAlignment.Center, "")
            clmX = lv.Columns.Add("", "Quantity", CType(VB6.TwipsToPixelsX(800), Integer), HorizontalAlignment.Right, "")
            clmX = lv.Columns.Add("", "Price", CType(VB6.TwipsToPixelsX(900), Integer), HorizontalAlignment.Right, "")
            clmX = lv.Columns.Add("", "Costs", CType(VB6.TwipsToPixelsX(750), Integer), HorizontalAlignment.Right, "")
            clmX = lv.Columns.Add("", "Trade Value", CType(VB6.TwipsToPixelsX(1150), Integer), HorizontalAlignment.Right, "")
            clmX = lv.Columns.Add("", "Comments", CType(VB6.TwipsToPixelsX(4000), Integer), HorizontalAlignment.Left, "")
        Next

    End Sub

    ''' <summary>
    ''' Returns the ID parsed from the first selected row's Name, or -1 when no row is selected.
    ''' </summary>
    Public Function SelectedID(ByVal lv As System.Windows.Forms.ListView) As Integer

        Dim iX As Integer

        For iX = 0 To lv.Items.Count - 1
            If lv.Items(iX).Selected = True Then
                ' Assigning to the function name and then using Exit Function returns this value.
                SelectedID = CType(Strings.Right(lv.Items(iX).Name, Len(lv.Items(iX).Name) - Len("Key")), Integer)
                Exit Function
            End If
        Next

        Return -1

    End Function


    ''' <summary>
    ''' Reads sField and TransactionDate from the sTable row whose sWhereField equals ID, and passes
    ''' the date back through SelectedStockDate. It returns -1 when no row is found, and in that
    ''' case the date is left unchanged.
    ''' </summary>
    Public Function GetBuyID(ByVal ID As Integer, ByVal sTable As String, ByVal sField As String, ByRef SelectedStockDate As Date, ByVal sWhereField As String) As Integer

        Dim rsX As Recordset
        Dim lID As Integer = -1
        Dim sSQL As String

        ' All parts of the SQL are joined into the text directly, so sTable, sField and
        ' sWhereField must be valid names.
        sSQL = "SELECT " & sTable & "." & sField & " AS ID, " & sTable & ".TransactionDate AS TransDate FROM " & sTable & " WHERE " & sWhereField & " = " & ID

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            lID = rsX.Fields("ID").Value
            SelectedStockDate = rsX.Fields("TransDate").Value
        End If

        rsX.Close()

        Return lID

    End Function
    ''' <summary>
    ''' Selects the earliest pyramid of the trade dated after SelectedStockDate on the pyramids tab.
    ''' When there is none, it returns quietly.
    ''' </summary>
    Public Sub CheckNextPyramid(ByRef lBuyID As Integer, ByRef SelectedStockDate As Date)

        Dim iX As Integer
        Dim rsX As Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & "AND Date > " & CLng(SelectedStockDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = True Then
            rsX.Close()
            Exit Sub
        End If

        ' Switching tabs triggers the tab-change handler, which reloads lvPyramids first if its
        ' flag is raised.
        TabControl1.SelectTab(1)

        ' The row is selected only if it is in the current date range. Otherwise the tab changes
        ' and nothing is selected.
        For iX = 0 To lvPyramids.Items.Count - 1
            If CType(Strings.Right(lvPyramids.Items(iX).Name, Len(lvPyramids.Items(iX).Name) - Len("Key")), Integer) = rsX.Fields("ID").Value Then
                lvPyramids.Items(iX).Selected = True
                lvPyramids.Focus()
                lvPyramids.Items(iX).EnsureVisible()
                Exit For
            End If
        Next
        rsX.Close()

    End Sub

    ''' <summary>
    ''' Selects the earliest sell or lighten of the trade dated after SelectedStockDate, and chooses
    ''' the lighten or sell tab by CheckIsLighten.
    ''' </summary>
    Public Sub CheckNextSell(ByRef lBuyID As Integer, ByRef SelectedStockDate As Date)

        Dim iX As Integer
        Dim rsX As Recordset
        Dim sSQL As String
        Dim lvX As ListView

        sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & "AND Date > " & CLng(SelectedStockDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        ' This is the end-of-trade message for Next. The pyramid path gives no message of this
        ' kind.
        If rsX.EOF = True Then
            MsgBox("There are no more transactions linked to this trade.", MsgBoxStyle.Information)
            rsX.Close()
            Exit Sub
        End If

        ' The same tblSells row lands on tab 2 when CheckIsLighten returns True and on tab 3
        ' otherwise, matching how GetSellRecords splits the rows by IsLighten.
        If CheckIsLighten(lBuyID, rsX.Fields("ID").Value) Then
            TabControl1.SelectTab(2)
            lvX = lvLightens
        Else
            TabControl1.SelectTab(3)
            lvX = lvSells
        End If

        For iX = 0 To lvX.Items.Count - 1
            If CType(Strings.Right(lvX.Items(iX).Name, Len(lvX.Items(iX).Name) - Len("Key")), Integer) = rsX.Fields("ID").Value Then
                lvX.Items(iX).Selected = True
                lvX.Focus()
                lvX.Items(iX).EnsureVisible()
                Exit For
            End If
        Next
        rsX.Close()

    End Sub
    ''' <summary>
    ''' Mirror of CheckNextPyramid: descending order makes the first row the latest pyramid before
    ''' the given date.
    ''' </summary>
    Public Sub CheckPreviousPyramid(ByRef lBuyID As Integer, ByRef SelectedStockDate As Date)

        Dim iX As Integer
        Dim rsX As Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & "AND Date < " & CLng(SelectedStockDate.ToOADate) & " ORDER BY TransactionDate DESC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = True Then
            rsX.Close()
            Exit Sub
        End If

        TabControl1.SelectTab(1)

        For iX = 0 To lvPyramids.Items.Count - 1
            If CType(Strings.Right(lvPyramids.Items(iX).Name, Len(lvPyramids.Items(iX).Name) - Len("Key")), Integer) = rsX.Fields("ID").Value Then
                lvPyramids.Items(iX).Selected = True
                lvPyramids.Focus()
                lvPyramids.Items(iX).EnsureVisible()
                Exit For
            End If
        Next
        rsX.Close()

    End Sub

    ''' <summary>
    ''' Mirror of CheckNextSell for the latest earlier sell or lighten. Here an empty result shows
    ''' no message.
    ''' </summary>
    Public Sub CheckPreviousSell(ByRef lBuyID As Integer, ByRef SelectedStockDate As Date)

        Dim iX As Integer
        Dim rsX As Recordset
        Dim sSQL As String
        Dim lvX As ListView

        sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & "AND Date < " & CLng(SelectedStockDate.ToOADate) & " ORDER BY TransactionDate DESC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = True Then
            rsX.Close()
            Exit Sub
        End If

        If CheckIsLighten(lBuyID, rsX.Fields("ID").Value) Then
            TabControl1.SelectTab(2)
            lvX = lvLightens
        Else
            TabControl1.SelectTab(3)
            lvX = lvSells
        End If

        For iX = 0 To lvX.Items.Count - 1
            If CType(Strings.Right(lvX.Items(iX).Name, Len(lvX.Items(iX).Name) - Len("Key")), Integer) = rsX.Fields("ID").Value Then
                lvX.Items(iX).Selected = True
                lvX.Focus()
                lvX.Items(iX).EnsureVisible()
                Exit For
            End If
        Next
        rsX.Close()

    End Sub

    ''' <summary>
    ''' Moves to the buys tab and selects the trade's buy row by its ID.
    ''' </summary>
    Public Sub CheckPreviousBuy(ByRef lBuyID As Integer)

        Dim iX As Integer
        Dim rsX As Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblBuys WHERE ID = " & lBuyID

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        TabControl1.SelectTab(0)

        For iX = 0 To lvBuys.Items.Count - 1
            If CType(Strings.Right(lvBuys.Items(iX).Name, Len(lvBuys.Items(iX).Name) - Len("Key")), Integer) = rsX.Fields("ID").Value Then
                lvBuys.Items(iX).Selected = True
                lvBuys.Focus()
                lvBuys.Items(iX).EnsureVisible()
                Exit For
            End If
        Next
        rsX.Close()

    End Sub

    ''' <summary>
    ''' Selects the row whose parsed ID equals lBuyID, so that the edited row stays highlighted
    ''' after its list is rebuilt. Nothing is selected if the row is no longer in the range.
    ''' </summary>
    Public Sub ReselectTrade(ByRef lBuyID As Integer, ByVal lv As System.Windows.Forms.ListView)

        Dim iX As Integer

        For iX = 0 To lv.Items.Count - 1
            ' The 3 here is the length of the "Key" prefix.
            If lBuyID = CType(Strings.Right(lv.Items(iX).Name, Len(lv.Items(iX).Name) - 3), Integer) Then
                lv.Items(iX).Selected = True
                lv.Focus()
                lv.Items(iX).EnsureVisible()
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reports whether the trade's next event after dDate is a pyramid rather than a sell, using
    ''' only the earliest later row of each table.
    ''' </summary>
    Public Function NextTradePyramid(ByRef lBuyID As Integer, ByRef dDate As Date) As Boolean

        Dim rsX As DAO.Recordset
        Dim sSQL As String
        ' 01/01/2099 means "none found". Example: a pyramid on 10 Mar and a sell on 5 Mar give
        ' False; a pyramid with no later sell gives True.
        Dim dPyramidDate As Date = "01/01/2099"
        Dim dSellDate As Date = "01/01/2099"

        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & " AND TransactionDate > " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            dPyramidDate = rsX.Fields("TransactionDate").Value
        End If

        rsX.Close()
        rsX = Nothing

        sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & " AND TransactionDate > " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            dSellDate = rsX.Fields("TransactionDate").Value
        End If

        rsX.Close()
        rsX = Nothing

        ' Ties and the case with neither row found both give False.
        If dPyramidDate < dSellDate Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns "Buy", "Pyramid" or "Sell" for whichever of the trade's buy, latest earlier pyramid
    ''' and latest earlier sell has the latest date before dDate. It returns an empty string when
    ''' none is found.
    ''' </summary>
    Public Function PreviousTradeType(ByVal lBuyID As Integer, ByVal dDate As Date) As String

        Dim rsX As DAO.Recordset
        Dim sSQL As String
        ' Holds candidate dates in slots 0 buy, 1 pyramid and 2 sell. Each starts at 01/01/1901,
        ' so a table with no match can never win.
        Dim TransactionDate(2) As Date
        Dim MaxDate As Date = "01/01/1901"
        Dim LastTransactionType As String = ""
        Dim itx As Int16

        TransactionDate(0) = "01/01/1901"
        TransactionDate(1) = "01/01/1901"
        TransactionDate(2) = "01/01/1901"

        sSQL = "SELECT * FROM tblBuys WHERE ID = " & lBuyID & "AND Date < " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            TransactionDate(0) = rsX.Fields("TransactionDate").Value
        End If

        rsX.Close()
        rsX = Nothing

        sSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & "AND Date < " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate DESC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            TransactionDate(1) = rsX.Fields("TransactionDate").Value
        End If

        rsX.Close()
        rsX = Nothing

        sSQL = "SELECT * FROM tblSells WHERE BuyID = " & lBuyID & "AND Date < " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate DESC"

        rsX = dbRalsaVel.OpenRecordset(sSQL)

        If rsX.EOF = False Then
            TransactionDate(2) = rsX.Fields("TransactionDate").Value
        End If

        rsX.Close()
        rsX = Nothing

        ' The strict > lets the lower slot win a tie. Example: a buy on 1 Feb and a pyramid on 15
        ' Feb give "Pyramid"; a pyramid and a sell on the same day give "Pyramid".
        For itx = 0 To 2
            If TransactionDate(itx) > MaxDate Then
                MaxDate = TransactionDate(itx)
                If itx = 0 Then
                    LastTransactionType = "Buy"
                ElseIf itx = 1 Then
                    LastTransactionType = "Pyramid"
                Else
                    LastTransactionType = "Sell"
                End If
            End If
        Next

        Return LastTransactionType

    End Function

    ''' <summary>
    ''' Maps the current tab to its list with the same index rules as GetSelectedTab: 0 buys, 1
    ''' pyramids, 2 lightens, anything else sells.
    ''' </summary>
    Private Function GetSelectedListView() As System.Windows.Forms.ListView

        Select Case TabControl1.SelectedIndex
            Case 0
                GetSelectedListView = lvBuys
            Case 1
                GetSelectedListView = lvPyramids
            Case 2
                GetSelectedListView = lvLightens
            Case Else
                GetSelectedListView = lvSells
        End Select

    End Function

    ''' <summary>
    ''' Each header click passes the column index, the list and the shared sort state to
    ''' SortListView.
    ''' </summary>
    Private Sub lvBuys_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvBuys.ColumnClick

        SortListView(e.Column, lvBuys, m_SortingColumn)

    End Sub

    Private Sub lvLightens_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvLightens.ColumnClick

        SortListView(e.Column, lvLightens, m_SortingColumn)

    End Sub

    Private Sub lvPyramids_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPyramids.ColumnClick

        SortListView(e.Column, lvPyramids, m_SortingColumn)

    End Sub

    Private Sub lvSells_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSells.ColumnClick

        SortListView(e.Column, lvSells, m_SortingColumn)

    End Sub

    ''' <summary>
    ''' Reloads the newly shown tab. The stale flags decide whether that tab actually queries the
    ''' database.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Handle issue where RaiseEvent is fired when the form is loading by keeping track of the previous index
        If TabControl1.SelectedIndex = m_PreviousTabIndex Then Exit Sub
        m_PreviousTabIndex = TabControl1.SelectedIndex

        GetSelectedTab()
    End Sub

    ''' <summary>
    ''' Marks every list as needing a reload; it is called on load, on Apply and after a successful
    ''' delete.
    ''' </summary>
    Private Sub SetLoadData()
        LoadData.LoadBuys = True
        LoadData.LoadLightens = True
        LoadData.LoadPyramids = True
        LoadData.LoadSells = True
    End Sub

    ''' <summary>
    ''' Hides Entry Risk by setting its width to 0 when MoneyManagementRules is non-zero. Narrowing
    ''' the column rather than removing it keeps every later sub-item under its own heading.
    ''' </summary>
    Private Sub HideEntryRiskColumn()

        If tPortSettings.MoneyManagementRules <> 0 Then
            lvBuys.Columns("Entry Risk").Width = 0
            lvPyramids.Columns("Entry Risk").Width = 0
            lvLightens.Columns("Entry Risk").Width = 0
            lvSells.Columns("Entry Risk").Width = 0
        End If

    End Sub

    End Class
