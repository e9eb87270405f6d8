' Shows the current portfolio's hedge entry trades (buys) and exit trades (sells) on two tabs,
' each filtered by a from/to date range. The range comes from a period preset in cboPeriod or from
' editing the date pickers directly. Apply, or a tab change, reloads the active tab through
' GetSelectedTab, which queries the DAO database dbRalsaVel and refills that tab's list view with
' items keyed "Key" followed by the record ID. The edit, delete and navigation buttons parse that
' ID back out of the selected item, act on tblHedgeBuys or tblHedgeSells, then reload and reselect
' rows. The shared flag bOnLoad marks code-driven date changes, so the pickers' change handlers
' leave the preset alone and the first buy load can widen the range.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports EntityLayerTM.Enumerators
Imports EntityLayerTM.Structures

Friend Class frmHedgeTrades
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Earliest buy entry date found while loading. Load sets it to the 01/01/2500 sentinel so that
    ''' any real date is smaller, and cboPeriod index 0 falls back to today while the sentinel is
    ''' still in place.
    ''' </summary>
    Dim FirstTransDate As DateTime
    ''' <summary>
    ''' True while code itself is setting the pickers or doing the initial load. The picker handlers
    ''' then skip forcing cboPeriod to index 8, and GetBuyRecords widens the From date.
    ''' </summary>
    Dim bOnLoad As Boolean = True
    Dim PreviousTabIndex As Short

    Dim bLockTab As Boolean
    Dim lNewBuyID As Integer

    Dim bFirstResize As Boolean

    ''' <summary>
    ''' One sort column is shared by both list views' header-click handlers and handed to
    ''' SortListView each time.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Turns a preset into a date range and writes it to the pickers. bOnLoad is raised around the
    ''' writes so the pickers' ValueChanged handlers don't switch the combo to index 8, which would
    ''' re-enter this handler. The lists are not reloaded here; the user still presses Apply.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        Dim sFrom As String = ""
        Dim sTo As String = ""
        Dim dFrom As Date
        Dim dTo As Date

        bOnLoad = True

        Select Case cboPeriod.SelectedIndex
            Case Is = 0
                ' Index 0 runs from the earliest buy found at load to today. If no buy lowered the
                ' sentinel, both ends are today.
                If FirstTransDate = CDate("01/01/2500") Then
                    dFrom = Today
                Else
                    dFrom = FirstTransDate
                End If
                dTo = Today

                'CurrentFinancialYear
            Case Is = 2
                ' Indexes 2 and 3 hand the range to SetPeriodRangeFinancialYear, using the
                ' portfolio's exchange and the current or previous year type.
                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dFrom, dTo, PeriodType.CurrentYear)
                'PreviousFinancialYear
            Case Is = 3
                SetPeriodRangeFinancialYear(tPortSettings.Exchange, dFrom, dTo, PeriodType.PreviousYear)

            Case Is = 5 ' current calendar year

                ' Indexes 5 and 6 span 1 January to 31 December of this year or the year before.
                dFrom = New Date(Year(Today), 1, 1)
                dTo = New Date(Year(Today), 12, 31)
            Case Is = 6 ' previous calendar year

                dFrom = New Date(Year(Today) - 1, 1, 1)
                dTo = New Date(Year(Today) - 1, 12, 31)
            ' Indexes 1, 4, 7, 8 and any others keep whatever the pickers already hold, so the
            ' writes below change nothing.
            Case Else
                dFrom = dtpFrom.Value
                dTo = dtpTo.Value
        End Select

        dtpFrom.Value = dFrom
        dtpTo.Value = dTo

        bOnLoad = False

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        ' A reversed range is rejected with a message and the lists are left as they were.
        If IsValidDate() = False Then Exit Sub

        GetSelectedTab()

    End Sub

    ''' <summary>
    ''' Deletes the first selected row on the active tab after confirmation. The row's date text and
    ''' code column are shown in the prompt. On success it reloads that tab and rebuilds the
    ''' current-holdings series.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim lSelectedID As Integer
        Dim sShareCode As String = ""
        Dim dTransactionDate As Date
        Dim i As Short
        Dim lv As ListView

        lv = GetSelectedListView()

        If NoneSelected(lv) = True Then Exit Sub

        For i = 0 To lv.Items.Count - 1
            If lv.Items.Item(i).Selected = True Then
                ' The item Name is "Key" plus the record ID. For "Key42", Right("Key42", 5 - 3)
                ' gives "42", and CInt turns that into 42.
                lSelectedID = CInt(VB.Right(lv.Items.Item(i).Name, Len(lv.Items.Item(i).Name) - Len("Key")))
                sShareCode = lv.Items(i).SubItems.Item(1).Text

                ' Column 0 holds the date formatted with g_sDateFormat, and CDate parses it back
                ' under the current culture.
                dTransactionDate = CDate(lv.Items(i).Text)
                Exit For
            End If
        Next i

        ' The caption changes only while the confirmation is pending and is restored whatever the
        ' answer.
        Me.Text = "Confirm Delete - " & tPortSettings.PortfolioName

        If TabControl1.SelectedIndex = 0 Then

            If DeleteBuy(lSelectedID, sShareCode, dTransactionDate) Then
                GetBuyRecords()
                CreateSeriesCurrentHoldings(False, False)
            End If
        Else

            If DeleteSell(lSelectedID, sShareCode, dTransactionDate, "Sell") Then
                GetSellRecords()
                CreateSeriesCurrentHoldings(False, False)

            End If
        End If

        Me.Text = "Transactions - " & tPortSettings.PortfolioName

    End Sub

    ''' <summary>
    ''' Opens the buy or sell edit dialog for the selected record, provided CanEditTransaction
    ''' allows it. After OK, the tab is reloaded and the same ID is selected again so the edited row
    ''' stays in view.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click

        If clsGALDEVIOLite.CanEditTransaction() = False Then Exit Sub

        Dim lID As Integer

        Dim lv As ListView

        lv = GetSelectedListView()

        If NoneSelected(lv) Then Exit Sub

        lID = SelectedID()

        If TabControl1.SelectedIndex = 0 Then
            Application.DoEvents()

            Dim frmEditBuy As New frmHedgeBuy(TransactionType.Edit, lID)
            ' The empty Then branch means Cancel does nothing; only the Else branch, taken on OK,
            ' refreshes the list.
            If Not frmEditBuy.ShowDialog = DialogResult.OK Then
            Else
                Application.DoEvents()
                GetBuyRecords()
                ReselectTrade(lID, lv)
            End If
        Else
            Application.DoEvents()
            Dim frmEditSell As New frmHedgeSell(TransactionType.Edit, -1, lID, False)
            If Not frmEditSell.ShowDialog = DialogResult.OK Then
            Else
                Application.DoEvents()
                GetSellRecords()
                ReselectTrade(lID, lv)
            End If

        End If

    End Sub

    Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click
        Dim lv As ListView
        lv = GetSelectedListView()

        ' An empty list stops here, so frmProgress is only opened for a list with rows.
        If lv.Items.Count = 0 Then
            MsgBox("There are no transactions to export", MsgBoxStyle.Information)
            Exit Sub
        End If
        m_nProcessType = 99
        Dim frmFile As New frmProgress(lv)
        frmFile.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows the first exit recorded for the selected buy after that buy's own date. GetSelectedTab
    ''' enables this button only on the entry tab.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim lBuyID As Integer
        Dim lSelectedID As Integer
        Dim sTable As String

        Dim SelectedStockDate As DateTime

        Dim lv As ListView
        lv = GetSelectedListView()
        If NoneSelected(lv) Then Exit Sub

        lSelectedID = SelectedID()

        If TabControl1.SelectedIndex = 0 Then
            sTable = "tblHedgeBuys"
        Else
            sTable = "tblHedgeSells"
        End If

        ' With both field arguments "ID", the lookup returns the selected row's own ID, or -1 if
        ' the row is gone, and fills SelectedStockDate with its TransDate.
        lBuyID = GetBuyID(lSelectedID, sTable, "ID", SelectedStockDate, "ID")

        CheckNextSell(lBuyID, SelectedStockDate)

    End Sub

    ''' <summary>
    ''' From a selected exit row, reads its BuyID from tblHedgeSells and jumps to that buy on the
    ''' entry tab. GetSelectedTab enables this button only on the exit tab.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevious.Click
        Dim lBuyID As Integer
        Dim lSelectedID As Integer

        Dim SelectedStockDate As DateTime

        Dim lv As ListView
        lv = GetSelectedListView()
        If NoneSelected(lv) Then Exit Sub

        lSelectedID = SelectedID()

        lBuyID = GetBuyID(lSelectedID, "tblHedgeSells", "BuyID", SelectedStockDate, "ID")

        CheckPreviousBuy(lBuyID)

    End Sub


    ''' <summary>
    ''' A user edit to either picker moves cboPeriod to index 8. The check skips this while code is
    ''' setting the dates.
    ''' </summary>
    Private Sub DTPFrom_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpFrom.ValueChanged
        If bOnLoad = False Then
            cboPeriod.SelectedIndex = 8
        End If
    End Sub

    Private Sub DTPTo_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpTo.ValueChanged
        If bOnLoad = False Then
            cboPeriod.SelectedIndex = 8
        End If
    End Sub

    Private Sub frmHedgeTrades_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The saved size is read back by SavedFormSize in Load.
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    Private Sub frmHedgeTrades_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            GetGALDEVIOHelp()
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. bOnLoad is raised before the pickers are set, so their events leave
    ''' cboPeriod alone. Columns are created before GetBuyRecords adds subitems. GetBuyRecords runs
    ''' while bOnLoad is still true, so it can widen From and record FirstTransDate.
    ''' </summary>
    Private Sub frmHedgeTrades_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        bLockTab = False
        lNewBuyID = -1
        bFirstResize = True

        Me.Cursor = Cursors.WaitCursor
        Me.Tag = enumTreeViewIcon.tvwBuy
        ' Sentinel later than any real trade, so the first entry date compared in GetBuyRecords
        ' replaces it.
        FirstTransDate = CDate("01/01/2500")

        LoadPeriodOptions(cboPeriod)


        bOnLoad = True
        RegionalizeDatePickers()
        dtpFrom.Value = Microsoft.VisualBasic.DateAndTime.Today
        dtpTo.Value = Microsoft.VisualBasic.DateAndTime.Today

        PreviousTabIndex = 1

        SetAllColumnsHeadings()

        GetBuyRecords()

        bOnLoad = False


        Dim lformWidth As Integer
        Dim lformHeight As Integer

        If SavedFormSize(Me.Name, lformWidth, lformHeight) Then

            Me.Height = lformHeight
            Me.Width = lformWidth
            ' Centres the restored size on the primary screen's working area. For example, a width
            ' of 1920 and a form of 1000 gives Left = 460.
            Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub RegionalizeDatePickers()
        CultureHelper.RegionalizeDatePicker(Me.dtpFrom)
        CultureHelper.RegionalizeDatePicker(Me.dtpTo)
    End Sub

    ''' <summary>
    ''' Loads buys joined to their entry signal for this portfolio and date range. Rows are ordered
    ''' fully sold first (AllSold DESC), then newest date, then code. Subitems are added in the same
    ''' order as the lvEntry columns in SetAllColumnsHeadings.
    ''' </summary>
    Sub GetBuyRecords()

        ' During load, From drops to 01/01/1901 so every buy up to To is returned. The loop below
        ' then pulls From forward to the earliest buy actually found.
        If bOnLoad = True Then dtpFrom.Value = CDate("01/01/1901")
        Dim rsTrans As DAO.Recordset
        Dim strSQL As String

        ' Dates are compared as OLE Automation day numbers. CLng rounds to the nearest whole day,
        ' so a picker time after midday counts as the next day.
        strSQL = "SELECT tblHedgeBuys.ID AS ID, tblHedgeBuys.Brokerage AS BROKERAGE, tblHedgeBuys.TransDate AS EntryDate, tblHedgeBuys.ShareCode AS SHARE_CODE, " &
                 "tblHedgeBuys.Quantity AS QUANTITY, tblHedgeBuys.Price AS PRICE, tblHedgeBuys.AllSold AS ALL_SOLD, " &
                 "tblHedgeBuys.Comments As THECOMMENTS, tblHedgeEntrySignals.EntryName AS Entry_Signal, " &
                 "tblHedgeBuys.HedgeCycle AS Hedge_Cycle, tblHedgeBuys.HedgeFactor AS Hedge_Factor " &
                 "From tblHedgeBuys, tblHedgeEntrySignals " &
                 "WHERE tblHedgeBuys.EntrySignalID=tblHedgeEntrySignals.ID " &
                 "And tblHedgeBuys.PortfolioID= " & tPortSettings.PortfolioID & " " &
                 "AND tblHedgeBuys.TransDate BETWEEN " & CLng(dtpFrom.Value.ToOADate) & " " &
                 "AND " & CLng(dtpTo.Value.ToOADate) & " " &
                 "ORDER BY tblHedgeBuys.AllSold DESC, tblHedgeBuys.TransDate DESC, tblHedgeBuys.ShareCode"


        rsTrans = dbRalsaVel.OpenRecordset(strSQL)

        ' Clearing first makes each reload replace the rows rather than append to them.
        lvEntry.Items.Clear()

        If rsTrans.EOF = False Then

            fmWarning.Visible = False

            Do While rsTrans.EOF = False


                ' The "Key" + ID item name is what SelectedID, ReselectTrade, CheckNextSell and
                ' CheckPreviousBuy parse to recover the record.
                itmX = lvEntry.Items.Add("Key" & rsTrans.Fields("ID").Value, Format(rsTrans.Fields("EntryDate").Value, g_sDateFormat), "")
                itmX.SubItems.Add(rsTrans.Fields("Share_Code").Value)

                ' AllSold is shown in the Closed column as Y or N.
                If rsTrans.Fields("ALL_SOLD").Value = True Then
                    itmX.SubItems.Add("Y")
                Else
                    itmX.SubItems.Add("N")
                End If

                itmX.SubItems.Add(rsTrans.Fields("Entry_Signal").Value)
                itmX.SubItems.Add(Format(rsTrans.Fields("Hedge_cycle").Value, "#,##0;-#,##0"))

                ' Whole factors get thousands separators and fractional ones up to two decimals.
                ' For example, 2 shows as "2" and 1.5 as "1.5".
                If InStr(1, rsTrans.Fields("Hedge_factor").Value, ".") = 0 Then
                    itmX.SubItems.Add(Format(rsTrans.Fields("Hedge_factor").Value, "#,##0;-#,##0"))
                Else
                    itmX.SubItems.Add(Format(rsTrans.Fields("Hedge_factor").Value, "0.##"))
                End If

                itmX.SubItems.Add(Format(rsTrans.Fields("Quantity").Value, "#,##0;-#,##0"))
                itmX.SubItems.Add(Format(rsTrans.Fields("Price").Value, g_sFormatPrice7Dec))

                ' Trade value is quantity × price minus brokerage. For example, 10 at 25.50 with
                ' brokerage 12 gives 255 − 12 = 243.
                itmX.SubItems.Add(Format((rsTrans.Fields("Quantity").Value * rsTrans.Fields("Price").Value) - rsTrans.Fields("Brokerage").Value, g_sFormatPrice))
                itmX.SubItems.Add(rsTrans.Fields("THECOMMENTS").Value)


                If bOnLoad = True Then

                    ' The rows are not sorted by date alone, because AllSold comes first. Each row
                    ' is therefore compared to keep the minimum date, which also moves dtpFrom.
                    If rsTrans.Fields("EntryDate").Value < FirstTransDate Then
                        FirstTransDate = rsTrans.Fields("EntryDate").Value
                        dtpFrom.Value = rsTrans.Fields("EntryDate").Value
                    End If

                End If

                rsTrans.MoveNext()

            Loop


        Else
            ' fmWarning and lblWarning are shared by both tabs, so each load sets them for the tab
            ' being shown.
            fmWarning.Visible = True
            lblWarning.Text = "There are no ENTRY transactions for the period specified."
        End If


        rsTrans.Close()

        lvEntry.EndUpdate()

        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Loads exits joined to their parent buy and exit signal, filtered by exit date within the
    ''' picker range. Any error is reported in a message box. Finally always ends the list update
    ''' and closes the recordset, even after a failure.
    ''' </summary>
    Private Sub GetSellRecords()

        Dim rsTrans As DAO.Recordset = Nothing
        lvExit.BeginUpdate()
        Try
            Dim strSQL As String
            Dim dInterest As Double
            Dim dBrokerage As Double
            Dim Profit As Double

            strSQL = "SELECT tblHedgeSells.ID AS ID, tblHedgeSells.Brokerage AS BROKERAGE, tblHedgeBuys.ShareCode AS SHARE_CODE, tblHedgeBuys.TransDate as BuyDate, tblHedgeSells.TransDate AS ExitDate, tblHedgeBuys!Interest AS INTEREST, tblHedgeSells.Quantity AS QUANTITY, tblHedgeSells.Price AS PRICE, tblHedgeExitSignals.ExitName AS Exit_Signal, tblHedgeSells.Comments AS THECOMMENTS " &
                "From tblHedgeBuys, tblHedgeSells, tblHedgeExitSignals " &
                "WHERE tblHedgeSells.BuyID=tblHedgeBuys.ID " &
                "And tblHedgeSells.ExitSignalID=tblHedgeExitSignals.ID " &
                "And  tblHedgeSells.PortfolioID= " & tPortSettings.PortfolioID & " " &
                "AND tblHedgeSells.TransDate BETWEEN " & CLng(dtpFrom.Value.ToOADate) & " " &
                "AND " & CLng(dtpTo.Value.ToOADate) & " " &
                "ORDER BY tblHedgeBuys.AllSold DESC, tblHedgeSells.TransDate DESC, tblHedgeBuys.ShareCode"

            rsTrans = dbRalsaVel.OpenRecordset(strSQL)

            lvExit.Items.Clear()

            If rsTrans.EOF = False Then

                fmWarning.Visible = False

                Do While rsTrans.EOF = False

                    ' Null interest or brokerage counts as 0 so the total-value arithmetic below
                    ' can run.
                    If IsDBNull(rsTrans.Fields("Interest").Value) Then
                        dInterest = 0
                    Else
                        dInterest = rsTrans.Fields("Interest").Value
                    End If

                    If IsDBNull(rsTrans.Fields("BROKERAGE").Value) Then
                        dBrokerage = 0
                    Else
                        dBrokerage = rsTrans.Fields("BROKERAGE").Value
                    End If

                    itmX = lvExit.Items.Add("Key" & rsTrans.Fields("ID").Value, Format(rsTrans.Fields("ExitDate").Value, g_sDateFormat), "")

                    itmX.SubItems.Add(rsTrans.Fields("Share_Code").Value)
                    itmX.SubItems.Add(rsTrans.Fields("EXIT_Signal").Value)
                    itmX.SubItems.Add(Format(rsTrans.Fields("BuyDate").Value, g_sDateFormat))

                    itmX.SubItems.Add(Format(rsTrans.Fields("Quantity").Value, "#,##0;-#,##0"))
                    itmX.SubItems.Add(Format(rsTrans.Fields("Price").Value, g_sFormatPrice7Dec))

                    ' Total value is quantity × price − interest + brokerage. For example, 10 at
                    ' 30 with interest 5 and brokerage 12 gives 300 − 5 + 12 = 307. Brokerage is
                    ' added here, whereas the entry tab subtracts it.
                    Profit = CDbl((rsTrans.Fields("Quantity").Value * rsTrans.Fields("Price").Value) - dInterest + dBrokerage)

                    itmX.SubItems.Add(Format(Profit, g_sFormatPrice))
                    itmX.SubItems.Add(rsTrans.Fields("THECOMMENTS").Value)
                    rsTrans.MoveNext()

                Loop


            Else
                fmWarning.Visible = True
                lblWarning.Text = "There are no EXIT transactions for the period specified."

            End If


        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetSellRecords of Form frmAllTrades" & vbLf & vbLf & "Please contact PrideTec with this error message", MsgBoxStyle.Exclamation)
        Finally
            lvExit.EndUpdate()
            If rsTrans IsNot Nothing Then rsTrans.Close()
        End Try

    End Sub

    Private Sub frmHedgeTrades_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the Tag that Load set.
        Me.Tag = ""
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Returns False, the function's default, after the message when From is later than To. Equal
    ''' dates pass.
    ''' </summary>
    Private Function IsValidDate() As Boolean
        If dtpFrom.Value > dtpTo.Value Then
            MsgBox("The 'From' date must be less than the 'To' date", MsgBoxStyle.Information)
            Exit Function
        End If
        IsValidDate = True
    End Function

    ''' <summary>
    ''' Reloads the visible tab and sets the buttons. Delete and Next are enabled only for entries,
    ''' Previous only for exits.
    ''' </summary>
    Sub GetSelectedTab()

        If TabControl1.SelectedIndex = 0 Then
            GetBuyRecords()
            cmdDelete.Enabled = True
            cmdPrevious.Enabled = False
            cmdNext.Enabled = True
        Else
            GetSellRecords()
            cmdDelete.Enabled = False
            cmdNext.Enabled = False
            cmdPrevious.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Column order must match the order in which GetBuyRecords and GetSellRecords add subitems. It
    ''' is called only from Load, and each call appends another full set of columns.
    ''' </summary>
    Sub SetAllColumnsHeadings()

        clmX = lvEntry.Columns.Add("", "Date", 80)
        clmX = lvEntry.Columns.Add("", "Code", 50)
        clmX = lvEntry.Columns.Add("", "Closed", 50, HorizontalAlignment.Center, "")
        clmX = lvEntry.Columns.Add("", "Entry Signal", 175)
        clmX = lvEntry.Columns.Add("", "Cycle", 45, HorizontalAlignment.Center, "")
        clmX = lvEntry.Columns.Add("", "Factor", 45, HorizontalAlignment.Center, "")
        clmX = lvEntry.Columns.Add("", "Contracts", 60, HorizontalAlignment.Center, "")
        clmX = lvEntry.Columns.Add("", "Price", 70, HorizontalAlignment.Right, "")
        clmX = lvEntry.Columns.Add("", "Trade Value", 90, HorizontalAlignment.Right, "")
        clmX = lvEntry.Columns.Add("", "Comments", 250, HorizontalAlignment.Left, "")


        clmX = lvExit.Columns.Add("", "Date", 80)
        clmX = lvExit.Columns.Add("", "Code", 50)
        clmX = lvExit.Columns.Add("", "Exit Signal", 100)
        clmX = lvExit.Columns.Add("", "Date Opened", 80, HorizontalAlignment.Center, "")
        clmX = lvExit.Columns.Add("", "Contracts", 60, HorizontalAlignment.Center, "")
        clmX = lvExit.Columns.Add("", "Price", 70, HorizontalAlignment.Right, "")
        clmX = lvExit.Columns.Add("", "Total Value", 90, HorizontalAlignment.Right, "")
        clmX = lvExit.Columns.Add("", "Comments", 300, HorizontalAlignment.Left, "")


    End Sub
    ''' <summary>
    ''' Returns the ID of the first selected item on the active tab, or 0 when nothing is selected.
    ''' Callers check NoneSelected first.
    ''' </summary>
    Function SelectedID() As Integer
        Dim N As Integer
        Dim lSelectedID As Integer
        Dim lv As ListView

        lv = GetSelectedListView()

        For N = 0 To lv.Items.Count - 1
            If lv.Items.Item(N).Selected = True Then
                lSelectedID = CInt(VB.Right(lv.Items.Item(N).Name, Len(lv.Items.Item(N).Name) - Len("Key")))
                Exit For
            End If
        Next N

        SelectedID = lSelectedID

    End Function

    ''' <summary>
    ''' Returns sField from the first row of sTable where sWhereField equals ID, and passes that
    ''' row's TransDate back through SelectedStockDate. With no row, it returns -1 and leaves the
    ''' date untouched. The table and field names are spliced into the SQL text exactly as given.
    ''' </summary>
    Function GetBuyID(ID As Integer, sTable As String, sField As String, ByRef SelectedStockDate As DateTime, sWhereField As String) As Integer
        Dim lTransactionID As Integer = -1
        Dim strSQL As String

        Dim rsStock As DAO.Recordset

        strSQL = "SELECT " & sTable & "." & sField & " AS ID, " & sTable & ".TransDate AS TransDate " &
                 "FROM " & sTable &
                 " WHERE " & sWhereField & " = " & ID

        rsStock = dbRalsaVel.OpenRecordset(strSQL)

        If rsStock.EOF = False Then
            lTransactionID = rsStock.Fields("ID").Value
            SelectedStockDate = rsStock.Fields("TransDate").Value
        End If

        rsStock.Close()

        GetBuyID = lTransactionID

    End Function

    ''' <summary>
    ''' Finds the earliest exit of lBuyID dated after SelectedStockDate. It switches to the exit
    ''' tab, whose change event reloads lvExit, then selects the matching row. If that exit falls
    ''' outside the current date range, no row is selected.
    ''' </summary>
    Sub CheckNextSell(ByRef lBuyID As Integer, ByRef SelectedStockDate As DateTime)

        Dim rsSell As DAO.Recordset
        Dim N As Integer
        Dim strSQL As String

        strSQL = "SELECT * FROM tblHedgeSells WHERE BuyID = " & lBuyID & " AND TransDate > " & CLng(SelectedStockDate.ToOADate) & " ORDER BY TransDate ASC"

        rsSell = dbRalsaVel.OpenRecordset(strSQL)

        If rsSell.EOF = True Then

            MsgBox("There are no more transactions linked to this trade.", MsgBoxStyle.Information)
            rsSell.Close()

            Exit Sub

        End If

        ' The tab has to switch before the search, because the switch is what loads lvExit with
        ' the current range.
        TabControl1.SelectTab(1)

        For N = 0 To lvExit.Items.Count - 1

            If CInt(VB.Right(lvExit.Items.Item(N).Name, Len(lvExit.Items.Item(N).Name) - Len("Key"))) = rsSell.Fields("ID").Value Then

                lvExit.Items.Item(N).Selected = True
                lvExit.Focus()
                lvExit.Items.Item(N).EnsureVisible()
                Exit For

            End If

        Next N

        rsSell.Close()

    End Sub
    ''' <summary>
    ''' Switches to the entry tab, which reloads lvEntry through the tab-change event, and selects
    ''' the buy whose ID matches lBuyID.
    ''' </summary>
    Sub CheckPreviousBuy(lBuyID As Integer)

        Dim rsBuy As DAO.Recordset
        Dim N As Integer
        Dim strSQL As String

        strSQL = "SELECT * FROM tblHedgeBuys WHERE ID = " & lBuyID

        rsBuy = dbRalsaVel.OpenRecordset(strSQL)

        TabControl1.SelectTab(0)

        For N = 0 To lvEntry.Items.Count - 1

            If CInt(VB.Right(lvEntry.Items.Item(N).Name, Len(lvEntry.Items.Item(N).Name) - Len("Key"))) = rsBuy.Fields("ID").Value Then

                lvEntry.Items.Item(N).Selected = True
                lvEntry.Focus()
                lvEntry.Items.Item(N).EnsureVisible()
                Exit For

            End If

        Next N

        rsBuy.Close()

    End Sub
    ''' <summary>
    ''' Selects the row whose ID, from Name minus the 3-character "Key" prefix, equals lBuyID.
    ''' Nothing is selected if the row is outside the reloaded range.
    ''' </summary>
    Sub ReselectTrade(lBuyID As Integer, lv As ListView)

        Dim N As Integer
        Dim lTransactionID As Integer

        For N = 0 To lv.Items.Count - 1

            lTransactionID = CInt(VB.Right(lv.Items(N).Name, Len(lv.Items(N).Name) - 3))

            If lBuyID = lTransactionID Then

                lv.Items.Item(N).Selected = True
                lv.Focus()
                lv.Items.Item(N).EnsureVisible()
                Exit For

            End If

        Next N


    End Sub

    ''' <summary>
    ''' True only when the next pyramid for the buy after dDate comes strictly before its next sell.
    ''' Both default to 01/01/2099, so with neither present they are equal and the result is False.
    ''' For example, a pyramid on day 10 and a sell on day 12 gives True.
    ''' </summary>
    Function NextTradePyramid(lBuyID As Integer, dDate As Date) As Boolean
        Dim NextSell As DateTime
        Dim NextPyramid As DateTime

        Dim rsNextSell As DAO.Recordset
        Dim strSQL As String

        Dim rsNextPyramid As DAO.Recordset

        NextSell = CDate("01/01/2099")
        NextPyramid = CDate("01/01/2099")

        strSQL = "SELECT * FROM tblPyramids WHERE BuyID = " & lBuyID & " AND TransactionDate > " & CLng(dDate.ToOADate) & " ORDER BY TransactionDate ASC"

        rsNextPyramid = dbRalsaVel.OpenRecordset(strSQL)

        If rsNextPyramid.EOF = False Then
            NextPyramid = CDate(rsNextPyramid.Fields("TransactionDate").Value)
        End If

        rsNextPyramid.Close()
        rsNextPyramid = Nothing

        strSQL = "SELECT * FROM tblHedgeSells WHERE BuyID = " & lBuyID & " AND TransDate > " & CLng(dDate.ToOADate) & " ORDER BY TransDate ASC"

        rsNextSell = dbRalsaVel.OpenRecordset(strSQL)

        If rsNextSell.EOF = False Then
            NextSell = CDate(rsNextSell.Fields("TransDate").Value)
        End If

        rsNextSell.Close()
        rsNextSell = Nothing

        If NextPyramid < NextSell Then
            NextTradePyramid = True
        Else
            NextTradePyramid = False
        End If

    End Function
    ''' <summary>
    ''' Returns, as a String, the TransDate of the first buy with this ID dated before dDate, or
    ''' 01/01/1901 when none matches. Only element 0 of dTrans is ever filled or read.
    ''' </summary>
    Function PreviousTradeType(lBuyID As Integer, dDate As Date) As String

        Dim dTrans(2) As Date
        Dim LastTransaction As Date

        Dim rsLastTrans As DAO.Recordset
        Dim strSQL As String

        LastTransaction = CDate("01/01/1901")
        dTrans(0) = CDate("01/01/1901")
        dTrans(1) = CDate("01/01/1901")
        dTrans(2) = CDate("01/01/1901")

        strSQL = "SELECT * FROM tblHedgeBuys WHERE ID = " & lBuyID & "AND transDate < " & CLng(dDate.ToOADate) & " ORDER BY transDate ASC"

        rsLastTrans = dbRalsaVel.OpenRecordset(strSQL)

        If rsLastTrans.EOF = False Then
            dTrans(0) = CDate(rsLastTrans.Fields("TransDate").Value)
        End If

        rsLastTrans.Close()
        rsLastTrans = Nothing


        PreviousTradeType = dTrans(0)

    End Function
    ''' <summary>
    ''' Treats lSelected as 1-based. The count shown is UBound, and the loop deletes elements 1
    ''' through UBound, each with its own DELETE statement.
    ''' </summary>
    Private Sub DeleteSellProspect(lSelected() As Integer)

        Dim N As Integer
        Dim strSQL As String
        Dim iResult As Integer

        iResult = MsgBox("Please confirm your request to delete " & UBound(lSelected) & " prospects", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If iResult = MsgBoxResult.Yes Then

            For N = 1 To UBound(lSelected)
                strSQL = "DELETE FROM tblProspects WHERE ID = " & lSelected(N)
                dbRalsaVel.Execute(strSQL)

            Next N

            MsgBox("Prospect(s) deleted", MsgBoxStyle.Information)

        End If

    End Sub
    ''' <summary>
    ''' Deletes one exit after confirmation, reopens its parent buy and recalculates the portfolio
    ''' value. The Boolean return tells the caller whether to reload.
    ''' </summary>
    Private Function DeleteSell(m_lSellID As Integer, sShareCode As String, dTransactionDate As Date, sTransType As String) As Boolean

        Dim rsSells As DAO.Recordset
        Dim strSQL As String
        Dim iResult As Integer
        Dim lBuyID As Integer

        iResult = MsgBox("Delete this transaction?" & vbLf &
                  sTransType & ", " & dTransactionDate & ", " & sShareCode, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If iResult = MsgBoxResult.Yes Then

            strSQL = "SELECT * FROM tblHedgeSells WHERE [ID] = " & m_lSellID
            rsSells = dbRalsaVel.OpenRecordset(strSQL)

            ' BuyID is read before Delete because a deleted DAO current record can no longer be
            ' read.
            lBuyID = rsSells.Fields("BuyID").Value

            rsSells.Delete()
            rsSells.Close()
            rsSells = Nothing

            ' The parent is marked not fully sold again only when its Interest is 0.
            strSQL = "UPDATE tblHedgeBuys SET AllSold = False WHERE ID = " & lBuyID & " AND Interest = 0"
            dbRalsaVel.Execute(strSQL)

            MsgBox("Transaction Deleted", MsgBoxStyle.Information)

            CalculatePortfolioValue()


            DeleteSell = True

        Else
            DeleteSell = False
        End If

    End Function

    ''' <summary>
    ''' Tab 0 maps to lvEntry, and any other index maps to lvExit.
    ''' </summary>
    Private Function GetSelectedListView() As ListView

        Dim iTab As Integer
        Dim lv As ListView

        iTab = TabControl1.SelectedIndex

        Select Case iTab


            Case Is = 0
                lv = lvEntry

            Case Else
                lv = lvExit

        End Select

        GetSelectedListView = lv

    End Function

    ''' <summary>
    ''' Enables Edit and sets Delete for the new tab. GetSelectedTab then reloads that tab with the
    ''' current picker range, which is why programmatic SelectTab calls also refresh the list.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        cmdEdit.Enabled = True
        If TabControl1.SelectedIndex = 0 Then
            cmdDelete.Enabled = True
        Else
            cmdDelete.Enabled = False
        End If

        GetSelectedTab()

    End Sub

    Private Sub lvEntry_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvEntry.ColumnClick
        ' when a column header is clicked, sort by that column in the set sort direction
        SortListView(e.Column, lvEntry, m_SortingColumn)
    End Sub

    Private Sub lvExit_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvExit.ColumnClick
        ' Uses the same m_SortingColumn as lvEntry, so the sort state is shared across both tabs.
        SortListView(e.Column, lvExit, m_SortingColumn)
    End Sub

	''' <summary>
	''' Deletes the buy and then every exit whose BuyID points to it, as two separate statements. It
	''' then recalculates the portfolio value and returns whether the user confirmed.
	''' </summary>
	Public Function DeleteBuy(m_lBuyID As Integer, ShareCode As String, TransactionDate As Date) As Boolean

		Dim strSQL As String
		Dim RetVal As Integer

        RetVal = MsgBox("Delete this transaction?" & vbLf &
                        "BUY, " & TransactionDate & ", " & ShareCode & vbLf &
                        "All exit transactions relating to this Buy will also be deleted.", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

		If RetVal = MsgBoxResult.Yes Then

            strSQL = "DELETE FROM tblHedgeBuys WHERE ID = " & m_lBuyID
            dbRalsaVel.Execute(strSQL)

            strSQL = "DELETE FROM tblHedgeSells WHERE BuyID = " & m_lBuyID
            dbRalsaVel.Execute(strSQL)

			MsgBox("Transaction deleted", MsgBoxStyle.Information)

            CalculatePortfolioValue()


			DeleteBuy = True
		Else
			DeleteBuy = False
        End If

    End Function
End Class
