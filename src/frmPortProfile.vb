' Declares the fields of one part of a designer-generated Windows Forms class: a tooltip, several
' WithEvents controls whose events can be wired with Handles clauses, and private state for
' sorting, selection, tree nodes and previous values.
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports EntityLayerTM.Enumerators
Imports EntityLayerTM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPortProfile
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPortfolioLeverage As System.Windows.Forms.TextBox
    Friend WithEvents txtRiskTableDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents lblSystem As System.Windows.Forms.Label
    Friend WithEvents cboSystem As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaxOpenPositions As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes this field Private, the same as the explicit Private fields below.
    ''' </summary>
    Dim ctrlControl As Control

    Private m_ProfileType As TransactionType
    Private bChangeRisk As Boolean
    ''' <summary>
    ''' Both fields are declared on one line and start at their defaults, False and 0.
    ''' </summary>
    Private bLoadProfile As Boolean, lPrevPortfolioID As Integer
    Private sPrevPortfolioName As String

    Dim m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Starts at 0, which is also a valid first-item index.
    ''' </summary>
    Dim m_LVSelectedIndex As Integer

    Private m_OriginalPortfolioName As String

    ' NEW RISK TABLES
    ' --------------------
    Private Const XMLPortfolioDefaultsVersion As String = "1.0"
    ' -----------------------

    Private tmpMoneyManagement As Enumerators.MoneyManagementRules

    Private tPanels As UDTPanels

    Private sPreviousExchange As String
    Private m_AddNumber As Boolean
    ''' <summary>
    ''' In VB.NET both names take the trailing As String, so both are Strings starting as Nothing.
    ''' </summary>
    Private sFormatCurrNoDecimals, sFormatPrice As String
    Private nodeSigIndex As Integer
    Private nodePSIndex As Integer
    ''' <summary>
    ''' Both TreeNode fields are Nothing until assigned.
    ''' </summary>
    Private tsSigNode As TreeNode
    Private tsPSNode As TreeNode

End Class
