<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHedgeBuy
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Public WithEvents fmBuy As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblInstrumentType As System.Windows.Forms.Label
    Public WithEvents cmbInstrument As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmbEntrySignal As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmbHedgeCycle As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblHedgeFactor As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblHedgeValue As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtPrice As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtQuantity As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtMVR As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblMargin As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblTradeValue As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents txtComments As System.Windows.Forms.TextBox
    Public WithEvents btnPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCommit As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.fmBuy = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblInstrumentType = New System.Windows.Forms.Label()
        Me.cmbInstrument = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbEntrySignal = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHedgeCycle = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblHedgeFactor = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblHedgeValue = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBrokerage = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMVR = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblMargin = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTradeValue = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.btnPrintForm = New System.Windows.Forms.Button()
        Me.cmdCommit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Picture2.SuspendLayout()
        Me.fmBuy.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.fmBuy)
        Me.Picture2.Controls.Add(Me.Frame7)
        Me.Picture2.Location = New System.Drawing.Point(16, 7)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(504, 317)
        Me.Picture2.TabIndex = 0
        '
        'fmBuy
        '
        Me.fmBuy.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.fmBuy.Controls.Add(Me.Label1)
        Me.fmBuy.Controls.Add(Me.lblInstrumentType)
        Me.fmBuy.Controls.Add(Me.cmbInstrument)
        Me.fmBuy.Controls.Add(Me.Label2)
        Me.fmBuy.Controls.Add(Me.cmbEntrySignal)
        Me.fmBuy.Controls.Add(Me.Label3)
        Me.fmBuy.Controls.Add(Me.cmbHedgeCycle)
        Me.fmBuy.Controls.Add(Me.Label4)
        Me.fmBuy.Controls.Add(Me.lblHedgeFactor)
        Me.fmBuy.Controls.Add(Me.Label5)
        Me.fmBuy.Controls.Add(Me.lblHedgeValue)
        Me.fmBuy.Controls.Add(Me.Label6)
        Me.fmBuy.Controls.Add(Me.DTPicker1)
        Me.fmBuy.Controls.Add(Me.Label7)
        Me.fmBuy.Controls.Add(Me.txtPrice)
        Me.fmBuy.Controls.Add(Me.Label8)
        Me.fmBuy.Controls.Add(Me.txtQuantity)
        Me.fmBuy.Controls.Add(Me.Label9)
        Me.fmBuy.Controls.Add(Me.txtBrokerage)
        Me.fmBuy.Controls.Add(Me.Label10)
        Me.fmBuy.Controls.Add(Me.txtMVR)
        Me.fmBuy.Controls.Add(Me.Label11)
        Me.fmBuy.Controls.Add(Me.lblMargin)
        Me.fmBuy.Controls.Add(Me.Label12)
        Me.fmBuy.Controls.Add(Me.lblTradeValue)
        Me.fmBuy.Location = New System.Drawing.Point(16, 7)
        Me.fmBuy.Name = "fmBuy"
        Me.fmBuy.Size = New System.Drawing.Size(470, 210)
        Me.fmBuy.TabIndex = 0
        Me.fmBuy.TabStop = False
        Me.fmBuy.Text = " Hedge Entry Transaction "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Instrument"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInstrumentType
        '
        Me.lblInstrumentType.BackColor = System.Drawing.SystemColors.Window
        Me.lblInstrumentType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstrumentType.Location = New System.Drawing.Point(89, 22)
        Me.lblInstrumentType.Name = "lblInstrumentType"
        Me.lblInstrumentType.Size = New System.Drawing.Size(153, 20)
        Me.lblInstrumentType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbInstrument
        '
        Me.cmbInstrument.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstrument.Location = New System.Drawing.Point(89, 22)
        Me.cmbInstrument.Name = "cmbInstrument"
        Me.cmbInstrument.Size = New System.Drawing.Size(153, 21)
        Me.cmbInstrument.TabIndex = 0
        Me.cmbInstrument.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Entry Signal"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbEntrySignal
        '
        Me.cmbEntrySignal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEntrySignal.Location = New System.Drawing.Point(89, 48)
        Me.cmbEntrySignal.Name = "cmbEntrySignal"
        Me.cmbEntrySignal.Size = New System.Drawing.Size(153, 21)
        Me.cmbEntrySignal.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Hedge Cycle"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbHedgeCycle
        '
        Me.cmbHedgeCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHedgeCycle.Items.AddRange(New Object() {"1 - Start", "2 - Increased", "3 - Reduced", "4 - Continue"})
        Me.cmbHedgeCycle.Location = New System.Drawing.Point(89, 74)
        Me.cmbHedgeCycle.Name = "cmbHedgeCycle"
        Me.cmbHedgeCycle.Size = New System.Drawing.Size(153, 21)
        Me.cmbHedgeCycle.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 15)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Hedge Factor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHedgeFactor
        '
        Me.lblHedgeFactor.BackColor = System.Drawing.SystemColors.Window
        Me.lblHedgeFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeFactor.Location = New System.Drawing.Point(89, 100)
        Me.lblHedgeFactor.Name = "lblHedgeFactor"
        Me.lblHedgeFactor.Size = New System.Drawing.Size(97, 20)
        Me.lblHedgeFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(9, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 15)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Hedge Value"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHedgeValue
        '
        Me.lblHedgeValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblHedgeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHedgeValue.Location = New System.Drawing.Point(89, 126)
        Me.lblHedgeValue.Name = "lblHedgeValue"
        Me.lblHedgeValue.Size = New System.Drawing.Size(97, 20)
        Me.lblHedgeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(264, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 15)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Date"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DTPicker1
        '
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker1.Location = New System.Drawing.Point(344, 22)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(97, 20)
        Me.DTPicker1.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(264, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 15)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Price"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(344, 48)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(97, 20)
        Me.txtPrice.TabIndex = 4
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(264, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 15)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Contracts"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(344, 74)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(97, 20)
        Me.txtQuantity.TabIndex = 5
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(264, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 15)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Brokerage"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBrokerage
        '
        Me.txtBrokerage.Location = New System.Drawing.Point(344, 100)
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.Size = New System.Drawing.Size(97, 20)
        Me.txtBrokerage.TabIndex = 6
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(264, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 15)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "MVR %"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMVR
        '
        Me.txtMVR.Location = New System.Drawing.Point(344, 126)
        Me.txtMVR.Name = "txtMVR"
        Me.txtMVR.Size = New System.Drawing.Size(97, 20)
        Me.txtMVR.TabIndex = 7
        Me.txtMVR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(264, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 15)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Margin"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMargin
        '
        Me.lblMargin.BackColor = System.Drawing.SystemColors.Window
        Me.lblMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMargin.Location = New System.Drawing.Point(344, 152)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(97, 20)
        Me.lblMargin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(264, 181)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 15)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Trade Value"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTradeValue
        '
        Me.lblTradeValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblTradeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTradeValue.Location = New System.Drawing.Point(344, 178)
        Me.lblTradeValue.Name = "lblTradeValue"
        Me.lblTradeValue.Size = New System.Drawing.Size(97, 20)
        Me.lblTradeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame7.Controls.Add(Me.txtComments)
        Me.Frame7.Location = New System.Drawing.Point(16, 223)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(470, 81)
        Me.Frame7.TabIndex = 1
        Me.Frame7.TabStop = False
        Me.Frame7.Text = " Comments "
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(8, 16)
        Me.txtComments.MaxLength = 240
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(452, 57)
        Me.txtComments.TabIndex = 8
        '
        'btnPrintForm
        '
        Me.btnPrintForm.Location = New System.Drawing.Point(16, 339)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 25)
        Me.btnPrintForm.TabIndex = 11
        Me.btnPrintForm.Text = "&Print Form"
        '
        'cmdCommit
        '
        Me.cmdCommit.Location = New System.Drawing.Point(355, 339)
        Me.cmdCommit.Name = "cmdCommit"
        Me.cmdCommit.Size = New System.Drawing.Size(75, 25)
        Me.cmdCommit.TabIndex = 9
        Me.cmdCommit.Text = "&Commit"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(445, 339)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'frmHedgeBuy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(533, 376)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.btnPrintForm)
        Me.Controls.Add(Me.cmdCommit)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHedgeBuy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Hedge Entry"
        Me.Picture2.ResumeLayout(False)
        Me.fmBuy.ResumeLayout(False)
        Me.fmBuy.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
