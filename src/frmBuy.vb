' Partial Windows Forms class holding the designer-generated part of a buy dialog, including its
' construction, disposal, controls and private state. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form. The
' controls include cancel, save, print and commit buttons, grouped option buttons, a date picker,
' a risk combo box and risk labels. Private fields hold the buy ID, quantities, sizing structures,
' share details, a database handle and prospect data, which are shared across the form's code.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb
Imports EntityLayerTM

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmBuy
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent must run before any control field is used, because the fields stay
	''' Nothing until it creates the controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only on an explicit Dispose call, and only if it was
        ' created; the base form is disposed in every case.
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
    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses.
    ''' </summary>
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdPrintForm As System.Windows.Forms.Button
    Public WithEvents cmdCommit As System.Windows.Forms.Button
	Public WithEvents picArrowAvailRed As System.Windows.Forms.PictureBox
    Public WithEvents picArrowAvailGreen As System.Windows.Forms.PictureBox
    Public WithEvents picArrowMax As System.Windows.Forms.PictureBox
    Public WithEvents optCat3 As System.Windows.Forms.RadioButton
    Public WithEvents optCat2 As System.Windows.Forms.RadioButton
    Public WithEvents optCat1 As System.Windows.Forms.RadioButton
    Public WithEvents optSectorHigh As System.Windows.Forms.RadioButton
    Public WithEvents optSectorLow As System.Windows.Forms.RadioButton
    Public WithEvents optMarketHigh As System.Windows.Forms.RadioButton
    Public WithEvents optMarketLow As System.Windows.Forms.RadioButton
    Public WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents cboUserEntryRisk As System.Windows.Forms.ComboBox
    Public WithEvents lblUserEntryRisk As System.Windows.Forms.Label
    Public WithEvents lbl_StockRisk As System.Windows.Forms.Label
    Public WithEvents lbl_DollarRisk As System.Windows.Forms.Label
    Public WithEvents lbl_PctRisk As System.Windows.Forms.Label
    Public WithEvents lbl_pct_risk_label As System.Windows.Forms.Label
    Public WithEvents lbl_dollarRisk_Label As System.Windows.Forms.Label
    Public WithEvents lbl_StockRisk_label As System.Windows.Forms.Label
#End Region 
	
    Private ctrlControl As Control
    Private m_BuyID As Integer

	Private lOrigBuyQty As Integer
	
	'This variable is used to detect if commit button has been pressed, ie for OK
	Private bCommitPressed As Boolean
	
	Private fMVRValue As Double
	''' <summary>
	''' Only this structure is created at declaration; the trade value and leverage fields have no
	''' initializer.
	''' </summary>
	Private m_PosSizeStructure As New PositionSizeFields
	Private m_TradeValueStructure As TradeValueFields
	Private m_LeverageStructure As LeveragePortfolioFields
    ''' <summary>
    ''' Public and reset to False for each new form, so the code that opens the form can read it
    ''' after the form closes.
    ''' </summary>
    Public CancelPressed As Boolean = False

    Private m_CodeDetails As CodeDetails
    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so it can be added to straight away.
    ''' </summary>
    Private ListShareInfo As New List(Of CodeDetails)
    ''' <summary>
    ''' True from construction until the form's code clears it.
    ''' </summary>
    Private m_FormLoad As Boolean = True
    Private m_AssetID As Integer
    Private m_DB As pdu.dataapi.Database

    Private ProspectInfo As EntityLayerTM.ProspectInformation
    Private TransactionType As Enumerators.TransactionType
    Private ListATRVEAndSignals As List(Of ATRVEAndSignals)
    Private ListCoefficients As List(Of EntityLayerTM.Coefficients)
    Private Const NO_TRADE As String = "NO TRADE"

End Class
