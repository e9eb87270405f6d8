Option Strict Off
Option Explicit On

''' <summary>
''' Lists the portfolios in tblPortfolios. After OK, PortfolioName holds the chosen name.
''' </summary>
Friend Class frmSelectPortfolio
    Inherits System.Windows.Forms.Form

    Private m_PortfolioName As String = ""
    Private m_AllowCancel As Boolean

    Public Sub New()
        Me.New(True)
    End Sub

    ''' <summary>
    ''' AllowCancel False (after the current portfolio was deleted) makes a choice compulsory.
    ''' </summary>
    Public Sub New(ByVal AllowCancel As Boolean)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_AllowCancel = AllowCancel
        cmdCancel.Visible = AllowCancel
        Me.ControlBox = AllowCancel
        If Not AllowCancel Then Me.CancelButton = Nothing
    End Sub

    Public ReadOnly Property PortfolioName() As String
        Get
            Return m_PortfolioName
        End Get
    End Property

    Private Sub frmSelectPortfolio_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim rs As DAO.Recordset

        List1.Items.Clear()
        rs = dbRalsaVel.OpenRecordset("SELECT Name FROM tblPortfolios ORDER BY Name")
        Do While Not rs.EOF
            List1.Items.Add(rs.Fields("Name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing

        ' The current portfolio starts selected when it is listed.
        List1.SelectedIndex = List1.Items.IndexOf(tPortSettings.PortfolioName)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click, List1.DoubleClick
        If List1.SelectedIndex = -1 Then
            MsgBox("Please select a portfolio", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        m_PortfolioName = List1.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmSelectPortfolio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without a cancel the user must pick a portfolio before the dialog closes.
        If Not m_AllowCancel And Me.DialogResult <> System.Windows.Forms.DialogResult.OK _
           And e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub

End Class
