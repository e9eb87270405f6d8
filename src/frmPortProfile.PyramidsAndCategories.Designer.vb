Partial Class frmPortProfile
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents cmdDefaultPyr As System.Windows.Forms.Button
    Public WithEvents _cbPyramid_0 As System.Windows.Forms.CheckBox
    Public WithEvents _cbPyramid_1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents chkDBPyramids As System.Windows.Forms.CheckBox
    Public WithEvents txtMaxPyramids As System.Windows.Forms.TextBox
    Public WithEvents _Label1_19 As System.Windows.Forms.Label
    Public WithEvents Label118 As System.Windows.Forms.Label
    Public WithEvents _lblATRVE_0 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents pnPyramids As System.Windows.Forms.Panel
	Public WithEvents cmdDefaultCat As System.Windows.Forms.Button
    Public WithEvents txtCat2Low As System.Windows.Forms.TextBox
	Public WithEvents txtCat2High As System.Windows.Forms.TextBox
	Public WithEvents txtNoTradeLimit As System.Windows.Forms.TextBox
    Public WithEvents lblDollar0 As System.Windows.Forms.Label
	Public WithEvents lblDollar1 As System.Windows.Forms.Label
    Public WithEvents lblDollar3 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblCat3 As System.Windows.Forms.Label
	Public WithEvents lblCat1 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents _Label2_5 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents lblCat2 As System.Windows.Forms.Label
    Public WithEvents lblDollar2 As System.Windows.Forms.Label
    Public WithEvents lblDollar4 As System.Windows.Forms.Label
    Public WithEvents lblDollar5 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents fmCap1 As System.Windows.Forms.GroupBox
    Public WithEvents pnCategories As System.Windows.Forms.Panel
    Public WithEvents txtPositionCount0 As System.Windows.Forms.TextBox
    Public WithEvents txtPositionCount1 As System.Windows.Forms.TextBox
    Public WithEvents txtPositionCount2 As System.Windows.Forms.TextBox
    Public WithEvents txtPercentage0 As System.Windows.Forms.TextBox
    Public WithEvents txtPercentage2 As System.Windows.Forms.TextBox
    Public WithEvents txtPercentage1 As System.Windows.Forms.TextBox
    Public WithEvents txtRiskDistribution1 As System.Windows.Forms.TextBox
    Public WithEvents txtRiskDistribution2 As System.Windows.Forms.TextBox
    Public WithEvents txtRiskDistribution0 As System.Windows.Forms.TextBox
    Public WithEvents txtLeverage As System.Windows.Forms.TextBox
    Public WithEvents txtAvgMVR0 As System.Windows.Forms.TextBox
    Public WithEvents txtAvgMVR1 As System.Windows.Forms.TextBox
#End Region
End Class
