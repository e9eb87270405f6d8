' Draws a label whose text is turned by any angle and centred in the control, with a black border
' whose width is set separately for each side. Every property setter stores its value and
' invalidates the control, so OnPaint rereads the fields on each repaint. The text is held in its
' own field, and OnPaint does not call the base painting, so only the rotated string and the
' border appear.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class OrientedTextLabel
    Inherits System.Windows.Forms.Label

    ''' <summary>
    ''' Angle in degrees, handed unchanged to RotateTransform; positive values turn the text
    ''' clockwise on screen.
    ''' </summary>
    Private m_rotationAngle As Double = 0
    Private m_text As String
    Private m_textOrientation As Orientation
    Private m_textDirection As Direction
    ''' <summary>
    ''' Border widths in pixels, passed per side to ControlPaint.DrawBorder; all start at zero.
    ''' </summary>
    Private m_BorderWidthTop As Integer
    Private m_BorderWidthBottom As Integer
    Private m_BorderWidthLeft As Integer
    Private m_BorderWidthRight As Integer

    Public Sub New()
        MyBase.New()
        m_textOrientation = Orientation.Rotate
        ' Default size of 105 by 12 pixels, with rotation as the starting orientation.
        Me.Size = New Size(105, 12)
        m_BorderWidthTop = 0
        m_BorderWidthBottom = 0
        m_BorderWidthLeft = 0
        m_BorderWidthRight = 0
    End Sub

    <Description("Rotation Angle"), Category("Appearance")> _
    Public Property RotationAngle() As Double
        Get
            Return m_rotationAngle
        End Get
        Set(ByVal varValue As Double)
            m_rotationAngle = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Kind of Text Orientation"), Category("Appearance")> _
    Public Property TextOrientation() As Orientation
        Get
            Return m_textOrientation
        End Get
        Set(ByVal varValue As Orientation)
            m_textOrientation = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Direction of the Text"), Category("Appearance")> _
    Public Property TextDirection() As Direction
        Get
            Return m_textDirection
        End Get
        Set(ByVal varValue As Direction)
            m_textDirection = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    ''' <summary>
    ''' Overrides Text so the value is stored in m_text, the string that OnPaint measures and draws.
    ''' </summary>
    <Description("Display Text"), Category("Appearance")> _
    Public Overrides Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal varValue As String)
            m_text = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Border Width Top"), Category("Appearance")> _
    Public Property BorderWidthTop() As Integer
        Get
            Return m_BorderWidthTop
        End Get
        Set(ByVal varValue As Integer)
            m_BorderWidthTop = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Border Width Bottom"), Category("Appearance")> _
    Public Property BorderWidthBottom() As Integer
        Get
            Return m_BorderWidthBottom
        End Get
        Set(ByVal varValue As Integer)
            m_BorderWidthBottom = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Border Width Left"), Category("Appearance")> _
    Public Property BorderWidthLeft() As Integer
        Get
            Return m_BorderWidthLeft
        End Get
        Set(ByVal varValue As Integer)
            m_BorderWidthLeft = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    <Description("Border Width Right"), Category("Appearance")> _
    Public Property BorderWidthRight() As Integer
        Get
            Return m_BorderWidthRight
        End Get
        Set(ByVal varValue As Integer)
            m_BorderWidthRight = varValue
            Me.Invalidate() 'redraw Me
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim sf As StringFormat
        sf = New StringFormat()
        Dim brush As Brush = New SolidBrush(Me.ForeColor)
        sf.Alignment = StringAlignment.Center
        sf.Trimming = StringTrimming.None
        ' Measured before any transform; these unrotated sizes feed the offset that centres the
        ' rotated text.
        Dim textWidth As Single = g.MeasureString(m_text, Me.Font).Width
        Dim textHeight As Single = g.MeasureString(m_text, Me.Font).Height
        Select Case m_textOrientation
            Case Orientation.Rotate
                Dim bSingleLine As Boolean
                bSingleLine = True
                ' Converts degrees to radians for Math.Sin and Math.Cos.
                Dim dradius As Double = m_rotationAngle / 180 * Math.PI
                ' Moves the origin so the rotated text box sits centred in the client area. At 0
                ' degrees this gives ((W - w) / 2, (H - h) / 2). At 90 degrees (sin 1, cos 0) it
                ' gives ((W + h) / 2, (H - w) / 2), because the text then runs downward from the
                ' origin and its height extends to the left.
                g.TranslateTransform((Me.ClientRectangle.Width + CSng(textHeight * Math.Sin(dradius)) - CSng(textWidth * Math.Cos(dradius))) / 2, (Me.ClientRectangle.Height - CSng(textHeight * Math.Cos(dradius)) - CSng(textWidth * Math.Sin(dradius))) / 2)
                g.RotateTransform(CSng(m_rotationAngle))
                g.DrawString(m_text, Me.Font, brush, 0, 0)
                ' Reset before the border is drawn, so the border follows the control's edges
                ' unrotated.
                g.ResetTransform()
        End Select
        Dim clr As System.Drawing.Color = System.Drawing.Color.Black
        ' The border is always black, whatever ForeColor is, and is drawn on DisplayRectangle with
        ' each side's own width.
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, Me.DisplayRectangle, clr, m_BorderWidthLeft, ButtonBorderStyle.Solid, clr, m_BorderWidthTop, ButtonBorderStyle.Solid, clr, m_BorderWidthRight, ButtonBorderStyle.Solid, clr, m_BorderWidthBottom, ButtonBorderStyle.Solid)
        ' Brush and StringFormat are created on each paint, so they are released here.
        brush.Dispose()
        sf.Dispose()
    End Sub
End Class
