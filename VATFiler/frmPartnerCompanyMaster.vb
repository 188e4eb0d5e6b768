' Registers a companion COM library when the form opens, then lets the user choose a company
' folder, test it and save it as a partner company. Save starts disabled and is enabled only by a
' successful test connection. Any edit to the path turns Save off again, so only a path that
' passed the test can be saved. The test first requires an ACCBATCH.DAT file in the folder, then
' connects through the shared clsManagePartnerCompany instance and fills the name and data path
' from global values. Saving re-validates the path, stores it and closes the form.
Imports DevExpress.XtraEditors
Imports System.IO
Public Class frmPartnerCompanyMaster

    Dim objManageCompany As New clsManagePartnerCompany

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim objFileBrowse As New FolderBrowserDialog
            ' The dialog result is not checked; a cancelled dialog leaves SelectedPath empty,
            ' which clears the path box and, through TextChanged, disables Save.
            objFileBrowse.ShowDialog()
            Me.Cursor = Cursors.WaitCursor
            txtCompanyPath.Text = objFileBrowse.SelectedPath.Trim
            Me.Cursor = Cursors.Default
        Catch
        End Try
    End Sub
    Private Function checkValidation() As Boolean
        If txtCompanyPath.Text.Trim = String.Empty Then
            XtraMessageBox.Show("Select pastel partner company path.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' CheckDuplicatePartnerCompany returns False when the path is already stored, so False
        ' here means a duplicate.
        If objManageCompany.CheckDuplicatePartnerCompany(txtCompanyPath.Text.Trim) = False Then
            XtraMessageBox.Show("Company already present.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveCompany()
    End Sub
    Private Sub SaveCompany()
        Try
            If checkValidation() = True Then
                ' Each apostrophe is doubled before saving, so a name such as O'Neil is passed as
                ' O''Neil.
                If objManageCompany.SavePartnerCompany(True, txtCompanyPath.Text.Trim.Replace("'", "''"), txtCompanyName.Text.Trim.Replace("'", "''"), txtDataPath.Text.Trim.Replace("'", "''"), 1, _pervasiveConnectionString) = True Then
                    XtraMessageBox.Show("Company sucessfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtCompanyPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyPath.TextChanged
        ' Any change to the path invalidates the last successful test, so the user must test again
        ' before Save is enabled.
        btnSave.Enabled = False

    End Sub

    Private Sub frmPartnerCompanyMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnSave.Enabled = False
        Try
            ' Builds the argument for regsvr32 from the application's startup folder, so DTO2.dll
            ' is expected beside the executable.
            Dim regSvrPath As String = Chr(34) + Application.StartupPath + "\DTO2.dll"
            ' The /s switch makes regsvr32 run silently, without its own success or failure
            ' dialogs.
            Dim sbArguments As String = "/s " + regSvrPath
            Dim processRunning As New Process
            With processRunning
                .StartInfo.FileName = "regsvr32.exe"
                .StartInfo.Arguments = sbArguments
                .StartInfo.UseShellExecute = False
                .StartInfo.CreateNoWindow = True
                .StartInfo.RedirectStandardOutput = True
                .Start()
                ' Blocks the load until registration finishes, so the library is registered before
                ' Test Connection can use it.
                .WaitForExit()
                .Close()
            End With
            If _DebugMode = True Then XtraMessageBox.Show("Reg Process Complete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            If _DebugMode = True Then
                XtraMessageBox.Show(ex.StackTrace, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If _DebugMode = True Then XtraMessageBox.Show("Reg Process failed.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try
    End Sub

    Private Function CheckValidPartnerCompany(ByVal companyPath As String) As Boolean
        Try
            Dim dirInfo As New IO.DirectoryInfo(companyPath)
            ' GetFiles looks only at the top level of the folder, not at subfolders.
            Dim filesInsideDir() As FileInfo = dirInfo.GetFiles
            If filesInsideDir Is Nothing Then
                Return False
            End If
            ' An empty folder cannot be a company folder, so it is rejected before the loop.
            If filesInsideDir.Length <= 0 Then
                Return False
            End If
            For Each fileName As FileInfo In filesInsideDir
                ' The name is upper-cased before comparing, so a file named AccBatch.dat also
                ' matches.
                If StrComp(fileName.Name.ToUpper, "ACCBATCH.DAT") = 0 Then Return True
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return False
        End Try
        Return False
    End Function

    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        Try
            Try
                If _DebugMode = True Then XtraMessageBox.Show("In Test Connection", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If CheckValidPartnerCompany(txtCompanyPath.Text.Trim) = True Then
                    Me.Cursor = Cursors.WaitCursor
                    If _DebugMode = True Then XtraMessageBox.Show("Company Path = " + txtCompanyPath.Text.Trim, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If objManageCompany.ConnectPartnerCompany(txtCompanyPath.Text.Trim, String.Empty, String.Empty) = True Then
                        btnSave.Enabled = True
                        ' These global values are copied into the form only after
                        ' ConnectPartnerCompany returns True.
                        txtCompanyName.Text = _pervasiveCompanyName
                        txtDataPath.Text = _pervasiveDataPath
                        Me.Cursor = Cursors.Default
                        XtraMessageBox.Show("Connection successful.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Me.Cursor = Cursors.Default
                Else
                    XtraMessageBox.Show("Please select valid pastel partner company path.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtCompanyName.Text = String.Empty
                    txtCompanyPath.Text = String.Empty
                    txtDataPath.Text = String.Empty
                    ' Exit Sub still runs the outer Finally, so the cursor is reset.
                    Exit Sub
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, _applicationName)
                If _DebugMode = True Then XtraMessageBox.Show(ex.StackTrace, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Finally
            ' The outer Try/Finally resets the cursor on every path, including exceptions caught
            ' by the inner block.
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
