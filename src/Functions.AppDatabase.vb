' Module-level helpers for the shared DAO database in dbRalsaVel. They open and upgrade it, let
' the user pick and check its file, and read or delete trade and hedge rows, mostly filtered by
' tPortSettings.PortfolioID. Startup runs CheckDBIsOK, which calls OpenAppDatabase to replace
' dbRalsaVel and run the schema upgrade steps. Only when that succeeds does CheckDBIsOK store the
' folder and file name in g_sDBLocation and g_sDBName, which OpenAppDatabase uses later to fall
' back to the previous file. The query helpers expect dbRalsaVel to be open already. NextTempFile
' numbers the CSV exports in a temp folder, ExportListViewToCSV writes them, and DeleteTempFiles
' removes the folder and all of them.
Imports EntityLayerTM
Imports System.IO

Partial Module Functions

    ''' <summary>
    ''' Fills tTransactions with every row of tblAllTrades, in date order and then by transaction
    ''' type, with no portfolio filter. If the table has no rows, the array is left as the caller
    ''' passed it.
    ''' </summary>
    Public Sub GetAllPortTrans(ByRef tTransactions() As UDTAllTransactions)

        Dim rsRecords As DAO.Recordset
        Dim sSQL As String
        Dim lCount As Integer

        Try
            sSQL = "SELECT * FROM tblAllTrades ORDER BY Date, TransType"

            rsRecords = dbRalsaVel.OpenRecordset(sSQL)

            Do While rsRecords.EOF = False

                ' The array is sized once, on the first row. DAO only reports an accurate
                ' RecordCount after MoveLast, so the code moves to the end and then back to the
                ' first row before reading.
                If lCount = 0 Then
                    rsRecords.MoveLast()
                    ReDim tTransactions(rsRecords.RecordCount - 1)
                    rsRecords.MoveFirst()
                End If

                tTransactions(lCount).dDate = rsRecords.Fields("Date").Value
                ' Null numeric columns become 0, so the arithmetic further down never meets
                ' DBNull.
                tTransactions(lCount).fMargin = If(IsDBNull(rsRecords.Fields("Margin").Value), 0, rsRecords.Fields("Margin").Value)
                tTransactions(lCount).fMVR = If(IsDBNull(rsRecords.Fields("MVR").Value), 0, rsRecords.Fields("MVR").Value)
                tTransactions(lCount).fPrice = If(IsDBNull(rsRecords.Fields("Price").Value), 0, rsRecords.Fields("Price").Value)
                tTransactions(lCount).lQty = If(IsDBNull(rsRecords.Fields("Qty").Value), 0, rsRecords.Fields("Qty").Value)
                tTransactions(lCount).sCode = rsRecords.Fields("Code").Value
                tTransactions(lCount).fBrokerage = If(IsDBNull(rsRecords.Fields("BROKERAGE").Value), 0, rsRecords.Fields("BROKERAGE").Value)
                tTransactions(lCount).lBuyID = rsRecords.Fields("ID").Value
                ' EntryRisk and Interest are assigned only when not null, so a null keeps whatever
                ' value that element already held.
                If IsDBNull(rsRecords.Fields("EntryRisk").Value) = False Then tTransactions(lCount).lEntryRiskID = rsRecords.Fields("EntryRisk").Value

                ' Exposure is computed rather than read from the row: Qty 200 at Price 5.5 gives
                ' 1100. If either value was null it counts as 0, so exposure is 0.
                tTransactions(lCount).fExposure = tTransactions(lCount).lQty * tTransactions(lCount).fPrice
                If IsDBNull(rsRecords.Fields("Interest").Value) = False Then tTransactions(lCount).fInterest = rsRecords.Fields("Interest").Value
                tTransactions(lCount).sTransType = rsRecords.Fields("TransType").Value

                lCount = lCount + 1

                rsRecords.MoveNext()

            Loop

            rsRecords.Close()

        Catch ex As Exception
            ' On any error the user sees a message and the sub returns, possibly with the array
            ' only partly filled.
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetAllPortTrans of Module Functions" & vbNewLine & vbNewLine & _
                    "Please contact Contoso Analytics with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the ID of the first unsold tblBuys row for this share code in the current portfolio,
    ''' or -1 when there is none.
    ''' </summary>
    Public Function GetOpenBuyID(ByRef sCode As String) As Integer

        Dim rsRecords As DAO.Recordset
        Dim sSQL As String
        Dim lBuyID As Integer

        lBuyID = -1

        ' Single quotes in the code are doubled so the value stays inside the SQL string literal.
        ' Replace returns a new string, so the ByRef argument is not changed.
        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = FALSE " & _
                "AND ShareCode = '" & Replace(sCode, "'", "''") & "'"

        rsRecords = dbRalsaVel.OpenRecordset(sSQL)

        If rsRecords.EOF = False Then
            lBuyID = rsRecords.Fields("ID").Value
        End If
        rsRecords.Close()

        Return lBuyID

    End Function
    ''' <summary>
    ''' Deletes the whole temp export folder with its files and subfolders. Any error is silently
    ''' ignored. NextTempFile recreates the folder when it is needed next.
    ''' </summary>
    Public Sub DeleteTempFiles()

        Try

            Dim dirTemp As New DirectoryInfo(g_ALTALIXMyDocsFolder & "RalsaVel\Temp\")

            If dirTemp.Exists = True Then
                dirTemp.Delete(True)
            End If


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns one more than the highest number found in the temp folder's file names, so each
    ''' export gets a new name. The folder is created first if it is missing.
    ''' </summary>
    Public Function NextTempFile() As Integer

        Dim sText As String
        Dim sHold As String
        Dim CountChar As Integer
        Dim CheckChar As String
        Dim nextnum As Integer

        sText = ""
        sHold = ""
        nextnum = 0

        If System.IO.Directory.Exists(g_ALTALIXMyDocsFolder & "RalsaVel\Temp\") = False Then
            System.IO.Directory.CreateDirectory(g_ALTALIXMyDocsFolder & "RalsaVel\Temp\")
        End If

        'Gets each file in the folder
        sHold = Dir$(g_ALTALIXMyDocsFolder & "RalsaVel\Temp\")

        ' Get All the files held within a directory and 
        ' runs through them all until none are left 
        Do Until sHold = ""

            'Removes the ending from the file string 
            sText = Left$(sHold, Len(sHold) - 4)
            ' sHold is reused: once the extension is stripped it is cleared and then gathers the
            ' digits of this name. The Dir$() call at the end of the loop refills it with the next
            ' file name.
            sHold = ""

            'Gets each character of the filename to obtain the numeric digit 
            For CountChar = 1 To Len(sText)

                'gets the characters
                CheckChar = Mid$(sText, CountChar, 1)

                ' Every digit in the name is appended, even when the digits are not next to each
                ' other. For example, "exports12.csv" gives "12" and "a1b2.csv" also gives "12".
                If IsNumeric(CheckChar) = True Then
                    sHold = sHold & CheckChar
                End If

            Next

            ' Ensures the number is the highest number and doesn't repeat 
            ' itself when there is files with multiple numbers in,  
            ' as files won't be repeated use the highest number  
            If CnvtTextToInteger(sHold) >= nextnum Then
                ' Keeps the largest number seen so far. With exports3.csv and exports12.csv in the
                ' folder, nextnum ends at 12 and the function returns 13. An empty folder returns
                ' 1.
                nextnum = CnvtTextToInteger(sHold)
            End If

            'Gets the next filename
            sHold = Dir$()

        Loop

        nextnum = nextnum + 1

        Return nextnum

    End Function
    ''' <summary>
    ''' Writes the ListView to a new numbered CSV in the temp folder, after any summary lines held
    ''' in sSummary, and then opens the file through the shell. The progress bar advances one step
    ''' per row.
    ''' </summary>
    Public Sub ExportListViewToCSV(ByVal lv As ListView, ByVal pb As ProgressBar)

        Dim i, j As Integer
        Dim sText As String = ""
        Dim sColHeads As String = ""
        Dim sFileName As String
        Dim sItem As String
        Dim sCol As String

        sFileName = "exports"

        'Checks that temp file exists, if not create one
        If Not System.IO.Directory.Exists(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\") Then
            System.IO.Directory.CreateDirectory(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\")
        End If

        sFileName = sFileName & NextTempFile()

        ' The progress bar's Value is set to the row index, so its Maximum is the last index.
        ' Math.Max keeps it at 0 when the list is empty.
        pb.Maximum = Math.Max(0, lv.Items.Count - 1)

        'Export our file....
        Using sw As New System.IO.StreamWriter(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\" & sFileName & ".csv")

        'Export the chart summary if it exists
        If sSummary(0) <> "" Then

            ' Every summary line is written, followed by two blank lines that separate it from the
            ' table. This block only runs when the first summary entry is not empty.
            For i = 0 To UBound(sSummary)
                sw.WriteLine(sSummary(i))
            Next
            sw.WriteLine("")
            sw.WriteLine("")

        End If

        For j = 0 To lv.Columns.Count - 1

            sCol = lv.Columns(j).Text

            ' Columns are skipped by the same tests here and in the row loop below. This keeps
            ' each data cell under its header, so a change to one filter must be made to the other
            ' as well.
            If SkipColumn(sCol) = True Then
                Continue For
            End If

            If sCol.Trim = "" Then
                Continue For
            ElseIf sCol.Trim = "Cat" Then
                Continue For
            ElseIf sCol.Trim = "Entry Risk" Then
                Continue For
            Else
                sColHeads = sColHeads & "," & sCol
            End If

        Next

        ' Each column was added with a leading comma, so the first character is dropped. For
        ' example, ",Code,Qty" becomes "Code,Qty".
        sColHeads = sColHeads.Substring(1, sColHeads.Length - 1)
        sw.WriteLine(sColHeads)

        'Export the listview items details

        For i = 0 To lv.Items.Count - 1

            For j = 0 To lv.Columns.Count - 1

                sCol = lv.Columns(j).Text

                If SkipColumn(sCol) = True Then
                    Continue For
                End If

                If sCol.Trim = "" Then
                    Continue For
                ElseIf sCol.Trim = "Cat" Then
                    Continue For
                ElseIf sCol.Trim = "Entry Risk" Then
                    Continue For
                Else
                    sItem = lv.Items(i).SubItems(j).Text
                    ' Commas are removed from cell text rather than quoted, so a value such as
                    ' "1,250" is written as "1250" and does not split into two columns.
                    sItem = Replace$(sItem, ",", "")
                    sText = sText & "," & sItem
                End If
            Next

            ' Every 50 rows the UI message queue is pumped, so the progress bar repaints during
            ' long exports.
            If i Mod 50 = 0 Then
                Application.DoEvents()
            End If

            sText = sText.Substring(1, sText.Length - 1)
            sw.WriteLine(sText)
            sText = ""
            pb.Value = i

        Next i

        sw.Close()
        End Using
        ' The file is opened only after the Using block has closed the writer, so the contents are
        ' flushed to disk before another program reads them.
        WindowsShell.Open(g_ALTALIXMyDocsFolder & "\RalsaVel\Temp\" & sFileName & ".csv")

    End Sub
    ''' <summary>
    ''' Returns True and records the database folder and file name only when OpenAppDatabase
    ''' succeeds. On failure the function returns False by default, and at in-house startup the
    ''' splash form is switched to let the user choose a file.
    ''' </summary>
    Public Function CheckDBIsOK(ByRef bOnStartup As Boolean, ByRef sDBLocation As String) As Boolean

        If OpenAppDatabase(bOnStartup, sDBLocation) = False Then
            If bOnStartup = True And g_bInHouse = True Then
                With frmMainSplash
                    .lblMessage.Visible = True
                    .lblMessage.Text = "Please select a RalsaVel database."
                    .cmdDBLocation.Enabled = True
                    .cmdDBLocation.Visible = True
                End With
            End If
        Else
            ' split the location into the folder and the database file name
            Dim iFound As Short
            Dim sHold As String

            ' Finds the last backslash by searching the reversed path. For "C:\Data\TM.mdb" (14
            ' characters), the backslash is at position 7 of the reversed string, so iFound = 7.
            iFound = Len(sDBLocation) - InStr(1, StrReverse(sDBLocation), "\")

            ' With iFound = 7, the first 8 characters give the folder "C:\Data\", which keeps its
            ' trailing backslash. The remaining 6 characters give the file name "TM.mdb".
            sHold = Mid$(sDBLocation, 1, iFound + 1)
            g_sDBLocation = sHold

            sHold = Right$(sDBLocation, Len(sDBLocation) - iFound - 1)
            g_sDBName = sHold

            CheckDBIsOK = True

        End If

    End Function
    ''' <summary>
    ''' Opens the database at sDBLocation as the shared dbRalsaVel and runs every schema upgrade
    ''' step on it. Returns True only when all of them finish without an exception.
    ''' </summary>
    Public Function OpenAppDatabase(ByRef bOnStartup As Boolean, ByRef sDBLocation As String) As Boolean
        Dim bHold As Boolean
        Dim bThisUserWasOpen As Boolean
        Dim bNewOpened As Boolean

        Dim objDB As DAO.DBEngine
        objDB = New DAO.DBEngine
        Dim objReg As RegistryOperation
        objReg = New RegistryOperation

        Try

            If System.IO.File.Exists(sDBLocation) = False Then
                ' A missing file outside in-house mode clears the stored registry location and
                ' calls OnEnd. In both modes the function returns its default False.
                If g_bInHouse = False Then
                    MessageBox.Show("Could you not a database at the location:" & vbNewLine & vbNewLine & sDBLocation & vbNewLine & vbNewLine & _
                                "Please copy a GALDEVIO3 TradeMaster database to this location or reinstall the program.", "No Database Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    objReg.WriteValue(objReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseLocation", "")
                    objReg.WriteValue(objReg.HKeyCurrentUser, "GPS\StartUp", "DatabaseName", "")
                    OnEnd()
                End If
                Exit Function
            End If

            ' if it is open, close it so if the user selects the same database then
            ' the recordsets are refreshed
            If dbRalsaVel Is Nothing = False Then
                dbRalsaVel.Close()
                bThisUserWasOpen = True
            End If

            ' Select the chosen database 
            dbRalsaVel = objDB.OpenDatabase(sDBLocation, False, False)
            bNewOpened = True

            ' Update the database if required 
            Dim bUpdateDB As New ModifyTables

            ' Any exception from these upgrade steps falls into the Catch, which returns False
            ' even though dbRalsaVel now points at the new file.
            bUpdateDB.ChangeHedgeBuysMVRFieldType()
            bUpdateDB.UpdateCodeFieldLength()
            bUpdateDB.UpdateBuySellPyramidDateFieldNames()
            bUpdateDB.ModifySellPyramidSellField()
            bUpdateDB.ModifyTableAllTrades()
            bUpdateDB.AddMultiplierPerExchange()
            bUpdateDB.AddMarketIDToBuysTable()
            bUpdateDB.UpdateBuyShareNameFieldLength()
            bUpdateDB.AddBuyGenericSignal()
            bUpdateDB.AddNewGALDEVIOExitSignals()
            bUpdateDB.CreateMoneyManagementTable()
            bUpdateDB.CreateATRVERiskTables()
            bUpdateDB.CreateCoefficientsTable()
            bUpdateDB.AddMRSRSkipTradesFields()
            bUpdateDB.AddMMRiskFields()
            bUpdateDB.AddLiquidityMultipleField()
            bUpdateDB.AddLiquidityAndZeroDayFieldsToProspectsTable()
            bUpdateDB.UpdateMarketsTable()
            bUpdateDB.AddMaxMarketValueField()
            bUpdateDB.UpdateAutoCreateWatchList()
            bUpdateDB.AddFeeGroupTable()
            bUpdateDB.AddFeeGroupIemsTable()
            bUpdateDB.AddFeesTable()
            bUpdateDB.AddUSAMarketIDs()
            bUpdateDB.AddETFEntySignalTable()
            bUpdateDB.AddETFExitSignalTable()
            bUpdateDB.UpdatePortFolioProfileMoneyManagementField()
            bUpdateDB.UpdatePortFolioProfileMaxOpenPositions()
            bHold = True


        Catch ex As Exception
            ' Check if the database has been opened by another user
            If Err.Number = 3356 Then
                MessageBox.Show("The GALDEVIO3 TradeMaster database is already open. Please close the GALDEVIO3 TradeMaster database and then re-open the program.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure OpenAppDatabase" & vbNewLine & vbNewLine & _
                        "Please contact Contoso Analytics with this error message", MsgBoxStyle.Exclamation)
            End If

            If bThisUserWasOpen = True Then
                If bNewOpened = True Then dbRalsaVel.Close()
                ' This fallback runs only if a database was open before the call. g_sDBLocation
                ' and g_sDBName are still the previous file's values at this point, because
                ' CheckDBIsOK updates them only after a successful open.
                dbRalsaVel = objDB.OpenDatabase(g_sDBLocation & g_sDBName, True)
            End If

            bHold = False
        End Try

        Return bHold

    End Function
    ''' <summary>
    ''' Shows the splash form's file dialog, starting in the last database folder or in g_sAppData.
    ''' Returns the chosen path, or an empty string on cancel.
    ''' </summary>
    Public Function BrowseForDB() As String

        Dim OpenFileDialog1 As System.Windows.Forms.OpenFileDialog = frmSplash.OpenFileDialog1

        ' Assume cancel
        BrowseForDB = ""

        'Set the default file name
        If Trim$(g_sDBLocation) = "" Then
            OpenFileDialog1.InitialDirectory = g_sAppData
        Else
            OpenFileDialog1.InitialDirectory = g_sDBLocation
        End If
        OpenFileDialog1.Filter = "GALDEVIO3 TradeMaster Database (.mdb) |*.mdb"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Select GALDEVIO3 TradeMaster Database"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Callers split the path at its last backslash, so it is returned with backslashes.
            Return OpenFileDialog1.FileName.Replace(IO.Path.DirectorySeparatorChar, "\"c)
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Rejects blank names without a message, which is how a cancelled BrowseForDB arrives here.
    ''' Any other name must contain the literal searched for below, compared case-insensitively.
    ''' </summary>
    Public Function IsDBNameOK(ByRef sDatabaseName As String) As Boolean

        IsDBNameOK = False

        ' If you selected the cancel button then Ok is set to false

        If Trim$(sDatabaseName) = "" Then
            Exit Function
        End If

        ' If you chose a file that was not a DBName
        If InStr(1, sDatabaseName, "TradeMaster", CompareMethod.Text) = 0 Then
            MsgBox("The file selected is not a recognised GALDEVIO3 TradeMaster database." & vbNewLine & vbNewLine & _
                    "Please select a GALDEVIO3 TradeMaster database and try again.", MsgBoxStyle.Exclamation)
        Else
            IsDBNameOK = True
        End If

    End Function
    ''' <summary>
    ''' Loads the global settings and ends the program if that fails. Menu-dependent settings are
    ''' skipped when g_bBlankDB is set.
    ''' </summary>
    Public Sub GetRestOfSettings()


        Try

            If Not GetGlobalSettings() Then OnEnd() ' stops the program if something goes wrong
            If Not g_bBlankDB Then SetVariableMenuItems() ' sets all the misc. variables.

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure GetRestOfSettings of Form frmMainSplash" & _
                  vbNewLine & vbNewLine & "Please contact Contoso Analytics with this error message", MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Returns 100 minus the profile percentage that matches the flags given. For example, with
    ''' both flags set and MarketSectorRisk at 30, the result is 70. With neither flag the result is
    ''' 100.
    ''' </summary>
    Public Function GetRiskFromProfile(ByVal bSR As Boolean, ByVal bMR As Boolean) As Double

        GetRiskFromProfile = False

        If bSR = True And bMR = True Then
            Return 100 - tPortSettings.MarketSectorRisk
        ElseIf bSR = True Then
            Return 100 - tPortSettings.SectorRisk
        ElseIf bMR = True Then
            Return 100 - tPortSettings.MarketRisk
        Else
            Return 100
        End If

    End Function
    ''' <summary>
    ''' Returns 0 when the current portfolio has no open hedge. Otherwise it works from the first
    ''' open hedge row only.
    ''' </summary>
    Public Function OpenHedgePL() As Double

        Dim rs As DAO.Recordset
        Dim fCurrentVal As Double
        Dim fPL As Double
        Dim sSQL As String

        sSQL = "SELECT * FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If rs.EOF = False Then
            fCurrentVal = (rs.Fields("Quantity").Value * GetClosePrice(rs.Fields("AssetID").Value, ConvertNGDatabase(rs.Fields("DB").Value), False, Date.MinValue))
            ' Both branches give cost minus current value. For Quantity 100 at Price 10 (cost
            ' 1000), a close of 12 gives -200 and a close of 8 gives 200.
            If fCurrentVal > rs.Fields("Quantity").Value * rs.Fields("Price").Value Then

                fPL = (rs.Fields("Quantity").Value * rs.Fields("Price").Value) - fCurrentVal

            Else
                fPL = Math.Abs(fCurrentVal - (rs.Fields("Quantity").Value * rs.Fields("Price").Value))
            End If

        End If

        rs.Close()

        rs = Nothing
        Return fPL

    End Function

    ''' <summary>
    ''' True when the current portfolio has at least one hedge buy not yet fully sold. Otherwise the
    ''' function returns its default False.
    ''' </summary>
    Public Function OpenHedgeTrade() As Boolean

        Dim rs As DAO.Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblHedgeBuys WHERE AllSold = False AND PortfolioID = " & tPortSettings.PortfolioID
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If rs.EOF = False Then
            OpenHedgeTrade = True
        End If

        rs.Close()

        rs = Nothing

    End Function
    ''' <summary>
    ''' A database counts as blank when tblMiscEntries has no row with ID equal to PORTFOLIOKEY.
    ''' </summary>
    Public Function IsBlankDatabase() As Boolean

        Dim rs As DAO.Recordset
        Dim sSQL As String

        sSQL = "SELECT  * FROM tblMiscEntries WHERE ID = " & PORTFOLIOKEY

        rs = dbRalsaVel.OpenRecordset(sSQL)

        If rs.EOF = True Then
            IsBlankDatabase = True
        End If

        rs.Close()

        rs = Nothing


    End Function
    ''' <summary>
    ''' Resets tHedgeClosedTradeInfo and refills it from two aggregate queries over the current
    ''' portfolio's fully sold hedge trades. Fields with no data keep their default values.
    ''' </summary>
    Public Sub GetHedgeClosedSummary()

        Dim rs As DAO.Recordset
        Dim sSQL As String

        tHedgeClosedTradeInfo = Nothing

        ' TotalMargin divides by 100/MVR, which equals multiplying by MVR/100. For example,
        ' Quantity 100 at Price 10 with MVR 25 gives 250.
        sSQL = "SELECT Sum((Quantity * Price) - Brokerage) as TotalRisked, Sum(Interest) as TotalInterest, " & _
        "Sum((Quantity * Price) / (100/MVR)) as TotalMargin, Count(*) as TotalTrades FROM tblHedgeBuys " & _
        "WHERE AllSold = True AND PortfolioID = " & tPortSettings.PortfolioID

        rs = dbRalsaVel.OpenRecordset(sSQL)

        ' An aggregate query without GROUP BY always returns one row, so this read is safe. When
        ' nothing matches, TotalTrades is 0 and the fields stay at their defaults.
        If rs.Fields("TotalTrades").Value <> 0 Then
            tHedgeClosedTradeInfo.TotalTrades = rs.Fields("TotalTrades").Value
            tHedgeClosedTradeInfo.Risked = rs.Fields("TotalRisked").Value
            tHedgeClosedTradeInfo.MarginAllocated = rs.Fields("TotalMargin").Value
            If IsDBNull(rs.Fields("TotalInterest").Value) = False Then tHedgeClosedTradeInfo.Costs = rs.Fields("TotalInterest").Value
        End If

        rs.Close()

        ' Gets the total amount recaived from the sales.

        sSQL = "SELECT Sum((tblHedgeSells.Quantity * tblHedgeSells.Price)+ tblHedgeSells.Brokerage) as TotalReceived FROM tblhedgeBuys, " & _
                "tblHedgeSells WHERE tblHedgeBuys.AllSold = True AND tblHedgeSells.PortfolioID = " & tPortSettings.PortfolioID & _
                " AND tblHedgeSells.BuyID = tblHedgeBuys.ID"

        ' Sells are joined to their buys through BuyID. Received is left unset when the sum is
        ' null (no matching sells) or 0.
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If IsDBNull(rs.Fields("TotalReceived").Value) = False Then
            If rs.Fields("TotalReceived").Value <> 0 Then
                tHedgeClosedTradeInfo.Received = rs.Fields("TotalReceived").Value
            End If
        End If

        rs.Close()

    End Sub
    Public Function FileExists(ByVal FileName As String) As Boolean

        ' Returns True if "FileName" exists
        If System.IO.File.Exists(FileName) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' After the user confirms, deletes the buy and every pyramid, sell and prospect row linked to
    ''' it through BuyID. It then recalculates the portfolio value and rebuilds the holdings series
    ''' if auto-create is on. Returns False when the user answers No.
    ''' </summary>
    Public Function DeleteBuy(ByVal lBuyID As Integer, ByVal ShareCode As String) As Boolean

        Dim sSQL As String

        Select Case MsgBox("Do you wish to delete this Buy transaction for " & ShareCode & "?" & vbNewLine & vbNewLine & _
                             "Clicking Yes will also delete all future Pyramid and Sell transactions relating to this Buy.", _
                             MsgBoxStyle.YesNo + MsgBoxStyle.Question)

            Case MsgBoxResult.Yes

                sSQL = "DELETE FROM tblBuys WHERE ID = " & lBuyID
                dbRalsaVel.Execute(sSQL)

                sSQL = "DELETE FROM tblPyramids WHERE BuyID = " & lBuyID
                dbRalsaVel.Execute(sSQL)

                sSQL = "DELETE FROM tblSells WHERE BuyID = " & lBuyID
                dbRalsaVel.Execute(sSQL)

                sSQL = "DELETE FROM tblProspects WHERE BuyID = " & lBuyID
                dbRalsaVel.Execute(sSQL)

                MsgBox("Transaction deleted", MsgBoxStyle.Information)

                CalculatePortfolioValue()

                ' The series is rebuilt only after the deletes, so it reflects the remaining
                ' holdings.
                If tPortSettings.AutoCreateSeries = True Then CreateSeriesCurrentHoldings(False, False)

                Return True


            Case Else
                Return False

        End Select

    End Function

End Module
