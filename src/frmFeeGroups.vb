' Manages fee groups: a combo box lists the groups, and two grids show the selected group's fee
' items, split by their InFeeTable1 flag into a top grid (True) and a bottom grid (False).
' Choosing a group reloads both grids from the database. The picture-box buttons add, copy, edit,
' unlink or delete fees and add, rename or delete groups, and each action writes to the database
' through dbRalsaVel or clsFees before reloading the grids. ListFeeGroups, ListFees and
' NewFeeCounter are shared by every handler, so lookups by name or ID only see data as of the last
' refresh of these caches. A test button totals the fees of the top grid and uses the bottom grid
' only when the top total is not positive.
Imports EntityLayerTM
Public Class frmFeeGroups

#Region "Constants"

    ''' <summary>
    ''' Dialog captions and the error label passed to frmFeeNameEditor when adding or renaming a
    ''' group.
    ''' </summary>
    Const FORM_TITLE_NEW As String = "New Fee Group"
    Const CONTROL_TITLE_NEW As String = "Enter New Fee Group Name"
    Const FORM_TITLE_RENAME As String = "Rename Fee Group"
    Const CONTROL_TITLE_RENAME As String = "Enter New Name for Fee Group"
    Const ERROR_TEXT As String = "Fee Group"
    ''' <summary>
    ''' Prefix for generated fee names, combined with NewFeeCounter; for example, a counter of 3
    ''' gives "New Fee #3".
    ''' </summary>
    Const NEW_FEE As String = "New Fee #"
    ''' <summary>
    ''' Appended to the source fee name plus a number by CopySelectedFee; for example, "Brokerage"
    ''' becomes "Brokerage - Copy #1".
    ''' </summary>
    Const COPY_NUMBER As String = " - Copy #"
    ''' <summary>
    ''' These names serve as column names and as the keys for Columns.Remove and for every Cells
    ''' lookup, so all three uses must stay identical.
    ''' </summary>
    Const FEE_NAME_COLUMN As String = "FeeNameColumn"
    Const GROUP_FEE_ITEM_ID_COLUMN As String = "FeeGroupItemID"
    Const FEE_ID_COLUMN As String = "FeeID"

#End Region

#Region "Variables"

    ''' <summary>
    ''' Filled by LoadFeeGroups and searched by name in GetFeeGroupID and picDeleteGroup_Click; it
    ''' is Nothing until the first load.
    ''' </summary>
    Dim ListFeeGroups As List(Of FeeGroup)
    ''' <summary>
    ''' Starting point for the search for an unused "New Fee #n". It persists for the life of the
    ''' form and is incremented after each insert, so numbering only moves forward.
    ''' </summary>
    Dim NewFeeCounter As Integer = 1
    ''' <summary>
    ''' Cache of all fees, read by GetFeeID, GetUniqueNewFeeNumber and GetSelectedFeeDetails; a fee
    ''' inserted since the last refresh cannot be found until ListFees is reloaded.
    ''' </summary>
    Dim ListFees As New List(Of Fee)

#End Region

#Region "Form Setup"

    ''' <summary>
    ''' Disabling the blank new-row makes Rows.Count equal the number of fee items, which
    ''' EnableDisableGridButtons and the "last row" selections rely on.
    ''' </summary>
    Private Sub frmFeeGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gridFeeTable1.AllowUserToAddRows = False
        gridFeeTable2.AllowUserToAddRows = False

        ' An empty string means no group to highlight, so the first group is selected.
        LoadFeeGroups("")

        AddPictureToolTips()

    End Sub

    ''' <summary>
    ''' Rebuilds the group cache and the combo box. Setting SelectedIndex fires
    ''' cboFeeGroup_SelectedIndexChanged, which is the path through which the grids get reloaded.
    ''' </summary>
    Private Sub LoadFeeGroups(ByVal FeeGroupToHighlight As String)

        ListFeeGroups = clsFees.GetListOfFeeGroups()
        cboFeeGroup.Items.Clear()

        ' With no groups the combo has no selection, so EnableDisableGridButtons leaves every
        ' button disabled.
        If ListFeeGroups.Count = 0 Then
            RemoveGridRows(gridFeeTable1)
            RemoveGridRows(gridFeeTable2)
            EnableDisableGridButtons()

        Else
            For Each FeeGroup As FeeGroup In ListFeeGroups
                cboFeeGroup.Items.Add(FeeGroup.FeeGroupName)
            Next

            ' IndexOf returns -1 when the name is not in the list, and the next check then falls
            ' back to the first group.
            If FeeGroupToHighlight <> "" Then
                cboFeeGroup.SelectedIndex = cboFeeGroup.Items.IndexOf(FeeGroupToHighlight)
            End If

            If cboFeeGroup.SelectedIndex = -1 Then cboFeeGroup.SelectedIndex = 0

        End If

    End Sub

#End Region

#Region "Form Close"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Close form
        Me.Close()
    End Sub

    Private Sub frmFeeGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Destroy form
        Me.Dispose(True)
    End Sub

#End Region

#Region "Load Fees from Database for Selected Fee Group"

    ''' <summary>
    ''' Every change of group reloads both grids from the database.
    ''' </summary>
    Private Sub cboFeeGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFeeGroup.SelectedIndexChanged
        'Populate the grid table with fee items
        LoadAllFeesFromSelectedFeeGroup(True)
    End Sub

    ''' <summary>
    ''' Reads the link rows of the selected group and splits them by InFeeTable1. If the top table
    ''' would be empty, a default fee is inserted and linked to it first. For example, deleting the
    ''' last top fee triggers a reload that creates "New Fee #n" in its place.
    ''' </summary>
    Private Sub LoadAllFeesFromSelectedFeeGroup(ByVal AddNewFee As Boolean)

        ' GetFeeGroupID returns -1 when the combo text matches no cached group.
        Dim ListFeeGroupItems As List(Of FeeGroupItem) _
            = clsFees.GetListOfFeeGroupItems(GetFeeGroupID(cboFeeGroup.Text))
        Dim ListTempFeeGroupItems As List(Of FeeGroupItem) _
            = ListFeeGroupItems.FindAll(Function(x) x.InFeeTable1 = True)

        If ListTempFeeGroupItems.Count = 0 Then
            'This group has no fees in it. Add a new fee with default values
            ListFees = clsFees.GetListOfFees()
            ' ListFees was just refreshed, so the generated name is checked against current fee
            ' names.
            NewFeeCounter = GetUniqueNewFeeNumber(NEW_FEE, NewFeeCounter)

            'Add fee to database
            Dim FeeName As String = NEW_FEE & NewFeeCounter
            Dim xmlFeeItems As String = clsFees.SerialiseFeeItems(New List(Of FeeItem))
            ' The fee type string must match a Case label in CalculateFee; this one selects the
            ' trade value.
            AddFeeToDatabase(FeeName, "Transaction Value - Percentage Of Value", _
                             "Buy and Sell Transcations", xmlFeeItems)

            'Add fee group item to database
            AddFeeGroupItemToDB(FeeName, True)

            'Increment counter
            NewFeeCounter += 1

            'Update temp list
            ListFeeGroupItems = clsFees.GetListOfFeeGroupItems(GetFeeGroupID(cboFeeGroup.Text))
            ' Re-reading picks up the new link row together with its database ID, which fills the
            ' hidden item ID column.
            ListTempFeeGroupItems = ListFeeGroupItems.FindAll(Function(x) x.InFeeTable1 = True)

        End If

        ' Refreshed so the combo items include any new fee and GetFeeID can resolve it.
        ListFees = clsFees.GetListOfFees()

        'Add data to top table
        PopulateFeesComboList(gridFeeTable1, ListTempFeeGroupItems, ListFees)

        'Add data to bottom table
        ListTempFeeGroupItems = ListFeeGroupItems.FindAll(Function(x) x.InFeeTable1 = False)
        ' The bottom grid uses the same fetched list, filtered for items with InFeeTable1 False.
        PopulateFeesComboList(gridFeeTable2, ListTempFeeGroupItems, ListFees)

        'Enable or disable buttons
        EnableDisableGridButtons()

    End Sub

#End Region

#Region "Add Combo Box To Grid Table and Populate It"

    ''' <summary>
    ''' Rebuilds the three columns on every call and then adds one row per item. The combo column
    ''' offers every fee name, and each row's cell is set to the item's fee name.
    ''' </summary>
    Private Sub PopulateFeesComboList(ByVal grid As DataGridView, _
                                ByVal ListFeeGroupItems As List(Of FeeGroupItem), _
                                ByVal ListFees As List(Of Fee))

        ' When columns exist, all three named columns are expected to be present, since Remove is
        ' called by name.
        If grid.Columns.Count > 0 Then
            grid.Columns.Remove(FEE_NAME_COLUMN)
            grid.Columns.Remove(GROUP_FEE_ITEM_ID_COLUMN)
            grid.Columns.Remove(FEE_ID_COLUMN)
        End If

        'Create combo box colunn
        Dim col As New DataGridViewComboBoxColumn
        col.HeaderText = "Fee Name"
        col.Name = FEE_NAME_COLUMN
        col.Width = 225
        col.SortMode = DataGridViewColumnSortMode.NotSortable

        'Add all the fees to the combo box
        For Each Fee As Fee In ListFees
            ' The cell values set below are expected to be among these names for the combo cells
            ' to display them.
            col.Items.Add(Fee.FeeName)
        Next
        grid.Columns.Add(col)

        ' Hidden columns carry the link row ID and the fee ID, so handlers can update or look up
        ' fees without searching by name.
        Dim colGroupFeeID As New DataGridViewTextBoxColumn
        colGroupFeeID.HeaderText = GROUP_FEE_ITEM_ID_COLUMN
        colGroupFeeID.Name = GROUP_FEE_ITEM_ID_COLUMN
        colGroupFeeID.Width = 100
        grid.Columns.Add(colGroupFeeID)

        Dim colFeeID As New DataGridViewTextBoxColumn
        colFeeID.HeaderText = FEE_ID_COLUMN
        colFeeID.Name = FEE_ID_COLUMN
        colFeeID.Width = 100
        grid.Columns.Add(colFeeID)

        grid.Columns(GROUP_FEE_ITEM_ID_COLUMN).Visible = False
        grid.Columns(FEE_ID_COLUMN).Visible = False

        'Select the correct fee for each row in the combo box
        For Each FeeGroupItem As FeeGroupItem In ListFeeGroupItems

            grid.Rows.Add()
            ' With AllowUserToAddRows off, the row just added is the last one.
            Dim row As DataGridViewRow = grid.Rows(grid.Rows.Count - 1)
            row.Cells(FEE_NAME_COLUMN).Value = FeeGroupItem.FeeName
            row.Cells(GROUP_FEE_ITEM_ID_COLUMN).Value = FeeGroupItem.ID
            row.Cells(FEE_ID_COLUMN).Value = FeeGroupItem.FeeID

        Next

    End Sub

    ''' <summary>
    ''' Sets the hover text for the group buttons and for the top and bottom grid buttons.
    ''' </summary>
    Private Sub AddPictureToolTips()

        ToolTip1.SetToolTip(picAddGroup, "Add a fee group")
        ToolTip1.SetToolTip(picEditGroup, "Rename fee group")
        ToolTip1.SetToolTip(picDeleteGroup, "Delete fee group")

        ToolTip1.SetToolTip(picCopy, "Copy a fee")
        ToolTip1.SetToolTip(picEdit, "Edit a fee")
        ToolTip1.SetToolTip(picAdd, "Add a fee")
        ToolTip1.SetToolTip(picRemove, "Remove a fee")
        ToolTip1.SetToolTip(picDelete, "Delete a fee")

        ToolTip1.SetToolTip(picCopyBottom, "Copy a fee")
        ToolTip1.SetToolTip(picEditBottom, "Edit a fee")
        ToolTip1.SetToolTip(picAddBottom, "Add a fee")
        ToolTip1.SetToolTip(picRemoveBottom, "Remove a fee")
        ToolTip1.SetToolTip(picDeleteBottom, "Delete a fee")

    End Sub

#End Region

#Region "Add/Remove Fee From Fee Group"

    ''' <summary>
    ''' Probes upward from CurrentNumber until the name is absent from ListFees. For example, if
    ''' "New Fee #1" and "New Fee #2" exist and CurrentNumber is 1, the checks hit 1 and 2 and
    ''' return 3.
    ''' </summary>
    Private Function GetUniqueNewFeeNumber(ByVal FeeName As String, ByVal CurrentNumber As Integer) As Integer
        Dim Fee As Fee = ListFees.Find(Function(x) x.FeeName = FeeName & CurrentNumber)
        Do While Not Fee Is Nothing
            'Not a unique fee name
            CurrentNumber += 1
            Fee = ListFees.Find(Function(x) x.FeeName = FeeName & CurrentNumber)
        Loop
        Return CurrentNumber
    End Function

    ''' <summary>
    ''' Looks up the fee ID by name and inserts a link row for the selected group. Single quotes are
    ''' doubled so a name containing an apostrophe stays inside the SQL string literal.
    ''' </summary>
    Private Sub AddFeeGroupItemToDB(ByVal FeeName As String, ByVal InFeeTable1 As Boolean)
        Dim strSQL As String = "SELECT * FROM tblFees WHERE FeeName = '" & Replace(FeeName, "'", "''") & "'"
        Dim rs As DAO.Recordset = dbRalsaVel.OpenRecordset(strSQL)
        ' Stays -1 when no fee has this name, and -1 is then written as the FeeID.
        Dim FeeID As Integer = -1

        If Not rs.EOF Then
            FeeID = CType(rs.Fields("ID").Value, Integer)
        End If
        rs.Close()

        ' The Boolean is concatenated as the text True or False, and the group ID comes from the
        ' current combo text.
        strSQL = "INSERT INTO tblFeeGroupItems (FeeGroupID, FeeID, InFeeTable1)" _
            & " VALUES(" & GetFeeGroupID(cboFeeGroup.Text) & ", " & FeeID & ", " _
            & InFeeTable1 & ")"

        dbRalsaVel.Execute(strSQL)
    End Sub

    ''' <summary>
    ''' Passes the fee fields straight to clsFees.InsertFeeIntoDatabase.
    ''' </summary>
    Private Sub AddFeeToDatabase(ByVal FeeName As String, ByVal FeeType As String, _
                                                   ByVal TransactionType As String, _
                                                         ByVal XMLData As String)
        clsFees.InsertFeeIntoDatabase(FeeName, FeeType, TransactionType, XMLData)
    End Sub

    ''' <summary>
    ''' Returns the ID of the first cached group with this name, or -1 when none matches.
    ''' </summary>
    Private Function GetFeeGroupID(ByVal FeeGroupName As String) As Integer

        Dim FeeGroupID As Integer = -1
        Dim FeeGroup As FeeGroup = ListFeeGroups.Find(Function(x) x.FeeGroupName = FeeGroupName)
        If Not FeeGroup Is Nothing Then
            FeeGroupID = FeeGroup.ID
        End If

        Return FeeGroupID

    End Function

    ''' <summary>
    ''' Returns the ID of the first cached fee with this name, or -1 when none matches.
    ''' </summary>
    Private Function GetFeeID(ByVal FeeName As String) As Integer

        Dim FeeID As Integer = -1
        Dim Fee As Fee = ListFees.Find(Function(x) x.FeeName = FeeName)
        If Not Fee Is Nothing Then
            FeeID = Fee.ID
        End If

        Return FeeID

    End Function

    ''' <summary>
    ''' Points an existing link row at a different fee; both values are integers, so no quoting is
    ''' needed.
    ''' </summary>
    Private Sub UpdateFeeGroupItem(ByVal FeeID As Integer, ByVal FeeGroupItemID As Integer)
        Dim strSQL As String
        strSQL = "UPDATE tblFeeGroupItems SET FeeID = " & FeeID _
            & " WHERE ID = " & FeeGroupItemID

        dbRalsaVel.Execute(strSQL)
    End Sub

    Private Sub gridFeeTable1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridFeeTable1.EditingControlShowing
        'The problem here is that the combo box is populated when the fee group loads up.
        'When a switch is changed. It's index property is instantly changed and updates
        'the database. The solution is to limit the event to when a cell is in edit mode.
        Dim ComboBox As ComboBox = TryCast(e.Control, ComboBox)
        If ComboBox IsNot Nothing Then
            AddHandler ComboBox.SelectedIndexChanged, AddressOf Me.ComboBoxTopTable_SelectedIndexChanged
        End If
    End Sub

    Private Sub gridFeeTable2_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridFeeTable2.EditingControlShowing
        'The problem here is that the combo box is populated when the fee group loads up.
        'When a switch is changed. It's index property is instantly changed and updates
        'the database. The solution is to limit the event to when a cell is in edit mode.
        Dim ComboBox As ComboBox = TryCast(e.Control, ComboBox)
        If ComboBox IsNot Nothing Then
            AddHandler ComboBox.SelectedIndexChanged, AddressOf Me.ComboBoxBottomTable_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user picks a name in a top-grid combo. It resolves the name to an ID through
    ''' ListFees and stores it in the hidden FeeID cell, so copy, edit and calculate use the new
    ''' fee. It then updates the link row named in the hidden item ID cell.
    ''' </summary>
    Private Sub ComboBoxTopTable_SelectedIndexChanged(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs)
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        Dim FeeName As String = combo.Text

        If FeeName IsNot Nothing Then

            Dim FeeID As Integer = GetFeeID(FeeName)
            Dim row As DataGridViewRow = gridFeeTable1.CurrentRow
            Dim FeeGroupItemID As Integer = CType(row.Cells(GROUP_FEE_ITEM_ID_COLUMN).Value, Integer)

            row.Cells(FEE_ID_COLUMN).Value = FeeID

            UpdateFeeGroupItem(FeeID, FeeGroupItemID)

        End If

    End Sub

    ''' <summary>
    ''' Same as the top-table handler, but it reads the current row of the bottom grid.
    ''' </summary>
    Private Sub ComboBoxBottomTable_SelectedIndexChanged(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs)
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        Dim FeeName As String = combo.Text

        If FeeName IsNot Nothing Then

            Dim FeeID As Integer = GetFeeID(FeeName)
            Dim row As DataGridViewRow = gridFeeTable2.CurrentRow
            Dim FeeGroupItemID As Integer = CType(row.Cells(GROUP_FEE_ITEM_ID_COLUMN).Value, Integer)

            row.Cells(FEE_ID_COLUMN).Value = FeeID

            UpdateFeeGroupItem(FeeID, FeeGroupItemID)

        End If

    End Sub

    ''' <summary>
    ''' Disables everything and then re-enables by state. Adding needs only a selected group, while
    ''' copy, edit, remove and delete act on CurrentRow and so need at least one row in that grid.
    ''' </summary>
    Private Sub EnableDisableGridButtons()

        picEditGroup.Enabled = False
        picDeleteGroup.Enabled = False

        picCopy.Enabled = False
        picEdit.Enabled = False
        picAdd.Enabled = False
        picRemove.Enabled = False
        picDelete.Enabled = False

        picCopyBottom.Enabled = False
        picEditBottom.Enabled = False
        picAddBottom.Enabled = False
        picRemoveBottom.Enabled = False
        picDeleteBottom.Enabled = False

        ' Without a selected group, every button stays disabled.
        If cboFeeGroup.SelectedIndex = -1 Then Exit Sub

        picEditGroup.Enabled = True
        picDeleteGroup.Enabled = True
        picAdd.Enabled = True
        picAddBottom.Enabled = True

        If gridFeeTable1.Rows.Count > 0 Then
            picCopy.Enabled = True
            picEdit.Enabled = True
            picRemove.Enabled = True
            picDelete.Enabled = True
        End If

        If gridFeeTable2.Rows.Count > 0 Then
            picCopyBottom.Enabled = True
            picEditBottom.Enabled = True
            picRemoveBottom.Enabled = True
            picDeleteBottom.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each click resets the border set on MouseDown and then acts; the top-grid buttons pass True
    ''' to mark new links as InFeeTable1.
    ''' </summary>
    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        CopySelectedFee(gridFeeTable1, True)

    End Sub

    Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        EditSelectedFee(gridFeeTable1)

    End Sub

    Private Sub picAdd_Click(sender As Object, e As EventArgs) Handles picAdd.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        AddFeeToGrid(gridFeeTable1, True)

    End Sub

    Private Sub picRemove_Click(sender As Object, e As EventArgs) Handles picRemove.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        RemoveFeeFromGrid(gridFeeTable1)

    End Sub

    Private Sub picDelete_Click(sender As Object, e As EventArgs) Handles picDelete.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        DeleteFeeFromDatabase(gridFeeTable1)

    End Sub

    ''' <summary>
    ''' The bottom-grid buttons pass False, so new links land in the bottom table.
    ''' </summary>
    Private Sub picCopyBottom_Click(sender As Object, e As EventArgs) Handles picCopyBottom.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        CopySelectedFee(gridFeeTable2, False)

    End Sub

    Private Sub picEditBottom_Click(sender As Object, e As EventArgs) Handles picEditBottom.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        EditSelectedFee(gridFeeTable2)

    End Sub

    Private Sub picAddBottom_Click(sender As Object, e As EventArgs) Handles picAddBottom.Click
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        AddFeeToGrid(gridFeeTable2, False)

    End Sub

    Private Sub picRemoveBottom_Click(sender As Object, e As EventArgs) Handles picRemoveBottom.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        RemoveFeeFromGrid(gridFeeTable2)

    End Sub

    Private Sub picDeleteBottom_Click(sender As Object, e As EventArgs) Handles picDeleteBottom.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
        DeleteFeeFromDatabase(gridFeeTable2)

    End Sub

    ''' <summary>
    ''' After confirmation, finds the fee by its displayed name and deletes its link rows in every
    ''' group before deleting the fee row itself. The reload that follows may create a default fee
    ''' if the top grid is left empty.
    ''' </summary>
    Private Sub DeleteFeeFromDatabase(ByVal grid As DataGridView)
        If MessageBox.Show("This Fee may be allocated to a number of " _
                           & "Fee Groups. Do you wish to delete it perminately?",
                           "Delete Fee",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                           = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Get deleted fee
        Dim row As DataGridViewRow = grid.CurrentRow
        'Find Fee details in database
        Dim Fee As Fee = ListFees.Find(Function(x) x.FeeName = row.Cells(FEE_NAME_COLUMN).Value)

        If Not Fee Is Nothing Then
            Dim FeeGroupID As Integer = GetFeeGroupID(cboFeeGroup.Text)
            'Delete Fee from all Fee groups
            dbRalsaVel.Execute("DELETE FROM tblFeeGroupItems WHERE FeeID = " _
                                     & Fee.ID)
            'Delete fee from the database
            dbRalsaVel.Execute("DELETE FROM tblFees WHERE ID = " & Fee.ID)
        End If

        LoadAllFeesFromSelectedFeeGroup(False)

    End Sub

    ''' <summary>
    ''' Deletes only this group's link row, matched by item ID and group ID, and keeps the fee. The
    ''' grid row is removed in place without a reload, so the top grid can sit empty until the next
    ''' reload adds a default fee.
    ''' </summary>
    Private Sub RemoveFeeFromGrid(ByVal grid As DataGridView)

        'Get deleted fee
        Dim row As DataGridViewRow = grid.CurrentRow
        'Find Fee details in database
        Dim Fee As Fee = ListFees.Find(Function(x) x.FeeName = row.Cells(FEE_NAME_COLUMN).Value)

        If Not Fee Is Nothing Then
            Dim FeeGroupID As Integer = GetFeeGroupID(cboFeeGroup.Text)
            'Delete Fee from selected Fee group
            dbRalsaVel.Execute("DELETE FROM tblFeeGroupItems WHERE ID = " _
                                     & CType(row.Cells(GROUP_FEE_ITEM_ID_COLUMN).Value, Integer) & " AND FeeGroupID = " & FeeGroupID)
        End If

        'Delete fee from table
        grid.Rows.Remove(grid.CurrentRow)

        EnableDisableGridButtons()

    End Sub

    ''' <summary>
    ''' Follows the same insert sequence as the empty-group branch of
    ''' LoadAllFeesFromSelectedFeeGroup. It then reloads and moves the current cell to the last row
    ''' of the target grid.
    ''' </summary>
    Private Sub AddFeeToGrid(ByVal grid As DataGridView, ByVal FromTopFeeTable As Boolean)

        'Get unique fee name
        NewFeeCounter = GetUniqueNewFeeNumber(NEW_FEE, NewFeeCounter)

        'Add fee to database
        Dim xmlFeeItems As String = clsFees.SerialiseFeeItems(New List(Of FeeItem))
        AddFeeToDatabase(NEW_FEE & NewFeeCounter, "Transaction Value - Percentage Of Value", _
                         "Buy and Sell Transcations", xmlFeeItems)

        'Add fee group item to database
        AddFeeGroupItemToDB(NEW_FEE & NewFeeCounter, FromTopFeeTable)

        'Increment counter
        NewFeeCounter += 1

        LoadAllFeesFromSelectedFeeGroup(False)

        grid.CurrentCell = grid(0, grid.Rows.Count - 1)

    End Sub

    ''' <summary>
    ''' Names the copy "&lt;name&gt; - Copy #n", probing n from 1; if "Brokerage - Copy #1" exists,
    ''' the result is "Brokerage - Copy #2". It copies type, transaction type and XML items from the
    ''' cached fee and does not touch NewFeeCounter.
    ''' </summary>
    Private Sub CopySelectedFee(ByVal grid As DataGridView, ByVal FromTopFeeTable As Boolean)

        Dim row As DataGridViewRow = grid.CurrentRow

        'Get fee to copy
        Dim FeeName As String = row.Cells(FEE_NAME_COLUMN).Value
        Dim FeeID As Integer = row.Cells(FEE_ID_COLUMN).Value
        Dim RevisedFeeName_temp As Integer = 1

        'Get a unique new fee name
        RevisedFeeName_temp = GetUniqueNewFeeNumber(FeeName & COPY_NUMBER, RevisedFeeName_temp)

        Dim RevisedFeeName As String = FeeName & COPY_NUMBER & RevisedFeeName_temp

        ' The FeeID from the hidden cell must be present in ListFees for Fee to be non-Nothing.
        Dim Fee As Fee = GetSelectedFeeDetails(FeeID)

        'Add copied fee to database
        AddFeeToDatabase(RevisedFeeName, Fee.FeeType, Fee.TransactionType, Fee.XMLFeeItems)

        'Add fee group item to database
        AddFeeGroupItemToDB(RevisedFeeName, FromTopFeeTable)

        LoadAllFeesFromSelectedFeeGroup(False)

        grid.CurrentCell = grid(0, grid.Rows.Count - 1)

    End Sub

    ''' <summary>
    ''' Opens frmFee for the fee in the current row. Only on OK does it reload and restore the
    ''' current cell to the same row index; Using disposes the dialog either way.
    ''' </summary>
    Private Sub EditSelectedFee(ByVal grid As DataGridView)

        'Get selected row
        Dim row As DataGridViewRow = grid.CurrentRow

        'Get selected Fee
        Dim CurrentRow As Integer = grid.CurrentCell.RowIndex
        Dim FeeID As String = row.Cells(FEE_ID_COLUMN).Value

        Using frm As New frmFee(FeeID)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            LoadAllFeesFromSelectedFeeGroup(False)
            grid.CurrentCell = grid(0, CurrentRow)

        End If
        End Using

    End Sub

    Private Function GetSelectedFeeDetails(ByVal FeeID As Integer) As Fee

        Dim Fee As Fee = ListFees.Find(Function(x) x.ID = FeeID)
        Return Fee

    End Function

#End Region

#Region "Add/Edit/Delete Fee Groups"

    ''' <summary>
    ''' On Cancel the sub exits and Using still disposes the dialog. Otherwise the groups are
    ''' reloaded and the entered name is selected if it is now in the list.
    ''' </summary>
    Private Sub picAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAddGroup.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)

        'Create a new fee group name
        Using frm As New frmFeeNameEditor(FORM_TITLE_NEW, _
                                        CONTROL_TITLE_NEW, _
                                        Enumerators.OperationType.AddNewFeeGroup, _
                                        ERROR_TEXT, "")

        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        LoadFeeGroups(frm.txtName.Text)
        End Using

    End Sub

    ''' <summary>
    ''' Passes the current group name to the editor, then reloads and selects the name entered.
    ''' </summary>
    Private Sub picEditGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEditGroup.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)

        'Edit fee group name
        Using frm As New frmFeeNameEditor(FORM_TITLE_RENAME, _
                                        CONTROL_TITLE_RENAME, _
                                        Enumerators.OperationType.EditExistingFeeGroup, _
                                        ERROR_TEXT, cboFeeGroup.Text)

        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        LoadFeeGroups(frm.txtName.Text)
        End Using

    End Sub

    ''' <summary>
    ''' Deletes the group row and then its link rows, leaving the fees in tblFees. The combo text
    ''' must match a cached group for FeeGroup to be non-Nothing.
    ''' </summary>
    Private Sub picDeleteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeleteGroup.Click

        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)

        If cboFeeGroup.Items.Count = 0 Then Exit Sub

        If MessageBox.Show("This Fee group may be allocated to a portfolio. " _
                           & "Do you wish to delete it perminately?",
                           "Delete Fee Group",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                           = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim FeeGroup As FeeGroup = ListFeeGroups.Find(Function(x) x.FeeGroupName = cboFeeGroup.Text)
        dbRalsaVel.Execute("DELETE FROM tblFeeGroups WHERE ID = " & FeeGroup.ID)
        dbRalsaVel.Execute("DELETE FROM tblFeeGroupItems WHERE FeeGroupID = " & FeeGroup.ID)
        ' An empty highlight selects the first remaining group, if any.
        LoadFeeGroups("")
        EnableDisableGridButtons()
        MessageBox.Show("Fee Group deleted", "Fee Group Deleted", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#End Region

#Region "Remove All Grid Rows"

    ''' <summary>
    ''' Removes from the last index down so earlier indexes stay valid; with three rows it removes
    ''' 2, 1, then 0.
    ''' </summary>
    Private Sub RemoveGridRows(ByVal grid As DataGridView)

        For RowIndex As Integer = grid.Rows.Count - 1 To 0 Step -1
            grid.Rows.RemoveAt(RowIndex)
        Next

    End Sub

#End Region

#Region "Sets Picture Box Border"

    ''' <summary>
    ''' MouseDown sets Fixed3D for a pressed look, and MouseLeave and each click reset the border to
    ''' None.
    ''' </summary>
    Private Sub AddRemovePictureBoxBorder(ByVal pic As PictureBox, ByVal theBorder As BorderStyle)

        pic.BorderStyle = theBorder

    End Sub

    ''' <summary>
    ''' Each button's MouseDown handler applies the pressed border.
    ''' </summary>
    Private Sub picAddGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddGroup.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picEditGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picEditGroup.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picDeleteGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picDeleteGroup.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picCopy_MouseDown(sender As Object, e As MouseEventArgs) Handles picCopy.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picEdit_MouseDown(sender As Object, e As MouseEventArgs) Handles picEdit.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picAdd_MouseDown(sender As Object, e As MouseEventArgs) Handles picAdd.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picRemove_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemove.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picDelete_MouseDown(sender As Object, e As MouseEventArgs) Handles picDelete.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picCopyBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picCopyBottom.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picEditBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picEditBottom.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picAddBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picAddBottom.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picRemoveBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picRemoveBottom.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub

    Private Sub picDeleteBottom_MouseDown(sender As Object, e As MouseEventArgs) Handles picDeleteBottom.MouseDown
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.Fixed3D)
    End Sub


    ''' <summary>
    ''' Each MouseLeave handler clears the pressed border when the pointer leaves without a click.
    ''' </summary>
    Private Sub picDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDelete.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picAddGroup_MouseLeave(sender As Object, e As EventArgs) Handles picAddGroup.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picEditGroup_MouseLeave(sender As Object, e As EventArgs) Handles picEditGroup.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picDeleteGroup_MouseLeave(sender As Object, e As EventArgs) Handles picDeleteGroup.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picCopy_MouseLeave(sender As Object, e As EventArgs) Handles picCopy.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picEdit_MouseLeave(sender As Object, e As EventArgs) Handles picEdit.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picAdd_MouseLeave(sender As Object, e As EventArgs) Handles picAdd.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picRemove_MouseLeave(sender As Object, e As EventArgs) Handles picRemove.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub


    Private Sub picCopyBottom_MouseLeave(sender As Object, e As EventArgs) Handles picCopyBottom.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picEditBottom_MouseLeave(sender As Object, e As EventArgs) Handles picEditBottom.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picAddBottom_MouseLeave(sender As Object, e As EventArgs) Handles picAddBottom.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picRemoveBottom_MouseLeave(sender As Object, e As EventArgs) Handles picRemoveBottom.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub

    Private Sub picDeleteBottom_MouseLeave(sender As Object, e As EventArgs) Handles picDeleteBottom.MouseLeave
        AddRemovePictureBoxBorder(DirectCast(sender, PictureBox), BorderStyle.None)
    End Sub


#End Region

#Region "Calculate Fee"

    ''' <summary>
    ''' Shows TestFees modally and then reads its three text boxes. The bottom total is a fallback,
    ''' not an addition: top 5 and bottom 12.5 gives 5, while top 0 and bottom 12.5 gives 12.5.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim TestFees As New TestFees
        TestFees.ShowDialog()
        Dim TradeValue As Double = modUtil.CnvtTextToDouble(TestFees.txtTradeValue.Text)
        Dim Quantity As Double = modUtil.CnvtTextToDouble(TestFees.txtQuantity.Text)
        Dim StockPrice As Double = modUtil.CnvtTextToDouble(TestFees.txtStockPrice.Text)

        'Get a list of fees
        ListFees = clsFees.GetListOfFees()

        Dim TotalFeeAmount As Double = 0

        'Calculate all fees in top table
        TotalFeeAmount = CalculateFee(gridFeeTable1, TradeValue, Quantity, StockPrice)

        'If fee is zero, then test bottom table
        If TotalFeeAmount <= 0 Then
            'Calculate all fees in bottom table
            TotalFeeAmount = CalculateFee(gridFeeTable2, TradeValue, Quantity, StockPrice)
        End If

        ' The text box values are read above, before the dialog is disposed.
        TestFees.Dispose()
        TestFees = Nothing

        MessageBox.Show("Total fees = $" & TotalFeeAmount)

        'Objects cleaned up when Garbge Collector deals with it.

    End Sub

    ''' <summary>
    ''' For each row, takes the fee ID from the hidden cell, loads the cached fee and deserialises
    ''' its items. It picks the input value by fee type and adds FeeCalculator's result to TotalFee,
    ''' which starts at 0.
    ''' </summary>
    Private Function CalculateFee(ByVal grid As DataGridView, _
                                  ByVal TradeValue As Double, _
                                  ByVal Quantity As Double, _
                                  ByVal StockPrice As Double) As Double

        'Add all fees for the table
        Dim FeeCalculator As New MoneyManagement.FeeCalculator
        Dim TotalFee As Double

        For Each FeeGroupItem As DataGridViewRow In grid.Rows

            Dim FeeID As Integer = FeeGroupItem.Cells(FEE_ID_COLUMN).Value

            'Get the selected Fee's XML data
            Dim Fee As Fee = GetSelectedFeeDetails(FeeID)

            'Get fee items
            Dim FeeItems As List(Of FeeItem) = clsFees.DeserialiseFeeItems(Fee.XMLFeeItems)

            Dim SelectedValue As Double = 0
            ' The labels must equal the stored FeeType text as written, such as "Percentage Of" in
            ' the first label and "Percentage of" in the third; any other type leaves
            ' SelectedValue at 0.
            Select Case Fee.FeeType

                Case "Transaction Value - Percentage Of Value"
                    SelectedValue = TradeValue
                Case "Units Traded - Per Unit"
                    SelectedValue = Quantity
                Case "Unit Price - Percentage of Value", "Unit Price - Per Unit"
                    SelectedValue = StockPrice

            End Select

            ' The trade value is passed alongside the selected value whatever the fee type.
            TotalFee += CType(FeeCalculator.CalculateFee(SelectedValue, TradeValue, FeeItems), Double)

        Next

        FeeCalculator = Nothing

        Return TotalFee

    End Function

#End Region

End Class
