' Shared helpers and global state for a portfolio application. They cover key filtering for text
' boxes, list view selection checks, weekday stepping for trading dates, risk name and ID lookups
' through DAO, a brokerage-percentage confirmation and file-extension swaps for saved charts. The
' routines do not call each other. They share module-level fields such as tPortSettings, the
' transaction arrays and the folder paths, which are initialized once with the module and read
' elsewhere. The risk lookups need dbRalsaVel to be open before they are called.
Imports EntityLayerTM
Imports AxSTOCKCHARTXLib

Imports DAO
Imports RalsaVel.modCollections

Partial Module Functions

    Public Const CONST_RegKeyPath As String = "GPS\"
    Public Const CONST_GPSInstallRegKeyPath As String = "Software\GPS\RalsaVel\"
    Public Const CONST_BCInstallRegKeyPath As String = "BeyondCharts\"

    Public g_bInHouse As Boolean
    Public g_bReloadMargins As Boolean

    Public m_nProcessType As Integer

    Public Sub CompressSavedChart(ByRef sBMPPath As String)
        Dim sJPGPath As String
        Dim nResult As Short

        ' Expects a three-character extension: the last three characters are dropped and "jpg" is
        ' appended, so "chart.bmp" becomes "chart.jpg".
        sJPGPath = Left(sBMPPath, Len(sBMPPath) - 3) & "jpg"
        nResult = BmpToJpeg(sBMPPath, sJPGPath, 100)


    End Sub

    Public Function ConvertToBMP(ByRef Filename As String) As String
        ' Same three-character swap in the other direction: "chart.jpg" gives "chart.bmp".
        Return Left(Filename, Len(Filename) - 3) & "bmp"
    End Function

    Public FormTagID As Short
    Public StartDate As Date
    Public EndDate As Date

    Public DoReCalc As Boolean
    Public clmX As System.Windows.Forms.ColumnHeader
    Public itmX As System.Windows.Forms.ListViewItem
    Public Const txtKey As String = "Key"

    Public xlapp As Object

    ''' <summary>
    ''' Built from the executable's folder when the module initializes, so it names
    ''' CFDRiskWarning.rtf beside the program.
    ''' </summary>
    Public constCFDRiskWarningFileName As String = Application.StartupPath & "\CFDRiskWarning.rtf"

    ''' <summary>
    ''' Returns the later of the two dates, and _endDate when they are equal; because _endDate is an
    ''' Object, the comparison is late-bound.
    ''' </summary>
    Public Function CheckEndDate(ByVal TransDate As Date, ByVal _endDate As Object) As Date
        If IsDate(TransDate) Then
            If TransDate > _endDate Then
                Return TransDate
            Else
                Return _endDate
            End If
        Else
            Return _endDate
        End If
    End Function

    Public Function GetLabelColour(ByVal fValue As Double) As Drawing.Color
        If fValue > 0 Then
            GetLabelColour = Color.Green
        ElseIf fValue = 0 Then
            GetLabelColour = Color.Black
        Else
            GetLabelColour = Color.Red
        End If

    End Function

    ''' <summary>
    ''' Passes the key code through when it is a digit from '0' to '9' or Backspace (8), and returns
    ''' 0 otherwise; And binds tighter than Or, so Backspace is accepted outside the digit range.
    ''' </summary>
    Public Function NumbersOnly(ByVal KeyAscii As Short) As Integer

        If (KeyAscii >= Asc("0")) And (KeyAscii <= Asc("9")) Or KeyAscii = System.Windows.Forms.Keys.Back Then
            NumbersOnly = KeyAscii
        Else
            NumbersOnly = 0
        End If

    End Function


    ''' <summary>
    ''' Same filter as NumbersOnly plus 46, the ASCII code for '.', so "12.5" can be typed; a second
    ''' period is not rejected here.
    ''' </summary>
    Public Function NumbersAndDecimal(ByVal KeyAscii As Integer) As Integer

        If (KeyAscii >= Asc("0")) And (KeyAscii <= Asc("9")) Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = 46 Then
            NumbersAndDecimal = KeyAscii
        Else
            NumbersAndDecimal = 0
        End If

    End Function

    Public Sub HilightText(ByVal txtControl As System.Windows.Forms.TextBox)
        With txtControl
            .SelectAll()
        End With
    End Sub


    ''' <summary>
    ''' Returns False as soon as any item is selected; only when nothing is selected does it show
    ''' the prompt and return True.
    ''' </summary>
    Public Function NoneSelected(ByVal lv As System.Windows.Forms.ListView) As Boolean
        Dim X As Integer

        For X = 0 To lv.Items.Count - 1
            If lv.Items(X).Selected = True Then
                Return False
            End If
        Next X
        MessageBox.Show("Please select a transaction", "Select Transaction", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True

    End Function

    ''' <summary>
    ''' Weekday counts Sunday as 1 through Saturday as 7. A Friday (6 + 1 = 7) jumps three days to
    ''' Monday, a Saturday jumps two days to Monday, and any other day, Sunday included, moves one
    ''' day.
    ''' </summary>
    Public Function GetNextTradingDay(ByRef CurrentDate As Date) As Date

        Dim NextDate As Date


        If (Weekday(CurrentDate) + 1) = vbSaturday Then
            NextDate = DateAdd(DateInterval.Day, 3, CurrentDate)
        ElseIf Weekday(CurrentDate) = vbSaturday Then
            NextDate = DateAdd(DateInterval.Day, 2, CurrentDate)
        Else

            NextDate = DateAdd(DateInterval.Day, 1, CurrentDate)
        End If
        Return NextDate

    End Function

    ''' <summary>
    ''' Steps exactly like the single-argument version and adds the calendar days advanced to
    ''' Counter, so a Friday adds 3 and a Wednesday adds 1.
    ''' </summary>
    Public Function GetNextTradingDay(ByRef CurrentDate As Date, ByRef Counter As Long) As Date

        Dim NextDate As Date


        If (Weekday(CurrentDate) + 1) = vbSaturday Then
            NextDate = DateAdd(DateInterval.Day, 3, CurrentDate)
            Counter = Counter + 3
        ElseIf Weekday(CurrentDate) = vbSaturday Then
            NextDate = DateAdd(DateInterval.Day, 2, CurrentDate)
            Counter = Counter + 2
        Else

            NextDate = DateAdd(DateInterval.Day, 1, CurrentDate)
            Counter = Counter + 1
        End If
        Return NextDate

    End Function

    Public Function GetPrevTradingDay(ByRef CurrentDate As Date) As Date

        If (Weekday(CurrentDate) - 2) = vbSaturday Then
            Return DateAdd(DateInterval.Day, -2, CurrentDate)

        ElseIf (Weekday(CurrentDate) - 1) = vbSunday Then
            Return DateAdd(DateInterval.Day, -3, CurrentDate)

        Else

            ' Every other day steps back a single day.
            Return DateAdd(DateInterval.Day, -1, CurrentDate)

        End If

    End Function

    Public Function GetRiskName(ByVal lRiskID As Integer) As String

        Dim sSQL As String
        Dim rsRiskNames As DAO.Recordset

        sSQL = "SELECT * FROM tblRiskNames WHERE ID = " & lRiskID

        rsRiskNames = dbRalsaVel.OpenRecordset(sSQL)

        ' Returns "NO TRADE" when no row has this ID; otherwise it returns the Name of the first
        ' matching row.
        If Not rsRiskNames.EOF Then

            GetRiskName = rsRiskNames.Fields("Name").Value
        Else
            GetRiskName = "NO TRADE"
        End If

        rsRiskNames.Close()

    End Function

    Public Function GetRiskID(ByRef sRiskName As String) As Integer

        Dim sSQL As String
        Dim rsRiskNames As DAO.Recordset

        ' Single quotes are doubled, so a name containing an apostrophe stays a valid SQL string
        ' literal.
        sSQL = "SELECT * FROM tblRiskNames WHERE Name = '" & Replace(sRiskName, "'", "''") & "'"

        rsRiskNames = dbRalsaVel.OpenRecordset(sSQL)
        If Not rsRiskNames.EOF Then

            GetRiskID = rsRiskNames.Fields("ID").Value
        Else
            ' 100 is returned when no row has this name.
            GetRiskID = 100
        End If

        rsRiskNames.Close()

    End Function

    Public Sub LoadPeriodOptions(ByVal cbo As System.Windows.Forms.ComboBox)

        ' Clearing first keeps repeated calls from duplicating entries. The dotted entries at
        ' indices 1, 4 and 7 are separators, so any code reading SelectedIndex depends on this
        ' exact order. Index 0, "All", ends up selected.
        cbo.Items.Clear()
        cbo.Items.Add("All")
        cbo.Items.Add("..............................")
        cbo.Items.Add("This Financial Year")
        cbo.Items.Add("Last Financial Year")
        cbo.Items.Add("..............................")
        cbo.Items.Add("This Calender Year")
        cbo.Items.Add("Last Calender Year")
        cbo.Items.Add("..............................")
        cbo.Items.Add("User Defined")
        cbo.SelectedIndex = 0
    End Sub

#Region "EXCHANGE"


    Public Function GetBuyID(ByVal lv As System.Windows.Forms.ListView) As Integer

        Dim X As Integer

        For X = 0 To lv.Items.Count - 1
            If lv.Items(X).Selected = True Then

                ' Returns the Tag of the first selected item as Int32; with no selection the
                ' function returns its default of 0.
                GetBuyID = Convert.ToInt32(lv.Items(X).Tag)
                Exit For

            End If
        Next X


    End Function

    Public Function AcceptBrokerageAmount(ByVal fBrokerage As Double, ByVal fExposure As Double) As Boolean

        ' The prompt is skipped when BrokCheck is off, while tPosSize.Editing is True, or when
        ' exposure is zero, which also keeps the division below away from a zero divisor.
        If tPortSettings.BrokCheck And tPosSize.Editing = False And fExposure <> 0 Then

            Dim BrokPercent As Double

            ' For example, 30 brokerage on 1000 exposure gives 3. With BrokLimitPer at 2 the
            ' prompt appears, and the limit is divided by 100 so Format shows it as "2.00%".
            BrokPercent = (fBrokerage / fExposure) * 100

            If BrokPercent > tPortSettings.BrokLimitPer Then
                If MessageBox.Show("The brokerage amount is greater than " & Format(tPortSettings.BrokLimitPer / 100, "percent") _
                & " of the Trade Value." & vbLf & vbLf & _
                "Do you wish to save this transaction?", "Save Transaction", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then

                    ' False is returned only when the user answers No; every other path accepts
                    ' the amount.
                    Return False
                End If

            End If
        End If

        Return True

    End Function

#End Region


    '
    '*****************************************************************************
    ' Routine:  Constants for the Trade direct buy and sell allocations
    '*****************************************************************************
    '
    Public Const BUY_TRANSACTION As Short = 1
    ''' <summary>
    ''' Numeric codes that tag a transaction as buy, pyramid or sell.
    ''' </summary>
    Public Const PYRAMID_TRANSACTION As Short = 2
    Public Const SELL_TRANSACTION As Short = 3

    Public tTrans() As UDTAllTransactions
    Public tOpenTrades() As UDTOpenTrades
    Public tThemes As UDTThemes

    Public g_sAppData As String
    Public g_sMRFile As String
    ''' <summary>
    ''' These paths are resolved from the current user's special folders when the module
    ''' initializes, and the Found flags start as False.
    ''' </summary>
    Public g_GPSApplicationDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Contoso Invest\Global Portfolio System"
    Public g_GPSMyDocsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Contoso Invest\Global Portfolio System"
    Public g_GPSFound As Boolean = False
    Public g_ALTALIXMyDocsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Contoso Invest\"
    Public g_BCApplicationDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\BeyondCharts\BeyondCharts"
    Public g_BCFound As Boolean = False

    Public ListMVR As New Collections.Generic.List(Of EntityLayerTM.MVR)
    Public tPortSettings As New EntityLayerTM.PortfolioSettings
    '**********************************************************************************************
    '
    '   IF YOU ADD ITEMS TO THE SUMMARY ARRAY THEN MODIFY BELOW ACCORDING TO sSummary ************
    '
    '*******************************************************************************************
    '
    Public sSummary(17) As String

End Module
