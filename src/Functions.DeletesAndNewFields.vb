' Shared helpers that read and change the DAO database dbRalsaVel, mostly scoped to the current
' portfolio held in tPortSettings. The delete routines ask the user to confirm, remove a pyramid
' or sell row, reopen the parent buy and then recalculate portfolio value. Each schema upgrade
' routine checks for one marker table or column and only adds columns and seeds defaults when it
' is absent, so a repeat call does nothing. Lookups return fallback values (-1, today, False) when
' no row matches. The totals helpers sum buy and pyramid cost for open or closed trades, and split
' open brokerage by trade risk ID.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic
Imports EntityLayerTM
Imports pdu.dataapi
Imports DAO
Imports System.IO
Imports System.Drawing.Printing

Partial Module Functions

    ''' <summary>
    ''' Returns True only when the user confirms and the pyramid row is deleted. Returns False on No
    ''' and changes nothing.
    ''' </summary>
    Public Function DeletePyramid(ByVal lPyramidID As Integer, ByVal ShareCode As String) As Boolean
        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim lBuyID As Integer

        ' The parent BuyID is read before the prompt, while the pyramid row still exists, so the
        ' buy can be updated after the delete.
        sSQL = "SELECT * FROM tblPyramids WHERE ID = " & lPyramidID
        rs = dbRalsaVel.OpenRecordset(sSQL)

        lBuyID = rs.Fields("BuyID").Value

        rs.Close()
        rs = Nothing

        If MsgBox("Do you wish to delete this Pyyramid transaction for " & ShareCode & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM tblPyramids WHERE ID = " & lPyramidID
            dbRalsaVel.Execute(sSQL)

            ' Removing a pyramid reopens its parent buy by clearing AllSold, whatever state the
            ' buy was in before.
            sSQL = "UPDATE tblBuys SET AllSold = False WHERE ID = " & lBuyID
            dbRalsaVel.Execute(sSQL)

            ' Every sell linked to the same buy is flagged IsLighten, not only one of them.
            sSQL = "UPDATE tblSells SET IsLighten = True WHERE BuyID = " & lBuyID
            dbRalsaVel.Execute(sSQL)

            MsgBox("Transaction deleted", MsgBoxStyle.Information)

            ' Portfolio value is recalculated only after all three statements have run, so it
            ' reflects the reopened buy.
            CalculatePortfolioValue()
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Works like DeletePyramid, but the prompt comes first and the sell row is read and deleted
    ''' through one recordset.
    ''' </summary>
    Public Function DeleteSell(ByVal lSellID As Integer, ByVal ShareCode As String) As Boolean
        Dim sSQL As String
        Dim rs As DAO.Recordset
        Dim lBuyID As Integer

        If MsgBox("Do you wish to delete this Sell transaction for " & ShareCode & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sSQL = "SELECT * FROM tblSells WHERE [ID] = " & lSellID

            rs = dbRalsaVel.OpenRecordset(sSQL)

            ' BuyID has to be copied before rs.Delete, because the current record is gone after
            ' the delete.
            lBuyID = rs.Fields("BuyID").Value
            rs.Delete()

            rs.Close()
            rs = Nothing

            sSQL = "UPDATE tblBuys SET AllSold = False WHERE ID = " & lBuyID
            dbRalsaVel.Execute(sSQL)

            sSQL = "UPDATE tblSells SET IsLighten = True WHERE BuyID = " & lBuyID
            dbRalsaVel.Execute(sSQL)

            MsgBox("Transaction Deleted", MsgBoxStyle.Information)

            CalculatePortfolioValue()

            ' Current-holdings series are rebuilt only when the portfolio setting asks for it, and
            ' only after the value has been recalculated.
            If tPortSettings.AutoCreateSeries Then CreateSeriesCurrentHoldings(False, False)

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' m_SortingColumn is state kept by the caller between clicks, and its header text carries a
    ''' two-character prefix ("&gt; " ascending, "&lt; " descending). Example: the first click on
    ''' Price gives "&gt; Price", ascending. A second click gives "&lt; Price", descending. A third
    ''' click gives "&gt; Price" again, because "&lt; " does not match the ascending test.
    ''' </summary>
    Public Sub SortListView(ByVal ColumnNumber As Integer, ByVal lv As ListView, ByRef m_SortingColumn As ColumnHeader)
        Dim new_sorting_column As ColumnHeader

        ' Get the new sorting column.
        new_sorting_column = lv.Columns(ColumnNumber)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        ' The old header's first two characters are stripped below, so this relies on that
        ' column's prefix having been added by this method.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = System.Windows.Forms.SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    ' Descending is chosen only when the same column is currently marked
                    ' ascending. Any other state sorts ascending.
                    sort_order = System.Windows.Forms.SortOrder.Descending
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = System.Windows.Forms.SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        ' The prefix is added to the newly chosen column, which becomes the stored column for the
        ' next call.
        If sort_order = System.Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        lv.ListViewItemSorter = New ListViewComparer(ColumnNumber, sort_order)

        ' Sort.
        lv.Sort()
    End Sub

    ''' <summary>
    ''' Matches on an exact name. If several portfolios share the name, the first row returned wins.
    ''' </summary>
    Public Function GetPortfolioID(ByVal PortfolioName As String) As Integer
        Dim sSQL As String
        Dim rs As DAO.Recordset

        ' Doubling apostrophes keeps a name such as O'Brien inside the SQL string literal.
        sSQL = "SELECT * FROM tblPortfolios WHERE Name = '" & Replace(PortfolioName, "'", "''") & "'"
        rs = dbRalsaVel.OpenRecordset(sSQL)

        If Not rs.EOF Then
            GetPortfolioID = rs.Fields("ID").Value
        Else
            ' -1 is the not-found value, so callers must check for it before using the ID.
            GetPortfolioID = -1
        End If
        rs.Close()

        Return GetPortfolioID

    End Function

    ''' <summary>
    ''' Returns the date of the earliest adjustment of TypeID 10 for the current portfolio.
    ''' </summary>
    Public Function GetPortfolioStartDate() As Date
        Dim sSQL As String
        Dim rs As DAO.Recordset

        'Get Date of first deposit
        GetPortfolioStartDate = New Date()

        ' ORDER BY Date puts the earliest row first, and only that first row is read.
        sSQL = "SELECT * FROM tblAdjustments WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND TypeID = 10 ORDER BY Date"
        rs = dbRalsaVel.OpenRecordset(sSQL)
        If Not rs.EOF Then
            GetPortfolioStartDate = rs.Fields("Date").Value
        Else
            ' With no matching adjustment, the start date falls back to today.
            GetPortfolioStartDate = Today.Date
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' BuyID is written only when an open buy exists, and otherwise keeps the caller's value. If
    ''' several open buys match, the first row returned is used.
    ''' </summary>
    Public Function IsOpenTrade(ByVal AssetID As Integer, ByRef BuyID As Integer) As Boolean
        Dim aDAOrs As DAO.Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AssetID = " & AssetID & " AND ALLSOLD = FALSE"

        aDAOrs = dbRalsaVel.OpenRecordset(sSQL)

        If Not aDAOrs.EOF Then
            ' Open means the buy row still has AllSold = False for this asset in the current
            ' portfolio.
            BuyID = aDAOrs.Fields("ID").Value
            IsOpenTrade = True
        Else
            IsOpenTrade = False
        End If
        aDAOrs.Close()
        aDAOrs = Nothing

        Return IsOpenTrade
    End Function

    ''' <summary>
    ''' Creates tblFormSize with FormName, Width and Height. SaveFormSize's positional INSERT
    ''' depends on this column order.
    ''' </summary>
    Public Sub AddFormSizeTable()

        'This function adds a table to store form size.
        Dim tblColumnSettings As DAO.TableDef
        Dim i As Integer

        ' The scan by name makes the routine exit without change once the table exists.
        For i = 0 To dbRalsaVel.TableDefs.Count - 1
            If dbRalsaVel.TableDefs.Item(i).Name = "tblFormSize" Then Exit Sub
        Next

        tblColumnSettings = dbRalsaVel.CreateTableDef("tblFormSize")

        With tblColumnSettings
            .Fields.Append(.CreateField("FormName", DAO.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Width", DAO.DataTypeEnum.dbLong))
            .Fields.Append(.CreateField("Height", DAO.DataTypeEnum.dbLong))
        End With

        dbRalsaVel.TableDefs.Append(tblColumnSettings)
        tblColumnSettings = Nothing

    End Sub
    ''' <summary>
    ''' Returns True and fills the width and height only when a saved row exists. Otherwise both
    ''' ByRef values are left as passed in.
    ''' </summary>
    Public Function SavedFormSize(ByVal FormName As String, ByRef FormWidth As Integer, ByRef FormHeight As Integer) As Boolean
        Dim sSQL As String
        Dim rs As DAO.Recordset

        Try
            Dim bSizeFound As Boolean = False

            sSQL = "SELECT * FROM tblFormSize WHERE FormName = '" & Replace(FormName, "'", "''") & "'"
            rs = dbRalsaVel.OpenRecordset(sSQL)
            If Not rs.EOF Then
                FormWidth = rs.Fields("width").Value
                FormHeight = rs.Fields("height").Value
                bSizeFound = True
            End If
            rs.Close()

            Return bSizeFound

        Catch ex As Exception
            ' Any failure, for example before tblFormSize has been created, reads as "no saved
            ' size".
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stores one row per form name by deleting any existing row and then inserting the new one.
    ''' Errors are ignored silently.
    ''' </summary>
    Public Sub SaveFormSize(ByVal FormName As String, ByVal FormWidth As Integer, ByVal FormHeight As Integer)
        Dim sSQL As String

        Try
            ' Deleting first keeps duplicate rows from building up, so SavedFormSize reads a
            ' single current size.
            sSQL = "DELETE FROM tblFormSize WHERE FormName = '" & Replace(FormName, "'", "''") & "'"
            dbRalsaVel.Execute(sSQL)

            ' VALUES without a column list relies on the field order FormName, Width, Height.
            sSQL = "INSERT INTO tblFormSize VALUES('" & Replace(FormName, "'", "''") & "', " & FormWidth & " , " & FormHeight & ")"
            dbRalsaVel.Execute(sSQL)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one timestamped line per call to log.txt in the RalsaVel folder, creating the folder
    ''' when needed.
    ''' </summary>
    Public Sub WriteErrorLog(ByVal message As String)
        Dim sMyDocsPath As String
        Dim sw As StreamWriter

        ' The folder is joined without a separator, so g_ALTALIXMyDocsFolder must end with one.
        sMyDocsPath = g_ALTALIXMyDocsFolder & "RalsaVel\"
        If Not Directory.Exists(sMyDocsPath) Then
            Directory.CreateDirectory(sMyDocsPath)
        End If

        ' The True argument opens the file in append mode, so earlier entries are kept. Each call
        ' opens and closes the file.
        sw = New StreamWriter(sMyDocsPath & "\log.txt", True)
        sw.WriteLine(Now & " " & message)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Brokerage is the only column checked. Its absence triggers the whole batch of hedge columns,
    ''' defaults and signal rows below.
    ''' </summary>
    Public Sub AddNewHedgeFields()
        Dim i As Integer
        Dim tDef As DAO.TableDef

        tDef = dbRalsaVel.TableDefs("tblHedgeBuys")

        Dim bRet As Boolean
        ' Field names are compared exactly, one by one, and the loop stops at the first match.
        For i = 0 To tDef.Fields.Count - 1
            If tDef.Fields.Item(i).Name = "Brokerage" Then
                bRet = True
                Exit For
            End If
        Next

        ' Columns must exist before the UPDATE that seeds defaults into existing hedge buys.
        If bRet = False Then
            dbRalsaVel.Execute("ALTER TABLE tblHedgeBuys ADD COLUMN Brokerage DOUBLE")
            dbRalsaVel.Execute("ALTER TABLE tblHedgeBuys ADD COLUMN InstrumentType TEXT")
            dbRalsaVel.Execute("ALTER TABLE tblHedgeBuys ADD COLUMN MarginCalculation TEXT")
            dbRalsaVel.Execute("ALTER TABLE tblHedgeBuys ADD COLUMN FixedMargin DOUBLE")
            dbRalsaVel.Execute("ALTER TABLE tblHedgeBuys ADD COLUMN MinValuePerContract DOUBLE")

            ' Existing rows get brokerage 0, instrument type CFD, percentage margin, and zero
            ' fixed margin and minimum value.
            Dim strSQL As String = "UPDATE tblHedgeBuys SET Brokerage = 0.00, InstrumentType = 'CFD', MarginCalculation ='Percentage', FixedMargin = 0, MinValuePerContract =0"
            dbRalsaVel.Execute(strSQL)

            strSQL = "UPDATE tblHedgeEntrySignals SET EntryName = 'OMI High Risk' WHERE ID = 100"
            dbRalsaVel.Execute(strSQL)

            strSQL = "UPDATE tblHedgeExitSignals SET ExitName = 'OMI Low Risk' WHERE ID = 100"
            dbRalsaVel.Execute(strSQL)

            ' Inserts exit signal 110 by position. Because the whole block runs only while
            ' Brokerage is missing, the insert happens once.
            strSQL = "INSERT INTO tblHedgeExitSignals VALUES(110, 'DB Hedge')"
            dbRalsaVel.Execute(strSQL)

            ' tblHedgeSells gets its own Brokerage column, zeroed for existing sells.
            dbRalsaVel.Execute("ALTER TABLE tblHedgeSells ADD COLUMN Brokerage DOUBLE")
            strSQL = "UPDATE tblHedgeSells SET Brokerage = 0"
            dbRalsaVel.Execute(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' Adds the HedgeBrokerage flag to portfolios once, defaulting every existing portfolio to
    ''' False.
    ''' </summary>
    Public Sub AddHedgeBrokerageField()
        Dim i As Integer
        Dim tDef As DAO.TableDef

        tDef = dbRalsaVel.TableDefs("tblPortfolios")

        Dim bRet As Boolean
        For i = 0 To tDef.Fields.Count - 1
            If tDef.Fields.Item(i).Name = "HedgeBrokerage" Then
                bRet = True
                Exit For
            End If
        Next

        ' The update runs right after the column is added, so existing rows hold False rather than
        ' an empty value.
        If bRet = False Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN HedgeBrokerage YesNo")
            Dim strSQL As String = "UPDATE tblportfolios SET HedgeBrokerage = False"
            dbRalsaVel.Execute(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' ATRVE_LOW is the marker column. When it is missing, all three columns are added together.
    ''' </summary>
    Public Sub AddATRVERangeField()
        Dim i As Integer
        Dim tDef As DAO.TableDef

        tDef = dbRalsaVel.TableDefs("tblPortfolios")

        Dim bRet As Boolean
        For i = 0 To tDef.Fields.Count - 1
            If tDef.Fields.Item(i).Name = "ATRVE_LOW" Then
                bRet = True
                Exit For
            End If
        Next

        ' Existing portfolios keep UseOldMMRules = True, with an ATRVE range of 1 to 10.
        If bRet = False Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN UseOldMMRules YesNo")
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN ATRVE_LOW DOUBLE")
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN ATRVE_HIGH DOUBLE")

            Dim strSQL As String = "UPDATE tblportfolios SET UseOldMMRules = True"
            dbRalsaVel.Execute(strSQL)
            strSQL = "UPDATE tblportfolios SET ATRVE_LOW = 1"
            dbRalsaVel.Execute(strSQL)
            strSQL = "UPDATE tblportfolios SET ATRVE_HIGH = 10"
            dbRalsaVel.Execute(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' Adds PCT_RISK, set to 0.5 for existing portfolios, and inserts risk name 400 once together
    ''' with the column.
    ''' </summary>
    Public Sub AddPercentRiskField()
        Dim i As Integer
        Dim tDef As DAO.TableDef

        tDef = dbRalsaVel.TableDefs("tblPortfolios")

        Dim bRet As Boolean
        For i = 0 To tDef.Fields.Count - 1
            If tDef.Fields.Item(i).Name = "PCT_RISK" Then
                bRet = True
                Exit For
            End If
        Next

        ' The tblRiskNames row is inserted only in the same pass that creates the column, so the
        ' ID is not inserted twice.
        If bRet = False Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN PCT_RISK DOUBLE")
            Dim strSQL As String = "UPDATE tblportfolios SET PCT_RISK = 0.5"
            dbRalsaVel.Execute(strSQL)
            strSQL = "INSERT INTO tblRiskNames (ID, Name) VALUES (400,'NORISK')"
            dbRalsaVel.Execute(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' Adds ShowCFDRiskWarning once and switches it on for every existing portfolio.
    ''' </summary>
    Public Sub AddRiskWarningField()
        Dim i As Integer
        Dim tDef As DAO.TableDef

        tDef = dbRalsaVel.TableDefs("tblPortfolios")

        Dim bRet As Boolean
        For i = 0 To tDef.Fields.Count - 1
            If tDef.Fields.Item(i).Name = "ShowCFDRiskWarning" Then
                bRet = True
                Exit For
            End If
        Next

        If bRet = False Then
            dbRalsaVel.Execute("ALTER TABLE tblPortfolios ADD COLUMN ShowCFDRiskWarning YesNo")
            Dim strSQL As String = "UPDATE tblportfolios SET ShowCFDRiskWarning = true"
            dbRalsaVel.Execute(strSQL)
        End If
    End Sub

    ''' <summary>
    ''' For database values 0 and 11 it returns the GICS code as text. For any other database it
    ''' returns ICB.
    ''' </summary>
    Public Function SetGICSICB(ByVal assetItems As pdu.dataapi.AssetInfo, ByVal DB As pdu.dataapi.Database) As String
        If DB = CType(0, pdu.dataapi.Database) Or DB = CType(11, pdu.dataapi.Database) Then
            Return CStr(assetItems.GICS)
        Else
            ' In VB a String compared with = Nothing is also true for "", so both a null and an
            ' empty ICB become "0".
            If assetItems.ICB = Nothing Then
                assetItems.ICB = "0"
            End If
            Return assetItems.ICB
        End If
    End Function

    ''' <summary>
    ''' The result is set through the function name. The three cost arguments are added to with +=,
    ''' so callers must zero them first.
    ''' </summary>
    Private Function GetTotalBuys(ByVal ClosedTrades As Boolean, ByRef LowOpenTradeCosts As Double, ByRef MedOpenTradeCosts As Double, ByRef HighOpenTradeCosts As Double, ByRef TotalInterest As Double) As Double
        Dim sSQL As String
        Dim rs As DAO.Recordset

        ' The Boolean is concatenated as True or False into the Jet SQL. Each buy adds
        ' Quantity*Price+Brokerage, for example 100 at 2.50 with 10 brokerage adds 260.
        sSQL = "SELECT SUM((Quantity *  Price) + Brokerage) as TotalBuys, Sum(Interest) as TotalInterest FROM tblBuys WHERE AllSold = " & ClosedTrades & " AND PortfolioID = " & tPortSettings.PortfolioID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        ' SUM gives Null when no buys match, which is turned into 0 here and for interest.
        GetTotalBuys = If(IsDBNull(rs.Fields("TotalBuys").Value), 0, rs.Fields("TotalBuys").Value)
        TotalInterest = If(IsDBNull(rs.Fields("TotalInterest").Value), 0, rs.Fields("TotalInterest").Value)
        rs.Close()

        ' The risk split of brokerage is computed only for open trades.
        If ClosedTrades = False Then
            sSQL = "SELECT SUM(Brokerage) as TotalBrokerage, TradeRiskID FROM tblBuys WHERE AllSold = " & ClosedTrades & " AND PortfolioID = " & tPortSettings.PortfolioID & " GROUP BY TradeRiskID"
            rs = dbRalsaVel.OpenRecordset(sSQL)
            ' Brokerage is bucketed by risk ID: 100 goes to low, 200 to medium, and any other ID,
            ' including Null, to high.
            Do While rs.EOF = False
                If rs.Fields("TradeRiskID").Value = 100 Then
                    LowOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                ElseIf rs.Fields("TradeRiskID").Value = 200 Then
                    MedOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                Else
                    HighOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        End If

    End Function

    ''' <summary>
    ''' Same shape as GetTotalBuys, applied to pyramids. The buy's AllSold decides whether a pyramid
    ''' counts as open or closed.
    ''' </summary>
    Private Function GetTotalPyramids(ByVal ClosedTrades As Boolean, ByRef LowOpenTradeCosts As Double, ByRef MedOpenTradeCosts As Double, ByRef HighOpenTradeCosts As Double) As Double
        Dim rs As DAO.Recordset
        Dim sSQL As String
        Dim TotalPyramids As Double = 0

        ' The join uses the parent buy's AllSold flag, while the portfolio filter uses the
        ' pyramid's own PortfolioID.
        sSQL = "SELECT SUM((tblPyramids.Quantity *  tblPyramids.Price) + tblPyramids.Brokerage) as TotalPyramids FROM tblPyramids INNER JOIN tblBuys on tblBuys.ID = tblPyramids.BuyID WHERE tblBuys.AllSold = " & ClosedTrades & " AND tblPyramids.PortfolioID = " & tPortSettings.PortfolioID
        rs = dbRalsaVel.OpenRecordset(sSQL)
        ' A Null sum, meaning no matching pyramids, leaves the total at 0.
        If Not IsDBNull(rs.Fields("TotalPyramids").Value) Then TotalPyramids += rs.Fields("TotalPyramids").Value
        rs.Close()

        If ClosedTrades = False Then
            ' Pyramid brokerage is bucketed by the parent buy's TradeRiskID, in the same bands as
            ' GetTotalBuys.
            sSQL = "SELECT SUM(tblPyramids.Brokerage) as TotalBrokerage, tblBuys.TradeRiskID FROM tblPyramids INNER JOIN tblBuys ON tblBuys.ID = tblPyramids.BuyID WHERE tblbuys.AllSold = " & ClosedTrades & " AND tblPyramids.PortfolioID = " & tPortSettings.PortfolioID & " GROUP BY tblBuys.TradeRiskID"
            rs = dbRalsaVel.OpenRecordset(sSQL)
            Do While rs.EOF = False
                If rs.Fields("TradeRiskID").Value = 100 Then
                    LowOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                ElseIf rs.Fields("TradeRiskID").Value = 200 Then
                    MedOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                Else
                    HighOpenTradeCosts += rs.Fields("TotalBrokerage").Value
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        End If

        Return TotalPyramids

    End Function

End Module
