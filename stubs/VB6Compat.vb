' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, which has no runtime
' under Mono): the members the program calls. Twips are 1/1440 inch, converted at the screen's dpi
' (15 twips per pixel at 96 dpi).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        Private m_DpiX, m_DpiY As Single

        Private Sub ReadDpi()
            If m_DpiX = 0 Then
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    m_DpiY = g.DpiY
                    m_DpiX = g.DpiX
                End Using
            End If
        End Sub

        Public Function TwipsPerPixelX() As Single
            ReadDpi()
            Return 1440 / m_DpiX
        End Function

        Public Function TwipsPerPixelY() As Single
            ReadDpi()
            Return 1440 / m_DpiY
        End Function

        ' Whole pixels, so the result fits Integer widths and heights.
        Public Function TwipsToPixelsX(ByVal X As Double) As Integer
            Return CInt(X / TwipsPerPixelX())
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Integer
            Return CInt(Y / TwipsPerPixelY())
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ' The text of a list box or combo box item.
        Public Function GetItemString(ByVal LB As Control, ByVal Index As Integer) As String
            Dim list As Object = LB
            Return list.GetItemText(list.Items(Index))
        End Function
    End Module

    ' A designer-made array of labels; the program only creates and initialises it.
    Public Class LabelArray
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
