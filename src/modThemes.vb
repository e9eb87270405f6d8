Imports System.Drawing
Imports System.IO
Imports System.Xml

Module modThemes

    Public iEnumType As Integer

    ''' <summary>
    ''' Writes the colors and settings to an XML file.
    ''' </summary>
    ''' <param name="sFileName">The name of the files.</param>
    Public Sub WriteThemesToXML(ByVal sFileName As String, ByVal SaveDefaults As Boolean)

        ' This writes UTF-16 with a byte-order mark, which XmlTextReader detects when reading.
        Dim objEncoding As New System.Text.UnicodeEncoding
        Dim objWriter As System.Xml.XmlTextWriter

        ' Passing True also overwrites tThemes in memory, not just the file.
        If SaveDefaults = True Then SetAllDefaultColors()

        objWriter = New System.Xml.XmlTextWriter(sFileName, objEncoding)
        objWriter.Formatting = Xml.Formatting.Indented
        objWriter.Indentation = 3
        objWriter.WriteStartDocument()

        objWriter.WriteStartElement("Theme")
        objWriter.WriteStartElement("Settings")
        objWriter.WriteElementString("Primary_Line_Color", tThemes.PrimaryColor)
        objWriter.WriteElementString("Secondary_Line_Color", tThemes.SecondaryColor)
        objWriter.WriteElementString("Tertiary_Line_Color", tThemes.TertiaryColor)
        objWriter.WriteElementString("Overlay_Line_Color", tThemes.OverlayColor)
        objWriter.WriteElementString("Chart_Background_Color", CStr(tThemes.ChartBackgroundColor.ToArgb))
        objWriter.WriteElementString("Chart_Foreground_Color", CStr(tThemes.ChartForeColor.ToArgb))
        objWriter.WriteElementString("Line_Width", CStr(tThemes.LineWidth))
        objWriter.WriteElementString("Moving_Average_Color", tThemes.MAColor)
        objWriter.WriteEndElement()
        objWriter.WriteEndElement()
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Reads the colors and settings from the XML document.
    ''' </summary>
    ''' <param name="sFileName">The XML file to read.</param>
    Public Sub ReadThemeXML(ByVal sFileName As String)
        Dim objReader As XmlReader
        Dim sElementName As String = ""


        objReader = New XmlTextReader(sFileName)
        Try

        Do While objReader.Read()

            Select Case objReader.NodeType

                Case XmlNodeType.Element
                    ' The name stays set until the next element starts, so each text node goes to
                    ' the most recently opened element. Unknown elements are ignored, and missing
                    ' ones keep their current tThemes values.
                    sElementName = objReader.Name
                Case XmlNodeType.Text
                    Select Case sElementName
                        Case "Primary_Line_Color"
                            tThemes.PrimaryColor = objReader.Value
                        Case "Secondary_Line_Color"
                            tThemes.SecondaryColor = objReader.Value
                        Case "Tertiary_Line_Color"
                            tThemes.TertiaryColor = objReader.Value
                        Case "Overlay_Line_Color"
                            tThemes.OverlayColor = objReader.Value
                        Case "Chart_Background_Color"
                            ' ChartBackgroundColor round-trips as the signed ARGB integer written
                            ' by WriteThemesToXML, so White is stored as -1. CInt throws on text
                            ' that is not numeric.
                            tThemes.ChartBackgroundColor = Color.FromArgb(CInt(objReader.Value))
                        Case "Chart_Foreground_Color"
                            tThemes.ChartForeColor = Color.FromArgb(CInt(objReader.Value))
                        Case "Line_Width"
                            tThemes.LineWidth = CInt(objReader.Value)
                        Case "Moving_Average_Color"
                            tThemes.MAColor = objReader.Value
                    End Select

            End Select
        Loop

        Finally
            objReader.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Checks to see if the Themes.xml file exists. If it does then it will read the theme value from the database
    ''' and read the file. If it does not exist then it will write the default settings to the default.xml file and
    ''' create the database value.
    ''' </summary>
    Public Sub CheckForXML()
        Dim sFileName As String = g_sDBLocation & "Themes\" & "Defaults.xml"

        ' A missing Themes folder or a blank theme rebuilds Defaults.xml from the built-in colours
        ' and resets the portfolio to Default.
        If Not Directory.Exists((g_sDBLocation & "Themes\")) Or Trim$(tPortSettings.Theme) = "" Then
            Directory.CreateDirectory(g_sDBLocation & "Themes\")
            WriteThemesToXML(sFileName, True)

            Directory.CreateDirectory(g_sDBLocation & "Themes\Default\")
            CopyDefaultXML("Default")

            SaveThemeInfoToDB("Default")
        Else
            ' if the file is not there - then use the defaults
            If Not FileExists(g_sDBLocation & "Themes\" & tPortSettings.Theme & "\" & "Themes.xml") Then
                MsgBox("The saved theme settings could not be loaded." & vbLf & vbLf & "The 'Default' theme will be used.", MsgBoxStyle.Information)
                Directory.CreateDirectory(g_sDBLocation & "Themes\Default\")
                CopyDefaultXML("Default")
                SaveThemeInfoToDB("Default")
            End If
        End If

        ' Every branch above leaves tPortSettings.Theme naming a folder that holds Themes.xml.
        ReadThemeXML(g_sDBLocation & "Themes\" & tPortSettings.Theme & "\" & "Themes.xml")

    End Sub


    ''' <summary>
    ''' Copies the default XML settings into the defined folder name specified in the call.
    ''' </summary>
    Public Sub CopyDefaultXML(ByVal sFolderName As String)

        ' if the defaults file exists then open it
        If FileExists(g_sDBLocation & "Themes\" & "Defaults.xml") Then
            ' if the current DB does not have the theme folder then write it out
            If Not FileExists(g_sDBLocation & "Themes\" & sFolderName & "\" & "Themes.xml") Then
                ' File.Copy neither overwrites nor creates folders, so callers must create the
                ' theme folder first.
                File.Copy(g_sDBLocation & "Themes\" & "Defaults.xml", g_sDBLocation & "Themes\" & sFolderName & "\" & "Themes.xml")
            End If
            ' if the defaults file does not exist then write it out and move it to the default db folder
        Else
            WriteThemesToXML(g_sDBLocation & "Themes\" & "Defaults.xml", True)
            If Not FileExists(g_sDBLocation & "Themes\" & sFolderName & "\" & "Themes.xml") Then
                File.Copy(g_sDBLocation & "Themes\" & "Defaults.xml", g_sDBLocation & "Themes\" & sFolderName & "\" & "Themes.xml")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves selected Theme name to the database.
    ''' </summary>
    ''' <param name="sThemeName">The name of the theme to save.</param>
    Public Sub SaveThemeInfoToDB(ByRef sThemeName As String)
        Dim sSQL As String

        ' The in-memory theme changes even if the update below fails.
        tPortSettings.Theme = sThemeName

        ' Single quotes are doubled so that a quote in the name stays inside the SQL literal.
        sSQL = "UPDATE tblPortfolios " & _
               "SET Theme = '" & Replace(sThemeName, "'", "''") & "' " & _
               "WHERE ID = " & tPortSettings.PortfolioID

        dbRalsaVel.Execute(sSQL)
    End Sub

    ''' <summary>
    ''' Applies the global theme settings to the chart areas.
    ''' </summary>
    ''' <param name="objSCX">The Stock Chart X object.</param>
    Public Sub UpdateChartTheme(ByRef objSCX As AxSTOCKCHARTXLib.AxStockChartX)
        Try
            ' set the colors
            objSCX.ChartBackColor = tThemes.ChartBackgroundColor
            objSCX.ChartForeColor = tThemes.ChartForeColor

            ' This is public module state, set before EnumSeries so code running during the
            ' enumeration sees 1.
            iEnumType = 1
            objSCX.EnumSeries()
            objSCX.Update()
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers carry on.
            MsgBox("Error applying chart theme." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sets all the default settings for the program.
    ''' </summary>
    Private Sub SetAllDefaultColors()
        ' Line colours are stored as OLE colour strings, not ARGB. OLE order is BGR, so Red
        ' becomes "255" and Blue becomes "16711680".
        tThemes.PrimaryColor = System.Drawing.ColorTranslator.ToOle(Color.Blue).ToString()
        tThemes.SecondaryColor = System.Drawing.ColorTranslator.ToOle(Color.Green).ToString()
        tThemes.TertiaryColor = System.Drawing.ColorTranslator.ToOle(Color.Red).ToString()
        tThemes.OverlayColor = System.Drawing.ColorTranslator.ToOle(Color.Black).ToString()
        tThemes.ChartBackgroundColor = Color.White
        tThemes.ChartForeColor = Color.Black
        tThemes.LineWidth = 1
        tThemes.MAColor = System.Drawing.ColorTranslator.ToOle(Color.Red).ToString()
    End Sub

End Module
