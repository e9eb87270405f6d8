' Lets the user browse, create, delete, edit and apply chart colour themes, each stored as a
' Themes.xml file inside its own folder under g_sDBLocation's Themes directory. Selecting a theme
' in the list sets tPortSettings.Theme and refreshes the preview swatches and mini graph from the
' shared tThemes structure. Colour buttons and the scroll bar change only the on-form swatches
' until Apply or OK copies them back into tThemes and pushes them to the chart control passed in.
' OK also writes the XML and records the theme, while Cancel restores the theme that was active
' when the form opened.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AxSTOCKCHARTXLib
Imports System.Drawing.ColorTranslator

Partial Friend Class frmThemes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused both as the Dir() cursor while listing folders and as the path of the Default theme
    ''' file.
    ''' </summary>
    Private sFileName As String
    Dim bOnLoad As Boolean = True
    ''' <summary>
    ''' Theme active when the form opened, restored by Cancel.
    ''' </summary>
    Dim sInitialTheme As String
    ''' <summary>
    ''' Chart control that every apply, cancel or delete refreshes through UpdateChartTheme.
    ''' </summary>
    Dim SCX As AxSTOCKCHARTXLib.AxStockChartX

    Public Sub New(ByRef _SCX As AxSTOCKCHARTXLib.AxStockChartX)
        MyBase.New()

        ' Keeps VScroll1_Change from acting while the designer initialises the controls.
        bOnLoad = True
        InitializeComponent()

        SCX = _SCX

        sInitialTheme = tPortSettings.Theme

        bOnLoad = False
        ' Filling and selecting the list fires lstThemes_SelectedIndexChanged, which loads the
        ' first preview.
        Call ListAllThemes()

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        ' The swatches must be copied into tThemes before the chart is updated from it.
        Call UpdateThemeStructure()

        Call UpdateChartTheme(SCX)

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        tPortSettings.Theme = sInitialTheme
        ' Reinstate the XML setting with the old theme
        Call ReadThemeXML(g_sDBLocation & "Themes\" & tPortSettings.Theme & "\Themes.xml")
        Call UpdateChartTheme(SCX)
        Me.Close()

    End Sub

    Private Sub cmdDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaults.Click

        Dim msg As String

        msg = "Only the 'Default' theme settings can be reset. Do you wish to continue?"

        If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Ensures the folder exists before the file is rewritten.
        System.IO.Directory.CreateDirectory(g_sDBLocation & "Themes\Default\")

        sFileName = g_sDBLocation & "Themes\Default\Themes.xml"

        ' Create an XML Document
        Call WriteThemesToXML(sFileName, True)

        ' Reloads the preview from the selected theme's file, which is the one just rewritten when Default is selected.
        Call lstThemes_SelectedIndexChanged(lstThemes, New System.EventArgs())

        Call UpdateChartTheme(SCX)

        MsgBox("'Default' themes settings reset", MsgBoxStyle.Information)

    End Sub

    Private Sub cmdDeleteTheme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteTheme.Click

        Dim sTheme As String
        Dim msg As String

        ' The user wants to delete the theme.

        ' Capture the selected theme
        sTheme = lstThemes.Text

        With lstThemes

            ' -1 means nothing is selected, so lstThemes.Text would be empty.
            If .SelectedIndex = -1 Then
                ' User has not selected a theme
                MsgBox("Please select a Theme", MsgBoxStyle.Information)
            Else
                ' Is there only theme available ?
                If lstThemes.Items.Count = 1 Then
                    msg = sTheme & " can not be deleted as it is the last available theme."
                    MsgBox(msg, MsgBoxStyle.Information)
                Else

                    ' Is the user trying to delete the default theme?
                    If sTheme = "Default" Then
                        MsgBox("You can not delete the 'Default' theme", MsgBoxStyle.Exclamation)
                    Else
                        ' Ask to confirm removing the theme
                        msg = "Are you sure you want to delete the theme ' " & sTheme & "'?"

                        If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                            Exit Sub
                        End If

                        ' Remove the listbox item
                        .Items.RemoveAt(.SelectedIndex)

                        ' Remove the theme from the database
                        Dim di As New System.IO.DirectoryInfo(g_sDBLocation & "Themes\" & sTheme & "\")

                        'Delete the folder
                        If di.Exists Then
                            ' Recursive delete removes Themes.xml together with anything else in
                            ' the theme folder.
                            di.Delete(True)
                        End If

                        ' Selecting the first remaining theme fires the selection handler, so
                        ' tPortSettings.Theme and the preview move off the deleted theme before
                        ' the chart is refreshed.
                        lstThemes.SelectedIndex = 0

                        Call UpdateChartTheme(SCX)

                        ' Keeps Cancel from restoring a theme whose folder no longer exists.
                        If sTheme = sInitialTheme Then sInitialTheme = lstThemes.Text

                        MsgBox(sTheme & " theme deleted", MsgBoxStyle.Information)

                    End If

                End If

            End If

        End With

    End Sub

    Private Sub cmdNewTheme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewTheme.Click

        Dim sTheme As String = InputBox("Please enter a new theme name", "Test")

        ' Blank or whitespace-only input, including a cancelled InputBox, creates nothing.
        If Trim(sTheme) = "" Then
            Exit Sub
        End If

        ' Make sure that a theme with this name does not exist
        If lstThemes.Items.IndexOf(sTheme) <> -1 Then
            MsgBox("A theme with the name '" & sTheme & "' already exists." & vbLf & vbLf & "Please enter a different theme name.", MsgBoxStyle.Information)
        Else
            ' Now create a new theme directory
            System.IO.Directory.CreateDirectory(g_sDBLocation & "Themes\" & sTheme & "\")
            ' Seeds the new folder with a Themes.xml via CopyDefaultXML, so ListAllThemes will
            ' show it next time.
            Call CopyDefaultXML(sTheme)
            ' Add the theme name to the list
            lstThemes.Items.Add(sTheme)
            ' Selecting the new entry loads its settings into the preview through the selection
            ' handler.
            lstThemes.SelectedIndex = lstThemes.Items.IndexOf(sTheme)
            ' Update the theme
            Call UpdateChartTheme(SCX)
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' Update temp variables
        Call UpdateThemeStructure()

        ' Save info to DB
        Call SaveToXML()

        ' Save the theme to the db
        Call SaveThemeInfoToDB(lstThemes.Text)

        Call UpdateChartTheme(SCX)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Draws a fixed zigzag line in the primary swatch colour, at the width shown in lblLineWidth,
    ''' onto a fresh bitmap sized to picPreview.
    ''' </summary>
    Sub DrawMiniGraph()
        Dim g As System.Drawing.Graphics
        Dim myPic As System.Drawing.Bitmap
        Dim myPen As System.Drawing.Pen

        myPic = New System.Drawing.Bitmap(picPreview.Width, picPreview.Height)
        g = System.Drawing.Graphics.FromImage(myPic)

        myPen = New System.Drawing.Pen(picPrimary.BackColor, CInt(lblLineWidth.Text))

        g.DrawLine(myPen, 0, 75, 100, 15)

        g.DrawLine(myPen, 100, 15, 150, 50)

        g.DrawLine(myPen, 150, 50, 175, 30)

        g.DrawLine(myPen, 175, 30, 225, 85)

        g.DrawLine(myPen, 225, 85, 300, 85)

        g.DrawLine(myPen, 300, 85, 355, 25)

        ' The last segment stretches to the picture's right edge whatever its width.
        g.DrawLine(myPen, 355, 25, picPreview.Width, 25)

        myPen.Dispose()
        g.Dispose()
        ' The previous bitmap is disposed before being replaced so each redraw does not leave an
        ' image behind.
        If picPreview.Image IsNot Nothing Then picPreview.Image.Dispose()
        picPreview.Image = myPic

    End Sub

    Sub SaveToXML()

        Dim sFile As String

        ' Writes to the folder of the theme currently selected in the list.
        sFile = g_sDBLocation & "Themes\" & lstThemes.Text & "\Themes.xml"

        Call WriteThemesToXML(sFile, False)

        Call UpdateChartTheme(SCX)

    End Sub

    Private Sub lstThemes_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstThemes.SelectedIndexChanged

        ' Update the temprary Theme structure
        tPortSettings.Theme = lstThemes.Text

        ' Read the themes settings and display in the preview panel
        Call SetPreviewColors()
    End Sub

    Private Sub VScroll1_Change(ByVal newScrollValue As Integer)

        ' The highest value a user can scroll to is Maximum - LargeChange + 1, so this caps the
        ' reachable value at 9; with Minimum 1 the line width 10 - value runs from 9 down to 1.
        VScroll1.Maximum = 9 + VScroll1.LargeChange - 1
        VScroll1.Minimum = 1

        ' The range is still set during load; only the redraw is skipped.
        If bOnLoad Then Exit Sub

        ' Inverted mapping: scrolling to the top (value 1) gives width 9, value 3 gives width 7.
        lblLineWidth.Text = 10 - newScrollValue
        Call DrawMiniGraph()

    End Sub

    Public Sub ListAllThemes()

        ' Slot 0 is left empty; theme names start at index 1 and the loop below reads from 1.
        Dim asTmpFiles(0) As String

        sFileName = Dir(g_sDBLocation & "Themes\", FileAttribute.Directory)

        Do While sFileName <> ""

            If sFileName <> "." And sFileName <> ".." Then
                ' Dir with the Directory attribute also returns plain files, so each entry is
                ' checked to be a folder.
                If (GetAttr(g_sDBLocation & "Themes\" & sFileName) And FileAttribute.Directory) = FileAttribute.Directory Then
                    ReDim Preserve asTmpFiles(UBound(asTmpFiles) + 1)
                    asTmpFiles(UBound(asTmpFiles)) = sFileName
                End If
            End If

            sFileName = Dir()
        Loop

        If Not System.IO.Directory.Exists(g_sDBLocation & "Themes\Default\") Then
            ' Create the Default folder and add a sub item for it
            System.IO.Directory.CreateDirectory(g_sDBLocation & "Themes\Default\")
            ReDim Preserve asTmpFiles(UBound(asTmpFiles) + 1)
            asTmpFiles(UBound(asTmpFiles)) = "Default"

            ' Created only when the folder is missing; an existing Default folder is left as it
            ' is.
            Call CopyDefaultXML("Default")
        End If

        Dim i As Short
        For i = 1 To UBound(asTmpFiles)
            ' Folders without a Themes.xml are not offered as themes.
            If FileExists(g_sDBLocation & "Themes\" & asTmpFiles(i) & "\Themes.xml") Then
                lstThemes.Items.Add(asTmpFiles(i))
            End If
        Next

        ' A saved theme that is no longer listed falls back to Default.
        If lstThemes.Items.IndexOf(tPortSettings.Theme) = -1 Then
            lstThemes.SelectedIndex = lstThemes.Items.IndexOf("Default")
        Else
            lstThemes.SelectedIndex = lstThemes.Items.IndexOf(tPortSettings.Theme)
        End If

    End Sub

    Public Sub SetPreviewColors()

        ' Check to make sure that they theme XML structure actually exists
        Call CheckForXML()

        ' Primary, secondary, tertiary, overlay and MA colours are held as OLE colour values and
        ' converted here, while background and foreground are held as Color values and assigned
        ' directly.
        picPrimary.BackColor = FromOle(tThemes.PrimaryColor)
        picSecondary.BackColor = FromOle(tThemes.SecondaryColor)
        picTertiary.BackColor = FromOle(tThemes.TertiaryColor)
        picIndices.BackColor = FromOle(tThemes.OverlayColor)
        picPreview.BackColor = tThemes.ChartBackgroundColor
        picPreview.ForeColor = tThemes.ChartForeColor
        lblPreview.BackColor = tThemes.ChartBackgroundColor

        picBG.BackColor = tThemes.ChartBackgroundColor
        picFG.BackColor = tThemes.ChartForeColor

        lblLineWidth.Text = tThemes.LineWidth

        ' Inverse of the mapping in VScroll1_Change: LineWidth 7 puts the scroll bar at 3.
        VScroll1.Value = 10 - tThemes.LineWidth

        picMA.BackColor = FromOle(tThemes.MAColor)

        Call DrawMiniGraph()

    End Sub

    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll

        Select Case eventArgs.Type
            ' Acting only on EndScroll redraws once when the user releases the bar rather than on
            ' every step.
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call VScroll1_Change(eventArgs.NewValue)
        End Select

    End Sub

    Private Sub cmdColor_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColor_6.Click, cmdColor_5.Click, cmdColor_4.Click, cmdColor_3.Click, cmdColor_2.Click, cmdColor_1.Click, cmdColor_0.Click
        Dim nIndex As Short
        Dim nCurCol As System.Drawing.Color
        ' The button index is the last character of the sender's control name, so cmdColor_4 gives
        ' 4, the foreground swatch.
        nIndex = VB.Right(sender.name, 1)

        Select Case nIndex
            Case 0 : nCurCol = picPrimary.BackColor
            Case 1 : nCurCol = picSecondary.BackColor
            Case 2 : nCurCol = picTertiary.BackColor
            Case 3 : nCurCol = picBG.BackColor
            Case 4 : nCurCol = picFG.BackColor
            Case 5 : nCurCol = picIndices.BackColor
            Case 6 : nCurCol = picMA.BackColor
        End Select

        CD1Color.Color = nCurCol
        CD1Color.FullOpen = True
        If CD1Color.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case nIndex
                Case 0
                    picPrimary.BackColor = CD1Color.Color
                    ' Primary, secondary and tertiary picks all set the preview's ForeColor, so it
                    ' follows whichever of the three was changed last.
                    picPreview.ForeColor = CD1Color.Color
                Case 1
                    picSecondary.BackColor = CD1Color.Color
                    picPreview.ForeColor = CD1Color.Color
                Case 2
                    picTertiary.BackColor = CD1Color.Color
                    picPreview.ForeColor = CD1Color.Color
                Case 3
                    ' The background pick is mirrored on the preview picture, its swatch and the
                    ' preview label so they stay the same colour.
                    picPreview.BackColor = CD1Color.Color
                    picBG.BackColor = CD1Color.Color
                    lblPreview.BackColor = CD1Color.Color
                Case 4
                    picFG.BackColor = CD1Color.Color
                Case 5
                    picIndices.BackColor = CD1Color.Color
                Case 6
                    picMA.BackColor = CD1Color.Color
            End Select

            ' The mini graph is redrawn after any accepted pick, although only the primary colour
            ' affects its line.
            Call DrawMiniGraph()
        End If
    End Sub

    Private Sub UpdateThemeStructure()
        ' Write any changes to temp variable

        tThemes.PrimaryColor = ToOle(picPrimary.BackColor).ToString
        ' Colours are stored as OLE colour numbers in string form, the same form SetPreviewColors
        ' converts back with FromOle.
        tThemes.SecondaryColor = ToOle(picSecondary.BackColor).ToString
        tThemes.TertiaryColor = ToOle(picTertiary.BackColor).ToString
        tThemes.OverlayColor = ToOle(picIndices.BackColor).ToString
        tThemes.ChartBackgroundColor = picBG.BackColor
        tThemes.ChartForeColor = picFG.BackColor
        ' Val reads the numeric width from the label text set by the scroll bar or the loaded
        ' theme.
        tThemes.LineWidth = Val(lblLineWidth.Text)
        tThemes.MAColor = ToOle(picMA.BackColor).ToString

    End Sub
End Class
