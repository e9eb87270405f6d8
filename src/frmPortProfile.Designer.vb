Partial Class frmPortProfile
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents txtCFDBrokAbove As System.Windows.Forms.TextBox
	Public WithEvents txtCFDBrokPer As System.Windows.Forms.TextBox
	Public WithEvents txtCFDBrokerage As System.Windows.Forms.TextBox
	Public WithEvents picCFDCalculate As System.Windows.Forms.PictureBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents lblBrokThreshold25 As System.Windows.Forms.Label
	Public WithEvents lblBrokPerc24 As System.Windows.Forms.Label
	Public WithEvents lblBrokerage23 As System.Windows.Forms.Label
	Public WithEvents fmCFD As System.Windows.Forms.GroupBox
	Public WithEvents txtBrokAbove As System.Windows.Forms.TextBox
	Public WithEvents txtBrokPer As System.Windows.Forms.TextBox
	Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
	Public WithEvents picCalculate As System.Windows.Forms.PictureBox
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents _Label1_10 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_11 As System.Windows.Forms.Label
	Public WithEvents fmEquities As System.Windows.Forms.GroupBox
	Public WithEvents chkWarnBrokerage As System.Windows.Forms.CheckBox
	Public WithEvents txtWarnBrok As System.Windows.Forms.TextBox
	Public WithEvents lblBrok2 As System.Windows.Forms.Label
	Public WithEvents _Label1_12 As System.Windows.Forms.Label
	Public WithEvents _Label1_13 As System.Windows.Forms.Label
	Public WithEvents lblBrok3 As System.Windows.Forms.Label
    Public WithEvents pnBrokeage As Panel
    Public WithEvents chkLeverage As System.Windows.Forms.CheckBox
    Public WithEvents frmLeverage As System.Windows.Forms.GroupBox
    Public WithEvents cboExchange As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblCurrency As System.Windows.Forms.Label
    Public WithEvents Frame14 As System.Windows.Forms.GroupBox
    Public WithEvents txtPortName As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents pnPortfolio As System.Windows.Forms.Panel
    Public WithEvents cmdDefaultLightens As System.Windows.Forms.Button
    Public WithEvents _cbLighten_2 As System.Windows.Forms.CheckBox
    Public WithEvents _cbLighten_0 As System.Windows.Forms.CheckBox
    Public WithEvents _cbLighten_1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents txtMaxLightens As System.Windows.Forms.TextBox
    Public WithEvents lblLightenNote As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _lblATRVE_1 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents pnLightens As Panel
    Public WithEvents chkInterestMVR As System.Windows.Forms.CheckBox
    Public WithEvents txtInterestRate As System.Windows.Forms.TextBox
    Public WithEvents chkInterestCharged As System.Windows.Forms.CheckBox
    Public WithEvents optInterestType1 As System.Windows.Forms.RadioButton
    Public WithEvents optInterestType0 As System.Windows.Forms.RadioButton
    Public WithEvents lblInterest4 As System.Windows.Forms.Label
    Public WithEvents lblInterest3 As System.Windows.Forms.Label
    Public WithEvents lblInterest2 As System.Windows.Forms.Label
    Public WithEvents lblInterest1 As System.Windows.Forms.Label
    Public WithEvents lblInterest0 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents pnInterest As Panel


#End Region
End Class
