' Works out how much margin is still free across the low, medium and high tiers, and how far an
' asset's price moved between two stored closes. GetCashAvailable fills a new
' EntityLayerTM.PositionSize through Functions.StatusScreenValues and
' modPosSizes.PreMarginAvailCalcs. It then sums, for each tier, collateral plus P/L-as-margin less
' the margin already allocated. GetDailyMove reads two price records through ngDB and turns them
' into a fractional change. It returns zero when the buy date equals g_dPricesDate or the records
' cannot give a change.
Imports pdu.dataapi

Imports System
Imports System.Data


Public Class CurrentHoldings

    Public Sub New()

    End Sub

    Public Function GetCashAvailable() As Double

        Dim tPosSize As New EntityLayerTM.PositionSize
        ' Everything below reads the collateral, open-trade P/L, allocated-margin and
        ' P/L-as-margin fields passed into this call and into PreMarginAvailCalcs, so both calls
        ' must run first.
        Functions.StatusScreenValues(tPosSize.CollateralAvailable, 0, 0, 0, tPosSize.OpenTradePL_Low, tPosSize.OpenTradePL_Med, tPosSize.OpenTradePL_High, tPosSize.MarginAllocatedLow, tPosSize.MarginAllocatedMed, tPosSize.MarginAllocatedHigh, 0, 0, 0, tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, 0, 0, 0, True)
        ' Keeps the collateral figure as first read, before PreMarginAvailCalcs receives both this
        ' copy and the live value along with the per-tier settings.
        tPosSize.OrigCollateralAvailable = tPosSize.CollateralAvailable
        modPosSizes.PreMarginAvailCalcs(tPosSize.CollateralAvailable, tPosSize.OpenTradePL_Low, tPosSize.OpenTradePL_Med, tPosSize.OpenTradePL_High, tPosSize.PLAsMargin_Low, tPosSize.PLAsMargin_Med, tPosSize.PLAsMargin_High, tPosSize.OrigCollateralAvailable, tPosSize.LowCollateral, tPosSize.MedCollateral, tPosSize.HighCollateral, Functions.tPortSettings.LowCar, Functions.tPortSettings.MedCar, Functions.tPortSettings.HighCar)
        Dim Total As Double
        tPosSize.TotalAsMarginLow = tPosSize.LowCollateral + tPosSize.PLAsMargin_Low
        ' Each branch yields TotalAsMarginLow minus MarginAllocatedLow, which can be negative; the
        ' inner split only separates the collateral part from the P/L part. With collateral 100
        ' and P/L 20 (total 120), an allocation of 130 gives -10, an allocation of 110 gives 0 +
        ' 10 and an allocation of 50 gives 50 + 20 = 70.
        If tPosSize.MarginAllocatedLow >= tPosSize.TotalAsMarginLow Then
            Total = tPosSize.TotalAsMarginLow - tPosSize.MarginAllocatedLow
        Else
            Dim TLC As Double
            Dim PLAsMargin As Double
            If tPosSize.MarginAllocatedLow <= tPosSize.LowCollateral Then
                TLC = tPosSize.LowCollateral - tPosSize.MarginAllocatedLow
                PLAsMargin = tPosSize.PLAsMargin_Low
            Else
                TLC = 0
                PLAsMargin = tPosSize.TotalAsMarginLow - tPosSize.MarginAllocatedLow
            End If
            Total = TLC + PLAsMargin
        End If
        tPosSize.TotalAsMarginMed = tPosSize.MedCollateral + tPosSize.PLAsMargin_Med
        ' Same rule for the medium tier, added to the running total.
        If tPosSize.MarginAllocatedMed >= tPosSize.TotalAsMarginMed Then
            Total = Total + (tPosSize.TotalAsMarginMed - tPosSize.MarginAllocatedMed)
        Else
            Dim TLC As Double
            Dim PLAsMargin As Double
            If tPosSize.MarginAllocatedMed <= tPosSize.MedCollateral Then
                TLC = tPosSize.MedCollateral - tPosSize.MarginAllocatedMed
                PLAsMargin = tPosSize.PLAsMargin_Med
            Else
                TLC = 0
                PLAsMargin = tPosSize.TotalAsMarginMed - tPosSize.MarginAllocatedMed
            End If
            Total = Total + (TLC + PLAsMargin)
        End If
        tPosSize.TotalAsMarginHigh = tPosSize.HighCollateral + tPosSize.PLAsMargin_High
        ' Same rule for the high tier; the sum of all three tiers is what the method returns.
        If tPosSize.MarginAllocatedHigh >= tPosSize.TotalAsMarginHigh Then
            Total = Total + (tPosSize.TotalAsMarginHigh - tPosSize.MarginAllocatedHigh)
        Else
            Dim TLC As Double
            Dim PLAsMargin As Double
            If tPosSize.MarginAllocatedHigh <= tPosSize.HighCollateral Then
                TLC = tPosSize.HighCollateral - tPosSize.MarginAllocatedHigh
                PLAsMargin = tPosSize.PLAsMargin_High
            Else
                TLC = 0
                PLAsMargin = tPosSize.TotalAsMarginHigh - tPosSize.MarginAllocatedHigh
            End If
            Total = Total + (TLC + PLAsMargin)
        End If

        Return Total

    End Function

    Public Function GetDailyMove(ByVal AssetID As Integer, ByVal DB As Database, ByVal BuyDate As Date) As Double
        Dim ohlc As List(Of RecOHLC)

        If BuyDate = g_dPricesDate Then
            Return 0  'The trade was done today
        End If

        ' Only two records are requested, and fewer than two leave no move to measure.
        ohlc = ngDB.GetData(AssetID, 2, DB)
        If ohlc.Count < 2 Then
            Return 0
        End If
        ' Guards the division below. For example, closes of 50 then 51 give (51 - 50) / 50 = 0.02.
        If ohlc(0).Close = 0 Then
            Return 0
        End If
        Return (ohlc(1).Close - ohlc(0).Close) / ohlc(0).Close

    End Function

End Class
