<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCQuickView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblMove As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblMove = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblName.Location = New System.Drawing.Point(4, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(163, 18)
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(4, 24)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(163, 18)
        '
        'lblClose
        '
        Me.lblClose.Location = New System.Drawing.Point(4, 44)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(163, 18)
        '
        'lblMove
        '
        Me.lblMove.Location = New System.Drawing.Point(4, 64)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(163, 18)
        '
        'UCQuickView
        '
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblMove)
        Me.Name = "UCQuickView"
        Me.Size = New System.Drawing.Size(171, 87)
        Me.ResumeLayout(False)

    End Sub

End Class
