' Loads the portfolio status form and prints a snapshot of it. On load, it fills the capital
' allocation (low or high, following optLowMR), then the adjustment, closed trade, partial sell,
' holdings and hedge sections. After that it shows the margin controls for leveraged portfolios,
' or blanks the margin figures otherwise, and restores the saved window size. Printing shares the
' img field: cmdPrint_Click captures the client area into img, then starts a new PrintDocument
' whose PrintPage handler draws img. The form size is saved on closing and read back on the next
' load.
#Region "Imports"
Imports RalsaVelEntityLayer
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Compatibility
#End Region
Partial Friend Class frmPortfolioStatus
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents lblCHoldExp As System.Windows.Forms.Label
	Public WithEvents lblCHoldRec As System.Windows.Forms.Label
	Public WithEvents lblOpenCosts As System.Windows.Forms.Label
	Public WithEvents lblDRecInv As System.Windows.Forms.Label
	Public WithEvents lblDRecRec As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents lblICapInv As System.Windows.Forms.Label
	Public WithEvents lblCAddInv As System.Windows.Forms.Label
	Public WithEvents lblCWithdrnInv As System.Windows.Forms.Label
	Public WithEvents lblTotalMargin As System.Windows.Forms.Label
	Public WithEvents lblTotalRec As System.Windows.Forms.Label
	Public WithEvents lblTotalCVal As System.Windows.Forms.Label
	Public WithEvents lblPricesOf1 As System.Windows.Forms.Label
	Public WithEvents Label75 As System.Windows.Forms.Label
	Public WithEvents lblPortValue1 As System.Windows.Forms.Label
	Public WithEvents Label73 As System.Windows.Forms.Label
	Public WithEvents lblPortName1 As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents lblTotalPLPerc As System.Windows.Forms.Label
	Public WithEvents lblInterestCosts As System.Windows.Forms.Label
	Public WithEvents lblIRecRec As System.Windows.Forms.Label
	Public WithEvents lblIRecInv As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents lblIRecPL As System.Windows.Forms.Label
	Public WithEvents lblIRecQty As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents lblCompAnnReturn As System.Windows.Forms.Label
	Public WithEvents lblROC As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents lblTotalRisked As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents lblCHoldMargin As System.Windows.Forms.Label
	Public WithEvents lblPSellsMargin As System.Windows.Forms.Label
	Public WithEvents lblCTradesRisked As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblNewMMPortfolioLeveage As System.Windows.Forms.Label
	Public WithEvents lblNewMMProfit As System.Windows.Forms.Label
	Public WithEvents lblNewMMAvailable As System.Windows.Forms.Label
	Public WithEvents lblNewMMMarketValue As System.Windows.Forms.Label
	Public WithEvents lblNewMMAllocated As System.Windows.Forms.Label
	Public WithEvents lblNewMMProfitAvailable As System.Windows.Forms.Label
	Public WithEvents lblNewMMMVR As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents lblNewMMINvested As System.Windows.Forms.Label
	Public WithEvents lblNewMMCollateral As System.Windows.Forms.Label
	Public WithEvents lblNewMMOpenTrades As System.Windows.Forms.Label
	Public WithEvents lblNewMMTotal As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lblProfitAvailableLabel As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents lblCurrentMVRLabel As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents lblCashAvailLabel As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
#End Region

#Region "Printing"

    ''' <summary>
    ''' Copies the client area pixel for pixel from the screen with CopyFromScreen, so whatever is
    ''' visible over the form at that moment is captured too. The bitmap matches ClientRectangle, so
    ''' an 800 by 600 client area gives an 800 by 600 image. The caller owns the returned bitmap and
    ''' must dispose it.
    ''' </summary>
    Public Function CaptureForm() As Bitmap

        'The graphics object of the form.  All drawing on the form is via this
        Dim frmGraphics As Graphics = Me.CreateGraphics
        ' The bitmap that contains the image of the form
        Dim FormImage As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height, frmGraphics)
        ' The graphics object that we use to draw the form image into.
        Dim memoryGraphics As Graphics = Graphics.FromImage(FormImage)

        'Get the device context of the form's graphics object
        Dim dc1 As IntPtr = frmGraphics.GetHdc
        'get the device context for the FormImage bitmap
        Dim dc2 As IntPtr = memoryGraphics.GetHdc
        'copy the form to the bitmap
        Graphics.FromImage(FormImage).CopyFromScreen(Me.PointToScreen(Point.Empty), Point.Empty, Me.ClientRectangle.Size)
        'release the form's device context
        frmGraphics.ReleaseHdc(dc1)
        'release the bitmap's device context.
        memoryGraphics.ReleaseHdc(dc2)
        memoryGraphics.Dispose()
        frmGraphics.Dispose()

        ' Writes a copy of the capture to a new temporary file name; the returned bitmap is
        ' unaffected.
        FormImage.Save(My.Computer.FileSystem.GetTempFileName)

        Return FormImage

    End Function

    ''' <summary>
    ''' Declared WithEvents so that assigning a new PrintDocument in cmdPrint_Click attaches
    ''' pd_PrintPage to that new document.
    ''' </summary>
    Private WithEvents pd As PrintDocument

    ''' <summary>
    ''' Draws img once, unscaled, starting at the top-left corner of the page margins; any part
    ''' reaching past the page is not printed.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pd.PrintPage
        Dim marginLeft As Integer = e.MarginBounds.X
        Dim marginTop As Integer = e.MarginBounds.Y
        e.Graphics.DrawImage(img, marginLeft, marginTop)
        ' The snapshot is always printed on a single page.
        e.HasMorePages = False
    End Sub

#End Region

    ''' <summary>
    ''' Closing raises FormClosing, which saves the size, and then FormClosed, which disposes the
    ''' form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The capture has to happen before Print, because pd_PrintPage reads img while Print runs.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        Try
            ' Disposes the bitmap and document from the previous click before replacing them, so
            ' repeated prints do not keep old images alive.
            If img IsNot Nothing Then img.Dispose()
            If pd IsNot Nothing Then pd.Dispose()
            img = CaptureForm()
            pd = New PrintDocument
            ' Landscape is set both on the document's page defaults and on the printer settings'
            ' page defaults.
            pd.DefaultPageSettings.Landscape = True
            pd.PrinterSettings.DefaultPageSettings.Landscape = True
            ' Prints to the default printer without showing a dialog, raising pd_PrintPage for the
            ' page.
            pd.Print()

        Catch ex As Exception
            ' Any failure in the capture or the print job is reported in a message box and not
            ' rethrown.
            MsgBox(ex.Message())
        End Try

    End Sub

    Private Sub frmPortfolioStatus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' The size is stored under the form's Name, the same key that SavedFormSize reads during Load.
    ''' </summary>
    Private Sub frmPortfolioStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' record the state of the form before closing
        SaveFormSize(Me.Name, Me.Width, Me.Height)
    End Sub

    Private Sub frmPortfolioStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            GetGALDEVIOHelp()
        End If
    End Sub

    ''' <summary>
    ''' Filling order: capital allocation, then the detail sections, then label colours, then margin
    ''' visibility, and finally size and money management layout. The wait cursor set here is put
    ''' back only at the end of the sub.
    ''' </summary>
    Private Sub frmPortfolioStatus_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        ' indicate that we are NOT resizing at the moment
        bFirstResize = True

        ' set default tab
        iPreviousTab = 1

        ' Stays True while the sections are filled and the margin controls are set up, and is
        ' cleared right after that block.
        bOnLoad = True

        ' The checked state of optLowMR at load time decides whether the low-risk allocation is
        ' loaded.
        If optLowMR.Checked Then
            LoadCapAllocation(True)
        Else
            LoadCapAllocation(False)
        End If

        DisplayAdjustmentInfo()

        DisplayClosedTradeInfo()

        DisplayPartialSellsInfo()

        DisplayCurrentHoldingsInfo()

        DisplayHedgeClosedTradeInfo()

        DisplayHedgeOpenTradeInfo()

        SetLabelColors()

        lblPortName.Text = tPortSettings.PortfolioName
        lblPortName1.Text = tPortSettings.PortfolioName
        lblPricesOf1.Text = Format(g_dPricesDate, "Long Date")
        lblPricesAt.Text = Format(g_dPricesDate, "Long Date")

        pnCapital.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)
        pnSummary.BackColor = System.Drawing.Color.FromArgb(244, 243, 238)

        ' Margin controls appear only when the portfolio is leveraged and its market is enabled
        ' for leverage. Because And does not short-circuit, ExchangeEnabledForLeverage is called
        ' even for portfolios that are not leveraged.
        If tPortSettings.Leveraged And ExchangeEnabledForLeverage(tPortSettings.MarketID) Then
            lblMarginAllLow.Visible = True
            lblMarginAllMed.Visible = True
            lblMarginAllHigh.Visible = True
            lblMarginAllTotal.Visible = True
            txtMarginAvail_Low.Visible = True
            txtMarginAvail_Med.Visible = True
            txtMarginAvail_High.Visible = True
            txtMarginAvail_All.Visible = True
            Label39.Visible = True
            lblPLAvail_Low.Visible = True
            lblPLAvail_Med.Visible = True
            lblPLAvail_High.Visible = True
            lblPLAvail_All.Visible = True
            Label20.Visible = True
            lblLowMVR.Visible = True
            lblMedMVR.Visible = True
            lblHighMVR.Visible = True
            lblTotalMVR.Visible = True
            lblMarginAvail.Visible = True
            lblMarginAvail.Text = "Margin Available"
            lblMarginAll.Text = "Margin Allocated"
            lblMarginAll.Visible = True
            lblCashAvail.Visible = True
            txtCashAvail_Low.Visible = True
            txtCashAvail_Med.Visible = True
            txtCashAvail_High.Visible = True
            txtCashAvail_All.Visible = True
            lblNewMMCollateral.Visible = True
            lblNewMMProfitAvailable.Visible = True
            lblNewMMMVR.Visible = True
            lblCashAvailLabel.Visible = True
            lblProfitAvailableLabel.Visible = True
            lblCurrentMVRLabel.Visible = True
            lblNewMMPortfolioLeveage.Visible = True
            picLR0.Visible = True
            picLR1.Visible = True
            lblPortLev.Visible = True
            ' Converts 10095 twips to pixels for the current screen; at 96 DPI (15 twips per
            ' pixel) this gives 673 pixels.
            gbActual.Width = CInt(VB6.TwipsToPixelsX(10095))
            gbPlanned.Width = CInt(VB6.TwipsToPixelsX(10095))

            optLowMR.Visible = True
            optHighMR.Visible = True

        Else

            ' This runs after the Display calls above, so it blanks the margin figures they have
            ' already written.
            lblCTradesMargin.Text = ""
            lblMargAllSum.Text = ""
            lblPSellsExp.Text = ""
            lblCHoldExp.Text = ""
            lblDRecInv.Text = ""
            lblIRecInv.Text = ""
            lblTotalMargin.Text = ""
            lblHedgeClosedMargin.Text = ""
            lblHedgeOpenMargin.Text = ""
            lblCTradesRisked.BackColor = System.Drawing.ColorTranslator.FromOle(&HEEF3F4)
            lblPSellsExp.BackColor = System.Drawing.ColorTranslator.FromOle(&HEEF3F4)
            lblCHoldExp.BackColor = System.Drawing.ColorTranslator.FromOle(&HEEF3F4)
            lblTotalMargin.BackColor = System.Drawing.ColorTranslator.FromOle(&HEEF3F4)
        End If

        bOnLoad = False

        Dim intWidth, intHeight As Integer

        ' Try to use the saved form size. Otherwise use the defaults from the fmdesigner...
        If SavedFormSize(Me.Name, intWidth, intHeight) Then
            ' A restored size is centred on the primary screen's working area. For example, a
            ' working area 1920 wide and a form 1001 wide give (1920 - 1001) / 2 = 459.5, which
            ' CInt rounds to the even 460.
            Me.Height = intHeight
            Me.Width = intWidth
            Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
            Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        End If


        ' Display the portfolio name in the title bar
        Me.Text = "Current Status - " & tPortSettings.PortfolioName

        ' For any money management rule other than None, the planned and actual groups are swapped
        ' for the new money management group. This runs after the saved size has been applied.
        If tPortSettings.MoneyManagementRules <> MoneyManagementType.None Then

            gbPlanned.Visible = False
            gbActual.Visible = False

            gbNewMMCapital.Visible = True

            ResizeNewMoneyManagementGroupBox()


        End If

        Me.Cursor = Cursors.Default


    End Sub

End Class
