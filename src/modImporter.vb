' Looks up values used when importing trades. GetEntryRisk sorts an entry by volatility and
' market-cap category against tPortSettings, shortens the signal name, and reads the matching
' entry risk for the current portfolio from tblEntryRiskTurbo. The two ID functions turn signal
' names into IDs, with a fixed fallback when a name is not found. Results are returned through
' ByRef parameters or return values.
Imports DAO

Module modImporter

    Public Sub GetEntryRisk(ByRef fATRVE As Double, ByRef fMarketCap As Double, ByRef bHighVol As Boolean, ByRef lShareCat As Integer, ByRef sSignal As String, ByRef lRisk As Integer)
        Dim Rst As Recordset
        Dim sSQL As String
        Dim lLenSig As Short

        If fATRVE >= tPortSettings.ATRVE Then
            bHighVol = True
        Else
            bHighVol = False
        End If

        ' The settings are in millions. Example: HighCategory 500 and LowCategory 100 give
        ' category 1 for a cap of 200,000,000; any cap below 100,000,000 falls into category 2 by
        ' either of the last two branches.
        If fMarketCap >= (tPortSettings.HighCategory * 1000000) Then
            lShareCat = 0
        ElseIf fMarketCap >= (tPortSettings.LowCategory * 1000000) And fMarketCap < (tPortSettings.HighCategory * 1000000) Then
            lShareCat = 1
        ElseIf fMarketCap >= (tPortSettings.NoTradeLimit * 1000000) And fMarketCap < (tPortSettings.LowCategory * 1000000) Then
            lShareCat = 2
        Else
            lShareCat = 2
        End If

        ' The signal is cut at its first dot: "ABC.1" becomes "ABC". Because And binds tighter
        ' than Or, names starting with "VS", and "WONB" names shorter than 12 characters, lose one
        ' more character: "VSX1.2" becomes "VSX".
        lLenSig = InStr(1, sSignal, ".")

        If lLenSig <> 0 Then
            If Left(sSignal, 4) = "WONB" And Len(sSignal) < 12 Or Left(sSignal, 2) = "VS" Then
                sSignal = Left(sSignal, lLenSig - 2)
            Else
                sSignal = Left(sSignal, lLenSig - 1)
            End If
        End If

        ' The Boolean becomes the text True or False in the SQL, and single quotes in the signal
        ' are doubled to keep the literal intact.
        sSQL = "Select * FROM tblEntryRiskTurbo WHERE [HighVolatility] = " & bHighVol & " AND [ShareCategory] = " & lShareCat _
                    & " AND EntrySignal = '" & Replace(sSignal, "'", "''") & "' AND PortfolioID = " & tPortSettings.PortfolioID

        Rst = dbRalsaVel.OpenRecordset(sSQL)

        ' Risk is 0 when no row matches or the cap is below NoTradeLimit. Otherwise LOW, MED and
        ' HIGH map to 100, 200 and 300, and any other text leaves lRisk at its incoming value.
        If Rst.EOF Or fMarketCap < (tPortSettings.NoTradeLimit * 1000000) Then
            lRisk = 0
        Else
            If Rst.Fields("EntryRisk").Value = "LOW" Then
                lRisk = 100
            ElseIf Rst.Fields("EntryRisk").Value = "MED" Then
                lRisk = 200
            ElseIf Rst.Fields("EntryRisk").Value = "HIGH" Then
                lRisk = 300
            ElseIf Rst.Fields("EntryRisk").Value = "NO TRADE" Then
                lRisk = 0
            End If
        End If

        Rst.Close()
        Rst = Nothing

    End Sub


    Public Sub GetShareNameAndSector(ByRef sSXCode As String, ByRef sShareName As String, ByRef lSectorID As Integer)
    End Sub

    Public Function GetEntrySignalID(ByVal sSignal As String) As String

        Dim Rst As Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblGALDEVIOEntrySignals WHERE Name= '" & Replace(sSignal, "'", "''") & "'"

        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Not Rst.EOF Then
            GetEntrySignalID = Rst.Fields("ID").Value
        Else
            ' An unknown entry signal name falls back to 280.
            GetEntrySignalID = 280 ' Statistical Analysis 
        End If

        Rst.Close()

    End Function

    Public Function GetExitSignalID(ByVal sSignal As String) As Integer

        Dim Rst As Recordset
        Dim sSQL As String

        sSQL = "SELECT * FROM tblGALDEVIOExitSignals WHERE Name= '" & Replace(sSignal, "'", "''") & "'"
        Rst = dbRalsaVel.OpenRecordset(sSQL)

        If Not Rst.EOF Then
            GetExitSignalID = Rst.Fields("ID").Value
            Rst.Close()
            Return GetExitSignalID
        Else
            ' An unknown exit signal name falls back to 330.
            GetExitSignalID = 330 ' Statistical Analysis 
            Rst.Close()
            Return GetExitSignalID
        End If

    End Function
End Module
