<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents tbFlood As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbFlood = New System.Windows.Forms.PictureBox()
        Me.pbUpdater = New System.Windows.Forms.ProgressBar()
        CType(Me.tbFlood, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'tbFlood
        '
        Me.tbFlood.BackColor = System.Drawing.Color.White
        Me.tbFlood.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbFlood.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbFlood.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbFlood.Location = New System.Drawing.Point(0, 20)
        Me.tbFlood.Name = "tbFlood"
        Me.tbFlood.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbFlood.Size = New System.Drawing.Size(481, 23)
        Me.tbFlood.TabIndex = 0
        Me.tbFlood.TabStop = False
        '
        'pbUpdater
        '
        Me.pbUpdater.BackColor = System.Drawing.Color.White
        Me.pbUpdater.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbUpdater.Location = New System.Drawing.Point(0, 0)
        Me.pbUpdater.Name = "pbUpdater"
        Me.pbUpdater.Size = New System.Drawing.Size(484, 21)
        Me.pbUpdater.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbUpdater.TabIndex = 1
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(484, 20)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbUpdater)
        Me.Controls.Add(Me.tbFlood)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgress"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        CType(Me.tbFlood, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbUpdater As System.Windows.Forms.ProgressBar
End Class
