''' <summary>
''' Pie chart type whose every constructor sets the inherited chart type to Pie. Each constructor
''' can then take an image size, an auto-size flag, or an auto-size flag with a ready slice
''' collection that replaces the empty default one. Callers set Diameter and Thickness directly.
''' </summary>
Public Class PieChart
    Inherits Base.BaseGraph


#Region "Fields and Properties"
    Public PieSliceCollection As New PiePieceCollection
    Public Diameter As Single
    Public Thickness As Single
#End Region

#Region "Constructors"
    Public Sub New()
        ChartType = Base.b_ChartType.Pie
    End Sub

    Public Sub New(ByVal ImgSize As Size)
        ChartType = Base.b_ChartType.Pie
        ImageSize = ImgSize
    End Sub

    Public Sub New(ByVal ImgAutoSize As Boolean)
        ChartType = Base.b_ChartType.Pie
        AutoSize = ImgAutoSize
    End Sub

    Public Sub New(ByVal ImgAutoSize As Boolean, ByVal PiePieceCollection As PiePieceCollection)
        ChartType = Base.b_ChartType.Pie
        AutoSize = ImgAutoSize
        PieSliceCollection = PiePieceCollection
    End Sub
#End Region

End Class
