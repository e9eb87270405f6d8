' Edits one fee record: its name, fee type, transaction type and a grid of tiered fee rows. On
' load, the form builds the grid columns and fills both combo boxes. It then reads the tblFees row
' for FeeID, unpacks its stored tier list into the grid, and caches all fees for the
' duplicate-name check. OK runs ValidateFeeItems, then UpdateFeeDetails, which serialises the grid
' rows and writes everything back to that same row. The column-name constants tie the parts
' together: they name the grid columns and are the keys used to read and write cells.
Imports EntityLayerTM
Public Class frmFee

    ''' <summary>
    ''' Each constant is both the header text and the Name of a grid column, and every cell lookup
    ''' goes through the Name. Renaming one therefore changes both the header and the key in every
    ''' place at once.
    ''' </summary>
    Private Const FEE_FROM As String = "From"
    Private Const FEE_TO As String = "To"
    Private Const FEE_MIN As String = "Min"
    Private Const FEE_MAX_DOLLAR As String = "Max Dollar"
    Private Const FEE_MAX_PERCENT As String = "Max Percent"
    Private Const FEE_MULTIPLIER As String = "Multiplier"

    ''' <summary>
    ''' These exact strings are saved as the FeeType text and matched back with IndexOf when a
    ''' record loads. Editing any of them means stored records no longer select an item.
    ''' </summary>
    Private ListTierTypes() As String = {"Transaction Value - Percentage Of Value", "Units Traded - Per Unit", "Unit Price - Percentage of Value", "Unit Price - Per Unit"}
    ''' <summary>
    ''' Like ListTierTypes, these strings are stored verbatim in TransactionType and matched on
    ''' load, so the spelling must stay as it is.
    ''' </summary>
    Private ListOnOffTypes() As String = {"Buy Transactions", "Sell Transctions", "Buy and Sell Transcations"}

    ''' <summary>
    ''' Key of the tblFees row that this form both reads and updates.
    ''' </summary>
    Private FeeID As Integer
    ''' <summary>
    ''' Stays Nothing when no record was found for FeeID. ValidateFeeName then treats any matching
    ''' name in ListFees as a duplicate.
    ''' </summary>
    Private OriginalFeeName As String
    ''' <summary>
    ''' Filled by clsFees.GetListOfFees at the end of Load. ValidateFeeName searches it for
    ''' duplicate names.
    ''' </summary>
    Private ListFees As List(Of Fee)

    Public Sub New(ByVal _feeID As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        FeeID = _feeID
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The order matters here. Columns must exist before LoadFeeDetails writes cells by column
    ''' name, and both combo lists must be filled before their IndexOf lookups.
    ''' </summary>
    Private Sub frmFee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' New rows come only from AddNewFeeItem, so the grid has no blank editing row for
        ' validation to trip over.
        gridFeeItems.AllowUserToAddRows = False
        AddGridColumns()
        LoadFeeTypes()
        LoadOnOffFees()
        LoadFeeDetails()
        AddPictureToolTips()
        ListFees = clsFees.GetListOfFees

    End Sub

    Private Sub LoadFeeTypes()

        cboFeeType.Items.Clear()
        For Each dLine As String In ListTierTypes
            cboFeeType.Items.Add(dLine)
        Next

    End Sub

    Private Sub LoadOnOffFees()

        cboFeeTransactionType.Items.Clear()
        For Each dLine As String In ListOnOffTypes
            cboFeeTransactionType.Items.Add(dLine)
        Next

    End Sub

    Private Sub LoadDataIntoGrid()


    End Sub

    ''' <summary>
    ''' Returns True for Nothing or a zero-length string. Whitespace counts as a value.
    ''' </summary>
    Private Function IsNullOrEmptyOrNothing(ByVal TheValue As String) As Boolean

        If String.IsNullOrEmpty(TheValue) Or TheValue Is Nothing Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' The context menu opens on a right-click over a cell, a row header or empty grid space, but
    ''' not while a cell is being edited.
    ''' </summary>
    Private Sub gridTier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridFeeItems.MouseUp

        Dim hti As DataGridView.HitTestInfo = gridFeeItems.HitTest(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right And _
                        (hti.Type = DataGridViewHitTestType.Cell Or hti.Type = DataGridViewHitTestType.None Or hti.Type = DataGridViewHitTestType.RowHeader) _
            And Not gridFeeItems.IsCurrentCellInEditMode Then

            ' Delete is re-enabled for every right-click, except on empty space, where there is no
            ' row to act on.
            menuDeleteRow.Enabled = True


            If hti.Type = DataGridViewHitTestType.None Then
                menuDeleteRow.Enabled = False
            End If

            gridPopUpMenu.Show(gridFeeItems, New Point(e.X, e.Y))

        End If

    End Sub

    ''' <summary>
    ''' Fires each time a cell enters edit mode. The cast assumes every column uses a text box,
    ''' which AddGridColumns ensures.
    ''' </summary>
    Private Sub gridTier_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles gridFeeItems.EditingControlShowing

        ' do not want context menu showing when right click on active cell
        e.Control.ContextMenu = New Windows.Forms.ContextMenu

        Dim tb As TextBox = CType(e.Control, TextBox)
        ' The grid reuses its editing control, so removing the handler before adding it stops it
        ' from being attached more than once.
        RemoveHandler tb.KeyPress, AddressOf Me.txtEdit_Keypress
        AddHandler tb.KeyPress, AddressOf Me.txtEdit_Keypress

    End Sub

    ''' <summary>
    ''' Lets through only digits, the period and backspace (Chr(8)). Everything else is swallowed,
    ''' including a minus sign and a comma. The Console lines are trace output only.
    ''' </summary>
    Private Sub txtEdit_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Console.WriteLine("KeyPress " & e.KeyChar.ToString)

        If IsNumeric(e.KeyChar.ToString) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            Console.WriteLine("KeyPress number")
            e.Handled = False
        Else
            Console.WriteLine("Enter Numbers Only")
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears the name error icon before closing. DialogResult is left unset here, unlike in
    ''' btnOK_Click.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ErrorProvider1.SetError(txtFeeName, "")
        Me.Close()

    End Sub

    ''' <summary>
    ''' The record is only written when ValidateFeeItems passes. Setting DialogResult to OK tells
    ''' the caller that the save happened.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' ValidateFeeItems does not repeat the duplicate-name check, which runs in
        ' txtFeeName_Validating.
        If Not ValidateFeeItems() Then Exit Sub

        UpdateFeeDetails()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Setting Cancel keeps focus in the name box while ValidateFeeName reports a blank or
    ''' duplicate name.
    ''' </summary>
    Private Sub txtFeeName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFeeName.Validating

        If Not ValidateFeeName(txtFeeName.Text) Then e.Cancel = True

    End Sub

    Private Sub LoadFeeDetails()

        Dim FeeRecordset As DAO.Recordset
        Dim SQLString As String

        ' FeeID is an Integer, so the concatenated WHERE clause holds only a number.
        SQLString = "SELECT * FROM tblFees WHERE ID = " & FeeID

        FeeRecordset = dbRalsaVel.OpenRecordset(SQLString)

        ' If no row matches, the fields and grid stay empty and OriginalFeeName stays Nothing.
        If Not FeeRecordset.EOF Then

            txtFeeName.Text = FeeRecordset.Fields("FeeName").Value
            OriginalFeeName = FeeRecordset.Fields("FeeName").Value
            ' IndexOf gives -1 when the stored text matches no list item, which leaves the combo
            ' unselected. ValidateFeeItems then blocks OK until a choice is made.
            cboFeeType.SelectedIndex = cboFeeType.Items.IndexOf(FeeRecordset.Fields("FeeType").Value)
            cboFeeTransactionType.SelectedIndex = cboFeeTransactionType.Items.IndexOf(FeeRecordset.Fields("TransactionType").Value)

            ' XMLFeeItems holds the text written by clsFees.SerialiseFeeItems in UpdateFeeDetails.
            ' Each FeeItem becomes one grid row, in stored order.
            Dim NewFeeItems As List(Of FeeItem) = clsFees.DeserialiseFeeItems(FeeRecordset.Fields("XMLFeeItems").Value)

            For Each MyFeeItem As FeeItem In NewFeeItems

                gridFeeItems.Rows.Add()

                With gridFeeItems.Rows(gridFeeItems.Rows.Count - 1)

                    With gridFeeItems.Rows(gridFeeItems.Rows.Count - 1)
                        .Cells(FEE_FROM).Value = MyFeeItem.FeeFrom
                        .Cells(FEE_TO).Value = MyFeeItem.FeeTo
                        .Cells(FEE_MIN).Value = MyFeeItem.FeeMin
                        .Cells(FEE_MULTIPLIER).Value = MyFeeItem.FeeMultiplier
                        .Cells(FEE_MAX_DOLLAR).Value = MyFeeItem.FeeMaxDollar
                        .Cells(FEE_MAX_PERCENT).Value = MyFeeItem.FeeMaxPercent
                    End With

                End With

            Next

        End If

        FeeRecordset.Close()

        ' Disables Remove and Delete when the record loaded with no tiers.
        EnableDisableGridButtons()

    End Sub

    Private Sub AddPictureToolTips()

        ToolTip1.SetToolTip(picAdd, "Add a fee tier")
        ToolTip1.SetToolTip(picRemove, "Remove a fee tier")

    End Sub

    Private Sub picAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAdd.Click

        AddNewFeeItem()

    End Sub

    ''' <summary>
    ''' The new row is appended at the bottom and made current at its first column, the From cell.
    ''' </summary>
    Private Sub AddNewFeeItem()

        gridFeeItems.Rows.Add()
        EnableDisableGridButtons()
        gridFeeItems.CurrentCell = gridFeeItems.Item(0, gridFeeItems.Rows.Count - 1)

        ' Only the first tier is seeded, with From 0 and Min 0. Later rows start blank, so the
        ' user must enter a From value above the previous To.
        If gridFeeItems.Rows.Count = 1 Then
            With gridFeeItems.Rows(gridFeeItems.Rows.Count - 1)
                .Cells(FEE_FROM).Value = 0
                .Cells(FEE_MIN).Value = 0
            End With
        End If

    End Sub

    Private Sub menuAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAddRow.Click

        AddNewFeeItem()

    End Sub

    ''' <summary>
    ''' Add is always available. Remove and Delete are turned off only when the grid has no rows.
    ''' </summary>
    Private Sub EnableDisableGridButtons()

        picAdd.Enabled = True
        picRemove.Enabled = True
        menuAddRow.Enabled = True
        menuDeleteRow.Enabled = True

        If gridFeeItems.Rows.Count = 0 Then
            picRemove.Enabled = False
            menuDeleteRow.Enabled = False
        End If

    End Sub

    Private Sub picRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRemove.Click

        RemoveCurrentFeeItem()

    End Sub

    Private Sub menuDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDeleteRow.Click

        RemoveCurrentFeeItem()

    End Sub

    ''' <summary>
    ''' Removes whichever row is current. The buttons are refreshed so Remove turns off once the
    ''' last row is gone.
    ''' </summary>
    Private Sub RemoveCurrentFeeItem()

        gridFeeItems.Rows.Remove(gridFeeItems.CurrentRow)
        EnableDisableGridButtons()

    End Sub

    ''' <summary>
    ''' All six columns are text boxes of equal width. Sorting is disabled because ValidateFeeItems
    ''' depends on row order for its ascending-tier checks.
    ''' </summary>
    Private Sub AddGridColumns()

        Dim dataColumn As DataGridViewTextBoxColumn

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_FROM
        dataColumn.Name = FEE_FROM
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_TO
        dataColumn.Name = FEE_TO
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_MIN
        dataColumn.Name = FEE_MIN
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_MULTIPLIER
        dataColumn.Name = FEE_MULTIPLIER
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_MAX_DOLLAR
        dataColumn.Name = FEE_MAX_DOLLAR
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        dataColumn = New DataGridViewTextBoxColumn()
        dataColumn.HeaderText = FEE_MAX_PERCENT
        dataColumn.Name = FEE_MAX_PERCENT
        dataColumn.Width = 90
        dataColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        gridFeeItems.Columns.Add(dataColumn)

        ' The formats affect display only. For example, "0.00#" shows 1.5 as "1.50" and 0.125 as
        ' "0.125". "n2" adds group separators and two decimals, and the Multiplier format shows up
        ' to ten decimals.
        gridFeeItems.Columns(FEE_FROM).DefaultCellStyle.Format = "0.00#"
        gridFeeItems.Columns(FEE_TO).DefaultCellStyle.Format = "n2"
        gridFeeItems.Columns(FEE_MIN).DefaultCellStyle.Format = "n2"
        gridFeeItems.Columns(FEE_MAX_DOLLAR).DefaultCellStyle.Format = "n2"
        gridFeeItems.Columns(FEE_MAX_PERCENT).DefaultCellStyle.Format = "0.00##"
        gridFeeItems.Columns(FEE_MULTIPLIER).DefaultCellStyle.Format = "0.00########"

    End Sub

    ''' <summary>
    ''' The result is ignored here. The call is made for its side effect of setting or clearing the
    ''' error icon as the user types.
    ''' </summary>
    Private Sub txtFeeName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFeeName.KeyUp

        Dim FeeName As String = txtFeeName.Text.Trim

        If Not ValidateFeeName(FeeName) Then Exit Sub

    End Sub

    ''' <summary>
    ''' Names are compared trimmed and lower-cased. For example, when editing "Brokerage", typing "
    ''' brokerage " finds a match in ListFees, but it passes because it equals OriginalFeeName.
    ''' Typing the name of another fee fails.
    ''' </summary>
    Private Function ValidateFeeName(ByVal theFeeName As String) As Boolean

        If theFeeName.Trim.Equals("") Then
            ErrorProvider1.SetError(txtFeeName, "Please enter a Fee name")
            Return False
        End If

        Dim findFeeName As Fee = ListFees.Find(Function(x) x.FeeName.ToLower.Trim = theFeeName.ToLower.Trim)

        ' A match counts as a duplicate only for a form with no loaded record, or when the typed
        ' name differs from the one that was loaded.
        If Not findFeeName Is Nothing AndAlso (OriginalFeeName Is Nothing OrElse Not theFeeName.ToLower.Trim = OriginalFeeName.ToLower.Trim) Then
            ErrorProvider1.SetError(txtFeeName, "The Fee name already exists")
            Return False
        End If

        ErrorProvider1.SetError(txtFeeName, "")
        Return True

    End Function

    ''' <summary>
    ''' Checks the header fields first, then walks the grid rows top to bottom. It stops at the
    ''' first rule that fails, showing a message and returning False.
    ''' </summary>
    Private Function ValidateFeeItems() As Boolean

        If IsNullOrEmptyOrNothing(txtFeeName.Text) Then
            MessageBox.Show("Please enter a fee name", "Empty Fee Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFeeName.Focus()
            Return False
        End If

        If cboFeeType.SelectedIndex = -1 Then
            MessageBox.Show("Please select a fee type", "Fee Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboFeeType.Focus()
            Return False
        End If

        If cboFeeTransactionType.SelectedIndex = -1 Then
            MessageBox.Show("Please select a transaction type", "Transaction Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboFeeTransactionType.Focus()
            Return False
        End If

        Dim FeeItem As FeeItem
        Dim LastFrom As Double = 0.0
        Dim LastTo As Double = 0.0
        ' RowCount is 1-based and is compared with Rows.Count to find the last row. Several rules
        ' apply only to rows before the last.
        Dim RowCount As Integer = 1

        ' should check everything before saving
        For Each ARow As DataGridViewRow In gridFeeItems.Rows

            FeeItem = New FeeItem

            FeeItem.FeeFrom = ARow.Cells(FEE_FROM).Value
            FeeItem.FeeTo = ARow.Cells(FEE_TO).Value
            FeeItem.FeeMin = ARow.Cells(FEE_MIN).Value
            FeeItem.FeeMaxDollar = ARow.Cells(FEE_MAX_DOLLAR).Value
            FeeItem.FeeMaxPercent = ARow.Cells(FEE_MAX_PERCENT).Value
            FeeItem.FeeMultiplier = ARow.Cells(FEE_MULTIPLIER).Value

            If IsNullOrEmptyOrNothing(FeeItem.FeeTo) And IsNullOrEmptyOrNothing(FeeItem.FeeFrom) Then
                MessageBox.Show("Please enter a value for 'From' or 'To' on each row", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            If Not IsNumeric(FeeItem.FeeFrom) Or IsNullOrEmptyOrNothing(FeeItem.FeeFrom) Then
                MessageBox.Show("Please enter a 'From' value for each row", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            ' from values must always increase
            If RowCount > 1 Then

                If (CnvtTextToDouble(FeeItem.FeeFrom)) <= LastTo Then
                    MessageBox.Show("Each 'From' value must be greater than the previous rows 'To' value", "From Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return (False)
                End If

                If (CnvtTextToDouble(FeeItem.FeeFrom)) <= LastFrom Then
                    MessageBox.Show("Each 'From' value must be greater than the previous rows 'From' value", "From Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return (False)
                End If

            End If

            ' An open-ended To is allowed only on the final tier.
            If IsNullOrEmptyOrNothing(FeeItem.FeeTo) And Not RowCount = gridFeeItems.Rows.Count Then
                MessageBox.Show("Only the last row can have an empty 'To' value", "Empty Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            ' A cap in either Max column is allowed only on the final tier.
            If (Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxDollar) Or Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxPercent)) And Not RowCount = gridFeeItems.Rows.Count Then
                MessageBox.Show("A maximum fee value can only appear on the last row", "Maximum Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            If Not IsNumeric(FeeItem.FeeTo) And Not IsNullOrEmptyOrNothing(FeeItem.FeeTo) Then
                MessageBox.Show("Please enter a numeric 'To' value", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            ' A row's To must be strictly above its own From, so From 5 with To 5 is rejected.
            If Not IsNullOrEmptyOrNothing(FeeItem.FeeTo) And Not IsNullOrEmptyOrNothing(FeeItem.FeeFrom) Then
                If (CnvtTextToDouble(FeeItem.FeeTo)) <= (CnvtTextToDouble(FeeItem.FeeFrom)) Then
                    MessageBox.Show("The 'To' value must be greater than the 'From' value on each row", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return (False)
                End If
            End If

            If Not IsNumeric(FeeItem.FeeMin) And Not IsNullOrEmptyOrNothing(FeeItem.FeeMin) Then
                MessageBox.Show("Please enter a numeric 'Min' value", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            If Not IsNumeric(FeeItem.FeeMultiplier) And Not IsNullOrEmptyOrNothing(FeeItem.FeeMultiplier) Then
                MessageBox.Show("Please enter a numeric 'Multiplier' value", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If


            ' A row may have a dollar cap or a percent cap, but not both.
            If Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxDollar) And Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxPercent) Then
                MessageBox.Show("Can not have a 'Fee Max Dollar' and 'Fee Max Percent' value on the same row", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return (False)
            End If

            If Not IsNumeric(FeeItem.FeeMaxDollar) And Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxDollar) Then
                MessageBox.Show("Please enter a numeric 'Max Dollar' value")
                Return (False)
            End If

            If Not IsNumeric(FeeItem.FeeMaxPercent) And Not IsNullOrEmptyOrNothing(FeeItem.FeeMaxPercent) Then
                MessageBox.Show("Please enter a numeric 'Max Percent' value")
                Return (False)
            End If

            ' Stores this row's bounds for the next row's comparisons.
            LastTo = CnvtTextToDouble(FeeItem.FeeTo)
            LastFrom = CnvtTextToDouble(FeeItem.FeeFrom)
            RowCount += 1

        Next

        Return (True)

    End Function

    ''' <summary>
    ''' Builds the tier list from the grid in row order, using the same cell mapping as
    ''' ValidateFeeItems, so rows are saved exactly as they were checked.
    ''' </summary>
    Private Sub UpdateFeeDetails()

        Dim FeeItem As FeeItem
        Dim FeeItems As New List(Of FeeItem)

        For Each ARow As DataGridViewRow In gridFeeItems.Rows

            FeeItem = New FeeItem

            FeeItem.FeeFrom = ARow.Cells(FEE_FROM).Value
            FeeItem.FeeTo = ARow.Cells(FEE_TO).Value
            FeeItem.FeeMin = ARow.Cells(FEE_MIN).Value
            FeeItem.FeeMaxDollar = ARow.Cells(FEE_MAX_DOLLAR).Value
            FeeItem.FeeMaxPercent = ARow.Cells(FEE_MAX_PERCENT).Value
            FeeItem.FeeMultiplier = ARow.Cells(FEE_MULTIPLIER).Value

            FeeItems.Add(FeeItem)

        Next

        ' This text goes into XMLFeeItems and is unpacked later by clsFees.DeserialiseFeeItems in
        ' LoadFeeDetails.
        Dim serialisedFeeItems As String = clsFees.SerialiseFeeItems(FeeItems)

        ' Only updates the row for FeeID and never inserts one. Single quotes are doubled for the
        ' SQL literals. The combo Text values are saved so LoadFeeDetails can match them with
        ' IndexOf, and the fee name is trimmed.
        dbRalsaVel.Execute("UPDATE tblFees Set FeeName = '" & Replace(txtFeeName.Text.Trim, "'", "''") & "', FeeType = '" & Replace(cboFeeType.Text, "'", "''") & _
        "', TransactionType = '" & Replace(cboFeeTransactionType.Text, "'", "''") & _
        "', XMLFeeItems = '" & Replace(serialisedFeeItems, "'", "''") & "' WHERE ID = " & FeeID)

    End Sub

End Class
