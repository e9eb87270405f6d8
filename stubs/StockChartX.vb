' Stand-in for the StockChartX ActiveX chart: its interop wrapper AxSTOCKCHARTXLib and its type library
' STOCKCHARTXLib (outside code that can't be had here; an AxHost can't be shown under Mono). A plain
' UserControl, not a charting engine: it keeps the panels, series and values put in, hands them back,
' raises the events the program handles and draws each series as a line (volume series as bars).
' Dates are OLE Automation dates; records count from 1.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace STOCKCHARTXLib
    ''' <summary>
    ''' Series and chart objects sit in two lists, found by series name or object key, and panels
    ''' exist only as numbers stored on those entries. Removing the last series of a panel deletes
    ''' that panel's objects, moves higher panel numbers down by one and drops every fixed Y scale.
    ''' Update recomputes each indicator that has a source and a period of at least 1 as an
    ''' exponential average of the source's values, then repaints. Draw serves on-screen painting,
    ''' SaveChartBitmap and PrintChart alike. The mouse handlers turn pixel positions into a panel,
    ''' record or series through PanelAt, RecordAt and SeriesAt, then raise the control's events
    ''' from those.
    ''' </summary>
    Public Enum SeriesType
        stLineChart
        stVolumeChart
    End Enum

    Public Enum ObjectType
        otLineChart
        otBuySymbolObject
        otSellSymbolObject
        otStaticTextObject
    End Enum

    Public Enum SymbolType
        soBuySymbolObject
        soSellSymbolObject
    End Enum

    Public Enum ScaleType
        stLinearScale
        stSemiLogScale
    End Enum

    Public Enum Indicator
        indExponentialMovingAverage
    End Enum
End Namespace

Namespace AxSTOCKCHARTXLib
    Public Class _DStockChartXEvents_EnumSeriesEvent
        Public name As String
        Public panel As Integer
        Public Sub New(ByVal name As String, ByVal panel As Integer)
            Me.name = name
            Me.panel = panel
        End Sub
    End Class

    Public Class _DStockChartXEvents_MouseMoveEvent
        Public record As Integer
        Public Sub New(ByVal record As Integer)
            Me.record = record
        End Sub
    End Class

    Public Class _DStockChartXEvents_ItemLeftClickEvent
        Public name As String
        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub
    End Class

    Public Class _DStockChartXEvents_ItemRightClickEvent
        Public name As String
        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub
    End Class

    Public Class _DStockChartXEvents_SelectSeriesEvent
        Public name As String
        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub
    End Class

    ' Series are never dragged between panels here, so this is never raised.
    Public Class _DStockChartXEvents_SeriesMovedEvent
    End Class

    Public Class AxStockChartX
        Inherits UserControl
        Implements ISupportInitialize

        Private Class Series
            Public Name As String
            Public Panel As Integer
            Public Kind As STOCKCHARTXLib.SeriesType
            Public Dates As New List(Of Double)
            Public Values As New List(Of Double)
            Public Color As Color = Color.Blue
            Public Weight As Integer = 1
            Public IsIndicator As Boolean
            Public Source As String
            Public Period As Integer
        End Class

        ' A symbol, static text or horizontal line; Record 0 places it by X/Y pixels, Key Nothing is a line.
        Private Class ChartObject
            Public Key As String
            Public Panel As Integer
            Public Value As Double
            Public Record As Integer
            Public Buy As Boolean
            Public Text As String
            Public Color As Color
            Public X, Y As Integer
        End Class

        Private ReadOnly m_Series As New List(Of Series)
        Private ReadOnly m_Objects As New List(Of ChartObject)
        Private ReadOnly m_Locked As New HashSet(Of String)
        Private ReadOnly m_Scales As New Dictionary(Of Integer, Double())
        Private m_PanelCount, m_CurrentPanel, m_First, m_Last, m_DragStart As Integer
        Private m_Mouse As Point = New Point(-1, -1)
        Private m_UserZoom As Boolean

        Public Event EnumSeriesEvent(ByVal sender As Object, ByVal e As _DStockChartXEvents_EnumSeriesEvent)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As _DStockChartXEvents_MouseMoveEvent)
        Public Event ItemLeftClick(ByVal sender As Object, ByVal e As _DStockChartXEvents_ItemLeftClickEvent)
        Public Event ItemRightClick(ByVal sender As Object, ByVal e As _DStockChartXEvents_ItemRightClickEvent)
        Public Event SelectSeries(ByVal sender As Object, ByVal e As _DStockChartXEvents_SelectSeriesEvent)
        Public Event SeriesMoved(ByVal sender As Object, ByVal e As _DStockChartXEvents_SeriesMovedEvent)
        Public Event ClickEvent As EventHandler
        Public Event OnLButtonUp As EventHandler
        Public Event OnRButtonDown As EventHandler
        Public Event OnRButtonUp As EventHandler

        Public Sub New()
            DoubleBuffered = True
        End Sub

        ' The designer's saved control state; nothing in it is used.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Property Symbol As String
        Public Property CrossHairs As Boolean
        Public Property ScalePrecision As Integer = 2
        Public Property ShowRecordsForXLabels As Boolean
        Public Property ScaleType As STOCKCHARTXLib.ScaleType
        Public Property DisplayTitles As Boolean
        Public Property DisplayTitleBorder As Boolean
        Public Property RightDrawingSpacePixels As Integer
        Public Property Gridcolor As Color = Color.Gray
        Public Property HorizontalSeparatorColor As Color = Color.Black
        Public Property ChartBackColor As Color = Color.White
        Public Property ChartForeColor As Color = Color.Black

        ''' <summary>
        ''' Both BeginInit and EndInit are empty here, unlike AxHost, whose BeginInit and EndInit
        ''' bracket the designer's setup of the hosted ActiveX control.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property PanelCount As Integer
            Get
                Return m_PanelCount
            End Get
        End Property

        ' The panel last pointed at, 0 being the top one.
        Public ReadOnly Property CurrentPanel As Integer
            Get
                Return m_CurrentPanel
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return If(m_Series.Count = 0, 0, m_Series.Max(Function(s) s.Values.Count))
            End Get
        End Property

        Public Property FirstVisibleRecord As Integer
            Get
                Return Math.Max(1, Math.Min(m_First, RecordCount))
            End Get
            Set(ByVal value As Integer)
                m_First = value
                Invalidate()
            End Set
        End Property

        Public Property LastVisibleRecord As Integer
            Get
                Return If(m_Last < 1 OrElse m_Last > RecordCount, RecordCount, m_Last)
            End Get
            Set(ByVal value As Integer)
                m_Last = value
                Invalidate()
            End Set
        End Property

        Public Function AddChartPanel() As Integer
            m_PanelCount += 1
            Return m_PanelCount - 1
        End Function

        Public Sub AddSeries(ByVal name As String, ByVal type As STOCKCHARTXLib.SeriesType, ByVal panel As Integer)
            If Find(name) IsNot Nothing Then Throw New Exception("Key not unique")
            m_Series.Add(New Series With {.Name = name, .Kind = type, .Panel = panel})
            m_PanelCount = Math.Max(m_PanelCount, panel + 1)
        End Sub

        Public Sub AddIndicatorSeries(ByVal type As STOCKCHARTXLib.Indicator, ByVal name As String, ByVal panel As Integer, ByVal userParams As Boolean)
            AddSeries(name, STOCKCHARTXLib.SeriesType.stLineChart, panel)
            Find(name).IsIndicator = True
        End Sub

        ' Parameter 1 is the source series.
        Public Sub set_IndPropStr(ByVal name As String, ByVal index As Integer, ByVal value As String)
            If index = 1 Then Find(name).Source = value
        End Sub

        ' Parameter 2 is the period.
        Public Sub set_IndPropInt(ByVal name As String, ByVal index As Integer, ByVal value As Integer)
            If index = 2 Then Find(name).Period = value
        End Sub

        Public Sub AppendValue(ByVal name As String, ByVal jdate As Double, ByVal value As Double)
            Dim s As Series = Find(name)
            If s Is Nothing Then Exit Sub
            s.Dates.Add(jdate)
            s.Values.Add(value)
        End Sub

        Public Sub RemoveSeries(ByVal name As String)
            Dim s As Series = Find(name)
            If s Is Nothing Then Exit Sub
            m_Series.Remove(s)
            ' A panel left empty goes, and the ones below move up.
            If Not m_Series.Exists(Function(o) o.Panel = s.Panel) Then
                m_Objects.RemoveAll(Function(o) o.Panel = s.Panel)
                For Each o As Series In m_Series
                    If o.Panel > s.Panel Then o.Panel -= 1
                Next
                For Each o As ChartObject In m_Objects
                    If o.Panel > s.Panel Then o.Panel -= 1
                Next
                m_Scales.Clear()
                m_PanelCount -= 1
                m_CurrentPanel = Math.Min(m_CurrentPanel, Math.Max(0, m_PanelCount - 1))
            End If
        End Sub

        Public Sub RemoveAllSeries()
            m_Series.Clear()
            m_Objects.Clear()
            m_Scales.Clear()
            m_PanelCount = 0
            m_CurrentPanel = 0
            m_First = 0
            m_Last = 0
        End Sub

        ' Raises EnumSeriesEvent once per series, panel by panel, before returning.
        Public Sub EnumSeries()
            For panel As Integer = 0 To m_PanelCount - 1
                For Each s As Series In InPanel(panel)
                    RaiseEvent EnumSeriesEvent(Me, New _DStockChartXEvents_EnumSeriesEvent(s.Name, panel))
                Next
            Next
        End Sub

        ' Works out the indicators and redraws. An average longer than its source raises error 5208.
        Public Shadows Sub Update()
            For Each s As Series In m_Series.FindAll(Function(o) o.IsIndicator)
                Dim source As Series = Find(s.Source)
                If source Is Nothing OrElse s.Period < 1 Then Continue For
                If source.Values.Count < s.Period Then Throw New COMException("Not enough records for the indicator period", &H800A1458)
                s.Dates = New List(Of Double)(source.Dates)
                s.Values = New List(Of Double)
                Dim k As Double = 2 / (s.Period + 1)
                For Each v As Double In source.Values
                    s.Values.Add(If(s.Values.Count = 0, v, s.Values(s.Values.Count - 1) + k * (v - s.Values(s.Values.Count - 1))))
                Next
            Next
            Invalidate()
            MyBase.Update()
        End Sub

        Public Function GetValue(ByVal name As String, ByVal record As Integer) As Double
            Dim s As Series = Find(name)
            If s Is Nothing OrElse record < 1 OrElse record > s.Values.Count Then Return 0
            Return s.Values(record - 1)
        End Function

        Public Function GetJDate(ByVal name As String, ByVal record As Integer) As Double
            Dim s As Series = Find(name)
            If s Is Nothing OrElse record < 1 OrElse record > s.Dates.Count Then Return 0
            Return s.Dates(record - 1)
        End Function

        ' The record holding that date, or 0.
        Public Function GetRecordByJDate(ByVal jdate As Double) As Integer
            For Each s As Series In m_Series
                If s.Dates.Contains(jdate) Then Return s.Dates.IndexOf(jdate) + 1
            Next
            Return 0
        End Function

        Public Function GetPanelBySeriesName(ByVal name As String) As Integer
            Dim s As Series = Find(name)
            Return If(s Is Nothing, -1, s.Panel)
        End Function

        Public Function GetMaxValue(ByVal name As String) As Double
            Dim s As Series = Find(name)
            If s Is Nothing OrElse s.Values.Count = 0 Then Return 0
            Return s.Values.Max()
        End Function

        Public Sub SetYScale(ByVal panel As Integer, ByVal max As Double, ByVal min As Double)
            m_Scales(panel) = {min, max}
        End Sub

        Public Function ToJulianDate(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal hour As Integer, ByVal minute As Integer, ByVal second As Integer) As Double
            Return New Date(year, month, day, hour Mod 24, minute, second).ToOADate()
        End Function

        Public Function FromJulianDate(ByVal jdate As Double) As String
            Return Date.FromOADate(jdate).ToShortDateString()
        End Function

        ' The colour as an OLE colour (0x00BBGGRR), as a number or its text.
        Public Sub set_SeriesColor(ByVal name As String, ByVal color As Object)
            Dim s As Series = Find(name)
            Dim c As Long = CLng(color)
            If s IsNot Nothing Then s.Color = Drawing.Color.FromArgb(CInt(c And &HFF), CInt((c >> 8) And &HFF), CInt((c >> 16) And &HFF))
        End Sub

        Public Sub set_SeriesWeight(ByVal name As String, ByVal weight As Integer)
            Dim s As Series = Find(name)
            If s IsNot Nothing Then s.Weight = Math.Max(1, weight)
        End Sub

        ' An object that is not selectable is passed over by clicks.
        Public Sub set_ObjectSelectable(ByVal type As STOCKCHARTXLib.ObjectType, ByVal key As String, ByVal selectable As Boolean)
            If selectable Then m_Locked.Remove(key) Else m_Locked.Add(key)
        End Sub

        Public Sub AddSymbolObject(ByVal panel As Integer, ByVal value As Double, ByVal record As Integer, ByVal type As STOCKCHARTXLib.SymbolType, ByVal key As String, ByVal text As String)
            m_Objects.Add(New ChartObject With {.Panel = panel, .Value = value, .Record = record, .Buy = (type = STOCKCHARTXLib.SymbolType.soBuySymbolObject), .Key = key, .Text = text})
        End Sub

        Public Sub AddStaticText(ByVal panel As Integer, ByVal text As String, ByVal key As String, ByVal color As UInteger, ByVal selectable As Boolean, ByVal x As Integer, ByVal y As Integer)
            m_Objects.Add(New ChartObject With {.Panel = panel, .Text = text, .Key = key, .Color = ColorTranslator.FromOle(CInt(color And &HFFFFFFUI)), .X = x, .Y = y})
        End Sub

        Public Sub AddHorizontalLine(ByVal panel As Integer, ByVal value As Double)
            m_Objects.Add(New ChartObject With {.Panel = panel, .Value = value})
        End Sub

        Public Sub RemoveSymbolObject(ByVal key As String)
            m_Objects.RemoveAll(Function(o) o.Key = key)
        End Sub

        Public Sub RemoveObject(ByVal type As STOCKCHARTXLib.ObjectType, ByVal key As String)
            m_Objects.RemoveAll(Function(o) o.Key = key)
        End Sub

        Public Sub ZoomIn(ByVal records As Integer)
            ShowRecords(FirstVisibleRecord + records, LastVisibleRecord)
        End Sub

        Public Sub ZoomOut(ByVal records As Integer)
            ShowRecords(FirstVisibleRecord - records, LastVisibleRecord)
        End Sub

        Public Sub ResetZoom()
            m_First = 0
            m_Last = 0
            Invalidate()
        End Sub

        ' The next drag with the left button picks the records to show.
        Public Sub ZoomUserDefined()
            m_UserZoom = True
        End Sub

        Private Sub ShowRecords(ByVal first As Integer, ByVal last As Integer)
            m_Last = Math.Min(Math.Max(first, last), RecordCount)
            m_First = Math.Max(1, Math.Min(first, m_Last - 1))
            Invalidate()
        End Sub

        Public Sub SaveChartBitmap(ByVal fileName As String)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw(g)
                End Using
                ' Written through a managed stream, which takes the program's backslash paths.
                Using file As IO.Stream = IO.File.Create(fileName)
                    bmp.Save(file, Imaging.ImageFormat.Bmp)
                End Using
            End Using
        End Sub

        Public Sub PrintChart()
            Using doc As New Printing.PrintDocument
                AddHandler doc.PrintPage, Sub(sender As Object, e As Printing.PrintPageEventArgs)
                                              e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
                                              Draw(e.Graphics)
                                          End Sub
                Try
                    doc.Print()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Print Chart", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End Using
        End Sub

        ' Panel edges in pixels from the top of the control; 0 for a panel that isn't there.
        Public Function get_PanelY1(ByVal panel As Integer) As Integer
            If panel < 0 OrElse panel >= m_PanelCount Then Return 0
            Return CInt(panel * PanelHeight())
        End Function

        Public Function get_PanelY2(ByVal panel As Integer) As Integer
            If panel < 0 OrElse panel >= m_PanelCount Then Return 0
            Return CInt((panel + 1) * PanelHeight())
        End Function

        Private Function InPanel(ByVal panel As Integer) As List(Of Series)
            Return m_Series.FindAll(Function(o) o.Panel = panel)
        End Function

        Private Function Find(ByVal name As String) As Series
            Return m_Series.Find(Function(s) s.Name = name)
        End Function

        Private Function PanelHeight() As Double
            Return Math.Max(1, ClientSize.Height - 20) / Math.Max(1, m_PanelCount)
        End Function

        Private Function PlotWidth() As Integer
            Return Math.Max(1, ClientSize.Width - 72 - RightDrawingSpacePixels)
        End Function

        Private Function RecordX(ByVal record As Integer) As Single
            Return CSng((record - FirstVisibleRecord + 0.5) * PlotWidth() / Math.Max(1, LastVisibleRecord - FirstVisibleRecord + 1))
        End Function

        Private Function RecordAt(ByVal x As Integer) As Integer
            If RecordCount = 0 Then Return 0
            Dim n As Integer = LastVisibleRecord - FirstVisibleRecord + 1
            Return Math.Max(FirstVisibleRecord, Math.Min(LastVisibleRecord, FirstVisibleRecord + CInt(Math.Floor(x * n / PlotWidth()))))
        End Function

        ' The lowest and highest value shown on a panel.
        Private Function Range(ByVal panel As Integer) As Double()
            If m_Scales.ContainsKey(panel) Then Return m_Scales(panel)
            Dim values As New List(Of Double)
            For Each s As Series In InPanel(panel)
                For r As Integer = FirstVisibleRecord To Math.Min(LastVisibleRecord, s.Values.Count)
                    values.Add(s.Values(r - 1))
                Next
                If s.Kind = STOCKCHARTXLib.SeriesType.stVolumeChart Then values.Add(0)
            Next
            values.AddRange(From o In m_Objects Where o.Panel = panel AndAlso o.Key Is Nothing Select o.Value)
            If values.Count = 0 Then Return {0, 1}
            If values.Min() = values.Max() Then Return {values.Min() - 1, values.Max() + 1}
            Return {values.Min(), values.Max()}
        End Function

        Private Function ValueY(ByVal panel As Integer, ByVal value As Double, ByVal r As Double()) As Single
            Dim low As Double = r(0), high As Double = r(1), v As Double = value
            If ScaleType = STOCKCHARTXLib.ScaleType.stSemiLogScale AndAlso low > 0 Then
                low = Math.Log(low) : high = Math.Log(high) : v = Math.Log(Math.Max(value, r(0)))
            End If
            Dim top As Double = panel * PanelHeight() + If(DisplayTitles, 16, 4)
            Dim bottom As Double = (panel + 1) * PanelHeight() - 4
            Return CSng(bottom - (v - low) / (high - low) * (bottom - top))
        End Function

        ' The series drawn within five pixels of the point, if any.
        Private Function SeriesAt(ByVal pt As Point) As String
            Dim panel As Integer = PanelAt(pt.Y), record As Integer = RecordAt(pt.X)
            Dim r As Double() = Range(panel)
            For Each s As Series In m_Series.FindAll(Function(o) o.Panel = panel AndAlso Not m_Locked.Contains(o.Name))
                If record >= 1 AndAlso record <= s.Values.Count AndAlso Math.Abs(ValueY(panel, s.Values(record - 1), r) - pt.Y) <= 5 Then Return s.Name
            Next
            Return Nothing
        End Function

        Private Function PanelAt(ByVal y As Integer) As Integer
            Return Math.Max(0, Math.Min(m_PanelCount - 1, CInt(Math.Floor(y / PanelHeight()))))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics)
        End Sub

        Private Sub Draw(ByVal g As Graphics)
            ' Colours are drawn opaque: the program passes some without an alpha part.
            g.Clear(Color.FromArgb(255, ChartBackColor))
            Dim w As Integer = PlotWidth()
            Using fore As New SolidBrush(Color.FromArgb(255, ChartForeColor)), grid As New Pen(Color.FromArgb(255, Gridcolor)), separator As New Pen(Color.FromArgb(255, HorizontalSeparatorColor))
                For panel As Integer = 0 To m_PanelCount - 1
                    Dim r As Double() = Range(panel)
                    Dim top As Single = CSng(panel * PanelHeight()), bottom As Single = CSng((panel + 1) * PanelHeight())
                    g.DrawRectangle(grid, 0, top, w, bottom - top)
                    If panel > 0 Then g.DrawLine(separator, 0, top, w, top)
                    g.DrawString(FormatNumber(r(1), ScalePrecision), Font, fore, w + 2, top + 2)
                    g.DrawString(FormatNumber(r(0), ScalePrecision), Font, fore, w + 2, bottom - 16)
                    Dim titleX As Single = 4
                    For Each s As Series In InPanel(panel)
                        Using pen As New Pen(s.Color, s.Weight), brush As New SolidBrush(s.Color)
                            Dim points As New List(Of PointF)
                            For rec As Integer = FirstVisibleRecord To Math.Min(LastVisibleRecord, s.Values.Count)
                                Dim pt As New PointF(RecordX(rec), ValueY(panel, s.Values(rec - 1), r))
                                If s.Kind = STOCKCHARTXLib.SeriesType.stVolumeChart Then g.DrawLine(pen, pt.X, ValueY(panel, 0, r), pt.X, pt.Y)
                                points.Add(pt)
                            Next
                            If s.Kind = STOCKCHARTXLib.SeriesType.stLineChart AndAlso points.Count > 1 Then g.DrawLines(pen, points.ToArray())
                            If DisplayTitles Then
                                g.DrawString(s.Name, Font, brush, titleX, top + 1)
                                If DisplayTitleBorder Then g.DrawRectangle(pen, titleX, top + 1, g.MeasureString(s.Name, Font).Width, Font.Height)
                                titleX += g.MeasureString(s.Name, Font).Width + 8
                            End If
                        End Using
                    Next
                    For Each o As ChartObject In m_Objects
                        If o.Panel <> panel Then
                        ElseIf o.Key Is Nothing Then
                            g.DrawLine(grid, 0, ValueY(panel, o.Value, r), w, ValueY(panel, o.Value, r))
                        ElseIf o.Record = 0 Then
                            Using brush As New SolidBrush(o.Color)
                                g.DrawString(o.Text, Font, brush, o.X, o.Y)
                            End Using
                        ElseIf o.Record >= FirstVisibleRecord AndAlso o.Record <= LastVisibleRecord Then
                            Dim x As Single = RecordX(o.Record), y As Single = ValueY(panel, o.Value, r), d As Single = If(o.Buy, 8, -8)
                            g.FillPolygon(If(o.Buy, Brushes.Green, Brushes.Red), {New PointF(x, y + d / 2), New PointF(x - 5, y + d * 1.5F), New PointF(x + 5, y + d * 1.5F)})
                        End If
                    Next
                Next
                If RecordCount > 0 Then
                    Dim label As Func(Of Integer, String) = Function(rec) If(ShowRecordsForXLabels, CStr(rec), FromJulianDate(m_Series.First(Function(s) s.Dates.Count >= rec).Dates(rec - 1)))
                    g.DrawString(label(FirstVisibleRecord), Font, fore, 2, ClientSize.Height - 18)
                    g.DrawString(label(LastVisibleRecord), Font, fore, w - g.MeasureString(label(LastVisibleRecord), Font).Width, ClientSize.Height - 18)
                End If
                If CrossHairs AndAlso ClientRectangle.Contains(m_Mouse) Then
                    g.DrawLine(Pens.Gray, m_Mouse.X, 0, m_Mouse.X, ClientSize.Height)
                    g.DrawLine(Pens.Gray, 0, m_Mouse.Y, ClientSize.Width, m_Mouse.Y)
                End If
            End Using
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            m_Mouse = e.Location
            If CrossHairs Then Invalidate()
            If m_PanelCount > 0 Then m_CurrentPanel = PanelAt(e.Y)
            If RecordCount > 0 AndAlso e.X < PlotWidth() Then RaiseEvent MouseMoveEvent(Me, New _DStockChartXEvents_MouseMoveEvent(RecordAt(e.X)))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If m_PanelCount > 0 Then m_CurrentPanel = PanelAt(e.Y)
            m_DragStart = RecordAt(e.X)
            If e.Button = MouseButtons.Right Then RaiseEvent OnRButtonDown(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim name As String = SeriesAt(e.Location)
            If e.Button = MouseButtons.Left Then
                If m_UserZoom Then
                    m_UserZoom = False
                    ShowRecords(Math.Min(m_DragStart, RecordAt(e.X)), Math.Max(m_DragStart, RecordAt(e.X)))
                End If
                RaiseEvent OnLButtonUp(Me, EventArgs.Empty)
                If name IsNot Nothing Then
                    RaiseEvent ItemLeftClick(Me, New _DStockChartXEvents_ItemLeftClickEvent(name))
                    RaiseEvent SelectSeries(Me, New _DStockChartXEvents_SelectSeriesEvent(name))
                End If
                RaiseEvent ClickEvent(Me, EventArgs.Empty)
            ElseIf e.Button = MouseButtons.Right Then
                If name IsNot Nothing Then RaiseEvent ItemRightClick(Me, New _DStockChartXEvents_ItemRightClickEvent(name))
                RaiseEvent OnRButtonUp(Me, EventArgs.Empty)
            End If
        End Sub
    End Class
End Namespace
