''' <summary>
''' UI tests that drive the fee-group, fee, fee-name and fee-calculation dialogs through the
''' program's menus and forms, then check the message-box texts and the rows left in the database
''' file. Each test starts the program with StartProgram, queues a handler on a DialogSteps object
''' for each dialog it expects, then fires the click that opens the first one, and asserts
''' steps.Done afterwards. MessageBoxAnswerer collects the texts of message boxes and, where answers
''' are given, the buttons to press, in order. SetTier and NameGroup are shared helpers that fill a
''' fee's tier grid and a group's name dialog.
''' </summary>
<TestClass()> Public Class FeeTests

    ''' <summary>
    ''' Cells holds pairs of column name and value, so its length must be even: the loop steps by
    ''' two and writes Cells(i + 1) into column Cells(i) of row Row, e.g. ("Min", "19.95",
    ''' "Multiplier", "0.0011") sets two cells.
    ''' </summary>
    Private Shared Sub SetTier(ByVal frm As frmFee, ByVal Row As Integer, ByVal ParamArray Cells() As String)
        For i As Integer = 0 To Cells.Length - 1 Step 2
            frm.gridFeeItems.Rows(Row).Cells(Cells(i)).Value = Cells(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' File › Fee Groups adds a group, gives its default fee a tier, copies the fee and
    ''' calculates the fee of a trade (both fees of the top table, raised to their minimum).
    ''' </summary>
    <TestMethod()> Public Sub FeeGroupWithTieredFeeCalculatesFee()
        Dim dbFile As String = StartProgram()
        Dim splash As New frmSplash
        Using answers As New MessageBoxAnswerer(), steps As New DialogSteps()
            steps.Then(Of frmFeeGroups)(Sub(f) DialogSteps.Click(f.picAddGroup)) _
                .Then(Of frmFeeNameEditor)(Sub(f)
                                               f.txtName.Text = "Broker"
                                               DialogSteps.Click(f.btnOK)
                                           End Sub) _
                .Then(Of frmFeeGroups)(Sub(f) DialogSteps.Click(f.picEdit)) _
                .Then(Of frmFee)(Sub(f)
                                     f.txtFeeName.Text = "Brokerage"
                                     DialogSteps.Click(f.picAdd)
                                     ' For a trade value of 10000 the multiplier gives 10000 ×
                                     ' 0.0011 = 11, which is below the 19.95 minimum, so this fee
                                     ' is expected to come to 19.95.
                                     SetTier(f, 0, "Min", "19.95", "Multiplier", "0.0011")
                                     DialogSteps.Click(f.btnOK)
                                 End Sub) _
                .Then(Of frmFeeGroups)(Sub(f)
                                           DialogSteps.Click(f.picCopy)
                                           ' picCopy adds a second fee to the top table, named
                                           ' "Brokerage - Copy #1", and Button1 then opens the
                                           ' TestFees dialog handled next.
                                           DialogSteps.Click(f.Button1)
                                       End Sub) _
                .Then(Of TestFees)(Sub(f)
                                       f.txtTradeValue.Text = "10000"
                                       DialogSteps.Click(f.btnCalc)
                                   End Sub) _
                .Then(Of frmFeeGroups)(Sub(f) DialogSteps.Click(f.btnClose))
            ' The menu click opens Fee Groups, and the handlers queued above are expected to run
            ' in order while it is open.
            splash.menuFeeGroups.PerformClick()
            Assert.IsTrue(steps.Done)
            ' Both top-table fees are raised to their 19.95 minimum, so 19.95 + 19.95 gives the
            ' single message "Total fees = $39.9".
            CollectionAssert.AreEqual({"Total fees = $39.9"}, answers.Texts)
        End Using
        splash.Dispose()
        Assert.AreEqual("Broker", ReadValue(dbFile, "SELECT FeeGroupName FROM tblFeeGroups"))
        ' The original fee and its copy must both be in the top table, and both must carry the
        ' 0.0011 multiplier in their XML.
        Assert.AreEqual(2L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroupItems i JOIN tblFees f ON f.ID = i.FeeID WHERE i.InFeeTable1 AND f.FeeName LIKE 'Brokerage%' AND f.XMLFeeItems LIKE '%<FeeMultiplier>0.0011</FeeMultiplier>%'"))
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFees WHERE FeeName = 'Brokerage - Copy #1'"))
    End Sub

    ''' <summary>
    ''' Every picture button of File › Fee Groups shows an image, so the user can see it.
    ''' </summary>
    <TestMethod()> Public Sub FeeGroupButtonsShowAnImage()
        StartProgram()
        Dim splash As New frmSplash
        Dim blank As String = Nothing
        Using steps As New DialogSteps()
            steps.Then(Of frmFeeGroups)(Sub(f)
                                           ' Controls holds only the form's direct children, so
                                           ' only those picture boxes are checked. The names of
                                           ' any without an image are joined, so a failure lists
                                           ' them.
                                           blank = String.Join(",", f.Controls.OfType(Of PictureBox).Where(Function(p) p.Image Is Nothing).Select(Function(p) p.Name))
                                           DialogSteps.Click(f.btnClose)
                                       End Sub)
            splash.menuFeeGroups.PerformClick()
            Assert.IsTrue(steps.Done)
        End Using
        splash.Dispose()
        ' An empty string means every picture box that was checked had an image.
        Assert.AreEqual("", blank)
    End Sub

    ''' <summary>
    ''' Each item of the Brokerage menu opens the TestFees dialog, which Calculate Fee closes.
    ''' </summary>
    <TestMethod()> Public Sub BrokerageMenuOpensTestFees()
        StartProgram()
        Dim splash As New frmSplash
        ' Each drop-down item gets its own DialogSteps, and item.Text in the assert names the item
        ' whose dialog did not run its handler.
        For Each item As ToolStripMenuItem In splash.BrokerageToolStripMenuItem.DropDownItems
            Using steps As New DialogSteps()
                steps.Then(Of TestFees)(Sub(f) DialogSteps.Click(f.btnCalc))
                item.PerformClick()
                Assert.IsTrue(steps.Done, item.Text)
            End Using
        Next
        ' Clicking Calculate Fee must leave no TestFees form open.
        Assert.AreEqual(0, Application.OpenForms.OfType(Of TestFees).Count)
        splash.Dispose()
    End Sub

    ''' <summary>
    ''' Queues a handler for the name editor. If the editor is still visible after OK, the name was
    ''' refused, so the error shown beside the text box is added to Errors and Cancel closes the
    ''' dialog. An accepted name adds nothing to Errors.
    ''' </summary>
    Private Shared Sub NameGroup(ByVal steps As DialogSteps, ByVal Name As String, ByVal Errors As List(Of String))
        steps.Then(Of frmFeeNameEditor)(Sub(f)
                                            f.txtName.Text = Name
                                            DialogSteps.Click(f.btnOK)
                                            If f.Visible Then
                                                Errors.Add(f.ErrorProvider1.GetError(f.txtName))
                                                DialogSteps.Click(f.btnCancel)
                                            End If
                                        End Sub)
    End Sub

    ''' <summary>
    ''' Groups: an empty or taken name is refused with the editor's own error, a group is
    ''' renamed, and deleting it (after Yes) removes it with its items.
    ''' </summary>
    <TestMethod()> Public Sub GroupNamesAreCheckedRenamedAndDeleted()
        Dim dbFile As String = StartProgram()
        Dim frm As New frmFeeGroups
        Dim errors As New List(Of String)
        frm.Show()
        Using answers As New MessageBoxAnswerer("Yes", "OK"), steps As New DialogSteps()
            ' Each queued name is used by the click that follows it: " " is refused as empty,
            ' "Alpha" is added, " alpha " is refused as taken even though its case and spaces
            ' differ, and "Beta" renames the group.
            NameGroup(steps, " ", errors)
            DialogSteps.Click(frm.picAddGroup)
            NameGroup(steps, "Alpha", errors)
            DialogSteps.Click(frm.picAddGroup)
            NameGroup(steps, " alpha ", errors)
            DialogSteps.Click(frm.picAddGroup)
            NameGroup(steps, "Beta", errors)
            DialogSteps.Click(frm.picEditGroup)
            Assert.IsTrue(steps.Done)
            CollectionAssert.AreEqual({"Please enter a Fee Group", "Fee Group name already exists"}, errors)
            Assert.AreEqual("Beta", frm.cboFeeGroup.Text)
            ' Only one group is left, so group_concat returns just its name.
            Assert.AreEqual("Beta", ReadValue(dbFile, "SELECT group_concat(FeeGroupName) FROM tblFeeGroups"))
            ' The one remaining group holds a single item, its default fee.
            Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroupItems"))

            DialogSteps.Click(frm.picDeleteGroup)
            ' The answerer presses Yes for the confirmation and then OK for the notice, in that
            ' order.
            CollectionAssert.AreEqual({"This Fee group may be allocated to a portfolio. Do you wish to delete it perminately?", "Fee Group deleted"}, answers.Texts)
        End Using
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroups"))
        Assert.AreEqual(0L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroupItems"))
        ' With no group left, adding a fee is disabled.
        Assert.IsFalse(frm.picAdd.Enabled)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Fee tiers: an empty fee name and overlapping or open-ended middle tiers are refused with
    ''' the fee form's own messages; the corrected tiers are saved as the fee's XML.
    ''' </summary>
    <TestMethod()> Public Sub FeeTiersAreCheckedBeforeSaving()
        Dim dbFile As String = StartProgram()
        Dim frm As New frmFeeGroups
        frm.Show()
        Using answers As New MessageBoxAnswerer(), steps As New DialogSteps()
            NameGroup(steps, "Broker", New List(Of String))
            DialogSteps.Click(frm.picAddGroup)
            steps.Then(Of frmFee)(Sub(f)
                                      ' Each OK below except the last should be refused: first for
                                      ' the empty name, then because row 0 has no 'To', then
                                      ' because row 1 starts at 1000, which is not greater than
                                      ' row 0's 'To' of 1000. From 1000.01 is accepted.
                                      f.txtFeeName.Text = ""
                                      DialogSteps.Click(f.btnOK)
                                      f.txtFeeName.Text = "Tiered"
                                      DialogSteps.Click(f.picAdd)
                                      DialogSteps.Click(f.picAdd)
                                      SetTier(f, 0, "Min", "10", "Multiplier", "0.002")
                                      SetTier(f, 1, "From", "1000", "Multiplier", "0.001")
                                      DialogSteps.Click(f.btnOK)
                                      SetTier(f, 0, "To", "1000")
                                      DialogSteps.Click(f.btnOK)
                                      SetTier(f, 1, "From", "1000.01")
                                      DialogSteps.Click(f.btnOK)
                                  End Sub)
            DialogSteps.Click(frm.picEdit)
            Assert.IsTrue(steps.Done)
            CollectionAssert.AreEqual({"Please enter a fee name", "Only the last row can have an empty 'To' value",
                                       "Each 'From' value must be greater than the previous rows 'To' value"}, answers.Texts)
        End Using
        Dim xml As String = CStr(ReadValue(dbFile, "SELECT XMLFeeItems FROM tblFees WHERE FeeName = 'Tiered'"))
        Assert.AreEqual(2, clsFees.DeserialiseFeeItems(xml).Count)
        ' FeeFrom is compared as the text "1000.01".
        Assert.AreEqual("1000.01", clsFees.DeserialiseFeeItems(xml)(1).FeeFrom)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Calculate Fee: when the top table's fees come to nothing the bottom table's are used
    ''' (here a per-unit fee on the quantity); Remove takes a fee's row out of the group only, Delete (after
    ''' Yes) out of the database, and an emptied top table gets a new default fee.
    ''' </summary>
    <TestMethod()> Public Sub BottomTableCountsWhenTopIsZeroAndFeesAreRemovedOrDeleted()
        Dim dbFile As String = StartProgram()
        Dim frm As New frmFeeGroups
        frm.Show()
        ' OK closes the "Total fees" message and Yes confirms the fee deletion.
        Using answers As New MessageBoxAnswerer("OK", "Yes"), steps As New DialogSteps()
            NameGroup(steps, "Broker", New List(Of String))
            DialogSteps.Click(frm.picAddGroup)
            DialogSteps.Click(frm.picAddBottom)
            steps.Then(Of frmFee)(Sub(f)
                                      f.cboFeeType.SelectedItem = "Units Traded - Per Unit"
                                      DialogSteps.Click(f.picAdd)
                                      ' A per-unit multiplier of 0.01 on a quantity of 1000 gives
                                      ' 1000 × 0.01 = 10. Because the top table's default fee
                                      ' comes to nothing, this is the "$10" expected below.
                                      SetTier(f, 0, "Multiplier", "0.01")
                                      DialogSteps.Click(f.btnOK)
                                  End Sub)
            DialogSteps.Click(frm.picEditBottom)
            steps.Then(Of TestFees)(Sub(f)
                                        f.txtTradeValue.Text = "5000"
                                        f.txtQuantity.Text = "1000"
                                        f.txtStockPrice.Text = "5"
                                        DialogSteps.Click(f.btnCalc)
                                    End Sub)
            DialogSteps.Click(frm.Button1)
            Assert.IsTrue(steps.Done)

            ' picRemoveBottom takes New Fee #2 out of the group but leaves it in tblFees.
            ' picDelete removes the top table's New Fee #1 from the database after Yes.
            DialogSteps.Click(frm.picRemoveBottom)
            DialogSteps.Click(frm.picDelete)
            CollectionAssert.AreEqual({"Total fees = $10", "This Fee may be allocated to a number of Fee Groups. Do you wish to delete it perminately?"}, answers.Texts)
        End Using
        ' tblFees keeps New Fee #2 and New Fee #3, the latter being the default fee created for
        ' the emptied top table.
        Assert.AreEqual("New Fee #2,New Fee #3", ReadValue(dbFile, "SELECT group_concat(FeeName) FROM (SELECT FeeName FROM tblFees ORDER BY ID)"))
        ' Only New Fee #3 is still linked to the group.
        Assert.AreEqual("New Fee #3", ReadValue(dbFile, "SELECT group_concat(f.FeeName) FROM tblFeeGroupItems i JOIN tblFees f ON f.ID = i.FeeID"))

        ' A second row given the same fee: Remove takes that row only, the first one stays.
        DialogSteps.Click(frm.picAdd)
        ' The added row's fee cell is put into edit mode so its combo box can be set to the fee
        ' the first row already uses. EndEdit commits the choice, which gives two group items for
        ' the same fee.
        frm.gridFeeTable1.BeginEdit(True)
        DirectCast(frm.gridFeeTable1.EditingControl, ComboBox).SelectedItem = "New Fee #3"
        frm.gridFeeTable1.EndEdit()
        Assert.AreEqual(2L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroupItems i JOIN tblFees f ON f.ID = i.FeeID WHERE f.FeeName = 'New Fee #3'"))
        DialogSteps.Click(frm.picRemove)
        ' Remove drops only the added row, so one link to New Fee #3 remains.
        Assert.AreEqual(1L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblFeeGroupItems i JOIN tblFees f ON f.ID = i.FeeID WHERE f.FeeName = 'New Fee #3'"))
        frm.Close()
    End Sub

End Class
