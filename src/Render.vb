''' <summary>
''' Draws a pie chart and its key as images.
''' </summary>
Public Class Render

    ''' <summary>
    ''' The pie, Thickness pixels deep, centred in the chart's image.
    ''' </summary>
    Public Function DrawChart(ByVal chart As PieChart) As Image
        Dim size As Size = chart.ImageSize
        Dim diameter As Single = chart.Diameter
        ' With a 300 by 200 image and Thickness 20, the auto diameter is 200 - 20 - 10 = 170,
        ' which leaves room for the depth plus a margin.
        If chart.AutoSize Or diameter <= 0 Then diameter = Math.Min(size.Width, size.Height) - chart.Thickness - 10
        ' Each side is kept at least 1 pixel, because a Bitmap cannot have a zero size.
        Dim bmp As New Bitmap(Math.Max(size.Width, 1), Math.Max(size.Height, 1))
        chart.PieSliceCollection.CalcPercent()

        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(chart.Color)
            ' The pie and its depth are centred together. For the example above, x = (300 - 170) /
            ' 2 = 65 and y = (200 - 170 - 20) / 2 = 5, so the lowest layer ends at 5 + 20 + 170 =
            ' 195.
            Dim rect As New RectangleF((size.Width - diameter) / 2, (size.Height - diameter - chart.Thickness) / 2, diameter, diameter)
            ' the depth first, in darker colours, then the top of each slice over it
            For depth As Single = chart.Thickness To 1 Step -1
                ' A Thickness below 1 skips this loop and leaves a flat pie.
                DrawSlices(g, chart, New RectangleF(rect.X, rect.Y + depth, rect.Width, rect.Height), True)
            Next
            DrawSlices(g, chart, rect, False)
            If chart.GraphBorder Then g.DrawRectangle(Pens.Gray, 0, 0, bmp.Width - 1, bmp.Height - 1)
        End Using
        Return bmp
    End Function

    Private Sub DrawSlices(ByVal g As Graphics, ByVal chart As PieChart, ByVal rect As RectangleF, ByVal Shaded As Boolean)
        ' Slices are laid end to end from angle 0, and GDI+ measures angles clockwise from the
        ' positive x-axis.
        Dim startAngle As Single = 0
        For Each slice As PieSlice In chart.PieSliceCollection
            Dim col As Color = slice.Color
            If Shaded Then col = ControlPaint.Dark(col)
            Using brush As New SolidBrush(col)
                If slice.SweepAngle > 0 Then g.FillPie(brush, rect.X, rect.Y, rect.Width, rect.Height, startAngle, CSng(slice.SweepAngle))
            End Using
            ' The angle advances even for a slice that was not filled, so every later slice keeps
            ' its place.
            startAngle += CSng(slice.SweepAngle)
        Next
    End Sub

    ''' <summary>
    ''' The key: the title, then a colour box and the name of each slice.
    ''' </summary>
    Public Function DrawKey(ByVal chart As PieChart) As Image
        Const lineHeight As Integer = 18
        Using font As New Font("Arial", 8.25!), titleFont As New Font("Arial", 8.25!, chart.KeyTitleFontStyle)
            Dim width As Integer = 100
            Using measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))
                For Each slice As PieSlice In chart.PieSliceCollection
                    ' The width fits the longest key name plus 30 pixels, covering the 22-pixel
                    ' text indent and a margin, with 100 as the floor.
                    width = Math.Max(width, CInt(measure.MeasureString(slice.KeyName, font).Width) + 30)
                Next
            End Using
            ' There is one row for the title and one per slice, plus 6 pixels: three slices give 4
            ' * 18 + 6 = 78.
            Dim bmp As New Bitmap(width, (chart.PieSliceCollection.Count + 1) * lineHeight + 6)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(chart.Color)
                g.DrawString(chart.KeyTitle, titleFont, Brushes.Black, 4, 3)
                Dim y As Integer = lineHeight + 3
                For Each slice As PieSlice In chart.PieSliceCollection
                    Using brush As New SolidBrush(slice.Color)
                        g.FillRectangle(brush, 4, y + 2, 12, 12)
                    End Using
                    g.DrawRectangle(Pens.Black, 4, y + 2, 12, 12)
                    g.DrawString(slice.KeyName, font, Brushes.Black, 22, y + 1)
                    y += lineHeight
                Next
            End Using
            Return bmp
        End Using
    End Function

End Class
