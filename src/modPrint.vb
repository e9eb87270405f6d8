Imports System.Drawing.Printing

''' <summary>
''' Prints a form, or saves its image, as it looks on the screen.
''' </summary>
Module modPrint

    Private m_FormImage As Bitmap
    Private m_FitToPage As Boolean

    ''' <summary>
    ''' Prints the form on one page; with FitToPage it is scaled to the page's margins.
    ''' </summary>
    Public Sub PrintForm(ByVal frm As Form, ByVal FitToPage As Boolean)
        m_FormImage = FormImage(frm, True)
        m_FitToPage = FitToPage
        Using pd As New PrintDocument
            AddHandler pd.PrintPage, AddressOf PrintPage
            pd.Print()
        End Using
        m_FormImage.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the whole form, or only its client area, to a file in the given format.
    ''' </summary>
    Public Sub SaveFormImage(ByVal frm As Form, ByVal FileName As String, ByVal Whole As Boolean, ByVal Format As Imaging.ImageFormat)
        Using bmp As Bitmap = FormImage(frm, Whole), file As New IO.FileStream(FileName, IO.FileMode.Create)
            bmp.Save(file, Format)
        End Using
    End Sub

    Private Function FormImage(ByVal frm As Form, ByVal Whole As Boolean) As Bitmap
        Dim bmp As New Bitmap(frm.Width, frm.Height)
        ' The copy is taken from the screen, so a dialog that has just closed over the form must be
        ' painted over first.
        Application.DoEvents()
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(frm.Location, Point.Empty, frm.Size)
        End Using
        If Whole Then Return bmp
        Dim client As Rectangle = frm.RectangleToScreen(frm.ClientRectangle)
        client.Offset(-frm.Left, -frm.Top)
        Dim clientImage As Bitmap = bmp.Clone(Rectangle.Intersect(client, New Rectangle(0, 0, bmp.Width, bmp.Height)), bmp.PixelFormat)
        bmp.Dispose()
        Return clientImage
    End Function

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim area As Rectangle = e.MarginBounds
        Dim scale As Double = 1
        If m_FitToPage Then scale = Math.Min(area.Width / m_FormImage.Width, area.Height / m_FormImage.Height)
        e.Graphics.DrawImage(m_FormImage, area.X, area.Y, CInt(m_FormImage.Width * scale), CInt(m_FormImage.Height * scale))
        e.HasMorePages = False
    End Sub

End Module
