' Modal picker dialog that lists chart choices for one of three chart types and reports the user's
' pick to the caller. PreOpen stores the type and shows the form, and Load fills the list for that
' type. Selection events record the item text and its chart number. OK or double-click clears the
' cancel flag and closes, and PreOpen then hands back the flag, the text and the number. For type
' 3 the list holds index codes, and the number comes from GetAssetID instead.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region
Friend Class frmInsertChart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' PreOpen sets this to True and only OK clears it, so closing the form any other way counts as
    ''' a cancel.
    ''' </summary>
    Dim bCancelPressed As Boolean
    Dim sIndex As String
    Dim iType As Short
    ''' <summary>
    ''' This is held as text, so Integer results are converted on assignment and converted back by
    ''' CInt in PreOpen.
    ''' </summary>
    Dim m_ChartID As String
    Dim m_ToolTips As New ArrayList
    Dim selectedItem As String

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        bCancelPressed = False
        If iType = 3 Then
            ' Index codes match no case in GetChartNumber, so they yield 0, and the asset ID
            ' replaces that value here.
            m_ChartID = GetAssetID(sIndex)
        End If
        Me.Close()
    End Sub

    Private Sub frmInsertChart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        If iType = 1 Then
            If tPortSettings.Leveraged = False Then
                lvwChart.Items.Add("Allocated")
            End If
            lvwChart.Items.Add("Portfolio Value")
            lvwChart.Items.Add("Collateral")
            lvwChart.Items.Add("Invested %")
            If tPortSettings.Leveraged = True And ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
                lvwChart.Items.Add("Margin Allocated")
                lvwChart.Items.Add("Portfolio MVR %")
                lvwChart.Items.Add("Open Trade Profit %")
                lvwChart.Items.Add("Market Value")
                lvwChart.Items.Add("Open Trades - Low")
                lvwChart.Items.Add("Open Trades - Med")
                lvwChart.Items.Add("Open Trades - High")
            End If
            lvwChart.Items.Add("Open Trade Profit")
            lvwChart.Items.Add("Open Trades")
        ElseIf iType = 2 Then
            lvwChart.Items.Add("Closed Trade Profit")
            lvwChart.Items.Add("Win Rate")
            lvwChart.Items.Add("Profit Ratio")
        ElseIf iType = 3 Then
            lvwChart.BeginUpdate()
            For i = 0 To g_IndicesList.Count - 1
                lvwChart.Items.Add(g_IndicesList(i).Code)
                ' Sorting is switched on only after the loop, so Items(i) is still the item that
                ' was just added.
                lvwChart.Items(i).ToolTipText = g_IndicesList(i).Name

            Next
            lvwChart.Sorting = SortOrder.Ascending
            lvwChart.EndUpdate()
        End If

    End Sub

    Public Sub PreOpen(ByRef bCancelled As Boolean, ByRef sSelectedItem As String, ByRef iChartType As Integer, ByRef ChartID As Integer)
        bCancelPressed = True
        iType = iChartType
        ' This call blocks until the form closes, so the lines below read the final selection.
        Me.ShowDialog()
        bCancelled = bCancelPressed
        sSelectedItem = sIndex
        ChartID = CInt(m_ChartID)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Names not listed here fall through and return the Integer default of 0.
    ''' </summary>
    Private Function GetChartNumber(ByVal ChartName As String) As Integer
        Select Case ChartName
            Case "Allocated", "Margin Allocated", "Profit Ratio" : Return 3
            Case "Portfolio Value", "Closed Trade Profit" : Return 1
            Case "Collateral", "Win Rate" : Return 2
            Case "Invested %" : Return 4
            Case "Portfolio MVR %" : Return 7
            Case "Open Trade Profit %" : Return 8
            Case "Market Value" : Return 9
            Case "Open Trades - Low" : Return 10
            Case "Open Trades - Med" : Return 11
            Case "Open Trades - High" : Return 12
            Case "Open Trade Profit" : Return 6
            Case "Open Trades" : Return 5

        End Select
    End Function

    Private Sub lvwChart_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChart.DoubleClick
        ' Recomputes the number from the last selection before confirming through the OK handler.
        m_ChartID = GetChartNumber(sIndex)
        cmdOK_Click(cmdOK, New System.EventArgs())
    End Sub

    Private Sub lvwChart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwChart.SelectedIndexChanged
        ' Every item is scanned, so if several are selected the last one wins.
        For Each lvItem As ListViewItem In lvwChart.Items
            If lvItem.Selected Then
                sIndex = lvItem.Text
                m_ChartID = GetChartNumber(sIndex)
            End If
        Next
    End Sub
End Class
