' Shows one portfolio's adjustments in a list view, filtered by a date range and an optional
' adjustment type, and lets the user add, edit, delete or export them. Every refresh goes through
' GetAdjustRecords, which rebuilds a query from the two date pickers, the portfolio ID and the
' type filter held in m_Filter. The m_bFormLoad flag is shared by all handlers: while it is True,
' date picker changes do not reset the period combo, and the next refresh takes its From date from
' the earliest record. FirstAdjustmentDate starts as 1/1/1901 and keeps that value until a record
' is found.
Imports System.Windows.Forms
Partial Public Class frmAdjustView
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Earliest adjustment date seen. While it still holds the 1/1/1901 start value, no record has
    ''' been found yet.
    ''' </summary>
    Private FirstAdjustmentDate As Date

    ''' <summary>
    ''' While True, date picker changes leave cboPeriod alone, and GetAdjustRecords sets the From
    ''' date from the first record. It stays True after loading a portfolio with no records.
    ''' </summary>
    Dim m_bFormLoad As Boolean = True
    ''' <summary>
    ''' SQL fragment, empty or starting with " AND ", appended to the WHERE clause on every refresh.
    ''' </summary>
    Dim m_Filter As String
    ''' <summary>
    ''' ID of the selected row, or -1 after each reload until the user selects an item.
    ''' </summary>
    Dim lSelectID As Integer
    Private m_SortingColumn As ColumnHeader

    Private Sub cboPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.SelectedIndexChanged

        ' Raised so the two picker assignments below do not switch the combo to index 8.
        m_bFormLoad = True

        Dim FromDate, ToDate As Date

        Select Case cboPeriod.SelectedIndex

            Case 0          'All

                ' With no record found yet, "All" becomes today to today rather than a range
                ' starting in 1901.
                If FirstAdjustmentDate = CDate("01/01/1901") Then
                    FromDate = Today
                Else
                    FromDate = FirstAdjustmentDate
                End If

                ToDate = Today

            Case 2          'Current Financial Year

                SetPeriodRangeFinancialYear(tPortSettings.Exchange, FromDate, ToDate, PeriodType.CurrentYear)

            Case 3          'Last Financial Year

                SetPeriodRangeFinancialYear(tPortSettings.Exchange, FromDate, ToDate, PeriodType.PreviousYear)

            Case 5          'Current Calendar Year

                FromDate = New Date(Year(Today), 1, 1)
                ToDate = New Date(Year(Today), 12, 31)

            Case 6          'Last Calendar Year

                FromDate = New Date(Year(Today) - 1, 1, 1)
                ToDate = New Date(Year(Today) - 1, 12, 31)

            ' Indexes not listed here, including 8, leave both pickers unchanged.
            Case Else       'Lets not do anything here.

                m_bFormLoad = False
                Exit Sub

        End Select

        dtpFrom.Value = FromDate
        dtpTo.Value = ToDate

        m_bFormLoad = False

    End Sub
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ValidDate()
    End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim sMsg As String
        Dim lAnswer As Integer
        Dim sSQL As String

        'CHECK WHETHER A RECORD HAS BEEN SELECTED
        If ListView1.Items.Count = 0 Then

            MsgBox("There are no adjustments to delete", MsgBoxStyle.Information)
            Exit Sub

        End If

        ' After a reload no row counts as selected, even if the list still shows a highlight.
        If lSelectID = -1 Then

            MsgBox("Please select an item", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        ' The prompt shows the focused row's date text, while the delete itself uses lSelectID.
        sMsg = "Please confirm your request to delete the adjustment of '" & ListView1.FocusedItem.Text & "' "
        lAnswer = MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If lAnswer <> MsgBoxResult.Yes Then Exit Sub

        sSQL = "DELETE FROM tblAdjustments WHERE ID = " & CStr(lSelectID)
        dbRalsaVel.Execute(sSQL)

		' Reloads without re-sorting and then recalculates the portfolio total, because the row is
		' already gone from the table.
		GetAdjustRecords(m_Filter, False)
        CalculatePortfolioValue()

    End Sub
	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click

        'CHECK WHETHER A RECORD HAS BEEN SELECTED
        If ListView1.Items.Count = 0 Then

            MsgBox("There are no adjustments to edit", MsgBoxStyle.Information)
            Exit Sub

        End If

        If lSelectID = -1 Then

            MsgBox("Please select an item", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'DISPLAY AN EDIT TRAN FORM
        Dim fAdjust As New frmAdjust(1, lSelectID)
        fAdjust.ShowDialog()

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' The list is reloaded only when the edit dialog returns OK.
        If fAdjust.DialogResult = System.Windows.Forms.DialogResult.OK Then

            GetAdjustRecords(m_Filter, False)

        End If

    End Sub
	Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click

        If ListView1.Items.Count = 0 Then

            MsgBox("There are no adjustments to export", MsgBoxStyle.Information)
            Exit Sub

        End If

        m_nProcessType = 99

        Dim fProgress As New frmProgress(ListView1)
        fProgress.ShowDialog()

    End Sub
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click

        Dim dAdjustDate As Date

        'DISPLAY A NEW FORM
		Dim fAdjust As New frmAdjust(0, -1, False)
		fAdjust.ShowDialog()

		If fAdjust.DialogResult = System.Windows.Forms.DialogResult.OK Then

            dAdjustDate = fAdjust.GetAdjustmentDate()
            ' If FirstAdjustmentDate is still 1/1/1901, no real date is earlier, so it stays
            ' unchanged.
            If dAdjustDate < FirstAdjustmentDate Then

                FirstAdjustmentDate = dAdjustDate
                ' Under "All" the From date follows the new first adjustment.
                If cboPeriod.SelectedIndex = 0 Then cboPeriod_SelectedIndexChanged(cboPeriod, EventArgs.Empty)

            End If

            ' Reloads with the current range and filter, and does nothing if From is after To.
            ValidDate()

        End If

    End Sub
	''' <summary>
	''' A manual date change moves the combo to index 8, which falls into that handler's Case Else
	''' and leaves the chosen dates as they are.
	''' </summary>
	Private Sub DTPFrom_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpFrom.ValueChanged
        If Not (m_bFormLoad) Then
            cboPeriod.SelectedIndex = 8
        End If
    End Sub
	Private Sub DTPTo_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpTo.ValueChanged
        If Not (m_bFormLoad) Then
            cboPeriod.SelectedIndex = 8
        End If
    End Sub
    Private Sub frmAdjustView_FormClosing(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                      Handles Me.FormClosing
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    Private Sub frmAdjustView_KeyDown(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            GetGALDEVIOHelp()
        End If
    End Sub
	Private Sub frmAdjustView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        m_bFormLoad = True

		RegionalizeDatePickers()

        dtpFrom.Value = Today
        dtpTo.Value = Today

        ' Start value that GetAdjustRecords replaces with the first record's date, since the query
        ' sorts by date ascending.
        FirstAdjustmentDate = #1/1/1901#

        Me.Tag = 2

        Me.Text = "Adjustments - " & tPortSettings.PortfolioName

        'SET UP THE LISTVIEW COLUMNS
        clmX = ListView1.Columns.Add("", "Date", 75)
        clmX = ListView1.Columns.Add("", "Type", 100)
        clmX = ListView1.Columns.Add("", "Share Code", 75, HorizontalAlignment.Center, "")
        clmX = ListView1.Columns.Add("", "Amount", 75, HorizontalAlignment.Right, "")
		' The same exchange test in GetAdjustRecords adds the matching subitem, so both tests must
		' stay in step or the values shift into the wrong columns.
		If tPortSettings.Exchange = "XASX" Then
			clmX = ListView1.Columns.Add("", "Franking Credits", 90, HorizontalAlignment.Right, "")
		End If
		clmX = ListView1.Columns.Add("", "Tax Withheld", 75, HorizontalAlignment.Right, "")
		clmX = ListView1.Columns.Add("", "Comments", 335)

        ' Runs with From = 1/1/1901 and To = today, so the first load covers every adjustment up
        ' to today.
        GetAdjustRecords("", True)

        ' Set again because GetAdjustRecords may have cleared it, and LoadPeriodOptions must not
        ' move the combo to index 8.
        m_bFormLoad = True

        LoadPeriodOptions(cboPeriod)

        Dim w, h As Integer
        If SavedFormSize(Me.Name, w, h) Then
            Me.Height = h
            Me.Width = w
            ' Centres the form on the primary screen's working area. For example, a width of 1920
            ' and a form width of 800 give Left = 560.
            Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        End If

        m_bFormLoad = False

    End Sub
	Private Sub RegionalizeDatePickers()
		CultureHelper.RegionalizeDatePicker(dtpFrom)
		CultureHelper.RegionalizeDatePicker(dtpTo)
	End Sub
	Public Sub GetAdjustRecords(ByVal FilterType As String, ByVal DoSort As Boolean)

		Dim rsT As DAO.Recordset
		Dim sSQL As String
		Dim bFindFirst As Boolean

		'Selects all the adjustments for the specified portfolioid and the filter type
		bFindFirst = True

		ListView1.Items.Clear()

		' On the first load this is the 1/1/1901 start value, which lets the query reach the
		' earliest record.
		If m_bFormLoad Then

			dtpFrom.Value = FirstAdjustmentDate

		End If

		' Dates are compared as OLE Automation day numbers. CLng rounds away any time of day to
		' the nearest whole day, so both ends of BETWEEN are whole days and are included.
		sSQL = "SELECT * FROM tblAdjustments" &
			   " WHERE Date BETWEEN " & CStr(CLng(dtpFrom.Value.ToOADate())) & " AND " & CStr(CLng(dtpTo.Value.ToOADate())) &
			   " AND PortfolioID = " & CStr(tPortSettings.PortfolioID) & FilterType &
			   " ORDER BY Date ASC"

		rsT = dbRalsaVel.OpenRecordset(sSQL)

		'Show results
		ListView1.BeginUpdate()

		Do While rsT.EOF = False

			' The item key is "Key" followed by the record ID. ItemSelectionChanged relies on this
			' form to recover lSelectID.
			itmX = ListView1.Items.Add("Key" & rsT.Fields.Item("ID").Value, Format(rsT.Fields.Item("Date").Value, g_sDateFormat), "")
			itmX.SubItems.Add(GetAdjustType(CInt(rsT.Fields.Item("TypeID").Value)))
			itmX.SubItems.Add(rsT.Fields.Item("Share Code").Value)
			itmX.SubItems.Add(Format(rsT.Fields.Item("Amount").Value, g_sFormatCurrency))
			If tPortSettings.Exchange = "XASX" Then
				If Not (IsDBNull(rsT.Fields.Item("Imputation").Value)) Then
					itmX.SubItems.Add(Format(rsT.Fields.Item("Imputation").Value, g_sFormatCurrency))
				Else
					' A blank subitem keeps the later values in their own columns when the field
					' is null.
					itmX.SubItems.Add(" ")
				End If
			End If
			If Not (IsDBNull(rsT.Fields.Item("taxwithheld").Value)) Then
				itmX.SubItems.Add(Format(rsT.Fields.Item("taxwithheld").Value, g_sFormatCurrency))
			Else
				itmX.SubItems.Add(" ")
			End If
			itmX.SubItems.Add(rsT.Fields.Item("Comments").Value)

			' Only the first row of a refresh made while m_bFormLoad is True sets
			' FirstAdjustmentDate and the From picker. The flag is then cleared, so later rows and
			' later refreshes skip this step.
			If bFindFirst And m_bFormLoad Then

				bFindFirst = False

				FirstAdjustmentDate = rsT.Fields.Item("Date").Value

				dtpFrom.Value = rsT.Fields.Item("Date").Value

				m_bFormLoad = False

			End If

			rsT.MoveNext()

		Loop

		rsT.Close()

		If DoSort Then
			SortListView(0, ListView1, m_SortingColumn)
		End If

		' Every reload clears the selection, so Edit and Delete ask for a new pick.
		lSelectID = -1

		ListView1.EndUpdate()

	End Sub
	''' <summary>
	''' Runs one lookup query for each listed row and returns "UNKNOWN" when the type ID has no
	''' match.
	''' </summary>
	Function GetAdjustType(ByVal ID As Integer) As String

		'Checks that the method is chosen and exists
		'If not then gives the switch an unknown value
		Dim rsT As DAO.Recordset
		Dim sSQL As String

		sSQL = "SELECT * FROM tblAdjusttype WHERE ID = " & CStr(ID)

		rsT = dbRalsaVel.OpenRecordset(sSQL)

		If Not (rsT.EOF) Then
			GetAdjustType = rsT.Fields.Item("Name").Value
		Else
			GetAdjustType = "UNKNOWN"
		End If

		rsT.Close()

	End Function

	Private Sub frmAdjustView_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Tag = ""
        Me.Dispose(True)
    End Sub
	Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
    End Sub
	Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		SortListView(e.Column, ListView1, m_SortingColumn)
	End Sub
	Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
		' Removes the "Key" prefix from the item name, so "Key42" becomes 42.
		lSelectID = CInt(Strings.Right(e.Item.Name, Len(e.Item.Name) - Len("Key")))
	End Sub
	Sub ValidDate()

        ' An invalid range only shows a message, and the list keeps its previous contents.
        If dtpFrom.Value > dtpTo.Value Then

            MsgBox("The 'From' date must be less than the 'To' date", MsgBoxStyle.Information)

        Else

			GetAdjustRecords(m_Filter, True)

		End If

	End Sub

	''' <summary>
	''' One handler serves every type option. The filter follows the name of the sender, and "" also
	''' means no filter.
	''' </summary>
	Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged, optInjections.CheckedChanged, optWithdrawals.CheckedChanged, optDividends.CheckedChanged, optIntRec.CheckedChanged, optIntPaid.CheckedChanged, optFees.CheckedChanged

		Dim sName As String

		sName = sender.name

		' Ignored during loading, so setting the option buttons up does not trigger extra queries.
		If m_bFormLoad = False Then

			Select Case sName

				Case "optAll", ""

					m_Filter = ""

				Case "optInjections"

					m_Filter = " AND Typeid = 10"

				Case "optWithdrawals"

					m_Filter = " AND Typeid = 20"

				Case "optDividends"

					m_Filter = " AND Typeid = 30"

				Case "optIntRec"

					m_Filter = " AND Typeid = 40"

				Case "optIntPaid"

					m_Filter = " AND Typeid = 60"

				Case "optFees"

					m_Filter = " AND Typeid = 70"

			End Select

			GetAdjustRecords(m_Filter, True)

		End If

	End Sub

End Class
