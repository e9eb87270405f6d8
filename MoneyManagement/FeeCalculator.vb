''' <summary>
''' One fee of a fee schedule (see GenericMethods for the rule).
''' </summary>
Public Class FeeCalculator

    ''' <summary>
    ''' The bands are walked in list order, and the first one that holds BaseValue, with both ends
    ''' included, is priced, so overlapping bands resolve to the earlier one. For example, FeeFrom
    ''' 0, FeeTo 10000, FeeMultiplier 0.001 and FeeMin 30 on a base of 5000 give 30.
    ''' </summary>
    Public Function CalculateFee(ByVal BaseValue As Double, ByVal TradeValue As Double, ByVal FeeItems As List(Of FeeItem)) As Double
        For Each Item As FeeItem In FeeItems
            If BaseValue >= Number(Item.FeeFrom, 0) AndAlso BaseValue <= Number(Item.FeeTo, Double.MaxValue) Then
                Dim Fee As Double = Math.Max(BaseValue * Number(Item.FeeMultiplier, 0), Number(Item.FeeMin, 0))
                Fee = Math.Min(Fee, Number(Item.FeeMaxDollar, Double.MaxValue))
                ' The percentage cap is taken of TradeValue, which need not equal the BaseValue
                ' that chose the band.
                If IsNumeric(Item.FeeMaxPercent) Then Fee = Math.Min(Fee, TradeValue * CDbl(Item.FeeMaxPercent) / 100)
                Return Fee
            End If
        Next
        Return 0
    End Function

    Private Shared Function Number(ByVal Text As String, ByVal IfEmpty As Double) As Double
        Return If(IsNumeric(Text), CDbl(Text), IfEmpty)
    End Function

End Class
