' Exports one portfolio and its related trade rows from the DAO database to a comma-separated text
' file, and imports such a file back as a new portfolio. The file holds a header line and then
' nine sections in a fixed order, each opened by a table-name line and closed by a TheEnd line, so
' the Write routines and the Read routines must keep the same section order and the same field
' order within each row. Export and import share m_lPortfID: DoExport sets it to the source
' portfolio, while ReadPortfolio sets it to the newly added row so every later Read routine stamps
' that ID on its rows. During import, tBuys1 maps buy IDs found in the file to the IDs the new
' rows receive, so prospects, pyramids, sells and hedge sells can point at the new buys.
Imports System.IO
Imports DAO

Module modPortfolioImportExport


    ''' <summary>
    ''' Written as the first line of every export; on import ReadPortfolio consumes this line
    ''' without comparing it to anything.
    ''' </summary>
    Public Const EXPORT_FILE_HEADER As String = "FileHeader-TradeMaster-Version-5.00"
    ''' <summary>
    ''' Section names: each Write routine writes its name as the opening line of its section, and
    ''' the matching Read routine skips that line with its first ReadLine.
    ''' </summary>
    Private Const TBL_PORTFOLIO As String = "tblPortfolio"
    Private Const TBL_ADJUSTMENTS As String = "tblAdjustments"
    Private Const TBL_BUYS As String = "tblBuys"
    Private Const TBL_PROSPECTS As String = "tblProspects"
    Private Const TBL_PYRAMIDS As String = "tblPyramids"
    Private Const TBL_SELLS As String = "tblSells"
    Private Const TBL_ENTRY_RISK As String = "tblEntryRiskTurbo"
    ''' <summary>
    ''' Closing line of every section; each Read loop stops on the first line that contains this
    ''' text, which leaves the reader just before the next section's name line.
    ''' </summary>
    Private Const THE_END As String = "TheEnd"
    Private Const TBL_HEDGE_BUYS As String = "tblHedgeBuys"
    Private Const TBL_HEDGE_SELLS As String = "tblHedgeSells"

    ''' <summary>
    ''' Portfolio ID shared by all routines here: during export it is the source portfolio that
    ''' every query filters on, and during import it is the ID of the new tblPortfolios row that
    ''' every imported row is linked to.
    ''' </summary>
    Private m_lPortfID As Integer

    ''' <summary>
    ''' Set once per export by CheckIfUseTransactionDate; it decides whether buys, pyramids and
    ''' sells export their TransactionDate column or their Date column.
    ''' </summary>
    Private m_UseTransactionDate As Boolean

    ''' <summary>
    ''' Writes the whole portfolio to a temporary file first and only replaces the target once every
    ''' section has been written, so a failure part-way leaves any earlier export untouched. The
    ''' Write calls run in the same order that ImportPortfolioFile reads the sections.
    ''' </summary>
    Public Sub DoExport(ByVal lPortfolioID As Integer, ByVal txtPortfolioName As String, ByVal bShowMessage As Boolean, ExportsFolder As String)

        Dim objReader As StreamWriter

        m_lPortfID = lPortfolioID

        ' If the supplied path doesn't exist, try to create it.
        If Not Directory.Exists(ExportsFolder) Then

            Directory.CreateDirectory(ExportsFolder)

        End If

        ' ExportsFolder is joined directly to the name, so it must already end with a path
        ' separator; for example "C:\Exports\" and "Growth" give "C:\Exports\Growth.tm", written
        ' first to "C:\Exports\Growth.tm.tmp".
        Dim sFile As String = ExportsFolder & txtPortfolioName & ".tm"

        ' With bShowMessage False an existing file is replaced without a prompt; only a No answer
        ' to the prompt stops the export.
        If FileExists(sFile) Then
            If bShowMessage = True Then
                If MsgBox("A file named " & sFile & " already exists. " & vbNewLine & "If you continue, the existing file will be replaced by the new one." & vbNewLine & vbNewLine & "Do you wish to replace the existing file with the new one?", vbYesNo + vbQuestion) = vbYes Then
                    ' The existing file is replaced once the new one has been written, after the
                    ' user confirms, or without asking when bShowMessage is False.
                Else
                    Exit Sub
                End If
            End If
        End If

        ' Checked on every export because the choice depends on the columns of the open database,
        ' not on the portfolio.
        m_UseTransactionDate = CheckIfUseTransactionDate()

        objReader = New StreamWriter(sFile & ".tmp")

        Try

            ' The header goes out before any section, and ReadPortfolio relies on it being exactly
            ' one line.
            objReader.WriteLine(EXPORT_FILE_HEADER)

            ' Order matters: the import reads buys before prospects, pyramids and sells so their
            ' BuyID values can be remapped, and hedge buys before hedge sells for the same reason.
            WritePortfolio(objReader, txtPortfolioName)
            WriteAdjustments(objReader)
            WriteBuys(objReader)
            WriteProspects(objReader)
            WritePyramids(objReader)
            WriteSells(objReader)
            WriteEntryRisk(objReader)
            WriteHedgeBuys(objReader)
            WriteHedgeSells(objReader)

            objReader.Close()
            ' The writer is closed first so the temporary file is complete and no longer held open
            ' when it is moved over the target name.
            If FileExists(sFile) Then File.Delete(sFile)
            File.Move(sFile & ".tmp", sFile)

            If bShowMessage = True Then
                MsgBox("The Portfolio '" & txtPortfolioName & "' has been exported to:" & vbLf & vbLf & sFile, MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' After a failure the writer is closed. An existing file is left as it was.
            MessageBox.Show("Error exporting portfolio " & vbLf & vbLf & ex.Message, "Error Exporting", MessageBoxButtons.OK, MessageBoxIcon.Error)
            objReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the single tblPortfolios row as one line whose field order must match, field for
    ''' field, the order in which ReadPortfolio reads them back.
    ''' </summary>
    Private Sub WritePortfolio(ByVal objReader As StreamWriter, ByVal sPortfolioName As String)

        objReader.WriteLine(TBL_PORTFOLIO)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblPortfolios" &
            " WHERE ID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        ' The WHERE clause uses m_lPortfID, which DoExport sets before calling here, not the name
        ' passed in; the name is only used in the message.
        rs = dbRalsaVel.OpenRecordset(sql)
        If Not rs.EOF Then

            ' Text columns are wrapped in double quotes so GetNextField returns them as whole
            ' fields even if they contain commas; numeric and flag columns are written bare. Every
            ' field, the last included, is followed by a comma because GetNextField only returns
            ' an unquoted field when a comma follows it.
            sData = Chr(34) & rs("Name").Value & Chr(34) & "," &
                rs("PosNosLOW").Value & "," &
                    rs("PosNosmed").Value & "," &
                    rs("PosNoshigh").Value & "," &
                    rs("PercLOW").Value & "," &
                    rs("Percmed").Value & "," &
                    rs("Perchigh").Value & "," &
                    rs("MarketRisk").Value & "," &
                    rs("SectorRisk").Value & "," &
                    rs("MarketAndSectorRisk").Value & "," &
                    rs("maxpossize").Value & "," &
                    rs("BROKERAGE").Value & "," &
                    rs("Leverage").Value & "," &
                    rs("isleverage").Value & "," &
                    rs("ATRVE").Value & "," &
                    rs("AutoCreateSeries").Value & "," &
                    rs("LowCat").Value & "," &
                    rs("HighCat").Value & "," &
                    rs("BrokeragePer").Value & "," &
                    rs("BrokeragePerAmount").Value & "," &
                    rs("warnbrokerage").Value & "," &
            rs("WarnLimit").Value & "," &
            Chr(34) & rs("MMSeriesName").Value & Chr(34) & "," &
            rs("NoTradeLimit").Value & "," &
                    Chr(34) & rs("MVRFile").Value & Chr(34) & "," &
                    rs("MarketID").Value & "," &
                    rs("DBPyramidsOnly").Value & "," &
                    rs("MaxPyramids").Value & "," &
                    rs("MaxLightens").Value & "," &
                    rs("interestcharged").Value & "," &
                    rs("Interesttype").Value & "," &
                    rs("interestrate").Value & "," &
                    rs("InterestOnAllMVR").Value & "," &
                    rs("LevLow").Value & "," &
                    rs("LevMed").Value & "," &
                    rs("LevHigh").Value & "," &
                    rs("Theme").Value & "," &
                    rs("ForceLev1").Value & "," &
                    rs("UPARThreshold").Value & "," &
                    rs("ForceMVR100").Value & "," &
                    rs("MRHLtnNow").Value & "," &
                    rs("MRLPyrnow").Value & "," &
                    rs("PortfolioLev").Value & "," &
                    rs("RiskDistLow").Value & "," &
                    rs("RiskDistmed").Value & "," &
                    rs("RiskDistHigh").Value & "," &
                    rs("RiskPerLow").Value & "," &
                    rs("RiskPerMed").Value & "," &
                    rs("RiskPerHigh").Value & "," &
                    rs("AvgMVRLow").Value & "," &
                    rs("AvgMVRMed").Value & "," &
                    rs("AvgMVRHigh").Value & "," &
                    rs("Multiplier").Value & "," &
                    rs("CFDBrokerage").Value & "," &
                    rs("CFDBrokeragePer").Value & "," &
                    rs("CFDBrokeragePerAmount").Value & "," &
                    rs("ShowCFDRiskWarning").Value & "," &
                    rs("HedgeBrokerage").Value & "," &
                    rs("UseOldMMRules").Value & "," &
                    rs("ATRVE_LOW").Value & "," &
                    rs("ATRVE_HIGH").Value & "," &
                    rs("PCT_RISK").Value & "," &
                    rs("Skip_High_MR_Trades").Value & "," &
                    rs("Skip_High_SR_Trades").Value & "," &
                    rs("Skip_High_MRSR_Trades").Value & "," &
                        rs("LiquidityMultiple").Value & ","

            objReader.WriteLine(sData)

        Else

            MsgBox("Can not locate portfolio " & sPortfolioName & " with ID = " & m_lPortfID, vbCritical)
            rs.Close()
            Exit Sub

        End If

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per adjustment of the portfolio; dates go out as OLE Automation numbers so
    ''' ReadAdjustments can rebuild them with DateTime.FromOADate independent of regional date
    ''' formats.
    ''' </summary>
    Private Sub WriteAdjustments(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_ADJUSTMENTS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblAdjustments" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim dDate As Date = rs("Date").Value

            ' Comments pass through RemoveCrLf so a multi-line comment cannot split the record,
            ' since the reader treats each file line as exactly one row.
            sData = rs("TypeID").Value & "," &
                dDate.ToOADate & "," &
                rs("Amount").Value & "," &
                rs("Imputation").Value & "," &
                Chr(34) & rs("Share Code").Value & Chr(34) & "," &
                Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                rs("taxwithheld").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per buy. The first field is the buy's own ID, which ReadBuys stores as the
    ''' old ID in tBuys1 so later sections that reference this buy can be remapped to the newly
    ''' assigned ID.
    ''' </summary>
    Private Sub WriteBuys(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_BUYS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblBuys" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim dDate As Date

            ' The flag is set from tblBuys alone, yet the same choice governs the pyramid and sell
            ' exports too; whichever column is chosen, the file carries one date per row.
            If m_UseTransactionDate Then
                dDate = rs("TransactionDate").Value
            Else
                dDate = rs("Date").Value
            End If

            ' Field order here is the order ReadBuys reads; adding a column means appending it at
            ' the same position in both routines.
            sData = rs("ID").Value & "," &
                rs("AllSold").Value & "," &
                dDate.ToOADate & "," &
                Chr(34) & rs("ShareCode").Value & Chr(34) & "," &
                Chr(34) & rs("ShareName").Value & Chr(34) & "," &
                rs("GALDEVIOEntryID").Value & "," &
                rs("ATRVE").Value & "," &
                rs("ShareCapCategory").Value & "," &
                rs("SectorRiskHigh").Value & "," &
                rs("MarketRiskHigh").Value & "," &
                rs("TradeRiskID").Value & "," &
                rs("Quantity").Value & "," &
                rs("Price").Value & "," &
                rs("BROKERAGE").Value & "," &
                Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                rs("Interest").Value & "," &
                rs("ExDivFlag").Value & "," &
                rs("DivPaidFlag").Value & "," &
                rs("MarketCap").Value & "," &
                rs("MVR").Value & "," &
                rs("MSPer").Value & "," &
                rs("LevFactor").Value & "," &
                rs("PortLev").Value & "," &
                rs("ExchangeID").Value & "," &
                rs("AssetID").Value & "," &
                rs("DB").Value & "," &
                Chr(34) & rs("SectorName").Value & Chr(34) & "," &
                rs("StockRisk").Value & "," &
                rs("DollarRisk").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per prospect; its BuyID field is later matched against tBuys1 by
    ''' ReadProspects, which keeps prospects whose buy is not found.
    ''' </summary>
    Private Sub WriteProspects(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_PROSPECTS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblProspects" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim dDate As Date = rs("Date").Value

            ' Prospects always export the Date column, unlike buys, pyramids and sells, which
            ' follow m_UseTransactionDate.
            sData = dDate.ToOADate & "," &
                rs("GALDEVIOEntryID").Value & "," &
                rs("ATRVE").Value & "," &
                rs("ShareCapCategory").Value & "," &
                rs("SectorRiskHigh").Value & "," &
                rs("MarketRiskHigh").Value & "," &
                rs("Quantity").Value & "," &
                rs("Price").Value & "," &
                rs("TradeRiskID").Value & "," &
                rs("MVR").Value & "," &
                Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                rs("TradeType").Value & "," &
                rs("BuyID").Value & "," &
                rs("BROKERAGE").Value & "," &
                rs("GALDEVIOExitID").Value & "," &
                rs("MarketCap").Value & "," &
                rs("LevFactor").Value & "," &
                rs("Interest").Value & "," &
                rs("AssetID").Value & "," &
                rs("DB").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per pyramid with the buy's old ID first; ReadPyramids maps that ID to the
    ''' new buy and drops rows it cannot map.
    ''' </summary>
    Private Sub WritePyramids(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_PYRAMIDS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblPyramids" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim dDate As Date

            If m_UseTransactionDate Then
                dDate = rs("TransactionDate").Value
            Else
                dDate = rs("Date").Value
            End If


            ' BuyID must stay the first field because ReadPyramids reads it before anything else
            ' to decide whether to keep the row.
            sData = rs("BuyID").Value & "," &
                dDate.ToOADate & "," &
                rs("Quantity").Value & "," &
                rs("Price").Value & "," &
                rs("BROKERAGE").Value & "," &
                Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                rs("PyramidSignalID").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per sell with the buy's old ID first, mirroring WritePyramids, so ReadSells
    ''' can remap or drop each row.
    ''' </summary>
    Private Sub WriteSells(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_SELLS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblSells" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim dDate As Date

            If m_UseTransactionDate Then
                dDate = rs("TransactionDate").Value
            Else
                dDate = rs("Date").Value
            End If

            ' The field order here must match ReadSells, which also copies the single exported
            ' date into both TransactionDate and Date.
            sData = rs("BuyID").Value & "," &
                    dDate.ToOADate & "," &
                    rs("GALDEVIOExitID").Value & "," &
                    rs("Quantity").Value & "," &
                    rs("Price").Value & "," &
                    rs("Brokerage").Value & "," &
                    Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                    rs("IsLighten").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes the portfolio's entry-risk rows; the section carries no IDs, so ReadEntryRisk needs
    ''' no remapping.
    ''' </summary>
    Public Sub WriteEntryRisk(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_ENTRY_RISK)

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset("SELECT * FROM tblEntryRiskTurbo WHERE PortfolioID = " & m_lPortfID)

        Do While (rs.EOF = False)

            With rs
                ' Four fields each followed by a comma, in the order ReadEntryRisk reads them;
                ' PortfolioID is not written because the import supplies the new ID.
                sData = .Fields("HighVolatility").Value & "," &
                       .Fields("ShareCategory").Value & "," &
                       .Fields("EntrySignal").Value & "," &
                       .Fields("EntryRisk").Value & ","
            End With

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per hedge buy, its ID first, so ReadHedgeBuys can rebuild tBuys1 as a map of
    ''' hedge buy IDs for ReadHedgeSells.
    ''' </summary>
    Public Sub WriteHedgeBuys(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_HEDGE_BUYS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblHedgeBuys" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            ' Hedge tables have a single TransDate column, so m_UseTransactionDate plays no part
            ' here.
            Dim TransDate As Date = rs("TransDate").Value

            sData = rs("ID").Value & "," &
                rs("AllSold").Value & "," &
                TransDate.ToOADate & "," &
                Chr(34) & rs("ShareCode").Value & Chr(34) & "," &
                Chr(34) & rs("ShareName").Value & Chr(34) & "," &
                rs("EntrySignalID").Value & "," &
                rs("Quantity").Value & "," &
                rs("Price").Value & "," &
                Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                rs("Interest").Value & "," &
                rs("hedgeFactor").Value & "," &
                rs("hedgecycle").Value & "," &
                rs("MVR").Value & "," &
                rs("AssetID").Value & "," &
                rs("DB").Value & "," &
                rs("Brokerage").Value & "," &
                rs("InstrumentType").Value & "," &
                rs("MarginCalculation").Value & "," &
                rs("FixedMargin").Value & "," &
                rs("MinValuePerContract").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Writes one line per hedge sell; its BuyID refers to a hedge buy and is remapped by
    ''' ReadHedgeSells through the map ReadHedgeBuys builds.
    ''' </summary>
    Public Sub WriteHedgeSells(ByVal objReader As StreamWriter)

        objReader.WriteLine(TBL_HEDGE_SELLS)

        Dim sql As String

        sql = "SELECT * " &
            "FROM tblHedgeSells" &
            " WHERE PortfolioID = " & m_lPortfID

        Dim rs As Recordset
        Dim sData As String

        rs = dbRalsaVel.OpenRecordset(sql)

        Do While (rs.EOF = False)

            Dim TransDate As Date = rs("TransDate").Value

            ' BuyID leads the row so ReadHedgeSells can decide from the first field whether to
            ' keep it.
            sData = rs("BuyID").Value & "," &
                    TransDate.ToOADate & "," &
                    rs("ExitSignalID").Value & "," &
                    rs("Quantity").Value & "," &
                    rs("Price").Value & "," &
                    Chr(34) & RemoveCrLf(rs("Comments").Value) & Chr(34) & "," &
                    rs("Brokerage").Value & ","

            objReader.WriteLine(sData)

            rs.MoveNext()

        Loop

        objReader.WriteLine(THE_END)

        rs.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds a portfolio from an export file as a brand-new tblPortfolios row plus its related
    ''' rows, and returns the new ID through NewPortfolioID. It returns False only when
    ''' ReadPortfolio does, which happens when the user declines to overwrite a portfolio of the
    ''' same name; any exception raised while reading propagates to the caller after the reader is
    ''' closed.
    ''' </summary>
    Function ImportPortfolioFile(ByVal sFileName As String, _
        ByVal ShowMessage As Boolean, _
        Optional ByRef NewPortfolioID As Integer = -1) As Boolean

        Dim sPortName As String = ""

        Dim objReader As New StreamReader(sFileName)

        Try

            ' ReadPortfolio must run first: it consumes the header and portfolio section and sets
            ' m_lPortfID, which every later Read routine writes into its rows.
            If ReadPortfolio(objReader, sPortName) = False Then
                Return False
            End If

            ' The calls follow the section order DoExport writes. ReadBuys must come before
            ' prospects, pyramids and sells because it fills tBuys1, and ReadHedgeBuys replaces
            ' that map, so it must come after them and before ReadHedgeSells.
            ReadAdjustments(objReader)
            ReadBuys(objReader)
            ReadProspects(objReader)
            ReadPyramids(objReader)
            ReadSells(objReader)
            ReadEntryRisk(objReader)
            ReadHedgeBuys(objReader)
            ReadHedgeSells(objReader)

        Finally
            ' Runs on both the early Return False and on exceptions, so the file handle is
            ' released in every case.
            objReader.Close()
        End Try

        If ShowMessage Then

            MsgBox("A new Portfolio has been created from the file: " & vbNewLine & "'" & sFileName & "'", vbInformation, "Portfolio Imported")

        End If

        ' m_lPortfID now holds the ID of the row ReadPortfolio added, so the details and the
        ' returned ID refer to the imported portfolio.
        SetNewPortfolioDetails(m_lPortfID, sPortName)

        NewPortfolioID = m_lPortfID

        Return True

    End Function

    ''' <summary>
    ''' Reads the header and portfolio section, resolves a name clash with the user, adds a new
    ''' tblPortfolios row filled from the data line, and leaves m_lPortfID set to that row's ID. It
    ''' returns True on success and the default False when the user answers No.
    ''' </summary>
    Private Function ReadPortfolio(ByRef objReader As StreamReader, ByRef sPortName As String) As Boolean

        Dim sLineOfData As String
        Dim sPortfolioName As String
        Dim sql As String
        Dim rs As Recordset
        Dim nBufferPos As Integer
        Dim sTemp As String

        ' Three reads: the header line, the tblPortfolio name line and the data line; only the
        ' last is kept and parsed.
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        ' nBufferPos starts at 0, so this returns the quoted name that WritePortfolio writes
        ' first, and later calls continue from there.
        sPortfolioName = GetNextField(sLineOfData, nBufferPos)

        ' Single quotes in the name are doubled so the name is taken as a literal; a name
        ' containing an apostrophe still matches.
        sql = "SELECT * FROM tblPortfolios WHERE Name = " & "'" & Replace(sPortfolioName, "'", "''") & "'"

        rs = dbRalsaVel.OpenRecordset(sql)

        ' A clash is resolved by deleting the old portfolio before the new row is added; answering
        ' No leaves the database unchanged and ends the import.
        If rs.EOF = False Then

            If MsgBox("The Portfolio name '" & sPortfolioName & "' is in use." &
                vbNewLine & vbNewLine & "Do you wish to overwrite this portfolio with the portfolio being imported?", MsgBoxStyle.Question Or vbYesNo) = MsgBoxResult.No Then
                rs.Close()
                Exit Function
            End If

            RemoveOldExistPortfolio(sPortfolioName)

        End If

        rs.Close()
        rs = dbRalsaVel.OpenRecordset("tblPortfolios")

        ' The table is opened by name, so AddNew adds to tblPortfolios directly; the ID read next
        ' is the one the new row gets, and it is kept before Update.
        rs.AddNew()

        ' This ID is what all the Read routines that follow use as PortfolioID.
        m_lPortfID = rs("ID").Value

        rs("Name").Value = sPortfolioName

        sPortName = sPortfolioName

        ' Fields are read strictly in the order WritePortfolio writes them; since GetNextField
        ' returns an empty string past the end of the line, fields missing from a shorter line
        ' come back empty.
        rs("PosNosLOW").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("PosNosmed").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("PosNoshigh").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("PercLOW").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("Percmed").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("Perchigh").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("MarketRisk").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("SectorRisk").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("MarketAndSectorRisk").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("maxpossize").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("BROKERAGE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("Leverage").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("isleverage").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("ATRVE").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
        rs("AutoCreateSeries").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("LowCat").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("HighCat").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("BrokeragePer").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("BrokeragePerAmount").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        ' Flag and text columns are assigned from the raw field text, leaving the conversion to
        ' the recordset, while numeric columns go through the CnvtText helpers.
        rs("warnbrokerage").Value = GetNextField(sLineOfData, nBufferPos)


        rs("WarnLimit").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("MMSeriesName").Value = GetNextField(sLineOfData, nBufferPos)
        rs("NoTradeLimit").Value = GetNextField(sLineOfData, nBufferPos)
        rs("MVRFile").Value = GetNextField(sLineOfData, nBufferPos) & " "

        rs("MarketID").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("DBPyramidsOnly").Value = GetNextField(sLineOfData, nBufferPos)

        ' An empty field here comes from a file that ends before this column, so defaults of 4 and
        ' 3 are used for MaxPyramids and MaxLightens.
        sTemp = GetNextField(sLineOfData, nBufferPos)
        If Trim(sTemp) = "" Then
            'Check for updated file version TM version 2.00
            rs("MaxPyramids").Value = 4
        Else
            rs("MaxPyramids").Value = CInt(sTemp)

        End If

        sTemp = GetNextField(sLineOfData, nBufferPos)

        If Trim(sTemp) = "" Then
            'Check for updated file version TM version 2.00
            rs("MaxLightens").Value = 3
        Else
            rs("MaxLightens").Value = CInt(sTemp)

        End If

        rs("interestcharged").Value = GetNextField(sLineOfData, nBufferPos)

        rs("Interesttype").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("interestrate").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("InterestOnAllMVR").Value = GetNextField(sLineOfData, nBufferPos)

        rs("LevLow").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("LevMed").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("LevHigh").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("Theme").Value = GetNextField(sLineOfData, nBufferPos)
        rs("ForceLev1").Value = GetNextField(sLineOfData, nBufferPos)

        rs("UPARThreshold").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("ForceMVR100").Value = GetNextField(sLineOfData, nBufferPos)

        rs("MRHLtnNow").Value = GetNextField(sLineOfData, nBufferPos)
        rs("MRLPyrnow").Value = GetNextField(sLineOfData, nBufferPos)

        rs("PortfolioLev").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskDistLow").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskDistmed").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskDistHigh").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskPerLow").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskPerMed").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("RiskPerHigh").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("AvgMVRLow").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("AvgMVRMed").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("AvgMVRHigh").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("Multiplier").Value = GetNextField(sLineOfData, nBufferPos)

        rs("CFDBrokerage").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("CFDBrokeragePer").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("CFDBrokeragePerAmount").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("ShowCFDRiskWarning").Value = GetNextField(sLineOfData, nBufferPos)
        rs("HedgeBrokerage").Value = GetNextField(sLineOfData, nBufferPos)

        rs("UseOldMMRules").Value = GetNextField(sLineOfData, nBufferPos)

        rs("ATRVE_LOW").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("ATRVE_HIGH").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs("PCT_RISK").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
        rs("Skip_High_MR_Trades").Value = GetNextField(sLineOfData, nBufferPos)
        rs("Skip_High_SR_Trades").Value = GetNextField(sLineOfData, nBufferPos)
        rs("Skip_High_MRSR_Trades").Value = GetNextField(sLineOfData, nBufferPos)
        rs("LiquidityMultiple").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

        rs.Update()
        rs.Close()

        ' Consumes the portfolio section's TheEnd line so ReadAdjustments starts on its own
        ' section name.
        sLineOfData = objReader.ReadLine

        Return True

    End Function

    ''' <summary>
    ''' Finds the portfolio with this name, passes its ID to DeletePortfolioData, and also calls
    ''' RemoveCurrPortfolioData when that ID is the portfolio held in tPortSettings.
    ''' </summary>
    Private Sub RemoveOldExistPortfolio(ByRef sPortfolioName As String)

        Dim sql As String
        Dim rs As Recordset
        Dim lPortfolioID As Integer

        sql = "SELECT * FROM tblPortfolios WHERE Name = '" & Replace(sPortfolioName, "'", "''") & "'"
        rs = dbRalsaVel.OpenRecordset(sql)

        If rs.EOF = False Then

            lPortfolioID = rs("ID").Value
            DeletePortfolioData(lPortfolioID)

            ' Only the portfolio currently recorded in tPortSettings needs this extra step; other
            ' portfolios are handled by DeletePortfolioData alone.
            If lPortfolioID = tPortSettings.PortfolioID Then
                RemoveCurrPortfolioData()
            End If

        End If

        rs.Close()

    End Sub

    ''' <summary>
    ''' Returns the field that starts after the first nPos characters of sBuffer and advances nPos
    ''' past it and its comma, so repeated calls walk a line field by field; callers reset nPos to 0
    ''' for each new line. Quoted fields run to the next double quote; unquoted fields run to the
    ''' next comma. Past the end of the buffer it returns an empty string and leaves nPos unchanged.
    ''' </summary>
    Private Function GetNextField(ByVal sBuffer As String, ByRef nPos As Short) As String

        Dim sTempBuffer As String
        Dim nFirstComma As Short

        GetNextField = ""

        'Format is "11.50",2

        If Len(sBuffer) > nPos Then

            ' nPos counts characters already consumed, separators included, so this is the unread
            ' tail of the line.
            sTempBuffer = Right(sBuffer, Len(sBuffer) - nPos)

            nFirstComma = InStr(sTempBuffer, Chr(34))

            ' Quoted field: for the buffer "11.50",2, with nPos 0, the closing quote is at 7, the
            ' result is Mid(tail, 2, 5) = 11.50, and nPos becomes 0 + 7 + 1 = 8, skipping the
            ' quote and the comma after it.
            If nFirstComma = 1 Then

                nFirstComma = InStr(2, sTempBuffer, Chr(34))
                GetNextField = Mid(sTempBuffer, 2, nFirstComma - 2)
                nPos = nPos + nFirstComma + 1

            Else

                ' Unquoted field: with the tail 2, and nPos 8 in the example above, the comma is
                ' at 2, so 2 is returned and nPos becomes 10. A tail with no comma returns an
                ' empty string, which is why every exported row ends with a comma.
                nFirstComma = InStr(sTempBuffer, ",")

                If nFirstComma > 0 Then
                    'Changed to -1 after BETA 4 as the last char was being included in text
                    GetNextField = Microsoft.VisualBasic.Left(sTempBuffer, nFirstComma - 1)
                    nPos = nPos + nFirstComma
                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' Adds one tblAdjustments row per line until the section's TheEnd line, each linked to the new
    ''' portfolio through m_lPortfID.
    ''' </summary>
    Private Sub ReadAdjustments(ByVal objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short

        ' Track line of data
        sLineOfData = objReader.ReadLine
        ' The first read skipped the section name; this one gets the first data row, or TheEnd
        ' when the section is empty, in which case the loop body never runs.
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_ADJUSTMENTS)

        ' nBufferPos is reset at the top of each pass because GetNextField keeps its position
        ' between calls.
        Do While InStr(sLineOfData, THE_END) = 0

            nBufferPos = 0

            rs.AddNew()

            rs("PortfolioID").Value = m_lPortfID
            rs("TypeID").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            ' The field text is the number written by ToOADate and is converted back to the same
            ' date and time with FromOADate.
            rs("Date").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
            rs("Amount").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Imputation").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Share Code").Value = GetNextField(sLineOfData, nBufferPos)
            rs("Comments").Value = GetNextField(sLineOfData, nBufferPos)
            rs("taxwithheld").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            rs.Update()

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Map from the buy IDs found in the file to the IDs the imported rows receive. ReadBuys fills
    ''' it for buys, ReadHedgeBuys refills it for hedge buys, and GetBuyID searches it; slots past
    ''' the ones filled keep zeros.
    ''' </summary>
    Private tBuys1() As typeBuyDetails1

    ''' <summary>
    ''' Adds each buy row and records its old and new IDs in tBuys1, in file order, before the
    ''' sections that refer to buys are read.
    ''' </summary>
    Private Sub ReadBuys(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short
        Dim sSpare As String

        ' Clears any map left from an earlier import; the single slot 0 is filled by the first
        ' row.
        ReDim tBuys1(0)

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_BUYS)

        Dim nPos As Integer = 0

        Do While InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            nBufferPos = 0

            ' The array grows by one slot per row, so after n rows its upper bound is n - 1; for
            ' example, the third row finds nPos 2 above the bound 1 and adds slot 2.
            If nPos > UBound(tBuys1) Then
                ReDim Preserve tBuys1(UBound(tBuys1) + 1)
            End If

            ' The new row's ID is read right after AddNew, before Update, so the mapping can be
            ' stored alongside the row.
            tBuys1(nPos).lNewBuyID = rs("ID").Value
            ' The first field is the buy's ID in the exporting database; it serves only as a key
            ' in tBuys1 and is never written to the table.
            tBuys1(nPos).lOldBuyID = GetNextField(sLineOfData, nBufferPos)
            nPos = nPos + 1

            rs("PortfolioID").Value = m_lPortfID
            rs("AllSold").Value = GetNextField(sLineOfData, nBufferPos)
            ' The file's single date goes into TransactionDate here, whichever column the export
            ' took it from.
            rs("TransactionDate").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
            rs("ShareCode").Value = GetNextField(sLineOfData, nBufferPos)
            rs("ShareName").Value = GetNextField(sLineOfData, nBufferPos)
            rs("GALDEVIOEntryID").Value = GetNextField(sLineOfData, nBufferPos)
            rs("ATRVE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("ShareCapCategory").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("SectorRiskHigh").Value = GetNextField(sLineOfData, nBufferPos)
            rs("MarketRiskHigh").Value = GetNextField(sLineOfData, nBufferPos)
            rs("TradeRiskID").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Quantity").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("BROKERAGE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Comments").Value = GetNextField(sLineOfData, nBufferPos)
            rs("Interest").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("ExDivFlag").Value = GetNextField(sLineOfData, nBufferPos)
            rs("DivPaidFlag").Value = GetNextField(sLineOfData, nBufferPos)
            rs("MarketCap").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            rs("MVR").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            ' A zero MVR, which also comes from an empty field, is stored as 100; ReadProspects
            ' applies the same rule.
            If rs("MVR").Value = 0 Then
                rs("MVR").Value = 100
            End If

            ' MSPer is only assigned when the field has text, so an empty field leaves the new
            ' row's value unassigned.
            sSpare = GetNextField(sLineOfData, nBufferPos)

            If Trim(sSpare) <> "" Then
                rs("msper").Value = sSpare
            End If

            rs("LevFactor").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("PortLev").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("ExchangeID").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("AssetID").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("DB").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("SectorName").Value = GetNextField(sLineOfData, nBufferPos)
            rs("StockRisk").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("DollarRisk").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            rs.Update()

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Adds each prospect row, remapping its BuyID through tBuys1; unlike pyramids and sells, a
    ''' prospect is kept even when its buy is not found.
    ''' </summary>
    Private Sub ReadProspects(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short
        Dim lBuyID As Integer

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_PROSPECTS)

        Do While InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            nBufferPos = 0

            rs("PortfolioID").Value = m_lPortfID
            rs("Date").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
            rs("GALDEVIOEntryID").Value = GetNextField(sLineOfData, nBufferPos)
            rs("ATRVE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("ShareCapCategory").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("SectorRiskHigh").Value = GetNextField(sLineOfData, nBufferPos)
            rs("MarketRiskHigh").Value = GetNextField(sLineOfData, nBufferPos)
            rs("Quantity").Value = GetNextField(sLineOfData, nBufferPos)
            rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("TradeRiskID").Value = GetNextField(sLineOfData, nBufferPos)

            rs("MVR").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            If rs("MVR").Value = 0 Then
                rs("MVR").Value = 100
            End If

            rs("Comments").Value = GetNextField(sLineOfData, nBufferPos)
            rs("TradeType").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))

            ' Both branches store lBuyID: the mapped new ID on a match, or -1 when no buy matched;
            ' passing True keeps GetBuyID from showing its error message.
            If GetBuyID(GetNextField(sLineOfData, nBufferPos), lBuyID, True) Then
                rs("BuyID").Value = lBuyID
            Else
                rs("BuyID").Value = lBuyID
            End If

            rs("BROKERAGE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("GALDEVIOExitID").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("MarketCap").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("LevFactor").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Interest").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("AssetID").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("DB").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))

            rs.Update()

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub


    ''' <summary>
    ''' Adds each pyramid row whose BuyID maps to an imported buy; a row that does not map is not
    ''' updated and so is not saved, and the rest of its fields are not read.
    ''' </summary>
    Private Sub ReadPyramids(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short
        Dim lBuyID As Integer

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_PYRAMIDS)

        Do While InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            Dim sData As String

            nBufferPos = 0

            If GetBuyID(GetNextField(sLineOfData, nBufferPos), lBuyID, False) Then
                rs("BuyID").Value = lBuyID
                rs("PortfolioID").Value = m_lPortfID
                rs("TransactionDate").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
                ' Both date columns receive the same imported value, so the row reads the same
                ' whichever column the database uses.
                rs("Date").Value = rs("TransactionDate").Value
                rs("Quantity").Value = GetNextField(sLineOfData, nBufferPos)
                rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs("BROKERAGE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs("Comments").Value = GetNextField(sLineOfData, nBufferPos)
                sData = GetNextField(sLineOfData, nBufferPos)
                If Trim(sData) <> "" Then
                    rs("PyramidSignalID").Value = CInt(sData)
                Else
                    ' An empty signal field, as from a file that ends before this column, is
                    ' stored as 280.
                    rs("PyramidSignalID").Value = 280
                End If
                rs.Update()
            End If

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Adds each sell row whose BuyID maps to an imported buy, in the same way as ReadPyramids;
    ''' unmapped rows are not saved.
    ''' </summary>
    Private Sub ReadSells(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short
        Dim lBuyID As Integer

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_SELLS)

        Do While InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            nBufferPos = 0

            ' The BuyID is the first field, so a failed lookup skips the whole line before any
            ' other field is parsed.
            If GetBuyID(GetNextField(sLineOfData, nBufferPos), lBuyID, False) Then

                rs("BuyID").Value = lBuyID
                rs("PortfolioID").Value = m_lPortfID
                rs("TransactionDate").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
                rs("Date").Value = rs("TransactionDate").Value
                rs("GALDEVIOExitID").Value = GetNextField(sLineOfData, nBufferPos)
                rs("Quantity").Value = GetNextField(sLineOfData, nBufferPos)
                rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs("BROKERAGE").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs("Comments").Value = GetNextField(sLineOfData, nBufferPos)
                rs("islighten").Value = GetNextField(sLineOfData, nBufferPos)
                rs.Update()

            End If

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub


    ''' <summary>
    ''' Looks up an old buy ID in tBuys1 and returns True with the matching new ID in lNewID, or
    ''' False with lNewID set to -1. The scan is linear and stops at the first match, so if two
    ''' entries share an old ID the earlier one wins.
    ''' </summary>
    Private Function GetBuyID(ByRef lOldID As Integer, ByRef lNewID As Integer, ByVal Prospect As Boolean) As Boolean

        Dim i As Integer

        lNewID = -1

        i = 0
        ' Searches only the entries the last ReadBuys or ReadHedgeBuys stored, so the same old ID
        ' can resolve differently before and after ReadHedgeBuys runs.
        Do While i <= UBound(tBuys1)
            If tBuys1(i).lOldBuyID = lOldID Then
                lNewID = tBuys1(i).lNewBuyID
                Return True
            End If
            i = i + 1
        Loop

        ' The error message appears only for pyramid, sell and hedge sell lookups; prospects pass
        ' True and take -1 without a message.
        If lNewID = -1 And Prospect = False Then
            MsgBox("Unable to obtain the new ID in GetBuyID for " & lOldID, vbCritical, "Error in program!")
        End If

        Return False

    End Function

    ''' <summary>
    ''' Adds the entry-risk rows and links them to the new portfolio; this section needs no
    ''' remapping.
    ''' </summary>
    Public Sub ReadEntryRisk(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short

        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_ENTRY_RISK)

        ' A null line means the file has ended, so a file written without this section or the ones
        ' after it stops the loop instead of failing on InStr.
        Do While sLineOfData IsNot Nothing AndAlso InStr(sLineOfData, THE_END) = 0

            nBufferPos = 0

            rs.AddNew()

            rs("HighVolatility").Value = GetNextField(sLineOfData, nBufferPos)
            rs("ShareCategory").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("EntrySignal").Value = GetNextField(sLineOfData, nBufferPos)
            rs("EntryRisk").Value = GetNextField(sLineOfData, nBufferPos)
            rs("PortfolioID").Value = m_lPortfID

            rs.Update()

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Adds each hedge buy and rebuilds tBuys1 as a map of old hedge buy IDs to new ones, which
    ''' ReadHedgeSells then uses.
    ''' </summary>
    Private Sub ReadHedgeBuys(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short

        ' Discards the buy map from ReadBuys; from here on GetBuyID resolves only hedge buys.
        ReDim tBuys1(0)

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_HEDGE_BUYS)

        Dim nPos As Integer = 0

        Do While sLineOfData IsNot Nothing AndAlso InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            nBufferPos = 0

            If nPos > UBound(tBuys1) Then
                ReDim Preserve tBuys1(UBound(tBuys1) + 1)
            End If

            ' As in ReadBuys, the new ID is taken from the pending row before Update and paired
            ' with the old ID from the first field.
            tBuys1(nPos).lNewBuyID = rs("ID").Value
            tBuys1(nPos).lOldBuyID = GetNextField(sLineOfData, nBufferPos)
            nPos = nPos + 1

            rs("PortfolioID").Value = m_lPortfID
            rs("AllSold").Value = GetNextField(sLineOfData, nBufferPos)
            rs("TransDate").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
            rs("ShareCode").Value = GetNextField(sLineOfData, nBufferPos)
            rs("ShareName").Value = GetNextField(sLineOfData, nBufferPos)
            rs("EntrySignalID").Value = GetNextField(sLineOfData, nBufferPos)
            rs("Quantity").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("Comments").Value = GetNextField(sLineOfData, nBufferPos) & " "
            rs("Interest").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("hedgeFactor").Value = GetNextField(sLineOfData, nBufferPos)
            rs("hedgecycle").Value = GetNextField(sLineOfData, nBufferPos)
            rs("MVR").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("AssetID").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("DB").Value = CnvtTextToInteger(GetNextField(sLineOfData, nBufferPos))
            rs("Brokerage").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("InstrumentType").Value = GetNextField(sLineOfData, nBufferPos)
            rs("MarginCalculation").Value = GetNextField(sLineOfData, nBufferPos)
            rs("FixedMargin").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
            rs("MinValuePerContract").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))


            rs.Update()

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Adds each hedge sell whose BuyID maps to a hedge buy imported by ReadHedgeBuys; unmapped
    ''' rows are not saved and cause GetBuyID's error message.
    ''' </summary>
    Private Sub ReadHedgeSells(ByRef objReader As StreamReader)

        Dim sLineOfData As String
        Dim rs As Recordset
        Dim nBufferPos As Short
        Dim lBuyID As Integer

        ' Track line of data
        sLineOfData = objReader.ReadLine
        sLineOfData = objReader.ReadLine

        rs = dbRalsaVel.OpenRecordset(TBL_HEDGE_SELLS)

        Do While sLineOfData IsNot Nothing AndAlso InStr(sLineOfData, THE_END) = 0

            rs.AddNew()

            nBufferPos = 0

            ' The lookup runs against the map ReadHedgeBuys just built, so it must follow
            ' ReadHedgeBuys without another map refill in between.
            If GetBuyID(GetNextField(sLineOfData, nBufferPos), lBuyID, False) Then

                rs("BuyID").Value = lBuyID
                rs("PortfolioID").Value = m_lPortfID
                rs("TransDate").Value = DateTime.FromOADate(GetNextField(sLineOfData, nBufferPos))
                rs("ExitSignalID").Value = GetNextField(sLineOfData, nBufferPos)
                rs("Quantity").Value = GetNextField(sLineOfData, nBufferPos)
                rs("Price").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs("Comments").Value = GetNextField(sLineOfData, nBufferPos) & " "
                rs("Brokerage").Value = CnvtTextToDouble(GetNextField(sLineOfData, nBufferPos))
                rs.Update()

            End If

            sLineOfData = objReader.ReadLine

        Loop

        rs.Close()

    End Sub

    ''' <summary>
    ''' Returns the text after the last slash, or an empty string when there is no slash; for
    ''' example a/b/c.zip gives c.zip, and a string ending in a slash also gives an empty string.
    ''' </summary>
    Public Function GetFileNameFromURL(ByVal URL As String) As String
        'Return Last Characters in URL after last / character

        If URL.IndexOf("/"c) = -1 Then Return String.Empty

        ' IndexOf has already confirmed a slash, so LastIndexOf is at least 0 and the Substring
        ' start stays within the string.
        Return URL.Substring(URL.LastIndexOf("/"c) + 1)

    End Function

    ''' <summary>
    ''' Returns True when tblBuys in the open database has a TransactionDate column, by scanning the
    ''' TableDef's field names.
    ''' </summary>
    Private Function CheckIfUseTransactionDate() As Boolean

        Dim tbd As DAO.TableDef
        tbd = dbRalsaVel.TableDefs(TBL_BUYS)
        Dim i As Integer

        For i = 0 To tbd.Fields.Count - 1

            ' The first match ends the scan; a table without the column reaches the final Return
            ' False.
            If tbd.Fields(i).Name = "TransactionDate" Then
                ' Check if this is a TradeMaster >= 2.30 database
                Return True

            End If

        Next

        ' This database doesn't have a TransactionDate field
        Return False

    End Function


    ''' <summary>
    ''' Fixed-layout buy record with a ten-character share code.
    ''' </summary>
    Public Structure typeBuyDetails
        Dim lBuyID As Integer
        Dim dDate As Date
        ''' <summary>
        ''' VBFixedString fixes the length at 10 for VB file I/O, and MarshalAs ByValArray with
        ''' SizeConst 10 keeps the ten characters inline when the structure is marshaled.
        ''' </summary>
        <VBFixedString(10), _
        System.Runtime.InteropServices.MarshalAs( _
            System.Runtime.InteropServices.UnmanagedType.ByValArray, _
            SizeConst:=10)> Dim sShareCode() As Char
        Dim lQantity As Integer
        Dim dPrice As Double
    End Structure

    ''' <summary>
    ''' One tBuys1 entry: the buy ID as read from the file and the ID the imported row received.
    ''' </summary>
    Public Structure typeBuyDetails1
        Dim lOldBuyID As Integer
        Dim lNewBuyID As Integer
    End Structure


End Module
