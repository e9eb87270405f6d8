''' <summary>
''' A dialog that collects a fee group name, checks that it is non-blank and not used by another fee
''' group, then either inserts a new row or renames an existing one in tblFeeGroups. The existing
''' groups are loaded once in Load. That list serves both the uniqueness check and the lookup of the
''' record ID when renaming, so it must be loaded before OK is pressed. OperationType chooses insert
''' or update, and OriginalTextName identifies the record being renamed.
''' </summary>
Public Class frmFeeNameEditor

    Private OperationType As EntityLayerTM.Enumerators.OperationType
    Private ErrorName As String
    Private ListFeeGroups As List(Of EntityLayerTM.FeeGroup)
    Private OriginalTextName As String
    ''' <summary>
    ''' Set to False by OK after failed validation. FormClosing then cancels one close attempt and
    ''' resets it to True, so the next close goes through.
    ''' </summary>
    Private AllowFormClose As Boolean = True

    Public Sub New(ByVal TitleText As String,
                   ByVal FormText As String,
                   ByVal _operationType As EntityLayerTM.Enumerators.OperationType,
                   ByVal _errorName As String,
                   ByVal theTextName As String)
        InitializeComponent()
        OperationType = _operationType
        ErrorName = _errorName
        OriginalTextName = theTextName
        Me.Text = TitleText
        lblFormText.Text = FormText
        txtName.Text = OriginalTextName
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        AllowFormClose = True
        ErrorProvider1.SetError(txtName, "")
        Me.Close()
    End Sub

    Private Sub txtName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtName.Validating
        ValidateName(txtName.Text)
    End Sub

    ''' <summary>
    ''' Returns True only for a non-blank, unique name. As a side effect it sets or clears the error
    ''' indicator, which is all the Validating and KeyUp handlers use it for, since neither cancels
    ''' anything.
    ''' </summary>
    Private Function ValidateName(ByVal theName As String) As Boolean
        If theName.Trim.Equals("") Then
            ErrorProvider1.SetError(txtName, "Please enter a " & ErrorName)
            Return False
        End If

        If IsFeeGroupNameUnquie(theName) = False Then
            ErrorProvider1.SetError(txtName, ErrorName & " name already exists")
            Return False
        End If

        ErrorProvider1.SetError(txtName, "")
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim theText As String = txtName.Text.Trim

        AllowFormClose = True
        If ValidateName(theText) = False Then
            txtName.Focus()
            ' If the form starts closing after this failed check, FormClosing cancels that close.
            AllowFormClose = False
            Exit Sub
        End If

        If OperationType = EntityLayerTM.Enumerators.OperationType.SaveNew Then
            SaveNewFeeGroupName(theText)
        Else
            UpdateFeeGroupName(theText)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub frmFeeNameEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' **************************************
        ' GET THE LIST OF CURRENT FEE GROUP NAMES
        ' **************************************
        ListFeeGroups = clsFees.GetListOfFeeGroups()
    End Sub

    ''' <summary>
    ''' Names are compared lowercased and trimmed. For SaveNew, any match fails. For Modify with
    ''' original "Brokerage", typing " brokerage " matches only itself and passes, while typing
    ''' another group's existing name fails.
    ''' </summary>
    Private Function IsFeeGroupNameUnquie(ByVal theName As String) As Boolean
        Dim objGetFeeGroup As EntityLayerTM.FeeGroup

        ' **************************************************
        ' IF THIS IS A NEW GROUP NAME, CHECK IS ALREADY EXIST
        '     IF EXIST THEN RETURN FALSE
        ' IF THIS IS AN EXISTING RECORD TO BE MODIFIED 
        '     ONLY CHECK IF THE NAME ALREADY EXIST IN
        '     ANOTHER RECORD
        ' **************************************************
        objGetFeeGroup = ListFeeGroups.Find(Function(x) x.FeeGroupName.ToLower.Trim = theName.ToLower.Trim)
        If OperationType = EntityLayerTM.Enumerators.OperationType.SaveNew And objGetFeeGroup IsNot Nothing Then
            Return False
        End If

        If OperationType = EntityLayerTM.Enumerators.OperationType.Modify And objGetFeeGroup IsNot Nothing _
                And theName.ToLower.Trim <> OriginalTextName.ToLower.Trim Then
            Return False
        End If
        Return True
    End Function

    Private Sub SaveNewFeeGroupName(ByVal theText As String)
        Dim strSQL As String

        ' Doubling single quotes keeps a name such as Broker's Fee a valid SQL string literal.
        strSQL = "INSERT INTO tblFeeGroups (FeeGroupName) VALUES('" & theText.Replace("'", "''") & "')"
        dbRalsaVel.Execute(strSQL)
    End Sub

    Private Sub UpdateFeeGroupName(ByVal theText As String)
        Dim objGetFeeGroup As EntityLayerTM.FeeGroup
        Dim strSQL As String

        ' The row to rename is found by its original name in the list loaded at Load, and its ID
        ' drives the WHERE clause.
        objGetFeeGroup = ListFeeGroups.Find(Function(x) x.FeeGroupName.ToLower.Trim = OriginalTextName.ToLower.Trim)
        strSQL = "UPDATE tblFeeGroups SET FeeGroupName = '" & theText.Replace("'", "''") & "' WHERE ID = " & objGetFeeGroup.ID
        dbRalsaVel.Execute(strSQL)
    End Sub

    Private Sub frmFeeNameEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels only this one close and re-arms closing.
        If AllowFormClose = False Then
            e.Cancel = True
            AllowFormClose = True
        End If
    End Sub

    Private Sub txtName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyUp
        Dim theText As String = txtName.Text.Trim

        If ValidateName(theText) = False Then
            Exit Sub
        End If
    End Sub

End Class
