Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmCompact
	Inherits System.Windows.Forms.Form
	
	Private Sub frmCompact_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = My.Application.Info.Title
		Me.lblCompact.Text = "Please wait while your database is compacted"
		' Show the form before compacting so the wait message is painted, since compacting blocks
		' the thread until done.
		Me.Show()
		Me.Refresh()
		CompactDatabase()
		Me.Close()
	End Sub
	
	Public Sub CompactDatabase()
		Try
			Dim CurrentDatabase As String 'current database pathname
			Dim returnpath As String 'pathname to move db to from temp location
			' No location set, so nothing is compacted.
			If g_sDBLocation = "" Then Exit Sub
			
			CurrentDatabase = g_sDBLocation & g_sDBName
			returnpath = g_sDBLocation & "CompactDatabase.mdb"
			' The original is deleted only after compacting returns True; on failure it stays
			' untouched and only the copy is removed.
			If compactDB(CurrentDatabase, returnpath) = False Then
				'error while compacting db, delete temp db file
				System.IO.File.Delete(returnpath)
			Else
				'db compacted ok and moved to temp location
				'delete original db
				System.IO.File.Delete(CurrentDatabase)
				'rename temp db
				Rename(returnpath, CurrentDatabase)
			End If
		Catch ex As Exception
			MsgBox("Error " & Err.Number & " (" & ex.Message & ") in procedure CompactDatabase of Form frmCompact" & vbLf & vbLf & "Please contact Contoso Software with this error message", MsgBoxStyle.Exclamation)
		End Try
	End Sub
	
	Public Function compactDB(ByVal SOUR_path As String, ByVal DEST_path As String) As Boolean
        ' Any error returns False instead of raising, so the Catch in CompactDatabase sees only
        ' file errors.
        On Error GoTo gErrorHandler
        Dim x As DAO.DBEngine
        x = New DAO.DBEngine
        x = New DAO.DBEngine


        x.CompactDatabase(SOUR_path, DEST_path)
        System.Windows.Forms.Application.DoEvents()
        compactDB = True
        x = Nothing
        Exit Function
gErrorHandler:
        compactDB = False
        x = Nothing
    End Function
End Class
