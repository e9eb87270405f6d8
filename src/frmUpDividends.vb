' Lists upcoming dividends for the portfolio's exchange, showing only assets found in
' g_EquitiesList and flagging those with an open drawdown buy. Load adds the columns and then
' calls DisplayUpcomingDividends, which fetches dividends from ngDB and fills ListView1. The Act
' button copies the first selected row into an ALTALIXDividendInfo and opens frmAdjust with it.
' The Excel button sets the shared m_nProcessType to 99 and hands the whole list to frmProgress.
' Column clicks re-sort through SortListView, with m_SortingColumn kept between clicks.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmUpDividends
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept for the life of the form and passed to SortListView on every header click, so the sort
    ''' state carries over from one click to the next.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    Private Sub cmdAct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAct.Click
        Dim i As Short
        Dim lSelected As Integer
        Dim u As ALTALIXDividendInfo
        Dim m_Adjust As frmAdjust

        u = New ALTALIXDividendInfo
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no dividends to Act On", "No Dividends", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Only the first selected row is used, because Exit For stops the loop. Subitem indexes
        ' follow the column order set in Load: 1 code, 2 ex-div date, 3 payment date, 4 amount, 5
        ' franking.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(i).Selected = True Then
                lSelected = lSelected + 1
                u.Code = ListView1.Items.Item(i).SubItems(1).Text
                u.ExDivDate = ListView1.Items.Item(i).SubItems(2).Text
                u.DivPaidDate = ListView1.Items.Item(i).SubItems(3).Text
                u.DivAmount = ListView1.Items.Item(i).SubItems(4).Text
                u.Franking = CnvtTextToDouble(ListView1.Items.Item(i).SubItems(5).Text)
                Exit For
            End If
        Next
        ' Because of the Exit For, lSelected can only be 0 or 1 here.
        If lSelected = 0 Then
            MsgBox("Please select a dividend", MsgBoxStyle.Information)
            Exit Sub
        End If
        m_Adjust = New frmAdjust(0, -1, True, u)
        m_Adjust.ShowDialog()
    End Sub

    Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click

        If ListView1.Items.Count = 0 Then
            MessageBox.Show("There are no dividends to export", "No Dividends", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Check that Excel is installed
        If IsExcelInstalled() = False Then
            Exit Sub
        End If
        ' The value is set before frmProgress is shown.
        m_nProcessType = 99
        ' The wait cursor stays on while the modal progress dialog is open.
        Cursor = Cursors.WaitCursor
        Dim frmP As New frmProgress(ListView1)
        frmP.ShowDialog()
        Cursor = Cursors.Default
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmUpDividends_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape opens help rather than closing the form.
        If e.KeyCode = Keys.Escape Then
            Call GetGALDEVIOHelp()
        End If
    End Sub

    Private Sub frmUpDividends_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Text = "Upcoming Dividends"

        ' set up listview column widths and alignments
        clmX = ListView1.Columns.Add("", "", 30)
        clmX = ListView1.Columns.Add("", "Code", 55)
        clmX = ListView1.Columns.Add("", "Ex-Div Date", 80, HorizontalAlignment.Right, "")
        clmX = ListView1.Columns.Add("", "Payment Date", 80, HorizontalAlignment.Right, "")
        clmX = ListView1.Columns.Add("", "Div Amount", 70, HorizontalAlignment.Right, "")
        clmX = ListView1.Columns.Add("", "Franking %", 70, HorizontalAlignment.Right, "")

        DisplayUpcomingDividends()
        Me.Tag = 2
    End Sub

    Sub DisplayUpcomingDividends()

        Dim tAsset As pdu.dataapi.AssetInfo
        Dim fDrawdownBuy As Boolean
        Dim eDBS As pdu.dataapi.Database
        Dim dFromDate As Date
        Dim dToDate As Date
        Dim tDDEquityBuy As DDBuys
        Dim dividends As List(Of pdu.dataapi.DividendInfo)

        ' Any exchange not listed here leaves eDBS at its default enum value.
        Select Case tPortSettings.Exchange
            Case "JSX"
                eDBS = pdu.dataapi.Database.JSX
            Case "XASE"
                eDBS = pdu.dataapi.Database.MXE
            Case "XNAS", "XNYS", "ARCX"
                eDBS = pdu.dataapi.Database.NYSE
        End Select

        ' Earliest date
        dFromDate = DateAdd(DateInterval.Month, -2, g_dPricesDate)
        ' Last date
        dToDate = DateAdd(DateInterval.Month, 6, dFromDate)
        ' Get all ex-div dates for all shares in the database
        dividends = ngDB.GetDividendInfo(eDBS, dFromDate, dToDate)

        ListView1.Items.Clear()
        ' set flag to show tooltips on items
        ListView1.ShowItemToolTips = True
        ' set flag so icon will be drawn in first column
        ListView1.SmallImageList = frmSplash.ImageList1

        Dim eqList = New List(Of DDBuys)
        eqList = clsDrawdown.GetListBuys()

        For Index = 0 To dividends.Count - 1
            ' Dividends whose asset is not in g_EquitiesList get no row.
            tAsset = g_EquitiesList.Find(Function(stock As pdu.dataapi.AssetInfo) stock.AssetID = dividends(Index).AssetID)
            If tAsset IsNot Nothing Then
                ' A buy counts as an open trade only when it is for the same asset and is not
                ' AllSold.
                tDDEquityBuy = eqList.Find(Function(buy As DDBuys) buy.AllSold = False And buy.AssetID = dividends(Index).AssetID)
                If tDDEquityBuy IsNot Nothing Then
                    ' Both dates are compared as whole OLE Automation day numbers. Image 0 marks a
                    ' payment still to come, and image 1 marks one paid today or earlier.
                    If CLng(dividends(Index).PaidDate.ToOADate) > CLng(Today.Date.ToOADate) Then
                        itmX = ListView1.Items.Add("", 0)
                    Else
                        itmX = ListView1.Items.Add("", 1)
                    End If
                    itmX.ToolTipText = tAsset.Code & " is an open trade in the current portfolio"
                    fDrawdownBuy = True
                Else
                    itmX = ListView1.Items.Add("")
                End If
                itmX.SubItems.Add(tAsset.Code)
                itmX.SubItems.Add(Format(dividends(Index).ExDate, g_sDateFormat))
                itmX.SubItems.Add(Format(dividends(Index).PaidDate, g_sDateFormat))
                itmX.SubItems.Add(Format(dividends(Index).DivAmount, "0.00####"))
                itmX.SubItems.Add(Format(dividends(Index).FrankedPct, "0.00"))
            End If
        Next Index
        ' The icon column is shown only when at least one row is an open trade; otherwise it is
        ' hidden at width 0.
        If fDrawdownBuy = True Then
            ListView1.Columns.Item(0).Width = 15
        Else
            ListView1.Columns.Item(0).Width = 0
        End If
        If ListView1.Items.Count > 0 Then
            ' Preselecting the first row lets Act work without a click first.
            ListView1.Items.Item(0).Selected = True
        End If
        dividends = Nothing
        Me.Cursor = Cursors.Default

    End Sub

	Private Sub frmUpDividends_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Cleared here; Load set it to 2 after filling the list.
		Me.Tag = ""
		Me.Dispose(True)
	End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' The header index and the stored sorting column decide the sort.
        Call SortListView(e.Column, ListView1, m_SortingColumn)
    End Sub
End Class
