' Collects a user name, password and confirmation, and creates an administrator account through
' clsManageAgent once the entries pass validation. Save runs CheckValidation first and calls
' SaveData only when it returns True. Cancel asks the user to confirm before closing, since the
' application needs this account to be usable.
Imports winDebit
Imports DevExpress.XtraEditors

Public Class frmAdminUser
    'This page is use for creating adminitrator user.

#Region "Page Level Varibles Declaration"

    Dim _isKeyPress As Boolean = False
    Private dtAgent As DataTable = Nothing
    Private objManageAgent As New clsManageAgent
    Dim defaultPassword As String = "<default-password>"
    Dim _SavedFlag As Boolean

#End Region

#Region "Page Events"

    Private Sub frmAdminUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' CheckValidation shows its own message and sets focus, so a False result simply leaves
        ' the form open for correction.
        If CheckValidation() = True Then
            SaveData()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form closes only on Yes; answering No keeps it open with every entry intact.
        If XtraMessageBox.Show("It is necessary to create administrator user in order to use application." & Environment.NewLine & "Are you sure you want to exit?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' This function is used to check blank field validation
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValidation() As Boolean
        ' Checks run in order and stop at the first failure, focusing the offending box.
        If txtUserName.Text = Nothing Or txtUserName.Text = String.Empty Then
            XtraMessageBox.Show("User Name should not be blank." & Environment.NewLine & "Please specify user name.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUserName.Focus()
            Return False
        End If

        ' The password is trimmed first, so a value of only spaces counts as blank.
        If txtPassword.Text = Nothing Or txtPassword.Text.Trim = String.Empty Then
            XtraMessageBox.Show("Password should not be blank." & Environment.NewLine & "Please specify password.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            Return False
        End If
        ' Both sides are trimmed before comparing, so "abc " matches "abc"; on mismatch focus goes
        ' to the password box, not the confirmation box.
        If txtPassword.Text.Trim <> txtConfirmPassword.Text.Trim Then
            XtraMessageBox.Show("Password and confirm password do not match.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This function is used to save data in database
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveData()
        Try
            ' Trimmed values are passed, with the user name supplied as both the first and second
            ' arguments.
            objManageAgent.SaveAdministratorAgent(txtUserName.Text.Trim, txtUserName.Text.Trim, txtPassword.Text.Trim)
            XtraMessageBox.Show("Administrator added successfully." & Environment.NewLine & "You can login to application by using user name as 'admin'.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Closing happens only after the save returns without an exception; on failure the
            ' exception message is shown and the form stays open for a retry.
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
