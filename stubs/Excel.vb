' Stand-in for Microsoft Excel, which the program drives late bound through CreateObject("excel.application").
' Under Mono, VB's CreateObject finds a class by its ProgId among the .dll/.exe files beside the program.
' It keeps what is written into its cells; Application.Running lists the instances not yet quit, so a
' caller's result can be read back.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public Shared ReadOnly Running As New List(Of Application)
        Public ReadOnly Workbooks As New Workbooks
        Public Property Caption As String
        Public Property Visible As Boolean

        Public Sub New()
            SyncLock Running
                Running.Add(Me)
            End SyncLock
        End Sub

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                If Workbooks.Count = 0 Then Return Nothing
                Return Workbooks(Workbooks.Count - 1).ActiveSheet
            End Get
        End Property

        Public Sub Quit()
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        Public Overloads Function Add() As Workbook
            Dim book As New Workbook
            MyBase.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly ActiveSheet As New Worksheet
    End Class

    Public Class Worksheet
        ' Values by (row, column), both from 1; merged areas as (top, left, bottom, right).
        Public ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public ReadOnly Merged As New List(Of Integer())
        Public ReadOnly Bold As New HashSet(Of Tuple(Of Integer, Integer))
        Public ReadOnly HorizontalAlignments As New Dictionary(Of Tuple(Of Integer, Integer), Integer)

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Return New Range(Me, row, column, row, column)
            End Get
        End Property

        ' Range("B2", "C3") or Range("A1"); assigning to it sets its value.
        Public Property Range(ByVal cell1 As String, Optional ByVal cell2 As String = Nothing) As Object
            Get
                Dim a() As Integer = Address(cell1), b() As Integer = Address(If(cell2, cell1))
                ' Each argument must be a single cell address in this stub, so a one-argument area
                ' such as "A1:B2", which Excel accepts, makes Address throw instead of giving a
                ' range.
                Return New Range(Me, Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(0), b(0)), Math.Max(a(1), b(1)))
            End Get
            Set(ByVal value As Object)
                DirectCast(Range(cell1, cell2), Range).Value = value
            End Set
        End Property

        ' Whole columns such as "A:Z".
        Public ReadOnly Property Columns(ByVal letters As String) As Range
            Get
                Dim parts() As String = letters.Split(":"c)
                Return New Range(Me, 1, Address(parts(0) & "1")(1), Integer.MaxValue, Address(parts(parts.Length - 1) & "1")(1))
            End Get
        End Property

        ' "C12" gives {12, 3}.
        Private Shared Function Address(ByVal cell As String) As Integer()
            Dim m As Match = Regex.Match(cell.ToUpperInvariant(), "^\$?([A-Z]+)\$?([0-9]+)$")
            Dim column As Integer = 0
            For Each c As Char In m.Groups(1).Value
                column = column * 26 + (AscW(c) - AscW("A"c) + 1)
            Next
            Return {CInt(m.Groups(2).Value), column}
        End Function
    End Class

    Public Class Range
        Private ReadOnly m_Sheet As Worksheet
        Private ReadOnly m_Top, m_Left, m_Bottom, m_Right As Integer

        Public Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            m_Sheet = sheet
            m_Top = top : m_Left = left : m_Bottom = bottom : m_Right = right
        End Sub

        Private Iterator Function Keys() As IEnumerable(Of Tuple(Of Integer, Integer))
            ' Rows stop at 65536 in this stub, so a whole column covers fewer rows than in Excel
            ' 2007 and later, which have 1,048,576.
            For r As Integer = m_Top To Math.Min(m_Bottom, 65536)
                For c As Integer = m_Left To m_Right
                    Yield Tuple.Create(r, c)
                Next
            Next
        End Function

        ' The value of the first cell; setting it fills every cell but the hidden ones of a merged area.
        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                ' Only the top-left cell is read here, while Excel gives a two-dimensional array
                ' for a range of more than one cell.
                m_Sheet.Values.TryGetValue(Tuple.Create(m_Top, m_Left), v)
                Return v
            End Get
            Set(ByVal v As Object)
                For Each k As Tuple(Of Integer, Integer) In Keys()
                    If Not m_Sheet.Merged.Exists(Function(a) k.Item1 >= a(0) AndAlso k.Item1 <= a(2) AndAlso k.Item2 >= a(1) AndAlso k.Item2 <= a(3) AndAlso (k.Item1 <> a(0) OrElse k.Item2 <> a(1))) Then m_Sheet.Values(k) = v
                Next
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Friend Sub SetBold(ByVal bold As Boolean)
            For Each k As Tuple(Of Integer, Integer) In Keys()
                If bold Then m_Sheet.Bold.Add(k) Else m_Sheet.Bold.Remove(k)
            Next
        End Sub

        ''' <summary>
        ''' Write-only in this stub, unlike Excel, where HorizontalAlignment and Font.Bold can also
        ''' be read.
        ''' </summary>
        Public WriteOnly Property HorizontalAlignment As Integer
            Set(ByVal value As Integer)
                For Each k As Tuple(Of Integer, Integer) In Keys()
                    m_Sheet.HorizontalAlignments(k) = value
                Next
            End Set
        End Property

        ' Keeps the first cell's value, as Excel does.
        Public Sub Merge()
            For Each k As Tuple(Of Integer, Integer) In Keys()
                If k.Item1 <> m_Top OrElse k.Item2 <> m_Left Then m_Sheet.Values.Remove(k)
            Next
            m_Sheet.Merged.Add({m_Top, m_Left, m_Bottom, m_Right})
        End Sub

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(m_Sheet, 1, m_Left, Integer.MaxValue, m_Right)
            End Get
        End Property

        ' Column widths are not kept.
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Private ReadOnly m_Range As Range

        Friend Sub New(ByVal range As Range)
            m_Range = range
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                m_Range.SetBold(value)
            End Set
        End Property
    End Class

End Namespace
