''' <summary>
''' Typed collection of pie slices that clears its inherited list when created and accepts PieSlice
''' items. CalcPercent sets each slice's percent to its share of the collection's TotalValue,
''' rounded to two places, so 30 of 120 gives 25.00. The Boolean overload copies each value straight
''' in as its percent. A slice whose calculation throws keeps its previous percent.
''' </summary>
Public Class PiePieceCollection
    Inherits Base.BaseChunkCollection

#Region "Constructors"
    Public Sub New()
        List.Clear()
    End Sub
#End Region

#Region "Overriden"

    Public Overloads Function Add(ByVal oPiePiece As PieSlice) As Integer
        Return MyBase.Add(oPiePiece)
    End Function
#End Region

#Region "Calculations"
    Friend Overloads Sub CalcPercent()
        Dim TotalValue As Decimal = Me.TotalValue, Piece As PieSlice
        For Each Piece In List
            'calculo el porcentaje
            Try
                Piece.PiecePercent = Math.Round((Piece.Value / TotalValue) * 100, 2)
            Catch
            End Try
        Next
    End Sub
    Friend Overloads Sub CalcPercent(ByVal CalcIsPercent As Boolean)
        Dim Piece As PieSlice
        For Each Piece In List
            Try
                Piece.PiecePercent = Piece.Value
            Catch
            End Try
        Next
    End Sub
#End Region


End Class
