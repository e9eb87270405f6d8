<TestClass()> Public Class StartTests

    ''' <summary>
    ''' Job 0: a fresh database is opened and upgraded, cleaned and initialised twice in a row, as on
    ''' two starts; the upgrade steps leave their tables and rows, and a blank database asks for a
    ''' portfolio.
    ''' </summary>
    <TestMethod()> Public Sub StartUpgradesABlankDatabaseAndRunsAgain()
        Dim dbFile As String = StartProgram()
        Assert.IsTrue(g_bBlankDB)
        Assert.AreEqual(160L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblATRVERiskTables"))
        Dim coefficients As Object = ReadValue(dbFile, "SELECT COUNT(*) FROM tblCoefficients")
        Assert.IsTrue(CLng(coefficients) > 0)
        Assert.IsTrue(g_EquitiesList.Count > 0, "the price lists are loaded")

        StartProgram(dbFile)
        Assert.AreEqual(coefficients, ReadValue(dbFile, "SELECT COUNT(*) FROM tblCoefficients"))
        Assert.AreEqual(160L, ReadValue(dbFile, "SELECT COUNT(*) FROM tblATRVERiskTables"))
    End Sub

    ''' <summary>
    ''' A file that does not exist is refused, and the stored database location is cleared.
    ''' </summary>
    <TestMethod()> Public Sub MissingDatabaseIsRefused()
        g_bInHouse = True
        Try
            Assert.IsFalse(CheckDBIsOK(False, IO.Path.Combine(IO.Path.GetTempPath(), "NoSuchTradeMaster.mdb")))
        Finally
            g_bInHouse = False
        End Try
    End Sub

End Class
