''' <summary>
''' Shows a risk warning loaded from a rich text file, with an optional "don't show me again"
''' checkbox; Cancel saves that choice to the current portfolio's row, and clicked links go to
''' WindowsShell.Open.
''' </summary>
Public Class frmRiskWarning

    ''' <summary>
    ''' Set once in the constructor; it decides both whether the checkbox is visible and whether
    ''' Cancel updates the database.
    ''' </summary>
    Private ShowCheckBox As Boolean

    Public Sub New(ByVal FileName As String, ByVal _showCheckBox As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        rtbRiskWarning.LoadFile(FileName)

        ' Load with or without the "dont show me again" checkbox
        ShowCheckBox = _showCheckBox
        If Not ShowCheckBox Then chkDontShow.Visible = False

    End Sub

    ' (btnCancel Click)
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        If ShowCheckBox Then
            Dim oCFDRiskWarning As New CFDRiskWarning
            oCFDRiskWarning.DBName = g_sDBLocation & g_sDBName
            ' Update Database
            Dim bShowWarning As Boolean
            ' A ticked box stores False, and the Boolean joins the query as text, e.g. "... SET
            ' ShowCFDRiskWarning = False WHERE ID = 7" for portfolio 7.
            If chkDontShow.Checked Then
                bShowWarning = False
            Else
                bShowWarning = True
            End If
            oCFDRiskWarning.ExecuteNonQuery("UPDATE tblPortfolios SET ShowCFDRiskWarning = " _
                               & bShowWarning & " WHERE ID = " & tPortSettings.PortfolioID)
        End If
        ' Closes whether or not the database was updated.
        Me.Close()

    End Sub

#Region "Form Close"

    Private Sub frmRiskWarning_FormClosed(ByVal sender As Object,
       ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose(True)

    End Sub

#End Region

#Region "Events"

    Private Sub rtbRiskWarning_LinkClicked(sender As Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbRiskWarning.LinkClicked

        WindowsShell.Open(e.LinkText)

    End Sub

#End Region

End Class
