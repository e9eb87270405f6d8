' Stand-in for pdu.dataapi, the reader of the local end-of-day price database (an outside library that
' can't be had here). It reads a folder of plain files and computes every answer from them.
'
' The folder (Utils.NgdbBinPath) is the environment variable RALSAVEL_PRICEDATA, else the registry value
' HKEY_CURRENT_USER\Software\RalsaVel\PriceData "Folder", else <LocalApplicationData>/RalsaVel/PriceData.
' Layout: text files with a header line, comma separated ("..." around a field that holds a comma),
' dates yyyy-MM-dd, numbers with "." as the decimal point.
'   <Database>.ngdb           one per available database, named after its Database member below (AUS.ngdb,
'                             Index_AUS.ngdb, Fut.ngdb, ...): the asset list  AssetID,Code,Name,Exchange,GICS,ICB
'                             (the program watches *.ngdb, so a price update rewrites this file too)
'   <Database>/<AssetID>.csv  the daily bars of one asset: Date,Open,High,Low,Close,Volume (Date and Close are read)
'   dividends.csv             AssetID,ExDate,PaidDate,Amount,FrankedPct
'   GICS.csv, ICB.csv         sector codes: Prefix,Level,Description
Imports System.Globalization
Imports System.IO
Imports System.Linq

Namespace pdu.dataapi

    ' Values are stored in the program's tables. The stock, index and long-code (delisted) databases of
    ' one market share the numbers the program groups together (0, 1, 11 ASX; 9, 10, 14 JSE; 4, 12, 18 USA).
    Public Enum Database
        AUS = 0
        Index_AUS = 1
        USA = 4
        USA_ETF = 5
        USA_Delisted = 6
        Fut = 7
        ETF_AUS = 9
        Index_ETF_AUS = 10
        NZ = 11
        Index_USA = 12
        AUS_Delisted = 14
        Index_Delisted = 18
        ' Other names the program uses for the same databases
        Australia = AUS
        ASE = AUS
        MSCIAustralia = Index_AUS
        Canada = ETF_AUS
        JSX = ETF_AUS
        MSCICanada = Index_ETF_AUS
        MSCIUSA = Index_USA
        NYSE = USA
        NASDAQAMEXNYSE = USA
        MXE = USA
    End Enum

    Public Class AssetInfo
        Public Property AssetID As Integer
        Public Property Code As String
        Public Property Name As String
        Public Property ExchangeName As String
        Public Property DB As Database
        Public Property GICS As Integer
        Public Property ICB As String
    End Class

    ' One daily bar; the program reads only its date and close.
    Public Class RecOHLC
        Public Property [Date] As Date
        Public Property Close As Double
    End Class

    Public Class DividendInfo
        Public Property AssetID As Integer
        Public Property ExDate As Date
        Public Property PaidDate As Date
        Public Property DivAmount As Double
        Public Property FrankedPct As Double
    End Class

    Public Class ICode
        Public Property Prefix As String
        Public Property Level As Integer
        Public Property Description As String
    End Class

    Public Class Utils
        Public ReadOnly Property NgdbBinPath As String
            Get
                Dim folder As String = Environment.GetEnvironmentVariable("RALSAVEL_PRICEDATA")
                If String.IsNullOrEmpty(folder) Then folder = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\RalsaVel\PriceData", "Folder", Nothing))
                If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RalsaVel", "PriceData")
                Return folder.TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar
            End Get
        End Property
    End Class

    Public Class PduApi
        Private ReadOnly m_Folder As String
        ' Parsed files by path, with the write time they were read at; the program reads from several threads.
        Private ReadOnly m_Cache As New Dictionary(Of String, KeyValuePair(Of Date, Object))

        Public Sub New(ByVal folder As String)
            m_Folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
        End Sub

        ' The window message a price update is announced with: one registered-message number per folder.
        Public ReadOnly Property UpdaterMessageID As UInteger
            Get
                Return &HC000UI + CUInt(Path.GetFullPath(m_Folder).GetHashCode() And &H3FFF)
            End Get
        End Property

        Public Function DBAvailable(ByVal db As Database) As Boolean
            Return File.Exists(Path.Combine(m_Folder, FileName(db) & ".ngdb"))
        End Function

        Public Function GetAssetList(ByVal db As Database) As List(Of AssetInfo)
            Return New List(Of AssetInfo)(Assets(db))
        End Function

        ' By code when given a String, else by AssetID (any whole number a table hands back); Nothing when not there.
        Public Function GetAssetInfo(ByVal asset As Object, ByVal db As Database) As AssetInfo
            If TypeOf asset Is String Then Return Assets(db).Find(Function(a) String.Equals(a.Code, CStr(asset), StringComparison.OrdinalIgnoreCase))
            Dim id As Integer = CInt(asset)
            Return Assets(db).Find(Function(a) a.AssetID = id)
        End Function

        Public Function GetData(ByVal assetId As Integer, ByVal db As Database) As List(Of RecOHLC)
            Return New List(Of RecOHLC)(Bars(assetId, db))
        End Function

        ' The last count bars, oldest first.
        Public Function GetData(ByVal assetId As Integer, ByVal count As Integer, ByVal db As Database) As List(Of RecOHLC)
            Dim all As List(Of RecOHLC) = Bars(assetId, db)
            Return all.GetRange(Math.Max(0, all.Count - count), Math.Min(count, all.Count))
        End Function

        Public Function GetData(ByVal assetId As Integer, ByVal fromDate As Date, ByVal toDate As Date, ByVal db As Database) As List(Of RecOHLC)
            Return Bars(assetId, db).FindAll(Function(b) b.Date >= fromDate.Date AndAlso b.Date <= toDate.Date)
        End Function

        Public Function GetData(ByVal asset As AssetInfo, ByVal count As Integer) As List(Of RecOHLC)
            Return GetData(asset.AssetID, count, asset.DB)
        End Function

        ' Every dividend of the asset, by ex-date.
        Public Function GetDividendInfo(ByVal asset As AssetInfo) As List(Of DividendInfo)
            Return Dividends().FindAll(Function(d) d.AssetID = asset.AssetID)
        End Function

        ' The dividends of the database's assets that go ex between the two dates, by ex-date.
        Public Function GetDividendInfo(ByVal db As Database, ByVal fromDate As Date, ByVal toDate As Date) As List(Of DividendInfo)
            Dim list As List(Of AssetInfo) = Assets(db)
            Return Dividends().FindAll(Function(d) d.ExDate >= fromDate.Date AndAlso d.ExDate <= toDate.Date AndAlso list.Exists(Function(a) a.AssetID = d.AssetID))
        End Function

        Public Function GetGICSList() As List(Of ICode)
            Return New List(Of ICode)(Codes("GICS.csv"))
        End Function

        Public Function GetICBList() As List(Of ICode)
            Return New List(Of ICode)(Codes("ICB.csv"))
        End Function

        ' The database's own member name, e.g. Australia gives "AUS".
        Private Shared Function FileName(ByVal db As Database) As String
            For Each name As String In {"AUS", "Index_AUS", "USA", "USA_ETF", "USA_Delisted", "Fut", "ETF_AUS", "Index_ETF_AUS", "NZ", "Index_USA", "AUS_Delisted", "Index_Delisted"}
                If CInt([Enum].Parse(GetType(Database), name)) = db Then Return name
            Next
            Return CInt(db).ToString()
        End Function

        Private Function Assets(ByVal db As Database) As List(Of AssetInfo)
            Return Load(Of AssetInfo)(FileName(db) & ".ngdb", Function(f) New AssetInfo With {.AssetID = CInt(f(0)), .Code = f(1), .Name = f(2), .ExchangeName = f(3), .GICS = CInt(Num(f(4))), .ICB = f(5), .DB = db}, Nothing)
        End Function

        Private Function Bars(ByVal assetId As Integer, ByVal db As Database) As List(Of RecOHLC)
            Return Load(Of RecOHLC)(Path.Combine(FileName(db), assetId & ".csv"), Function(f) New RecOHLC With {.Date = ParseDay(f(0)), .Close = Num(f(4))}, Function(b) b.Date)
        End Function

        Private Function Dividends() As List(Of DividendInfo)
            Return Load(Of DividendInfo)("dividends.csv", Function(f) New DividendInfo With {.AssetID = CInt(f(0)), .ExDate = ParseDay(f(1)), .PaidDate = ParseDay(f(2)), .DivAmount = Num(f(3)), .FrankedPct = Num(f(4))}, Function(d) d.ExDate)
        End Function

        Private Function Codes(ByVal file As String) As List(Of ICode)
            Return Load(Of ICode)(file, Function(f) New ICode With {.Prefix = f(0), .Level = CInt(f(1)), .Description = f(2)}, Nothing)
        End Function

        ' Reads a file once (again when it is rewritten), in date order when a key is given; no file gives an empty list.
        Private Function Load(Of T)(ByVal file As String, ByVal make As Func(Of String(), T), ByVal key As Func(Of T, Date)) As List(Of T)
            Dim fullName As String = Path.Combine(m_Folder, file)
            SyncLock m_Cache
                If Not IO.File.Exists(fullName) Then Return New List(Of T)
                Dim stamp As Date = IO.File.GetLastWriteTimeUtc(fullName)
                Dim hit As KeyValuePair(Of Date, Object)
                If m_Cache.TryGetValue(fullName, hit) AndAlso hit.Key = stamp Then Return DirectCast(hit.Value, List(Of T))
                Dim list As New List(Of T)
                Using parser As New FileIO.TextFieldParser(fullName)
                    parser.SetDelimiters(",")
                    parser.HasFieldsEnclosedInQuotes = True
                    parser.ReadLine()
                    While Not parser.EndOfData
                        list.Add(make(parser.ReadFields()))
                    End While
                End Using
                If key IsNot Nothing Then list = list.OrderBy(key).ToList()
                m_Cache(fullName) = New KeyValuePair(Of Date, Object)(stamp, list)
                Return list
            End SyncLock
        End Function

        Private Shared Function Num(ByVal text As String) As Double
            If text.Trim() = "" Then Return 0
            Return Double.Parse(text, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function ParseDay(ByVal text As String) As Date
            Return Date.ParseExact(text.Trim(), "yyyy-MM-dd", CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
