Imports System.IO
''' <summary>
''' Reads scan CSVs and classifies signals. Database calls use the shared dbRalsaVel
''' connection and thresholds come from tPortSettings, so both must be set up before any method here
''' is called.
''' </summary>
Public Class ScanImporter
    Private _MaxProgressBar As String
    Private _ImportRunning As Boolean
    Private _ScanCancelled As Boolean
    Private _ScanComplete As Boolean
    Private _WaitForUpdateToComplete As Boolean
    Private _InitialInjectionDate As Date

    ''' <summary>
    ''' A value type, so adding one to an ArrayList stores a copy.
    ''' </summary>
    Public Structure GALDEVIOSignalsStructure
        Public ID As Integer
        Public SignalName As String
    End Structure

    Public Property MaxProgressBar() As String
        Get
            Return _MaxProgressBar
        End Get
        Set(ByVal value As String)
            _MaxProgressBar = value
        End Set
    End Property

    Public Property WaitForUpdateToComplete() As Boolean
        Get
            Return _WaitForUpdateToComplete
        End Get
        Set(ByVal value As Boolean)
            _WaitForUpdateToComplete = value
        End Set
    End Property

    Public Property ScanComplete() As Boolean
        Get
            Return _ScanComplete
        End Get
        Set(ByVal value As Boolean)
            _ScanComplete = value
        End Set
    End Property

    Public Property InitialInjectionDate() As Date
        Get
            Return _InitialInjectionDate
        End Get
        Set(ByVal value As Date)
            _InitialInjectionDate = value
        End Set
    End Property

    Public Property ImportRunning() As Boolean
        Get
            Return _ImportRunning
        End Get
        Set(ByVal value As Boolean)
            _ImportRunning = value
        End Set
    End Property

    Public Property ScanCancelled() As Boolean
        Get
            Return _ScanCancelled
        End Get
        Set(ByVal value As Boolean)
            _ScanCancelled = value
        End Set
    End Property


    ''' <summary>
    ''' Only the first line is read. Any numeric header fails the check at once; otherwise the count
    ''' of unrecognised names decides.
    ''' </summary>
    Public Function FileFormatCorrect(ByVal FileName As String) As Boolean
        Dim sr As New StreamReader(FileName)
        Dim HeaderFields() As String
        Dim ArrayLength As Integer
        Dim TradeMasterColumns() As String = {"Code", "SecurityId", "ATRVE", "ActionDate", "Database",
        "MarketRisk", "SectorRisk", "Sector", "SecurityName", "MarketCap", "Signal", "SignalPrice", "ActionPrice"}
        Dim FieldsCount As Integer = 0
        Dim i As Integer

        Try
            HeaderFields = sr.ReadLine.Split(",")
        Finally
            sr.Close()
        End Try

        ArrayLength = HeaderFields.Length - 1

        For i = 0 To ArrayLength
            'Check if a header field is a number
            If IsNumeric(HeaderFields(i)) Then
                Return False
            End If

            'Count columns that do not appear in the scan list
            If Array.IndexOf(TradeMasterColumns, HeaderFields(i)) = -1 Then
                FieldsCount = FieldsCount + 1
            End If

        Next

        ' Passes only when the unrecognised names fit in the spare slots. Example: 15 headers that
        ' include all 13 required names give 2 unrecognised, and 2 is not more than 15 - 13, so
        ' True. Rename one required column and the count becomes 3, so False.
        If FieldsCount > HeaderFields.Length - TradeMasterColumns.Length Then
            'All columns needed are not present or are named differently
            Return False
        Else
            Return True
        End If


    End Function
    '************************************************************************************
    'Description: imports a csv file and passes it to a strongly typed recordset 
    'Parameters: strFileName - name of csv file
    'Returns: populated dataset containing all scanned code
    'Date Written: 28/02/2004
    '************************************************************************************
    Public Function ReadCSVFileIntoDataTable(ByVal FileName As String) As DataTable

        ' Columns come from the first line. Fields are split on every comma with no quote
        ' handling, so only the cases handled below are rejoined.
        Dim s As New StreamReader(FileName)
        Dim t As String = s.ReadToEnd
        s.Close()
        s.Dispose()


        ' Splitting on LF and later stripping CR lets both LF and CRLF files load.
        Dim strValues() As String = t.Split(Chr(10))

        Dim tblTradeStationScan As New DataTable

        ' we create an empty recordset that we will extract the data to
        ' and send back to the tradestation interface
        Dim strColumns() As String = strValues(0).Split(",")
        ' Header names are trimmed; a repeated name makes Columns.Add throw.
        For Each iCol As String In strColumns
            tblTradeStationScan.Columns.Add(iCol.ToString.Trim)
        Next

        Dim strLine As String = String.Empty
        Dim strRow() As String
        Dim ColCount As Integer
        Dim vField As String = String.Empty
        Dim strSecurityName As String = String.Empty

        'Each record after the header line
        For Each iRow As String In strValues.Skip(1)

            strLine = iRow.Replace(Chr(13), "") 'Remove carriage returns
            strRow = strLine.Split(",")
            vField = String.Empty

            'If the SecurityName field contains a comma as part of the name itself then the comma need to be removed
            'else that will mean an extra field return

            If strRow.Length > tblTradeStationScan.Columns.Count Then

                'The SecurityName contains a comma which means three (3) fields have been read instead of two (2)
                'This results in the AtrVE, NetScore and ActionDate fields getting the incorrect values
                'The Security name field (SecurityName) is the field that displays the extra comma
                'Empty the current strLine so it can be populated again
                strLine = String.Empty
                ' Assumes exactly one extra field. Each merge skips a raw field, so this loop
                ' writes one field fewer than there are columns.
                For ColCount = 0 To tblTradeStationScan.Columns.Count - 1
                    If strLine <> String.Empty Then
                        vField = ","
                    Else
                        'Do nothing
                    End If
                    strRow(ColCount).ToString.Replace(",", " ")
                    If tblTradeStationScan.Columns.Item(ColCount).Caption = "SecurityName" Then
                        ' Example: the name "Alpha, Beta Ltd" arrives as "Alpha and Beta Ltd". The
                        ' quotes are removed and the halves are joined with a space, giving Alpha
                        ' Beta Ltd, because the second half keeps its leading space.
                        strSecurityName = strRow(ColCount).ToString.Replace(Chr(34), "") + " " + strRow(ColCount + 1).ToString.Replace(Chr(34), "")
                        strSecurityName = strSecurityName.Replace(",", "")
                        strLine = strLine & vField & strSecurityName
                        ColCount = ColCount + 1   'TradeStation will read SecurityName as two (2) fields and the second field must be skipped
                    ElseIf tblTradeStationScan.Columns.Item(ColCount).Caption = "Industry" And strRow(ColCount).ToString = Chr(34) + "Oil" Then
                        strLine = strLine & vField & strRow(ColCount).ToString.Replace(Chr(34), "") + strRow(ColCount + 1).ToString.Replace(Chr(34), "")
                        ColCount = ColCount + 1   'TradeStation will read Industry as two (2) fields and the second field must be skipped
                    Else
                        strLine = strLine & vField & strRow(ColCount).ToString.Replace(Chr(34), "") 'Remove all quotations
                    End If
                Next
                ' Appends the final raw field, which the shortened loop never reaches.
                strLine = strLine & vField & strRow(strRow.Length - 1).ToString.Replace(Chr(34), "")
            End If

            ' Blank lines add no row, including the empty piece left after a trailing newline.
            If strLine.Trim <> "" Then
                Dim strRowData As DataRow
                strRowData = tblTradeStationScan.NewRow
                ' A trailing comma would otherwise split into an extra empty value, and ItemArray
                ' throws when given more values than the table has columns.
                If strLine.LastIndexOf(",") + 1 = Len(strLine) Then
                    strLine = Mid(strLine, 1, Len(strLine) - 1)
                End If

                ' Values are stored as strings. A line with fewer values than columns leaves the
                ' remaining columns unset.
                strRowData.ItemArray = strLine.Split(",")

                tblTradeStationScan.Rows.Add(strRowData)
            End If

        Next

        Return tblTradeStationScan
    End Function

    ''' <summary>
    ''' Loads signal names with IDs. For tblGALDEVIOEntrySignals only IDs up to 250 are kept; for any
    ''' other table, IDs 230 to 280 inclusive are dropped.
    ''' </summary>
    Public Function GetAllGALDEVIOSignals(ByVal tableName As String) As ArrayList
        Dim rsSignals As DAO.Recordset
        Dim strSQL As String
        Dim EntrySignaList As New ArrayList
        ' Reused for every row; being a structure, each Add keeps its own copy.
        Dim EntrySignal As GALDEVIOSignalsStructure = New GALDEVIOSignalsStructure

        strSQL = "SELECT * FROM " & tableName
        rsSignals = dbRalsaVel.OpenRecordset(strSQL)

        While Not rsSignals.EOF
            If tableName = "tblGALDEVIOEntrySignals" And rsSignals.Fields("ID").Value <= 250 Then 'Only Exclude the signals that has been listed by the quant desk (if added by the user then ignore them)
                EntrySignal.SignalName = rsSignals.Fields("Name").Value
                EntrySignal.ID = rsSignals.Fields("ID").Value

                EntrySignaList.Add(EntrySignal)
            Else
                ' Entry-table rows with IDs above 250 also reach this branch and are skipped by
                ' this check.
                If tableName <> "tblGALDEVIOEntrySignals" Then
                    If rsSignals.Fields("ID").Value < 230 Or rsSignals.Fields("ID").Value > 280 Then  'Exclude all the exit signal that has been added by the quant desk
                        EntrySignal.SignalName = rsSignals.Fields("Name").Value
                        EntrySignal.ID = rsSignals.Fields("ID").Value

                        EntrySignaList.Add(EntrySignal)
                    End If
                End If
            End If

            rsSignals.MoveNext()
        End While
        rsSignals.Close()

        Return EntrySignaList
    End Function


    ''' <summary>
    ''' Exact name match against the list; an empty list returns False. Every item must be an
    ''' GALDEVIOSignalsStructure or the conversion throws.
    ''' </summary>
    Public Function IsBuySignal(ByVal GALDEVIOSignal As String, ByVal EntrySignalArray As ArrayList) As Boolean
        Dim i As Integer
        Dim EntrySignal As GALDEVIOSignalsStructure

        For i = 0 To EntrySignalArray.Count - 1
            EntrySignal = CType(EntrySignalArray.Item(i), GALDEVIOSignalsStructure)

            If EntrySignal.SignalName = GALDEVIOSignal Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Same rule as IsBuySignal, applied to the exit list.
    ''' </summary>
    Public Function IsSellSignal(ByVal GALDEVIOSignal As String, ByVal ExitSignalArray As ArrayList) As Boolean
        Dim i As Integer
        Dim ExitSignal As GALDEVIOSignalsStructure

        For i = 0 To ExitSignalArray.Count - 1
            ExitSignal = CType(ExitSignalArray.Item(i), GALDEVIOSignalsStructure)

            If ExitSignal.SignalName = GALDEVIOSignal Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' The new record is never saved with Update, so closing discards it. Only the ID on the
    ''' pending record is read, and one is added to it.
    ''' </summary>
    Public Function GetNextBuyID() As Integer
        Dim rsBuy As DAO.Recordset

        rsBuy = dbRalsaVel.OpenRecordset("tblBuys")

        rsBuy.AddNew()
        GetNextBuyID = rsBuy.Fields("ID").Value + 1

        rsBuy.Close()

    End Function

    ''' <summary>
    ''' Only the exact upper-case values LOW and UNKNOWN pass. MED, HIGH, blank or lower-case text
    ''' all give -1.
    ''' </summary>
    Public Function GetMarketSectorRisk(ByVal Risk As String) As Integer
        Select Case Risk
            Case Is = "LOW", "UNKNOWN"
                Return 0
            Case Else
                'Dont scan the stock if the risk is too high
                Return -1
        End Select
    End Function


    ''' <summary>
    ''' Settings are in millions. Example: High 500, Low 100 and NoTradeLimit 20 put a cap of
    ''' 250,000,000 in category 1 and 15,000,000 at -1. Each lower bound is inclusive.
    ''' </summary>
    Public Function GetShareCategory(ByVal MarketCap As Double) As Integer
        If MarketCap >= tPortSettings.HighCategory * 1000000 Then
            Return 0  'Category A
        ElseIf (MarketCap >= tPortSettings.LowCategory * 1000000) And MarketCap < (tPortSettings.HighCategory * 1000000) Then
            Return 1   'Category B
        ElseIf (MarketCap >= tPortSettings.NoTradeLimit * 1000000) And MarketCap < (tPortSettings.LowCategory * 1000000) Then
            Return 2   'Category C
        Else
            Return -1  'Too Low to trade (Less than minimum portfolio value)
        End If
    End Function

    ''' <summary>
    ''' Returns 280 when the name is not in the list, so an unknown signal raises no error.
    ''' </summary>
    Public Function GetEntrySignalID(ByVal EntrySignal As String, ByVal EntrySignalArray As ArrayList) As Integer
        Dim i As Integer
        Dim EntrySignal1 As GALDEVIOSignalsStructure

        For i = 0 To EntrySignalArray.Count - 1
            EntrySignal1 = CType(EntrySignalArray.Item(i), GALDEVIOSignalsStructure)

            If EntrySignal1.SignalName = EntrySignal Then
                Return EntrySignal1.ID
            End If
        Next

        Return 280


    End Function

    ''' <summary>
    ''' Returns 320 when the name is not found.
    ''' </summary>
    Public Function GetExitSignalID(ByVal ExitSignal As String, ByVal ExitSignalArray As ArrayList) As Integer
        Dim i As Integer
        Dim ExitSignal1 As GALDEVIOSignalsStructure

        For i = 0 To ExitSignalArray.Count - 1
            ExitSignal1 = CType(ExitSignalArray.Item(i), GALDEVIOSignalsStructure)

            If ExitSignal1.SignalName = ExitSignal Then
                Return ExitSignal1.ID
            End If
        Next

        Return 320


    End Function

    ''' <summary>
    ''' Maps the stored risk to 100, 200 or 300 for LOW, MED or HIGH; 0 means no trade.
    ''' </summary>
    Public Function GetEntryRiskID(ByVal ShareCategory As Integer, ByVal ATRVE As Double, ByVal EntrySignal As String) As Integer
        Dim strSQL As String
        Dim rsEntryRisk As DAO.Recordset
        Dim ATRHigh As Boolean


        If ShareCategory = -1 Then
            Return 0 'No trade
        End If

        ' An ATRVE equal to the setting counts as high volatility.
        If ATRVE >= tPortSettings.ATRVE Then 'HighVolatility
            ATRHigh = True
        Else
            ATRHigh = False
        End If

        ' The Boolean is written into the SQL as True or False. Doubling single quotes keeps an
        ' apostrophe in the signal name from ending the string literal.
        strSQL = "Select * FROM tblEntryRiskTurbo " & _
                 "WHERE [HighVolatility] = " & ATRHigh & " AND " & _
                 "[ShareCategory] = " & ShareCategory & " AND " & _
                 "EntrySignal = '" & Replace(EntrySignal, "'", "''") & "' AND " & _
                 "PortfolioID = " & tPortSettings.PortfolioID

        rsEntryRisk = dbRalsaVel.OpenRecordset(strSQL)

        ' Only the first matching row is used. No row, or a value outside the four names, returns
        ' 0, the default of the function result.
        If rsEntryRisk.EOF = True Then
            GetEntryRiskID = 0
        Else
            If rsEntryRisk.Fields("EntryRisk").Value = "LOW" Then
                GetEntryRiskID = 100
            ElseIf rsEntryRisk.Fields("EntryRisk").Value = "MED" Then
                GetEntryRiskID = 200
            ElseIf rsEntryRisk.Fields("EntryRisk").Value = "HIGH" Then
                GetEntryRiskID = 300
            ElseIf rsEntryRisk.Fields("EntryRisk").Value = "NO TRADE" Then
                GetEntryRiskID = 0
            End If
        End If

        rsEntryRisk.Close()

    End Function

    ''' <summary>
    ''' Drops the last character whenever +DB1 or +DB2 appears anywhere, so Breakout+DB2 becomes
    ''' Breakout+DB. Other names are returned unchanged.
    ''' </summary>
    Public Function UpdateCurrentSignalName(ByVal Signal As String) As String
        UpdateCurrentSignalName = Signal
        If Signal.Contains("+DB1") Or Signal.Contains("+DB2") Then
            UpdateCurrentSignalName = Signal.Substring(0, Len(Signal) - 1)
        End If

    End Function
End Class
