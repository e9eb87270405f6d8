' Stand-in for Bmp2Jpeg.dll, the Windows library that CompressSavedChart calls to write a saved chart
' bitmap again as a JPEG: the same call, done with System.Drawing's JPEG encoder at the quality given.
' Files go through managed streams, which take the program's backslash paths.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Linq

Public Module Bmp2Jpeg

    ' The program does not read the result; 0 is returned once the JPEG is written.
    Public Function BmpToJpeg(ByVal bmpFileName As String, ByVal JpegFilename As String, ByVal CompressQuality As Short) As Short
        Dim encoder As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
        Using source As Stream = File.OpenRead(bmpFileName), bmp As New Bitmap(source), target As Stream = File.Create(JpegFilename), params As New EncoderParameters(1)
            params.Param(0) = New EncoderParameter(Imaging.Encoder.Quality, CLng(CompressQuality))
            bmp.Save(target, encoder, params)
        End Using
        Return 0
    End Function

End Module
