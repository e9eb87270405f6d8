Partial Class frmPortProfile
    Inherits System.Windows.Forms.Form

    Public WithEvents txtATRVEValue As System.Windows.Forms.TextBox
    Public WithEvents _lblATRVE_10 As System.Windows.Forms.Label
    Public WithEvents fmCap2 As System.Windows.Forms.GroupBox
    Public WithEvents pnVolatility As System.Windows.Forms.Panel
    Public WithEvents chkSeries As System.Windows.Forms.CheckBox
    Public WithEvents txtMMSeriesName As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents _Label2_9 As System.Windows.Forms.Label
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents pnMarketMaster As System.Windows.Forms.Panel
    Public WithEvents pbBrowse0 As System.Windows.Forms.PictureBox
    Public WithEvents txtDefaultMVR As System.Windows.Forms.TextBox
    Public WithEvents txtMVRSource As System.Windows.Forms.TextBox
    Public WithEvents _Label1_16 As System.Windows.Forms.Label
    Public WithEvents _Label1_17 As System.Windows.Forms.Label
    Public WithEvents _Label2_13 As System.Windows.Forms.Label
    Public WithEvents _lblPerc_0 As System.Windows.Forms.Label
    Public WithEvents lblDefaultMargin As System.Windows.Forms.Label
    Public WithEvents Frame19 As System.Windows.Forms.GroupBox
    Public WithEvents pnEnvironment As System.Windows.Forms.Panel
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdLoad As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents TV1 As System.Windows.Forms.TreeView
    Public WithEvents lblExpand As System.Windows.Forms.Label
    Public WithEvents lblColapse As System.Windows.Forms.Label
End Class
