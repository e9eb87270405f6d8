''' <summary>
''' Walks the current portfolio's unsold buys and, where the asset data reports a different code for
''' the held AssetID, rewrites ShareCode and ShareName on the matching open buys.
''' </summary>
Public Class TMOpenTradeRenames

    Public Sub New()


    End Sub

    Public Sub CheckForOpenTradeReNames()

        Dim rsBuys As DAO.Recordset
        Dim assetInfo As New pdu.dataapi.AssetInfo
        Dim strSQL As String

        strSQL = "SELECT ShareCode, AssetID, DB FROM tblBuys WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = False"

        rsBuys = dbRalsaVel.OpenRecordset(strSQL)

        Do While Not rsBuys.EOF
            ' Rows whose database is reported unavailable are skipped and left unchanged.
            If ngDB.DBAvailable(ConvertNGDatabase(rsBuys.Fields("DB").Value)) = True Then
                assetInfo = ngDB.GetAssetInfo(rsBuys.Fields("AssetID").Value, ConvertNGDatabase(rsBuys.Fields("DB").Value))
                If Not assetInfo Is Nothing Then
                    If rsBuys.Fields("ShareCode").Value <> assetInfo.Code Then
                        ' Matches on the old code rather than the single row, so one update
                        ' renames every open buy in the portfolio holding that code; single quotes
                        ' are doubled for the SQL literals.
                        strSQL = "UPDATE tblBuys SET ShareCode = '" & Replace(assetInfo.Code, "'", "''") & "', ShareName = '" & Replace(assetInfo.Name, "'", "''") & "' WHERE PortfolioID = " & tPortSettings.PortfolioID & " AND AllSold = False AND ShareCode = '" & Replace(Convert.ToString(rsBuys.Fields("ShareCode").Value), "'", "''") & "'"
                        dbRalsaVel.Execute(strSQL)
                    End If
                End If
            End If
            rsBuys.MoveNext()
        Loop

        rsBuys.Close()
    End Sub

End Class
