' Designer-generated partial Windows Forms dialog that declares cancel and print buttons, a
' tooltip, a group box, private numeric, flag and totals state, a bitmap and a GDI pixel-copy
' import.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbNewMMCapital As System.Windows.Forms.GroupBox

    Private fPortfolioAmt As Double
    Private iPreviousTab As Short
    Private bOnLoad As Boolean
    Private fOpenTradeCosts As Double
    Private fPartialSellsPL As Double
    Private bFirstResize As Boolean

    Private tTotals As tSummaryTotals

    Private img As Bitmap

    ''' <summary>
    ''' BitBlt copies a pixel rectangle from the source device context to the destination, combining
    ''' pixels by the raster-operation code in dwRop, and returns False on failure.
    ''' </summary>
    Private Declare Unicode Function BitBlt Lib "gdi32.DLL" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

End Class
