''' <summary>
''' Draws a solid black border with a separate width for each side, on top of whatever the base
''' control paints. Each width setter stores the value and calls Invalidate, and the fields are read
''' only in OnPaint, so the next repaint uses the new widths.
''' </summary>
Public Class PanelComponent

    ''' <summary>
    ''' Widths in pixels, passed straight to ControlPaint.DrawBorder for the matching side.
    ''' </summary>
    Dim m_BorderWidthTop As Integer
    Dim m_BorderWidthBottom As Integer
    Dim m_BorderWidthLeft As Integer
    Dim m_BorderWidthRight As Integer

    <System.ComponentModel.Description("Border Width Top")> _
    <System.ComponentModel.Category("Appearance")>
    Public Property BorderWidthTop() As Integer
        Get
            Return m_BorderWidthTop
        End Get
        Set(ByVal value As Integer)
            m_BorderWidthTop = value
            ' Invalidate only schedules a repaint. Without it the old border stays until something
            ' else repaints the control.
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("Border Width Bottom")> _
      <System.ComponentModel.Category("Appearance")>
    Public Property BorderWidthBottom() As Integer
        Get
            Return m_BorderWidthBottom
        End Get
        Set(ByVal value As Integer)
            m_BorderWidthBottom = value
            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Description("Border Width Left")> _
      <System.ComponentModel.Category("Appearance")>
    Public Property BorderWidthLeft() As Integer
        Get
            Return m_BorderWidthLeft
        End Get
        Set(ByVal value As Integer)
            m_BorderWidthLeft = value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("Border Width Right")> _
      <System.ComponentModel.Category("Appearance")>
    Public Property BorderWidthRight() As Integer
        Get
            Return m_BorderWidthRight
        End Get
        Set(ByVal value As Integer)
            m_BorderWidthRight = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The base painting runs first so the border is drawn over it rather than hidden by it.
        MyBase.OnPaint(e)
        Dim BorderColor As Color = Color.Black

        ' DrawBorder takes the sides in the order left, top, right, bottom, each with colour,
        ' width and style, all within DisplayRectangle.
        ControlPaint.DrawBorder(e.Graphics, DisplayRectangle, BorderColor, m_BorderWidthLeft, ButtonBorderStyle.Solid, BorderColor, m_BorderWidthTop, ButtonBorderStyle.Solid, BorderColor, m_BorderWidthRight, ButtonBorderStyle.Solid, BorderColor, m_BorderWidthBottom, ButtonBorderStyle.Solid)

    End Sub

End Class
