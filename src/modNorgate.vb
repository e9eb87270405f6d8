' Wraps a shared PduApi market-data connection for the rest of the program and upgrades an older
' DAO trade database to use its asset IDs. NorgateDBExists checks that each enabled exchange has
' the databases it needs. LoadNorgateData then fills the global equity, index and futures lists,
' plus the GICS and ICB code lists that GetSectorName reads. InsertAssetID, ConvertSectorIDToName
' and UpdateProspectsTable each turn old share codes or sector IDs into new columns and then drop
' the old columns; GetAssetID maps an exchange or market ID and a code length to one database.
' ngDB must be assigned before any of these run.
Imports pdu.dataapi
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports EntityLayerTM
Module modNorgate

    ''' <summary>
    ''' Shared data API handle that every function here dereferences, so it must be assigned before
    ''' any of them is called.
    ''' </summary>
    Public ngDB As PduApi
    ''' <summary>
    ''' Filled by LoadNorgateData, which appends equities and indices; nothing in this module clears
    ''' them.
    ''' </summary>
    Public g_EquitiesList As New List(Of AssetInfo)
    Public g_IndicesList As New List(Of AssetInfo)
    Public g_FuturesList As New List(Of AssetInfo)
    Public AllOrdsAssetID As Integer = 14681
    Public JSE_ALSH As Integer = 470289
    ''' <summary>
    ''' These stay Nothing until LoadNorgateData assigns them at its end, and GetSectorName scans
    ''' them, so that load must come first.
    ''' </summary>
    Public g_GICSTypeList As List(Of ICode)
    Public g_ICBTypeList As List(Of ICode)
    ''' <summary>
    ''' Evaluated once when the module initializes, giving the per-user local application data path.
    ''' </summary>
    Public g_ApplicationDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    Public g_NorgateDBLocation As String

    ''' <summary>
    ''' Returns False at the first missing database after showing an error box, so only one missing
    ''' database is reported per call. Each enabled exchange needs a stock database and its index
    ''' database, and the four US codes share one pair.
    ''' </summary>
    Public Function NorgateDBExists() As Boolean
        For Each exch As ExchangeInformation In ListExchanges.FindAll(Function(ex) ex.ExchangeEnabled = True)
            Select Case exch.ExchangeName
                Case "XASX"
                    If ngDB.DBAvailable(Database.AUS) = False Then
                        MessageBox.Show("Unable to locate the XASX database. Please download the ASE database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If ngDB.DBAvailable(Database.Index_AUS) = False Then
                        MessageBox.Show("Unable to locate the XASX Index database. Please download the ASE Index database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                Case "JSX"
                    If ngDB.DBAvailable(Database.ETF_AUS) = False Then
                        MessageBox.Show("Unable to locate the JSX database. Please download the JSX database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If ngDB.DBAvailable(Database.Index_ETF_AUS) = False Then
                        MessageBox.Show("Unable to locate the JSX Index database. Please download the ASX Index database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                Case "XNAS", "XNYS", "XASE", "ARCX"
                    If ngDB.DBAvailable(Database.USA) = False Then
                        MessageBox.Show("Unable to locate the USA  database. Please download the USA database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If ngDB.DBAvailable(Database.Index_USA) = False Then
                        MessageBox.Show("Unable to locate the USA Index database. Please download the USA Index database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
            End Select
        Next
        ' Checked after the loop, so the futures database is required even when no exchange is
        ' enabled; LoadNorgateData reads it without its own availability check.
        If ngDB.DBAvailable(Database.Fut) = False Then
            MessageBox.Show("Unable to locate the Futures database. Please download the Futures database via the GPS Data Downloader.", "Database Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Appends assets from every available database of the enabled stock and ETF exchanges to the
    ''' global lists, then replaces the futures and code lists. ProgressPercent is a running step
    ''' count, not a share of 100: one step at the start, one per database loaded and one for
    ''' futures. With XASX, JSX and a US exchange all available, it ends at 9.
    ''' </summary>
    Public Sub LoadNorgateData(ByRef bgw As BackgroundWorker)
        Dim ProgressPercent As Integer = 0
        Dim ListOfEquities As New List(Of AssetInfo)
        Dim APACDataLoaded As Boolean = False
        Dim NDR_ExchangeList As New List(Of String)
        ProgressPercent += 1
        bgw.ReportProgress(ProgressPercent)
        ' Union of the two enabled lists, followed by Distinct on the names, means an exchange
        ' enabled in both lists is processed only once.
        For Each exch As String In ListExchanges.FindAll(Function(ex) ex.ExchangeEnabled = True).Union(ListETFExchanges.FindAll(Function(ex) ex.ExchangeEnabled = True)).Select(Function(E) E.ExchangeName).Distinct.ToList
            Select Case exch
                Case "XASX"
                    'ASX Data - Stock and Indicies
                    If ngDB.DBAvailable(Database.AUS) = True Then

                        g_EquitiesList.AddRange(ngDB.GetAssetList(Database.AUS))
                        ProgressPercent += 1
                        bgw.ReportProgress(ProgressPercent)
                    End If
                    If ngDB.DBAvailable(Database.Index_AUS) = True Then

                        g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_AUS))
                        ProgressPercent += 1
                        bgw.ReportProgress(ProgressPercent)
                    End If
                    'New Zealand
                    If ngDB.DBAvailable(Database.NZ) = True Then

                        ' New Zealand equities go into the same equities list whenever XASX is
                        ' enabled; no separate exchange case loads them.
                        Dim tmpNZList As List(Of AssetInfo) = ngDB.GetAssetList(Database.NZ)
                        g_EquitiesList.AddRange(tmpNZList)
                        ProgressPercent += 1
                        bgw.ReportProgress(ProgressPercent)
                    End If
                Case "JSX"
                    'JSX Data - ETF and Indicies
                    If ngDB.DBAvailable(Database.ETF_AUS) = True Then
                        g_EquitiesList.AddRange(ngDB.GetAssetList(Database.ETF_AUS))
                        ProgressPercent += 1
                        bgw.ReportProgress(ProgressPercent)
                    End If
                    If ngDB.DBAvailable(Database.Index_ETF_AUS) = True Then
                        g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_ETF_AUS))
                        ProgressPercent += 1
                        bgw.ReportProgress(ProgressPercent)
                    End If
                Case "XNAS"
                    ' APACDataLoaded is shared by all four US cases, so the USA stock and index
                    ' databases are appended only once. For example, with XNYS and ARCX both
                    ' enabled, the first of them loads and the second only adds its label to
                    ' NDR_ExchangeList.
                    If APACDataLoaded = False Then
                        'USA Data - Stock and Indicies
                        If ngDB.DBAvailable(Database.USA) = True Then

                            ListOfEquities = ngDB.GetAssetList(Database.USA)
                            g_EquitiesList.AddRange(ListOfEquities)
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)

                        End If
                        If ngDB.DBAvailable(Database.Index_USA) = True Then

                            g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_USA))
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)
                        End If
                        APACDataLoaded = True
                    End If
                    NDR_ExchangeList.Add("NASDAQ")
                Case "XNYS"
                    If APACDataLoaded = False Then
                        'USA Data - Stock and Indicies
                        If ngDB.DBAvailable(Database.USA) = True Then

                            ListOfEquities = ngDB.GetAssetList(Database.USA)
                            g_EquitiesList.AddRange(ListOfEquities)
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)

                        End If
                        If ngDB.DBAvailable(Database.Index_USA) = True Then
                            g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_USA))
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)
                        End If
                        APACDataLoaded = True
                    End If
                    NDR_ExchangeList.Add("NEW YORK STOCK EXCHANGE")
                Case "XASE"
                    If APACDataLoaded = False Then
                        'USA Data - Stock and Indicies
                        If ngDB.DBAvailable(Database.USA) = True Then

                            ListOfEquities = ngDB.GetAssetList(Database.USA)
                            g_EquitiesList.AddRange(ListOfEquities)
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)

                        End If
                        If ngDB.DBAvailable(Database.Index_USA) = True Then
                            g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_USA))
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)
                        End If
                        APACDataLoaded = True
                    End If
                    NDR_ExchangeList.Add("NYSE AMEX")
                Case "ARCX"
                    If APACDataLoaded = False Then
                        'USA Data - Stock and Indicies
                        If ngDB.DBAvailable(Database.USA) = True Then
                            ListOfEquities = ngDB.GetAssetList(Database.USA)
                            g_EquitiesList.AddRange(ListOfEquities)
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)

                        End If
                        If ngDB.DBAvailable(Database.Index_USA) = True Then
                            g_IndicesList.AddRange(ngDB.GetAssetList(Database.Index_USA))
                            ProgressPercent += 1
                            bgw.ReportProgress(ProgressPercent)

                        End If
                        APACDataLoaded = True
                    End If
                    NDR_ExchangeList.Add("NYSE ARCA")
            End Select
        Next
        'Futures Data
        g_FuturesList = ngDB.GetAssetList(Database.Fut)
        ProgressPercent += 1
        bgw.ReportProgress(ProgressPercent)

        'Get the list of GICS and ICB codes
        g_GICSTypeList = ngDB.GetGICSList
        g_ICBTypeList = ngDB.GetICBList

    End Sub
    ''' <summary>
    ''' Maps an industry code to a top-level sector description. AUS and NZ codes are matched as
    ''' GICS on their first two characters, so "45102010" looks up prefix "45". Every other database
    ''' is matched as ICB on the first character among level 1 entries only, so "5371" looks up "5".
    ''' The first matching entry wins, and no match gives "Unknown".
    ''' </summary>
    Public Function GetSectorName(GICS As String, DB As Database) As String
        Dim i As Integer
        Dim g_TempPrefix As String

        'If Database is an ASX Database use the GICS, otherwise use the ICB
        If DB = Database.AUS Or DB = Database.NZ Then
            'GICS
            If GICS = 0 Then Return "Unknown"
            g_TempPrefix = GICS.Substring(0, 2)
            For i = 0 To g_GICSTypeList.Count - 1
                If g_GICSTypeList(i).Prefix = g_TempPrefix Then
                    Return g_GICSTypeList(i).Description
                End If
            Next
        Else
            'ICB
            If GICS = 0 Then Return "Unknown"
            g_TempPrefix = GICS.Substring(0, 1)
            For i = 0 To g_ICBTypeList.Count - 1
                If g_ICBTypeList(i).Prefix = g_TempPrefix And g_ICBTypeList(i).Level = 1 Then
                    Return g_ICBTypeList(i).Description
                End If
            Next
        End If

        Return "Unknown"

    End Function

    ''' <summary>
    ''' Fills AssetID and DB for buy rows that lack them, with one lookup per distinct ShareCode and
    ''' ExchangeID pair, then sets all unresolved hedge rows. On error it shows a message and
    ''' returns False; rows already updated stay updated because no transaction is opened here.
    ''' </summary>
    Public Function InsertAssetID(ByVal DatabaseName As DAO.Database) As Boolean
        Dim rs_Assets As DAO.Recordset = Nothing
        Dim DBEnum As pdu.dataapi.Database
        Dim mShareCode As String = ""
        Dim mShareCodeID As Integer = -1
        Dim sSQL As String
        Try

            sSQL = "SELECT ShareCode, ExchangeID FROM tblBuys WHERE AssetID IS Null GROUP BY ShareCode, ExchangeID"

            rs_Assets = DatabaseName.OpenRecordset(sSQL)
            While rs_Assets.EOF = False
                mShareCode = rs_Assets.Fields("ShareCode").Value
                ' GetAssetID sets DBEnum through its ByRef parameter, so DBEnum holds the database
                ' chosen for this pair before the UPDATE is built. A code that is not found is
                ' written as AssetID -1.
                mShareCodeID = GetAssetID(mShareCode, DBEnum, rs_Assets.Fields("ExchangeID").Value)
                ' Single quotes in the code are doubled so it stays a valid SQL string literal.
                ' The AssetID IS Null condition limits the update to rows this pass is resolving.
                sSQL = "UPDATE tblBuys SET AssetID = " & mShareCodeID & ", DB = " & DBEnum & " WHERE ShareCode = '" & Replace(mShareCode, "'", "''") & "' AND ExchangeID = " & rs_Assets.Fields("ExchangeID").Value & " AND AssetID IS Null"
                DatabaseName.Execute(sSQL) 'Update assetID database
                rs_Assets.MoveNext()
                ' Processes pending window messages between groups so the window keeps responding
                ' during a long loop.
                System.Windows.Forms.Application.DoEvents()
            End While
            rs_Assets.Close()
            'Handle any Hedge Positions
            sSQL = "SELECT * FROM tblHedgeBuys WHERE AssetID IS Null"
            rs_Assets = DatabaseName.OpenRecordset(sSQL)
            ' Only the first unresolved hedge row's ShareCode is read. That one value decides
            ' which fixed AssetID and DB pair the UPDATE writes to every unresolved hedge row.
            If rs_Assets.EOF = False Then
                If rs_Assets.Fields("ShareCode").Value = "$XJO" Then
                    sSQL = "UPDATE tblHedgeBuys SET AssetID = " & 14702 & ", DB = 1 WHERE AssetID IS Null"
                Else
                    sSQL = "UPDATE tblHedgeBuys SET AssetID = " & 507230 & ", DB = 9 WHERE AssetID IS Null"
                End If
                DatabaseName.Execute(sSQL)
            End If
            rs_Assets.Close()
        Catch ex As Exception
            If rs_Assets IsNot Nothing Then rs_Assets.Close()
            MessageBox.Show("Error adding unique identifer" & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Picks one database from ExchangeID and code length and looks the code up there. Codes under
    ''' 9 characters go to the first database of each case and longer ones to the second. For
    ''' example, ExchangeID 30 with a 3-character code queries USA_ETF, and any ExchangeID other
    ''' than 20, 30 or 40 uses AUS or NZ. Returns -1 only when the lookup yields Nothing.
    ''' </summary>
    Private Function GetAssetID(ByVal ShareCode As String, ByRef db As pdu.dataapi.Database, ByVal ExchangeID As Integer) As Integer
        Dim ai As New AssetInfo
        Dim foundDB As pdu.dataapi.Database
        Select Case ExchangeID
            Case 20
                If ShareCode.Length < 9 Then
                    If ngDB.DBAvailable(Database.ETF_AUS) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.ETF_AUS)
                        foundDB = Database.ETF_AUS
                    End If
                Else
                    If ngDB.DBAvailable(Database.AUS_Delisted) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.AUS_Delisted)
                        foundDB = Database.AUS_Delisted
                    End If
                End If
            Case 30
                If ShareCode.Length < 9 Then
                    If ngDB.DBAvailable(Database.USA_ETF) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.USA_ETF)
                        foundDB = Database.USA_ETF
                    End If
                Else
                    If ngDB.DBAvailable(Database.USA_Delisted) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.USA_Delisted)
                        foundDB = Database.USA_Delisted
                    End If
                End If
            Case 40
                If ShareCode.Length < 9 Then
                    If ngDB.DBAvailable(Database.USA) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.USA)
                        foundDB = Database.USA
                    End If
                Else
                    If ngDB.DBAvailable(Database.Index_Delisted) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.Index_Delisted)
                        foundDB = Database.Index_Delisted
                    End If
                End If
            Case Else
                If ShareCode.Length < 9 Then
                    If ngDB.DBAvailable(Database.AUS) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.AUS)
                        foundDB = Database.AUS
                    End If
                Else
                    If ngDB.DBAvailable(Database.NZ) Then
                        ai = ngDB.GetAssetInfo(ShareCode, Database.NZ)
                        foundDB = Database.NZ
                    End If
                End If
        End Select
        ' If the chosen database was unavailable, foundDB keeps the enum's default value of zero
        ' and ai keeps the new AssetInfo, so the caller gets that object's AssetID rather than -1.
        db = foundDB
        If ai Is Nothing = False Then Return ai.AssetID
        Return -1
    End Function

    ''' <summary>
    ''' Returns the first record's close divided by tPortSettings.Multiplier; a close of 250 with a
    ''' multiplier of 100 gives 2.5. A result of 0 means either the database is unavailable or no
    ''' record came back.
    ''' </summary>
    Public Function GetClosePrice(ByVal AssetID As Integer, ByVal DB As pdu.dataapi.Database, ByVal GetSpecificDate As Boolean, Optional ByVal dDate As Date = #12:00:00 AM#) As Double
        If ngDB.DBAvailable(DB) = False Then Return 0
        Dim ListOHLC As List(Of RecOHLC)
        If GetSpecificDate = True Then
            ' Start and end are both dDate, so the request covers only that day. dDate is read
            ' only on this path, and its default is Date.MinValue.
            ListOHLC = ngDB.GetData(AssetID, dDate, dDate, DB)
        Else
            ' Without a specific date, asks the count overload for a single record.
            ListOHLC = ngDB.GetData(AssetID, 1, DB)
        End If
        If ListOHLC.Count > 0 Then
            Return ListOHLC(0).Close / Functions.tPortSettings.Multiplier
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Migrates tblBuys from SectorID to a text SectorName: it adds the column, fills it for each
    ''' distinct SectorID from tblSectors, then drops SectorID. When SectorID is already gone, the
    ''' loop finds no match and the function returns True without changes, so a finished upgrade is
    ''' not repeated.
    ''' </summary>
    Public Function ConvertSectorIDToName(ByVal DatabaseName As DAO.Database) As Boolean

        Dim rs_Assets As DAO.Recordset = Nothing
        Dim fld As Integer
        Dim mField As DAO.Field
        Dim td As DAO.TableDef
        Dim sSQL As String
        Dim mSectorID As Integer
        Dim mSectorName As String = ""
        Try
            td = DatabaseName.TableDefs("tblBuys")
            For fld = 0 To td.Fields.Count - 1
                mField = td.Fields(fld)
                If mField.Name = "SectorID" Then
                    'Add a SectorName column
                    DatabaseName.Execute("ALTER TABLE tblBuys ADD COLUMN SectorName TEXT")
                    sSQL = "SELECT SectorID FROM tblBuys WHERE SectorName IS Null GROUP BY SectorID"
                    rs_Assets = DatabaseName.OpenRecordset(sSQL)
                    While rs_Assets.EOF = False
                        mSectorID = rs_Assets.Fields("SectorID").Value
                        ' IDs missing from tblSectors are stored as Unknown.
                        mSectorName = GetOldSectorName(mSectorID, DatabaseName)
                        sSQL = "UPDATE tblBuys SET SectorName = '" & Replace(mSectorName, "'", "''") & "' WHERE SectorID = " & mSectorID & " AND SectorName IS Null"
                        DatabaseName.Execute(sSQL) 'Update assetID database
                        rs_Assets.MoveNext()
                    End While
                    rs_Assets.Close()
                    'Remove the old SectorID Column
                    DatabaseName.Execute("ALTER TABLE tblBuys DROP COLUMN SectorID")
                    Exit For
                End If
            Next
        Catch ex As Exception
            If rs_Assets IsNot Nothing Then rs_Assets.Close()
            MessageBox.Show("There was an error upgrading your existing GALDEVIO3 TradeMaster database" & vbLf & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads the Name of the tblSectors row with this ID, and an ID with no row yields Unknown.
    ''' Each call opens and closes its own recordset.
    ''' </summary>
    Private Function GetOldSectorName(ByVal SectorID As Integer, ByVal DatabaseName As DAO.Database) As String
        Dim rs_Sector As DAO.Recordset
        Dim sSQL As String = "SELECT * FROM tblSectors WHERE ID = " & SectorID
        Dim mSectorName As String = ""
        rs_Sector = DatabaseName.OpenRecordset(sSQL)
        If rs_Sector.EOF = True Then
            mSectorName = "Unknown"
        Else
            mSectorName = rs_Sector.Fields("Name").Value
        End If
        rs_Sector.Close()
        Return mSectorName
    End Function

    ''' <summary>
    ''' While tblProspects still has a ShareCode column, fills AssetID and DB using each portfolio's
    ''' MarketID as the exchange ID for GetAssetID. It then drops the ShareCode, ShareName and
    ''' SectorID columns.
    ''' </summary>
    Public Function UpdateProspectsTable(ByVal DatabaseName As DAO.Database) As Boolean
        Dim rs_Stocks As DAO.Recordset = Nothing
        Dim mShareCode As String = ""
        Dim mShareCodeID As Integer
        Dim sSQL As String
        Dim fld As Integer
        Dim mMarketID As Integer
        Dim db As pdu.dataapi.Database
        Dim mField As DAO.Field
        Dim td As DAO.TableDef
        Try


            td = DatabaseName.TableDefs("tblProspects")
            For fld = 0 To td.Fields.Count - 1
                mField = td.Fields(fld)
                If mField.Name = "ShareCode" Then
                    ' The join with tblPortfolios supplies MarketID, and grouping gives one lookup
                    ' per ShareCode and MarketID pair.
                    sSQL = "SELECT tblProspects.ShareCode, tblPortfolios.MarketID FROM tblProspects, tblPortfolios WHERE tblPortfolios.ID = tblProspects.PortfolioID AND tblProspects.AssetID IS Null GROUP BY tblProspects.ShareCode, tblPortfolios.MarketID"
                    rs_Stocks = DatabaseName.OpenRecordset(sSQL)
                    While rs_Stocks.EOF = False
                        mShareCode = rs_Stocks.Fields("ShareCode").Value
                        mMarketID = rs_Stocks.Fields("MarketID").Value
                        mShareCodeID = GetAssetID(mShareCode, db, mMarketID)
                        ' The subquery limits the update to prospects in portfolios of this
                        ' market, so the same code under two markets can get different IDs.
                        sSQL = "UPDATE tblProspects SET AssetID = " & mShareCodeID & ", DB = " & db & " WHERE ShareCode = '" & Replace(mShareCode, "'", "''") & "' AND AssetID IS Null AND PortfolioID IN (SELECT ID FROM tblPortfolios WHERE MarketID = " & mMarketID & ")"
                        DatabaseName.Execute(sSQL) 'Update assetID database
                        rs_Stocks.MoveNext()
                    End While
                    rs_Stocks.Close()
                    'Remove the Redundant ShareCode, ShareName and SectorID
                    DatabaseName.Execute("ALTER TABLE tblProspects DROP COLUMN ShareCode")
                    DatabaseName.Execute("ALTER TABLE tblProspects DROP COLUMN ShareName")
                    DatabaseName.Execute("ALTER TABLE tblProspects DROP COLUMN SectorID")
                    Exit For
                End If
            Next

            'Remove any ShareCodes that were not found in the Norgate Database
            sSQL = "DELETE FROM tblProspects WHERE AssetID = -1"
            ' Runs on every call, including when ShareCode is already gone and no lookup happened.
            ' The -1 value is what GetAssetID returns when its lookup yields Nothing.
            DatabaseName.Execute(sSQL)

        Catch ex As Exception
            If rs_Stocks IsNot Nothing Then rs_Stocks.Close()
            MessageBox.Show("There was an error upgrading your existing GALDEVIO3 TradeMaster database" & vbLf & vbLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Passes the integer through unchanged as the enum value, with no check that it names a
    ''' defined Database member.
    ''' </summary>
    Public Function ConvertNGDatabase(ByVal DB As Integer) As pdu.dataapi.Database
        Return DB  'should be the same
    End Function
End Module
