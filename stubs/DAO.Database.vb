' Stands in for DAO, the Data Access Objects COM library, and the Jet engine behind it: only the
' members the program calls. The work goes to SQLite through Mono.Data.Sqlite, so the database
' file is a SQLite file. Jet SQL is rewritten where SQLite reads it otherwise (Translate), and
' values keep Jet's storage and types: Yes/No is stored as -1/0 and read as Boolean, dates are
' stored as OLE Automation numbers and read as Date, Currency is read as Decimal, Null as DBNull.
' Text columns are declared COLLATE NOCASE, so text compares without case as in Jet. Errors carry
' Jet's numbers in Err.Number. One lock serialises every call, as the program also uses DAO from
' background workers.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbLong = 4
        dbDouble = 7
        dbDate = 8
        dbText = 10
    End Enum

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Class DBEngine

        ' Options (exclusive) and ReadOnly are not needed by SQLite here.
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Database
            Return New Database(Name)
        End Function

        ' Jet's compaction is SQLite's VACUUM INTO: a packed copy of SrcName is written to DstName.
        Public Sub CompactDatabase(SrcName As String, DstName As String)
            If IO.File.Exists(Database.Native(DstName)) Then Throw Database.JetError(3204, "Database already exists.")
            Dim db As New Database(SrcName)
            Try
                db.Run("VACUUM INTO @p0", Database.Native(DstName))
            Finally
                db.Close()
            End Try
        End Sub

    End Class

    Public Class Database

        Friend Shared ReadOnly Gate As New Object()
        Private Conn As SqliteConnection
        ' Columns per table, as PRAGMA table_info gives them; dropped on every change of the schema.
        Private ReadOnly Cache As New Dictionary(Of String, List(Of Field))(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(Name As String)
            Dim path = Native(Name)
            If path = "" OrElse Not IO.File.Exists(path) Then Throw JetError(3024, "Could not find file '" & Name & "'.")
            SyncLock Gate
                ' FailIfMissing: a path Mono finds only without case must not make SQLite create a file.
                Conn = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
                Try
                    Conn.Open()
                    Run("PRAGMA synchronous = NORMAL")
                    Scalar("SELECT count(*) FROM sqlite_master")
                Catch ex As Exception
                    Conn.Dispose()
                    If TypeOf ex Is SqliteException Then Throw Mapped(DirectCast(ex, SqliteException))
                    Throw
                End Try
            End SyncLock
        End Sub

        ' SQLite opens the file itself, without Mono's path mapping.
        Friend Shared Function Native(Name As String) As String
            Return If(Name, "").Replace("\"c, "/"c)
        End Function

        Public Function OpenRecordset(Name As String, Optional Type As Object = Nothing, Optional Options As Object = Nothing, Optional LockEdit As Object = Nothing) As Recordset
            Return New Recordset(Me, Name)
        End Function

        Public Sub Execute(Query As String, Optional Options As Object = Nothing)
            Dim sql = Translate(Query)
            Try
                Run(sql)
            Finally
                If Regex.IsMatch(sql, "^\s*(CREATE|ALTER|DROP)\s", RegexOptions.IgnoreCase) Then Forget()
            End Try
        End Sub

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property

        Public Function CreateTableDef(Optional Name As Object = Nothing) As TableDef
            Return New TableDef(Nothing, CStr(Name))
        End Function

        Public Sub Close()
            SyncLock Gate
                If Conn IsNot Nothing Then Conn.Dispose()
                Conn = Nothing
            End SyncLock
        End Sub

#Region " Engine "

        ' Runs one statement with @p0, @p1 ... bound to Args and reads every row at once, so no reader
        ' stays open between calls. Names and Types, when given, receive the result's columns.
        Friend Function Read(Sql As String, Names As List(Of String), Types As List(Of Short), ParamArray Args() As Object) As List(Of Object())
            Dim rows As New List(Of Object())
            SyncLock Gate
                If Conn Is Nothing Then Throw JetError(3420, "Object invalid or no longer set.")
                Try
                    Using cmd As New SqliteCommand(Sql, Conn)
                        For i = 0 To Args.Length - 1
                            cmd.Parameters.AddWithValue("@p" & i, ToDb(Args(i)))
                        Next
                        Using r = cmd.ExecuteReader()
                            Dim t(r.FieldCount - 1) As Short
                            For i = 0 To t.Length - 1
                                t(i) = JetType(r.GetDataTypeName(i))
                                If Names IsNot Nothing Then Names.Add(r.GetName(i)) : Types.Add(t(i))
                            Next
                            While r.Read()
                                Dim row(t.Length - 1) As Object
                                For i = 0 To t.Length - 1
                                    row(i) = Cell(r, i, t(i))
                                Next
                                rows.Add(row)
                            End While
                        End Using
                    End Using
                Catch ex As SqliteException
                    Throw Mapped(ex)
                End Try
            End SyncLock
            Return rows
        End Function

        Friend Sub Run(Sql As String, ParamArray Args() As Object)
            Read(Sql, Nothing, Nothing, Args)
        End Sub

        Friend Function Scalar(Sql As String, ParamArray Args() As Object) As Object
            Dim rows = Read(Sql, Nothing, Nothing, Args)
            Return If(rows.Count = 0, Nothing, rows(0)(0))
        End Function

        ' The table's name as stored, or Nothing when there is no such table.
        Friend Function RealName(Table As String) As String
            Return CStr(Scalar("SELECT name FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", Table))
        End Function

        Friend Function Columns(Table As String) As List(Of Field)
            SyncLock Gate
                Dim list As List(Of Field) = Nothing
                If Cache.TryGetValue(Table, list) Then Return list
                list = New List(Of Field)
                Dim ddl = CStr(Scalar("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", Table))
                For Each r In Read("PRAGMA table_info([" & Table & "])", Nothing, Nothing)
                    Dim f As New Field With {._Name = CStr(r(1)), .Required = CInt(r(3)) <> 0, .Dflt = If(IsDBNull(r(4)), Nothing, CStr(r(4)))}
                    f._Type = JetType(CStr(r(2)), f._Size)
                    f.Auto = CInt(r(5)) = 1 AndAlso ddl.ToUpperInvariant().Contains("AUTOINCREMENT")
                    list.Add(f)
                Next
                Cache(Table) = list
                Return list
            End SyncLock
        End Function

        Friend Sub Forget()
            SyncLock Gate
                Cache.Clear()
            End SyncLock
        End Sub

        ' Jet hands out an AutoNumber at AddNew and never again, even when the row is not saved.
        Friend Function NextId(Table As String) As Integer
            SyncLock Gate
                Run("INSERT INTO sqlite_sequence (name, seq) SELECT @p0, IFNULL(MAX(rowid), 0) FROM [" & Table & "] WHERE NOT EXISTS (SELECT 1 FROM sqlite_sequence WHERE name = @p0)", Table)
                Run("UPDATE sqlite_sequence SET seq = seq + 1 WHERE name = @p0", Table)
                Return CInt(Scalar("SELECT seq FROM sqlite_sequence WHERE name = @p0", Table))
            End SyncLock
        End Function

#End Region

#Region " Types "

        ' Jet type number (and Size) from a declared SQLite type. The order matters: LONGTEXT holds
        ' LONG, DATETIME holds TIME, SMALLINT holds INT.
        Private Shared ReadOnly Kinds() As String = {"12 MEMO|LONGTEXT|NOTE", "10 TEXT|CHAR", "1 YESNO|BIT|BOOL|LOGICAL",
            "8 DATE|TIME", "5 CURRENCY|MONEY|DECIMAL", "7 DOUBLE|FLOAT|NUMBER|NUMERIC", "6 SINGLE|REAL",
            "3 SHORT|SMALLINT", "2 BYTE|TINYINT", "4 LONG|INT|COUNTER"}

        Friend Shared Function JetType(Decl As String, Optional ByRef Size As Integer = 0) As Short
            Dim d = If(Decl, "").ToUpperInvariant()
            For Each k In Kinds
                If Regex.IsMatch(d, k.Substring(k.IndexOf(" "c) + 1)) Then
                    Dim t = CShort(k.Substring(0, k.IndexOf(" "c)))
                    Dim n = Regex.Match(d, "\((\d+)\)")
                    Size = If(t = 10, If(n.Success, CInt(n.Groups(1).Value), 255), {0, 1, 1, 2, 4, 8, 4, 8, 8, 0, 0, 0, 0}(t))
                    Return t
                End If
            Next
            Return 0
        End Function

        ' The declared type a DAO field of Jet type T gets.
        Friend Shared Function DeclOf(T As Short, Size As Integer) As String
            Select Case T
                Case 1 : Return "YESNO NOT NULL DEFAULT 0"
                Case 10 : Return "TEXT(" & Size & ") COLLATE NOCASE"
                Case 12 : Return "LONGTEXT COLLATE NOCASE"
            End Select
            Return {"", "", "BYTE", "SHORT", "LONG", "CURRENCY", "SINGLE", "DOUBLE", "DATETIME"}(T)
        End Function

        ' A value converted to the column's Jet type, as DAO does on assignment.
        Friend Shared Function Coerce(v As Object, T As Short) As Object
            If TypeOf v Is Field Then v = DirectCast(v, Field).Value
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Try
                Select Case T
                    Case 1 : Return CBool(v)
                    Case 2 : Return CByte(v)
                    Case 3 : Return CShort(v)
                    Case 4 : Return CInt(v)
                    Case 5 : Return CDec(v)
                    Case 6 : Return CSng(v)
                    Case 7 : Return CDbl(v)
                    Case 8 : Return If(TypeOf v Is Date OrElse TypeOf v Is String, CDate(v), Date.FromOADate(CDbl(v)))
                    Case 10, 12 : Return CStr(v)
                End Select
            Catch ex As Exception
                Throw JetError(3421, "Data type conversion error.")
            End Try
            Return v
        End Function

        ' A cell read by its column's Jet type. Text left in a number, date or Yes/No column is
        ' converted if it can be, else read as Null, which is what Jet would have stored.
        Private Shared Function Cell(r As SqliteDataReader, i As Integer, T As Short) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            If T = 0 Then
                Dim v = r.GetValue(i)
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                Return v
            End If
            If T >= 10 Then Return r.GetString(i)
            Try
                Return Coerce(r.GetDouble(i), T)
            Catch ex As InvalidCastException
                Try
                    Return Coerce(r.GetString(i).Trim(), T)
                Catch
                    Return DBNull.Value
                End Try
            End Try
        End Function

        Private Shared Function ToDb(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            Return v
        End Function

#End Region

#Region " Errors "

        Private Shared ReadOnly Codes() As String = {"3078 no such table", "3061 no such column", "3380 duplicate column",
            "3010 already exists", "3022 UNIQUE", "3022 PRIMARY KEY", "3343 not a database", "3356 locked", "3024 unable to open",
            "3075 syntax error", "3075 unrecognized token"}

        Private Shared Function Mapped(ex As SqliteException) As Exception
            For Each c In Codes
                If ex.Message.IndexOf(c.Substring(5), StringComparison.OrdinalIgnoreCase) >= 0 Then Return JetError(CInt(c.Substring(0, 4)), ex.Message)
            Next
            Return JetError(3001, ex.Message)
        End Function

        ' VB's Err.Number reads n from this HRESULT.
        Friend Shared Function JetError(Number As Integer, Message As String) As Exception
            Return New COMException(Message, &H800A0000 Or Number)
        End Function

        ' Item by name (without case) or by ordinal, else 3265, as DAO's collections do.
        Friend Shared Function Pick(Of T)(List As List(Of T), Index As Object, Name As Func(Of T, String)) As T
            If TypeOf Index Is String Then
                Dim i = List.FindIndex(Function(x) String.Equals(Name(x), CStr(Index), StringComparison.OrdinalIgnoreCase))
                If i >= 0 Then Return List(i)
            ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < List.Count Then
                Return List(CInt(Index))
            End If
            Throw JetError(3265, "Item not found in this collection.")
        End Function

#End Region

#Region " Jet SQL "

        ' Jet SQL to SQLite: tbl!col, True/False as -1/0, a number run into a word ("5AND"), "/" always
        ' in floating point, Jet DDL types, and quoted dates (or '') written into date (or number)
        ' columns by INSERT or UPDATE. Quoted text and [names] are left alone.
        Friend Function Translate(Sql As String) As String
            Dim t As New List(Of String)
            For Each m As Match In Regex.Matches(Sql, "'(?:[^']|'')*'?|\[[^\]]*\]?|\d+(\.\d*)?([eE][+-]?\d+)?|\w+|\s+|<>|<=|>=|.", RegexOptions.Singleline)
                t.Add(m.Value)
            Next
            Dim s As New List(Of Integer)   ' the tokens that are not blanks
            For i = 0 To t.Count - 1
                If t(i).Trim() <> "" Then s.Add(i)
            Next
            If s.Count = 0 Then Return Sql
            Dim kind = t(s(0)).ToUpperInvariant(), ddl = kind = "CREATE" OrElse kind = "ALTER", auto = False
            For i = 0 To t.Count - 1
                Dim w = t(i).ToUpperInvariant()
                If w = "!" Then
                    t(i) = "."
                ElseIf w = "/" Then
                    t(i) = "*1.0/"
                ElseIf w = "TRUE" OrElse w = "FALSE" Then
                    t(i) = If(w = "TRUE", "-1", "0")
                ElseIf Char.IsDigit(w(0)) Then
                    If i + 1 < t.Count AndAlso (Char.IsLetter(t(i + 1)(0)) OrElse t(i + 1)(0) = "_"c) Then t(i) &= " "
                ElseIf ddl Then
                    Select Case w
                        Case "YESNO", "BIT" : t(i) = "YESNO NOT NULL DEFAULT 0"
                        Case "MEMO" : t(i) = "LONGTEXT COLLATE NOCASE"
                        Case "NUMBER" : t(i) = "DOUBLE"
                        Case "INTEGER" : t(i) = "LONG"
                        Case "AUTOINCREMENT", "COUNTER" : t(i) = "INTEGER PRIMARY KEY AUTOINCREMENT" : auto = True
                        Case "TEXT"
                            Dim here = i, j = s.Find(Function(k) k > here)
                            If j > i AndAlso t(j) = "(" AndAlso t.IndexOf(")", j) > 0 Then
                                t(t.IndexOf(")", j)) &= " COLLATE NOCASE"
                            Else
                                t(i) = "TEXT(255) COLLATE NOCASE"
                            End If
                    End Select
                End If
            Next
            If auto Then
                ' The key is the AutoNumber column now, so Jet's "CONSTRAINT x PRIMARY KEY (ID)" goes.
                Dim c = t.FindIndex(Function(x) x.Equals("CONSTRAINT", StringComparison.OrdinalIgnoreCase))
                If c > 0 AndAlso t.LastIndexOf(",", c) > 0 AndAlso t.IndexOf(")", c) > 0 Then t.RemoveRange(t.LastIndexOf(",", c), t.IndexOf(")", c) - t.LastIndexOf(",", c) + 1)
            ElseIf (kind = "INSERT" OrElse kind = "UPDATE") AndAlso s.Count > 3 Then
                Dim at = If(kind = "UPDATE", 1, 2), table = RealName(t(s(at)).Trim("["c, "]"c))
                If table IsNot Nothing Then
                    Dim cols = Columns(table), names As New List(Of String)
                    Dim v = s.FindIndex(Function(k) t(k).Equals("VALUES", StringComparison.OrdinalIgnoreCase))
                    If kind = "INSERT" AndAlso v > 0 Then
                        For p = at + 1 To v - 1
                            If "(),".IndexOf(t(s(p))) < 0 Then names.Add(t(s(p)).Trim("["c, "]"c))
                        Next
                        If names.Count = 0 Then cols.ForEach(Sub(f) names.Add(f.Name))
                        Dim g = 0, depth = 0
                        For p = v + 1 To s.Count - 2
                            Dim x = t(s(p))
                            If x = "(" Then depth += 1
                            If x = ")" Then depth -= 1
                            If x = "," AndAlso depth = 1 Then g += 1
                            If depth = 1 AndAlso x.StartsWith("'") AndAlso g < names.Count AndAlso "(,".Contains(t(s(p - 1))) AndAlso ",)".Contains(t(s(p + 1))) Then Literal(t, s(p), cols, names(g))
                        Next
                    Else
                        For p = 2 To s.Count - 1
                            If t(s(p)).StartsWith("'") AndAlso "=<>".Contains(t(s(p - 1))(0)) Then Literal(t, s(p), cols, t(s(p - 2)).Trim("["c, "]"c))
                        Next
                    End If
                End If
            End If
            Return String.Concat(t)
        End Function

        ' Jet reads quoted text written into a date column as a date in the regional format, and
        ' stores Null for '' in a number or date column.
        Private Shared Sub Literal(t As List(Of String), k As Integer, Cols As List(Of Field), Name As String)
            Dim c = Cols.Find(Function(f) String.Equals(f.Name, Name, StringComparison.OrdinalIgnoreCase))
            If c Is Nothing OrElse c._Type < 2 OrElse c._Type > 8 OrElse t(k).Length < 2 Then Return
            Dim v = t(k).Substring(1, t(k).Length - 2).Replace("''", "'")
            If v.Trim() = "" Then
                t(k) = "NULL"
            ElseIf c._Type = 8 AndAlso IsDate(v) Then
                t(k) = CDate(v).ToOADate().ToString("R", CultureInfo.InvariantCulture)
            End If
        End Sub

#End Region

    End Class

End Namespace
