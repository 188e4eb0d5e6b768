' Lets the user choose a SQL Server instance, an authentication mode and a database, check the
' connection, and save the connection as a company record. Entering the server combo fills it with
' instances found on the network. Entering the database combo connects through SMO and lists that
' server's databases. Test builds a connection string from the SMO connection context, opens it,
' publishes it in Common._sqlConnectionString, reads the company name and enables Save. Save
' repeats the connection check, inserts the record through objEvoCompany, sets IsSettingSave and
' closes the form, where objEvoCompany is disposed.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports DevExpress.XtraEditors
Public Class frmEvolutionCompanyMaster

    ''' <summary>
    ''' Holds the enumerator result from GetServerList; it is only read while building the server
    ''' combo.
    ''' </summary>
    Private ServerList As DataTable
    ''' <summary>
    ''' Set only by a Save whose connection opened, so callers can read it after the dialog closes;
    ''' it stays empty after a cancel or a failure.
    ''' </summary>
    Public strConnectionString As String = String.Empty
    ''' <summary>
    ''' Backing value for IsSettingSave; it is True only after a Save whose connection opened and
    ''' whose string was not empty.
    ''' </summary>
    Public IsSettingsSaved As Boolean
    ''' <summary>
    ''' Shared by Test, which reads the company name, and by Save, which inserts the record; it is
    ''' disposed when the form closes.
    ''' </summary>
    Dim objEvoCompany As New clsManageEvolutionCompany

#Region "Events"

    ''' <summary>
    ''' Wraps the public IsSettingsSaved field, so a write through either name changes the same
    ''' flag.
    ''' </summary>
    Public Property IsSettingSave As Boolean
        Get
            Return IsSettingsSaved
        End Get
        Set(ByVal value As Boolean)
            IsSettingsSaved = value
        End Set
    End Property

    ''' <summary>
    ''' Errors from Dispose are swallowed so that they never stop the form from closing.
    ''' </summary>
    Private Sub frmEvolutionCompanyMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            objEvoCompany.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmEvolutionCompanyMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Starts as False so a caller sees no saved settings unless Save succeeds.
            IsSettingSave = False
            Application.DoEvents()

            ' Checking this raises rb_winint_CheckedChanged, which clears and disables the
            ' credential fields, so the form opens in Windows-authentication mode.
            rb_winint.Checked = True
            ' Save stays disabled until a Test click opens a connection.
            btnSave.Enabled = False

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' This method test sql server connection and enable Save button.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Testconnection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Testconnection.Click
        ' Tells the two failure stages apart: False means the connection never opened; True means
        ' it opened but reading the company name threw.
        Dim flag As Boolean
        If ValidateDetails() Then
            Try
                Dim con As New SqlConnection
                Dim server As New Server

                server.ConnectionContext.ServerInstance = cmb_Server.Text.Trim

                ' Allows up to 90 seconds for the connection attempt.
                server.ConnectionContext.ConnectTimeout = 90

                ' If neither radio is checked, neither branch runs and LoginSecure keeps the SMO
                ' default.
                If rb_specific.Checked Then
                    server.ConnectionContext.LoginSecure = False
                    server.ConnectionContext.Login = txt_username.Text.Trim
                    server.ConnectionContext.Password = txt_password.Text.Trim
                End If

                If rb_winint.Checked Then
                    server.ConnectionContext.LoginSecure = True
                End If

                ' ValidateDetails only checks the combo's text, so typed text with no selected
                ' item makes SelectedItem Nothing; ToString then throws and the handler reports
                ' "Connection failed."
                server.ConnectionContext.DatabaseName = cmb_DB.SelectedItem.ToString()

                ' SMO builds the string from the instance, login and database; opening and closing
                ' it at once only proves the database is reachable.
                con.ConnectionString = server.ConnectionContext.ConnectionString
                con.Open()
                con.Close()
                ' Stored in the shared Common field before the company name is read, and after the
                ' open succeeded.
                Common._sqlConnectionString = server.ConnectionContext.ConnectionString
                flag = True
                ' If this read throws, flag is already True, so the user is asked to choose an
                ' evolution database rather than told the connection failed.
                txtCompanyName.Text = objEvoCompany.ReadCompanyName_FromEvolutionDB()
                btnSave.Enabled = True
                XtraMessageBox.Show("Connection successful.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception

                If flag Then
                    XtraMessageBox.Show("Please select evolution database.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnSave.Enabled = False
                Else
                    XtraMessageBox.Show("Connection failed.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnSave.Enabled = False
                End If
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Method to save details in the database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' Reset first so that a failed validation, connection or insert leaves the flag False.
        IsSettingSave = False
        Dim con As New SqlConnection
        If ValidateDetails() Then
            Try
                Dim server As New Server
                server.ConnectionContext.ServerInstance = cmb_Server.Text.Trim

                server.ConnectionContext.ConnectTimeout = 90

                If rb_specific.Checked Then
                    server.ConnectionContext.LoginSecure = False
                    server.ConnectionContext.Login = txt_username.Text.Trim
                    server.ConnectionContext.Password = txt_password.Text.Trim
                End If

                If rb_winint.Checked Then
                    server.ConnectionContext.LoginSecure = True
                End If

                server.ConnectionContext.DatabaseName = cmb_DB.SelectedItem.ToString()

                con.ConnectionString = server.ConnectionContext.ConnectionString
                con.Open()
                con.Close()
                ' Set as soon as the connection opens; the catch below resets it if the insert
                ' then throws.
                IsSettingSave = True

                strConnectionString = server.ConnectionContext.ConnectionString
                If strConnectionString IsNot Nothing AndAlso strConnectionString <> String.Empty Then

                    ' Single quotes are doubled in the company and server names (for example
                    ' "Bob's Co" becomes "Bob''s Co"). The connection string and database name are
                    ' passed as they are.
                    objEvoCompany.InsertEvolutionComapny(txtCompanyName.Text.Trim.Replace("'", "''"), cmb_Server.Text.Trim.Replace("'", "''"), _
                                                         strConnectionString.Trim, cmb_DB.SelectedItem.ToString())
                    XtraMessageBox.Show("Record saved successfully.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Closing raises FormClosing, which disposes objEvoCompany.
                    Me.Close()
                End If

            Catch ex As Exception
                ' The insert runs inside the same Try, so an insert failure is also reported as a
                ' connection failure.
                IsSettingSave = False
                XtraMessageBox.Show("Connection failed, cannot save record.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Method to cancel saving
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Leaves IsSettingSave False so the caller can tell the dialog was dismissed.
        IsSettingSave = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' This radio button shows empty the Username and Password field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rb_winint_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb_winint.CheckedChanged
        ' CheckedChanged fires when the radio is checked and also when it is unchecked, so
        ' switching to a specific login clears the fields here too, before
        ' rb_specific_CheckedChanged enables them again.
        Try
            txt_password.Text = ""
            txt_username.Text = ""
            lblPassword.Enabled = False
            lblUsername.Enabled = False
            txt_username.Enabled = False
            txt_password.Enabled = False
            cmb_DB.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    ''' <summary>
    ''' This radio button enables and set focus in the Username field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rb_specific_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb_specific.CheckedChanged
        Try
            lblPassword.Enabled = True
            lblUsername.Enabled = True
            txt_password.Enabled = True
            txt_username.Enabled = True
            txt_username.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Every branch only exits, so leaving the server combo has no effect.
    ''' </summary>
    Private Sub cmb_Server_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Server.Leave

        If cmb_Server.Text.Trim = "" Then
            Exit Sub
        Else
            If rb_specific.Checked = True Then
                If txt_username.Text.Trim = "" Then
                    Exit Sub
                End If
                If txt_password.Text.Trim = "" Then
                    Exit Sub
                End If
            End If
        End If

    End Sub

    Private Sub cmb_Server_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Server.Enter
        Try
            ' The network scan runs only the first time the combo is entered while empty; after
            ' that the list is kept until it is cleared.
            If cmb_Server.Properties.Items.Count = 0 Then
                Cursor = Cursors.WaitCursor
                Load_ServerCombo()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' This method load Svr Server list combo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_ServerCombo()
        ' The database list is cleared as well, because it belongs to the server that was chosen
        ' before.
        cmb_DB.Properties.Items.Clear()
        cmb_Server.Properties.Items.Clear()
        Dim index As Integer
        Try
            ServerList = GetServerList()

            For index = 0 To ServerList.Rows.Count - 1
                ' For a default instance InstanceName is DBNull rather than a String, so only
                ' ServerName is added; ServerName "SRV1" with InstanceName "SQLEXPRESS" gives
                ' "SRV1\SQLEXPRESS".
                If TypeOf ServerList.Rows(index)("InstanceName") Is String Then
                    cmb_Server.Properties.Items.Add(ServerList.Rows(index)("ServerName") & "\" & ServerList.Rows(index)("InstanceName"))
                Else
                    cmb_Server.Properties.Items.Add(ServerList.Rows(index)("ServerName"))
                End If
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Method to fill Database Name combo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Fill_Database_Combo()
        ' With no server there is nothing to query, so focus goes back to the server combo.
        If cmb_Server.Text.Trim = "" Then
            cmb_Server.Focus()
            Exit Sub
        End If
        cmb_DB.Properties.Items.Clear()
        Dim server As Server
        Cursor = Cursors.WaitCursor
        server = New Server
        server.ConnectionContext.ServerInstance = cmb_Server.Text.Trim
        'APA-648
        server.ConnectionContext.ConnectTimeout = 90


        If rb_specific.Checked Then

            ' Under a specific login an empty user name ends the fill with no list; an empty
            ' password is allowed through here.
            If ((cmb_Server.Text.Trim = "") OrElse (txt_username.Text.Trim = "")) Then
                Exit Sub
            Else


                server.ConnectionContext.LoginSecure = False
                server.ConnectionContext.Login = txt_username.Text.Trim
                server.ConnectionContext.Password = txt_password.Text.Trim

            End If

        End If
        If rb_winint.Checked Then
            server.ConnectionContext.LoginSecure = True
        End If

        Try
            ' If the connection fails, the catch exits with the list left empty and shows no
            ' message; Finally still disconnects and restores the cursor.
            server.ConnectionContext.Connect()
            If (server.Databases.Count > 0) Then
                For Each d As Database In server.Databases
                    cmb_DB.Properties.Items.Add(d.Name)
                Next
            Else
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Exit Sub
        Finally
            server.ConnectionContext.Disconnect()
            Cursor = Cursors.Default
        End Try

        server = Nothing
        ' Databases are shown in alphabetical order.
        cmb_DB.Properties.Sorted = True

    End Sub

    ''' <summary>
    ''' Method to validate fields
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateDetails() As Boolean
        ' Checks run in order: server, then user name and password (specific login only), then
        ' database. The first failure shows a message, sets focus and returns False.
        If cmb_Server.Text.Trim = "" Then
            XtraMessageBox.Show("Select server name.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmb_Server.Focus()
            ValidateDetails = False
            Exit Function
        Else
            If rb_specific.Checked = True Then
                If txt_username.Text.Trim = "" Then
                    XtraMessageBox.Show("Enter valid user name.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txt_username.Focus()
                    ValidateDetails = False
                    Exit Function
                End If
                If txt_password.Text.Trim = "" Then
                    XtraMessageBox.Show("Enter valid password.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txt_password.Focus()
                    ValidateDetails = False
                    Exit Function
                End If
            End If

            If cmb_DB.Text.Trim = "" Then
                XtraMessageBox.Show("Select database name.", Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmb_Server.Focus()
                ValidateDetails = False
                Exit Function
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' Method to test connection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TestConnection() As Boolean
        ' Runs the same open-and-close check as the Test button, but does not publish the string
        ' or show a result; it returns True only when the connection opened.
        Dim con As New SqlConnection
        If ValidateDetails() Then
            Try
                Dim server As New Server

                server.ConnectionContext.ServerInstance = cmb_Server.Text.Trim

                server.ConnectionContext.ConnectTimeout = 90

                If rb_specific.Checked Then
                    server.ConnectionContext.LoginSecure = False
                    server.ConnectionContext.Login = txt_username.Text.Trim
                    server.ConnectionContext.Password = txt_password.Text.Trim
                End If

                If rb_winint.Checked Then
                    server.ConnectionContext.LoginSecure = True
                End If

                server.ConnectionContext.DatabaseName = cmb_DB.SelectedItem.ToString()

                con.ConnectionString = server.ConnectionContext.ConnectionString
                con.Open()
                con.Close()


                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Method to get Server list
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetServerList() As DataTable
        Dim Sname As String = System.Environment.MachineName
        ' SqlDataSourceEnumerator returns a table with ServerName, InstanceName, IsClustered and
        ' Version columns for the instances that answered the network query, so the list can be
        ' incomplete.
        Dim dt As DataTable = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
        Return dt
    End Function

    ''' <summary>
    ''' Both branches do nothing, so leaving the password box has no effect.
    ''' </summary>
    Private Sub txt_password_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_password.Leave
        If cmb_Server.Text.Trim = "" OrElse txt_username.Text.Trim = "" Then
            Exit Sub
        Else

        End If
    End Sub

    Private Sub cmb_DB_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_DB.Enter
        Try
            ' The list is rebuilt on every entry, so a change of server or credentials shows up
            ' the next time the combo is entered.
            cmb_DB.Properties.Items.Clear()
            Fill_Database_Combo()
        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
