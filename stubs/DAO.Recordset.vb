' Stands in for DAO's Recordset, Field(s) and TableDef(s) (see DAO.Database.vb). A recordset reads
' all its rows when opened (a bare table name: when first read) and keeps them; AddNew, Edit,
' Update and Delete write through at once. Only a bare table name or "SELECT * FROM <one table>"
' can be changed, as in the program.
Imports System.Text.RegularExpressions

Namespace DAO

    Public Class Recordset

        Private ReadOnly Db As Database
        Private ReadOnly Table As String            ' the table an updatable recordset reads
        Private Sql As String                       ' Nothing once the rows are read
        Private Rows As List(Of Object())           ' a deleted row is Nothing
        Private ReadOnly Ids As New List(Of Long)   ' the rowid of each row, when updatable
        Private Pos, Dead, Mode As Integer          ' Mode: 1 Edit, 2 AddNew
        Private Buf() As Object, Changed() As Boolean
        Private Closed As Boolean
        Private ReadOnly _Fields As New Fields(Nothing)

        Friend Sub New(Db As Database, Source As String)
            Me.Db = Db
            Dim m = Regex.Match(Source, "^\s*(SELECT\s+\*\s+FROM\s+)?\[?(\w+)\]?\s*((WHERE|ORDER)\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso (m.Groups(1).Success OrElse Not m.Groups(3).Success) Then
                Table = Db.RealName(m.Groups(2).Value)
                If Table Is Nothing Then Throw Database.JetError(3078, "The database engine cannot find the input table or query '" & m.Groups(2).Value & "'.")
                Sql = "SELECT rowid, * FROM [" & Table & "] " & Db.Translate(m.Groups(3).Value)
                For Each c In Db.Columns(Table)
                    _Fields.List.Add(c.Copy(Me, _Fields.List.Count, Nothing))
                Next
                If m.Groups(1).Success Then Load()
            Else
                Sql = Db.Translate(Source)
                Load()
            End If
        End Sub

        Private Sub Load()
            Dim names As New List(Of String), types As New List(Of Short)
            Rows = Db.Read(Sql, names, types)
            Sql = Nothing
            If Table Is Nothing Then
                For i = 0 To names.Count - 1
                    _Fields.List.Add(New Field With {._Name = names(i), ._Type = types(i), .Rs = Me, .Ord = i})
                Next
            Else
                For i = 0 To Rows.Count - 1
                    Ids.Add(CLng(Rows(i)(0)))
                    Dim v(Rows(i).Length - 2) As Object
                    Array.Copy(Rows(i), 1, v, 0, v.Length)
                    Rows(i) = v
                Next
            End If
        End Sub

        Private Sub Need()
            If Closed Then Throw Database.JetError(3420, "Object invalid or no longer set.")
            If Sql IsNot Nothing Then Load()
        End Sub

        Private Shared Function NoRecord() As Exception
            Return Database.JetError(3021, "No current record.")
        End Function

        Private Function Current() As Object()
            If EOF Then Throw NoRecord()
            If Rows(Pos) Is Nothing Then Throw Database.JetError(3167, "Record is deleted.")
            Return Rows(Pos)
        End Function

        Private Sub Changeable()
            If Closed Then Throw Database.JetError(3420, "Object invalid or no longer set.")
            If Table Is Nothing Then Throw Database.JetError(3027, "Cannot update. Database or object is read-only.")
        End Sub

        Friend Function GetValue(Ord As Integer) As Object
            If Mode <> 0 Then Return Buf(Ord)
            Return Current()(Ord)
        End Function

        Friend Sub SetValue(Ord As Integer, Value As Object)
            If Mode = 0 Then Throw Database.JetError(3020, "Update or CancelUpdate without AddNew or Edit.")
            Buf(Ord) = Database.Coerce(Value, _Fields.List(Ord)._Type)
            Changed(Ord) = True
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return _Fields
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return _Fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Need()
                Return Pos >= Rows.Count OrElse Rows.Count = Dead
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Need()
                Return Rows.Count = Dead
            End Get
        End Property

        ''' <summary>
        ''' DAO counts every row here, so RecordCount is the full count as soon as the recordset is
        ''' read, whether it came from a bare table name or from a query; real DAO gives that only
        ''' for a table-type recordset, while a dynaset or snapshot counts just the rows visited
        ''' until MoveLast is called.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Need()
                Return Rows.Count - Dead
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw NoRecord()
            Mode = 0
            Do
                Pos += 1
            Loop While Pos < Rows.Count AndAlso Rows(Pos) Is Nothing
        End Sub

        Public Sub MoveFirst()
            If RecordCount = 0 Then Throw NoRecord()
            Mode = 0
            Pos = Rows.FindIndex(Function(r) r IsNot Nothing)
        End Sub

        Public Sub MoveLast(Optional Options As Object = Nothing)
            If RecordCount = 0 Then Throw NoRecord()
            Mode = 0
            Pos = Rows.FindLastIndex(Function(r) r IsNot Nothing)
        End Sub

        ' The new row's AutoNumber is given out at once, so it can be read before Update.
        Public Sub AddNew()
            Changeable()
            ReDim Buf(_Fields.List.Count - 1)
            ReDim Changed(Buf.Length - 1)
            For i = 0 To Buf.Length - 1
                Dim f = _Fields.List(i)
                Buf(i) = If(f.Dflt Is Nothing, DBNull.Value, Database.Coerce(f.Dflt.Trim("'"c), f._Type))
                If f.Auto Then Buf(i) = Db.NextId(Table) : Changed(i) = True
            Next
            Mode = 2
        End Sub

        Public Sub Edit()
            Changeable()
            Buf = CType(Current().Clone(), Object())
            ReDim Changed(Buf.Length - 1)
            Mode = 1
        End Sub

        ' Writes the fields that were set; the current row stays where it was.
        Public Sub Update(Optional UpdateType As Object = Nothing, Optional Force As Object = Nothing)
            If Mode = 0 Then Throw Database.JetError(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim cols As New List(Of String), marks As New List(Of String), args As New List(Of Object)
            For i = 0 To Buf.Length - 1
                If Changed(i) Then
                    cols.Add("[" & _Fields.List(i).Name & "]")
                    marks.Add("@p" & args.Count)
                    args.Add(Buf(i))
                End If
            Next
            If Mode = 2 Then
                SyncLock Database.Gate
                    If cols.Count = 0 Then
                        Db.Run("INSERT INTO [" & Table & "] DEFAULT VALUES")
                    Else
                        Db.Run("INSERT INTO [" & Table & "] (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", marks) & ")", args.ToArray())
                    End If
                    If Rows IsNot Nothing Then Rows.Add(Buf) : Ids.Add(CLng(Db.Scalar("SELECT last_insert_rowid()")))
                End SyncLock
            Else
                If cols.Count > 0 Then
                    For i = 0 To cols.Count - 1
                        cols(i) &= " = " & marks(i)
                    Next
                    args.Add(Ids(Pos))
                    Db.Run("UPDATE [" & Table & "] SET " & String.Join(", ", cols) & " WHERE rowid = @p" & (args.Count - 1), args.ToArray())
                End If
                Rows(Pos) = Buf
            End If
            Mode = 0
        End Sub

        Public Sub Delete()
            Changeable()
            Current()
            Db.Run("DELETE FROM [" & Table & "] WHERE rowid = @p0", Ids(Pos))
            Rows(Pos) = Nothing
            Dead += 1
            Mode = 0
        End Sub

        Public Sub Close()
            Closed = True
            Rows = Nothing
        End Sub

    End Class

    Public Class Fields
        Implements Collections.IEnumerable

        Friend ReadOnly List As New List(Of Field)
        Private ReadOnly Owner As TableDef

        Friend Sub New(Owner As TableDef)
            Me.Owner = Owner
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Database.Pick(List, Index, Function(f) f.Name)
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(List.Count)
            End Get
        End Property

        Private ReadOnly Property Saved As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.Db IsNot Nothing
            End Get
        End Property

        ' On a saved table this adds the column; on a new TableDef it only lists the field.
        Public Sub Append([Object] As Object)
            Dim f = DirectCast([Object], Field)
            If Saved Then
                Owner.Db.Run("ALTER TABLE [" & Owner.Name & "] ADD COLUMN [" & f.Name & "] " & Database.DeclOf(f._Type, f._Size))
                Owner.Db.Forget()
                Refresh()
            Else
                f.Owner = Owner
                List.Add(f)
            End If
        End Sub

        Public Sub Delete(Name As String)
            Owner.Db.Run("ALTER TABLE [" & Owner.Name & "] DROP COLUMN [" & Item(Name).Name & "]")
            Owner.Db.Forget()
            Refresh()
        End Sub

        Public Sub Refresh()
            If Not Saved Then Return
            List.Clear()
            For Each c In Owner.Db.Columns(Owner.Name)
                List.Add(c.Copy(Nothing, List.Count, Owner))
            Next
        End Sub

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function

    End Class

    ' A recordset's field, or a column of a TableDef. The operators and conversions let a field be
    ' used as its value, as COM's default member allowed (rs("Date") < d, Format(rs("Date"), f)).
    Public Class Field
        Implements IFormattable, IConvertible

        Friend Rs As Recordset, Ord As Integer, Owner As TableDef
        Friend _Name As String, _Type As Short, _Size As Integer, Dflt As String, Auto As Boolean

        Friend Function Copy(Rs As Recordset, Ord As Integer, Owner As TableDef) As Field
            Dim f = DirectCast(MemberwiseClone(), Field)
            f.Rs = Rs : f.Ord = Ord : f.Owner = Owner
            Return f
        End Function

        Public Property Value As Object
            Get
                If Rs Is Nothing Then Throw Database.JetError(3219, "Invalid operation.")
                Return Rs.GetValue(Ord)
            End Get
            Set(v As Object)
                If Rs Is Nothing Then Throw Database.JetError(3219, "Invalid operation.")
                Rs.SetValue(Ord, v)
            End Set
        End Property

        ' Renaming a column of a saved table renames it in the file.
        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(v As String)
                ' A field of a recordset has no Owner here, so setting its Name only renames the
                ' stub's copy and raises no error; real DAO's recordset fields have a read-only
                ' Name.
                If Owner IsNot Nothing AndAlso Owner.Db IsNot Nothing Then
                    Owner.Db.Run("ALTER TABLE [" & Owner.Name & "] RENAME COLUMN [" & _Name & "] TO [" & v & "]")
                    Owner.Db.Forget()
                End If
                _Name = v
            End Set
        End Property

        Public ReadOnly Property Type As Short
            Get
                Return _Type
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                Return _Size
            End Get
        End Property

        ' Read from the column; the program only ever sets False, on columns that take Null here.
        Public Property Required As Boolean

        ' SQLite adds a column at the end, so the position is only kept.
        Public Property OrdinalPosition As Short

        Public Overloads Function ToString(format As String, provider As IFormatProvider) As String Implements IFormattable.ToString
            Dim v = Value
            Return If(TypeOf v Is IFormattable, DirectCast(v, IFormattable).ToString(format, provider), Convert.ToString(v, provider))
        End Function

        Private Function Cv() As IConvertible
            Return DirectCast(Value, IConvertible)
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Private Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Cv().ToBoolean(p)
        End Function
        Private Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Cv().ToByte(p)
        End Function
        Private Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Cv().ToChar(p)
        End Function
        Private Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Cv().ToDateTime(p)
        End Function
        Private Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Cv().ToDecimal(p)
        End Function
        Private Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Cv().ToDouble(p)
        End Function
        Private Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Cv().ToInt16(p)
        End Function
        Private Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Cv().ToInt32(p)
        End Function
        Private Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Cv().ToInt64(p)
        End Function
        Private Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Cv().ToSByte(p)
        End Function
        Private Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Cv().ToSingle(p)
        End Function
        Private Function ToStringOf(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Cv().ToString(p)
        End Function
        Private Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Cv().ToUInt16(p)
        End Function
        Private Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Cv().ToUInt32(p)
        End Function
        Private Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Cv().ToUInt64(p)
        End Function
        Private Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Cv().ToType(t, p)
        End Function

        Public Shared Widening Operator CType(f As Field) As Date
            Return CDate(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Double
            Return CDbl(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Integer
            Return CInt(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Short
            Return CShort(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As String
            Return CStr(f.Value)
        End Operator
        Public Shared Narrowing Operator CType(f As Field) As Boolean
            Return CBool(f.Value)
        End Operator

        Public Shared Operator =(a As Field, b As Object) As Boolean
            Return CompilerServices.Operators.ConditionalCompareObjectEqual(a.Value, b, False)
        End Operator
        Public Shared Operator <>(a As Field, b As Object) As Boolean
            Return CompilerServices.Operators.ConditionalCompareObjectNotEqual(a.Value, b, False)
        End Operator
        Public Shared Operator <(a As Field, b As Object) As Boolean
            Return CompilerServices.Operators.ConditionalCompareObjectLess(a.Value, b, False)
        End Operator
        Public Shared Operator >(a As Field, b As Object) As Boolean
            Return CompilerServices.Operators.ConditionalCompareObjectGreater(a.Value, b, False)
        End Operator
        Public Shared Operator =(a As Field, b As Date) As Boolean
            Return a = CObj(b)
        End Operator
        Public Shared Operator <>(a As Field, b As Date) As Boolean
            Return a <> CObj(b)
        End Operator
        Public Shared Operator <(a As Field, b As Date) As Boolean
            Return a < CObj(b)
        End Operator
        Public Shared Operator >(a As Field, b As Date) As Boolean
            Return a > CObj(b)
        End Operator
        Public Shared Operator +(a As Object, b As Field) As Object
            Return CompilerServices.Operators.AddObject(a, b.Value)
        End Operator
        Public Shared Operator -(a As Object, b As Field) As Object
            Return CompilerServices.Operators.SubtractObject(a, b.Value)
        End Operator

    End Class

    Public Class TableDefs
        Implements Collections.IEnumerable

        Private ReadOnly Db As Database
        Private ReadOnly List As New List(Of TableDef)

        Friend Sub New(Db As Database)
            Me.Db = Db
            For Each r In Db.Read("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name", Nothing, Nothing)
                List.Add(New TableDef(Db, CStr(r(0))))
            Next
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As TableDef
            Get
                Return Database.Pick(List, Index, Function(t) t.Name)
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(List.Count)
            End Get
        End Property

        ' Saves a new TableDef as a table with the fields appended to it.
        Public Sub Append([Object] As Object)
            Dim t = DirectCast([Object], TableDef), cols As New List(Of String)
            For Each f In t.Fields.List
                cols.Add("[" & f.Name & "] " & Database.DeclOf(f._Type, f._Size))
            Next
            Db.Run("CREATE TABLE [" & t.Name & "] (" & String.Join(", ", cols) & ")")
            Db.Forget()
            t.Db = Db
            t.Fields.Refresh()
            List.Add(t)
        End Sub

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function

    End Class

    Public Class TableDef

        Friend Db As Database      ' Nothing until the TableDef is saved
        Private ReadOnly _Name As String
        Private _Fields As Fields

        Friend Sub New(Db As Database, Name As String)
            Me.Db = Db
            _Name = Name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                If _Fields Is Nothing Then
                    _Fields = New Fields(Me)
                    _Fields.Refresh()
                End If
                Return _Fields
            End Get
        End Property

        ' A Text field without a size gets 50.
        Public Function CreateField(Optional Name As Object = Nothing, Optional Type As Object = Nothing, Optional Size As Object = Nothing) As Field
            Dim t = CShort(Type)
            Return New Field With {._Name = CStr(Name), ._Type = t, ._Size = If(Size IsNot Nothing, CInt(Size), If(t = 10, 50, 0))}
        End Function

    End Class

End Namespace
