''' <summary>
''' Asks for the user name and password; on success it opens the main window, which the
''' program keeps in UIHelper.frmMainOnlineVAT.
''' </summary>
Public Class frmLogin

    Private objManageAgent As New clsManageAgent

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Try
            If txtUserName.Text.Trim = String.Empty Then
                XtraMessageBox.Show("User Name should not be blank." & Environment.NewLine & "Please specify user name.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtUserName.Focus()
                Return
            End If
            If txtPassword.Text.Trim = String.Empty Then
                XtraMessageBox.Show("Password should not be blank." & Environment.NewLine & "Please specify password.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword.Focus()
                Return
            End If
            If Not objManageAgent.Authenticate(txtUserName.Text, txtPassword.Text.Trim) Then
                XtraMessageBox.Show("Invalid user name or password.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword.Focus()
                Return
            End If
            OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT = New frmMainOnlineVAT
            OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.Show()
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Without a login there is nothing to show, so the program ends.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Application.ExitThread()
    End Sub

End Class
