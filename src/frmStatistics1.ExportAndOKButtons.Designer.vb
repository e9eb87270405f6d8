Partial Class frmStatistics1
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
End Class
