' Handles construction, input checks and the buttons of the transaction entry form. Each
' constructor clears m_FormLoad and then passes the transaction type, an ID (-1 when none is
' given) and an optional prospect to SetEntryType. The two check helpers warn the user and move
' focus to a blank field. Save runs Validate_Renamed, then Functions.ValidateTransaction, then an
' optional confirmation, and only then SaveProspect and close. Cancel sets CancelPressed and
' closes, and closing the form disposes it.
Imports System
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Math
Imports System.Collections.Generic
Imports EntityLayerTM

Partial Friend Class frmBuy
    Inherits System.Windows.Forms.Form


#Region "Constructors"
    ''' <summary>
    ''' Initialize a new transaction form.
    ''' </summary>
    ''' <param name="BuyType">The type of transaction</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal BuyType As Enumerators.TransactionType)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_FormLoad = False
        ' Passing -1 as the ID and Nothing as the prospect marks a transaction with neither.
        SetEntryType(BuyType, -1, Nothing)
    End Sub

    Public Sub New(ByVal BuyType As Enumerators.TransactionType, ByVal _prospect As ProspectInformation)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_FormLoad = False
        SetEntryType(BuyType, -1, _prospect)
    End Sub

    ''' <summary>
    ''' Initialize a new transaction
    ''' </summary>
    ''' <param name="BuyType">The type of transaction</param>
    ''' <param name="BuyID">The transaction Id, if available</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal BuyType As Enumerators.TransactionType, ByVal BuyID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_FormLoad = False
        SetEntryType(BuyType, BuyID, Nothing)
    End Sub


    ''' <summary>
    ''' All three constructors route through here, so each one sets the same three fields in the
    ''' same way.
    ''' </summary>
    Private Sub SetEntryType(ByVal _transactionType As Enumerators.TransactionType, _
                             ByVal TheBuyID As Integer, _
                             ByVal _prospect As ProspectInformation)
        Me.TransactionType = _transactionType
        m_BuyID = TheBuyID
        ProspectInfo = _prospect
    End Sub
#End Region

    ''' <summary>
    ''' Trim makes a field of only spaces count as empty. On failure the message box appears before
    ''' focus returns to the control.
    ''' </summary>
    Private Function CheckTextEntry(ByRef txtControl As Control, ByRef txtErrorMsg As String, ByRef txtErrorTitle As String) As Boolean
        ' Routine to check the text box
        If Trim(txtControl.Text) = "" Then
            MsgBox(txtErrorMsg, MsgBoxStyle.Exclamation, txtErrorTitle)
            txtControl.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' For Buy, either typed text or a selected item passes the check. Any other type needs a
    ''' selection. For example, text "ABC" with SelectedIndex -1 passes for Buy but fails for any
    ''' other type.
    ''' </summary>
    Private Function CheckCombo(ByRef cmbBox As ComboBox, _
                                ByVal txtErrorMsg As String, _
                                ByVal txtErrorTitle As String) As Boolean
        ' Routine to check the value on the Combo
        If (Me.TransactionType = Enumerators.TransactionType.Buy And Trim(cmbBox.Text) = "" And cmbBox.SelectedIndex = -1) Or _
           (Me.TransactionType <> Enumerators.TransactionType.Buy And cmbBox.SelectedIndex = -1) Then
            MsgBox(txtErrorMsg, MsgBoxStyle.Exclamation, txtErrorTitle)
            cmbBox.Focus()
            Return False

        End If

        Return True
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Cancel button clicked
        CancelPressed = True


        ' CancelPressed is set before Close, so it already holds True when the form closes.
        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' Save button clicked
        bCommitPressed = False

        If Validate_Renamed() Then

            ' The leverage label and MVR percent box are converted with CnvtTextToDouble before
            ' validation.
            If Functions.ValidateTransaction(Me.m_TradeValueStructure, _
                                   Me.bCommitPressed, _
                                   TransactionValidationTypeCodes.Trade, _
                                   modUtil.CnvtTextToDouble(Me.lblLeverage.Text), _
                                   modUtil.CnvtTextToDouble(Me.txtMVRPerc.Text)) Then


                ' A quantity that is auto-calculated without using the full position size needs
                ' confirmation. Answering No returns with nothing saved and the form still open.
                If tPosSize.AutoCalcQty And Not tPosSize.FullPositionSize Then
                    Dim response As DialogResult = MessageBox.Show("The Trade Value is based on the Available amount and not the Position Size value. Do you wish to continue?", "Trade Value", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If response = DialogResult.No Then Return
                End If

                SaveProspect()

                ' CancelPressed is cleared only after SaveProspect has run.
                CancelPressed = False
                Me.Close()
            End If

        End If

    End Sub

    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        ' Print the current form
        PrintForm(Me, True)

    End Sub


    Private Sub frmBuy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

End Class
