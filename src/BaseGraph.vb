Namespace Base

    Public Enum b_ChartType
        Pie
    End Enum

    ''' <summary>
    ''' What every chart has: its kind, the image size, the key's title and the colours.
    ''' </summary>
    Public Class BaseGraph
        Public ChartType As b_ChartType
        Public ImageSize As Size = New Size(200, 200)
        Public AutoSize As Boolean
        Public KeyTitle As String = ""
        Public KeyTitleFontStyle As FontStyle = FontStyle.Regular
        Public Color As Color = Color.White
        Public GraphBorder As Boolean
    End Class

    ''' <summary>
    ''' One piece of a chart: its value, colour and name in the key.
    ''' </summary>
    Public Class BaseChunk
        Public Value As Decimal
        Public Color As Color
        Public KeyName As String
    End Class

    Public Class BaseChunkCollection
        Inherits CollectionBase

        Public Function Add(ByVal Chunk As BaseChunk) As Integer
            Return List.Add(Chunk)
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Integer) As BaseChunk
            Get
                Return CType(List(Index), BaseChunk)
            End Get
        End Property

        ''' <summary>
        ''' The sum of the pieces' values.
        ''' </summary>
        Public ReadOnly Property TotalValue() As Decimal
            Get
                Dim total As Decimal = 0
                For Each chunk As BaseChunk In List
                    total += chunk.Value
                Next
                Return total
            End Get
        End Property
    End Class

End Namespace
