' Runs the startup checks behind the splash form and decides which window opens next. On load the
' label shows the software version. A single timer tick then hides the splash and works through
' licence validity, module registration, the data-source setting and the administrator account, in
' that order. A failed check either closes the splash or ends the whole process, and each passing
' path ends by showing the login form.
Imports DevExpress.XtraEditors

Public NotInheritable Class SplashScreen
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.Text = GetSoftwareVersion()
    End Sub
    Private Sub timerSplash_Tick(sender As Object, e As EventArgs) Handles timerSplash.Tick
        ' Stopping the timer first means the checks below run only once.
        timerSplash.Stop()
        Me.Hide()
        If Not isInvalidLicence() Then
            GetRegisteredModules()
            If isModulesRegister() Then
                ' In Visual Basic a Nothing string compares equal to an empty string, so this test
                ' catches both an unset and a blank data source.
                If _dataSource = vbNullString Or _dataSource = String.Empty Then
                    XtraMessageBox.Show("Please set default settings.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Dim frmDataLocation As New VATFiler.frmDataLocation()
                    frmDataLocation.ShowDialog()
                    'Data library does not exist close the application 
                    If _dataSource = vbNullString Or _dataSource = String.Empty Then
                        XtraMessageBox.Show("Please set default settings.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Dim proRestart As Process = Process.GetCurrentProcess()
                        proRestart.Kill()
                    Else
                        Dim objLogin As New frmLogin()
                        objLogin.Show()
                    End If
                Else
                    UpdateSysAdmin()
                    ' A count of zero or less means there is no administrator account. The user
                    ' must create one in the dialog before the login form appears, or the process
                    ' ends.
                    If CheckAdminUser() <= 0 Then
                        XtraMessageBox.Show("You need to set administrator user account before using system for first time.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Dim frmAdminUser As New frmAdminUser
                        frmAdminUser.StartPosition = FormStartPosition.CenterScreen
                        frmAdminUser.ShowDialog()
                        If CheckAdminUser() <= 0 Then
                            Dim proRestart As Process = Process.GetCurrentProcess()
                            proRestart.Kill()
                        End If
                    End If
                    Dim objLogin As New frmLogin()
                    objLogin.Show()
                End If
            Else
                ' The registration dialog gets one chance, then the module list is reloaded and
                ' checked again. Unlike the branch above, this path reaches the login form without
                ' the administrator-account check.
                frmRegistration.ShowDialog()
                GetRegisteredModules()
                If isModulesRegister() Then
                    If _dataSource = vbNullString Or _dataSource = String.Empty Then
                        XtraMessageBox.Show("Please set default settings.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Dim frmDataLocation As New VATFiler.frmDataLocation()
                        frmDataLocation.ShowDialog()
                        'Data library does not exist close the application 
                        If _dataSource = vbNullString Or _dataSource = String.Empty Then
                            XtraMessageBox.Show("Please set default settings.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Dim proRestart As Process = Process.GetCurrentProcess()
                            proRestart.Kill()
                        Else
                            Dim objLogin As New frmLogin()
                            objLogin.Show()
                        End If
                    Else
                        Dim objLogin As New frmLogin()
                        objLogin.Show()
                    End If
                Else
                    XtraMessageBox.Show("Modules are not registered. Please register it.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Dim proRestart As Process = Process.GetCurrentProcess()
                    proRestart.Kill()
                End If
                ' Assigning Nothing to the default form instance disposes it, so a later reference
                ' builds a new one.
                frmRegistration = Nothing
            End If

        Else
            Me.Close()
        End If
    End Sub
End Class
