''' <summary>
''' Loads the entry-risk rows for one portfolio from tblEntryRiskTurbo, each row giving the risk for
''' a volatility, share category and entry signal. The rows are sorted by those three columns, so
''' rows with the same volatility and category sit together.
''' </summary>
Public Class clsRiskTables

    Public Shared Function GetRiskTabales(ByVal PortfolioID As Integer) As List(Of EntityLayerTM.RiskTables)
        Dim ListRiskTabales As New List(Of EntityLayerTM.RiskTables)
        Dim RiskTable As EntityLayerTM.RiskTables
        Dim sql As String = "SELECT * FROM tblEntryRiskTurbo WHERE PortfolioID = " & PortfolioID & " ORDER BY HighVolatility, ShareCategory, EntrySignal"
        Dim rs As dao.Recordset

        rs = dbRalsaVel.OpenRecordset(sql)
        While Not rs.EOF
            RiskTable = New EntityLayerTM.RiskTables
            RiskTable.Volatility = rs.Fields("HighVolatility").Value
            RiskTable.Category = rs.Fields("ShareCategory").Value
            RiskTable.Risk = rs.Fields("EntryRisk").Value
            RiskTable.Signal = rs.Fields("EntrySignal").Value
            ListRiskTabales.Add(RiskTable)
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing
        GetRiskTabales = ListRiskTabales
    End Function

End Class
