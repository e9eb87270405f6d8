' Replaces the ETF exit signal rows at ID 1000 and above in tblGALDEVIOExitSignals with a fixed
' list of names, using SQL run through modUtil.dbRalsaVel.
Imports EntityLayerTM
Imports MoneyManagement.MoneyManagement

Partial Public Class ModifyTables
#Region "ETF Changes"
    ''' <summary>
    ''' Running this more than once leaves the same rows, because the range is cleared before the
    ''' inserts.
    ''' </summary>
    Public Sub AddETFExitSignalTable()
        'Add ETF exit signal entries
        modUtil.dbRalsaVel.Execute("DELETE FROM tblGALDEVIOExitSignals WHERE [ID] >=1000")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1000, 'ATR TS')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1010, 'ISL')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1020, 'LPLT')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1030, '4LT')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1040, 'H&S')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1050, 'FLP')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1060, 'IST')")
        ' The IDs jump from 1060 to 1100 here, so the numbers are not one even series.
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1100, 'SWAP OUT')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1120, 'SELL')")
        modUtil.dbRalsaVel.Execute("INSERT INTO tblGALDEVIOExitSignals ([ID], [Name]) VALUES (1130, 'CLOSED')")
    End Sub
#End Region 'ETF Changes
End Class
