' Loads portfolio profiles: lets the user pick an XML profile with a FileDialog, deserializes it
' into a PortfolioProfile, and, after checking its version and file type, writes its settings and
' risk tables to the database through ImportPortfolio. OpenPortfolioProfileXMLFile handles the
' dialog and the overwrite confirmation, then calls LoadPortfolioProfile, which does the database
' work and reports success through the ByRef Completed flag. Both use shared state from elsewhere
' in the program: dbRalsaVel, tPortSettings and g_fPortfolioValue.
Imports System.IO
Imports System.Xml.Serialization
Imports EntityLayerTM
Imports System.Windows.Forms
Imports DAO

Module modINIFile
    ''' <summary>
    ''' A profile whose Version string differs from this value is rejected in LoadPortfolioProfile.
    ''' </summary>
    Public Const XMLPortfolioProfileVersion As String = "2.0"

    Public Sub OpenPortfolioProfileXMLFile(ByVal iType As Short, ByVal CD1 As FileDialog, ByVal bNewPortfolio As Boolean, ByVal sTitle As String, ByVal PortfolioName As String, ByRef bCompleted As Boolean, ByVal FileType As Enumerators.XMLType)
        Dim FileName As String, PortFolioDir As String

        ' The folder path is joined by plain concatenation, so g_ALTALIXMyDocsFolder must end with
        ' a path separator.
        PortFolioDir = g_ALTALIXMyDocsFolder & "RalsaVel\Profiles\"

        If Not Directory.Exists(PortFolioDir) Then
            Directory.CreateDirectory(PortFolioDir)
        End If

        With CD1
            .InitialDirectory = PortFolioDir
            .FileName = ""
            .Title = sTitle
            .Filter = "GALDEVIO3 TradeMaster Profile File (*.xml)|*.xml"

        End With

        ' On cancel, or on any early exit below, bCompleted keeps its incoming value; only
        ' LoadPortfolioProfile sets it.
        If CD1.ShowDialog() = DialogResult.OK Then
            FileName = CD1.FileName

            If Not FileExists(FileName) Then
                MsgBox("Please select a profile file", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' iType 0 loads the profile into the database; iType 1 opens the chosen file with its
            ' associated program.
            If iType = 0 Then
                ' Confirmation is asked only when an existing portfolio would be overwritten;
                ' answering No leaves it unchanged.
                If Not bNewPortfolio Then
                    If MsgBox("The portfolio settings for '" & PortfolioName & "' will be overwritten." & vbLf & vbLf _
                              & "Do you wish to proceed?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                LoadPortfolioProfile(FileName, PortfolioName, bNewPortfolio, bCompleted, FileType)

            ElseIf iType = 1 Then
                Process.Start(FileName)
            ElseIf iType = 2 Then

                With CD1
                    .InitialDirectory = PortFolioDir
                    .Title = "Select a profile file to import"
                    .Filter = "GALDEVIO3 TradMaster Profile File (*.ini)|*.ini"
                    .FileName = ""

                End With

                If CD1.ShowDialog = DialogResult.OK Then
                End If

            End If

        End If

    End Sub

    Public Sub LoadPortfolioProfile(ByVal FileName As String, ByVal PortfolioName As String, ByVal NewPortfolio As Boolean, ByRef Completed As Boolean, ByVal FileType As Enumerators.XMLType)
        Dim Rst As Recordset
        Dim NewPortFolioID As Integer

        Dim sSQL As String

        ' For an existing portfolio, the recordset is limited to its row and its ID is kept. For a
        ' new one, the whole table is opened, and the ID returned by ImportPortfolioSettingValues
        ' replaces it further down.
        If Not NewPortfolio Then
            sSQL = "SELECT * FROM tblPortfolios WHERE ID = " & GetPortfolioID(PortfolioName)


            'Retrieve 
            Rst = dbRalsaVel.OpenRecordset(sSQL)

            If Rst.EOF Then
                MsgBox("There was an error retrieving the profile information for " & PortfolioName, MsgBoxStyle.Exclamation)
                Rst.Close()
                Exit Sub

            Else
                NewPortFolioID = Rst.Fields("ID").Value
            End If
        Else
            sSQL = "SELECT * FROM tblPortfolios"

            'Retrieve 
            Rst = dbRalsaVel.OpenRecordset(sSQL)
        End If


        Dim nProfile As New EntityLayerTM.PortfolioProfile

        ' The reader is declared outside the Try so the Catch block can close it if
        ' deserialization fails.
        Dim reader As TextReader = Nothing
        Try
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(PortfolioProfile))
            reader = New StreamReader(FileName)

            nProfile = serializer.Deserialize(reader)

            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            Rst.Close()
            Completed = False
            MessageBox.Show("There was an error reading the selected profile file. Please try again or select another profile file.", "Portfolio Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        ' Or checks both conditions, so a mismatch in either the version or the file type rejects
        ' the file. Completed is not changed on this path.
        If nProfile.Version <> XMLPortfolioProfileVersion Or nProfile.FileType <> FileType Then
            MessageBox.Show("The selected profile file is not compatible with the current version of GALDEVIO TradeMaster." & vbLf & vbLf & "Please select another profile file.", "Incompatible Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Rst.Close()
            Exit Sub
        End If

        Dim nImp As New ImportPortfolio()
        Dim nPortID As Integer

        nPortID = nImp.ImportPortfolioSettingValues(Rst, NewPortfolio, nProfile.ListPortfolioSettings)
        If NewPortfolio Then NewPortFolioID = nPortID

        ' Risk tables are written against the ID chosen above, whether the portfolio is new or
        ' existing.
        nImp.ImportRiskTable(NewPortFolioID, nProfile.ListRiskTables)

        nImp = Nothing

        ' A new portfolio is made current with a value of 0; otherwise the current portfolio's
        ' settings are gathered again, as the profile may have been loaded into it.
        If NewPortfolio Then g_fPortfolioValue = 0
        ' The current portfolio's values are recalculated from tPortSettings.PortfolioID,
        ' whichever portfolio the profile was loaded into.
        GetAllPortfolioValues(tPortSettings.PortfolioID)

        Completed = True

        MsgBox("Portfolio profile successfully loaded", MsgBoxStyle.Information)

    End Sub

End Module
