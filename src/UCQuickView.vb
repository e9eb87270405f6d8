''' <summary>
''' Shows the values of the chart record under the cursor: series, date, close and the move
''' from the previous record.
''' </summary>
Public Class UCQuickView

    Private m_Form As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Remembers the form that shows this view.
    ''' </summary>
    Public Sub GetFormName(ByVal frm As Form)
        m_Form = frm
    End Sub

    Public Sub SetNameCaption(ByVal Caption As String)
        lblName.Text = Caption
    End Sub

    Public Sub SetDateCaption(ByVal Value As Object)
        lblDate.Text = "Date: " & CStr(Value)
    End Sub

    Public Sub SetCloseCaption(ByVal Caption As String)
        lblClose.Text = "Close: " & Caption
    End Sub

    ''' <summary>
    ''' The move is the value less the previous value, divided by DivideBy and shown in Format;
    ''' up moves show green, down moves red.
    ''' </summary>
    Public Sub SetMoveCaption(ByVal Value As Double, ByVal PreviousValue As Double, ByVal Format As String, ByVal DivideBy As Integer)
        Dim dMove As Double = (Value - PreviousValue) / IIf(DivideBy = 0, 1, DivideBy)
        lblMove.Text = "Move: " & Strings.Format(dMove, IIf(Format = "", "0.00", Format))
        If PreviousValue <> 0 Then lblMove.Text &= " (" & Strings.Format((Value - PreviousValue) / Math.Abs(PreviousValue), "0.00%") & ")"
        If dMove < 0 Then
            lblMove.ForeColor = Color.Red
        ElseIf dMove > 0 Then
            lblMove.ForeColor = Color.Green
        Else
            lblMove.ForeColor = SystemColors.ControlText
        End If
    End Sub

End Class
