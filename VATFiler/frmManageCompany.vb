' Lists companies in a grid and lets the user add, edit or delete them and view an audit log.
' LoadData fetches the rows through objCompany and binds them to grdCompany. Add and edit open a
' modal frmCompanyMaster, then reload the grid and refocus the row that was selected. Hidden
' buttons forward their clicks to the matching bar items, so both paths run the same handlers.
' CloseForm clears the shared UIHelper reference, and FormClosing disposes objCompany.
Imports DevExpress
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManageCompany

    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

    Dim dtCompany As New DataTable
    Dim objCompany As New clsManageCompany
    ''' <summary>
    ''' Holds the focused row handle from before a dialog opens. After the reload it is restored by
    ''' position, so focus lands on whatever row now sits at that index.
    ''' </summary>
    Dim intOldRowHandle As Integer

#End Region

#Region "Form Load Event"

    Private Sub frmManageCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Call LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Bar Button Item Code"

    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick

        CloseForm()

    End Sub

    Private Sub barbtnAddCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddCompany.ItemClick

        Try
            ' Adding is allowed only while the count is below MaxCompanies. For example, with
            ' MaxCompanies 5 and five companies, 5 > 5 is false, so the licence message is shown
            ' instead.
            If MaxCompanies > GetNumberOfCompanies() Then
                intOldRowHandle = gvCompany.FocusedRowHandle
                Dim frmCompany As New frmCompanyMaster

                ' Add passes ID 0, whereas edit passes the focused row's PK_CompanyID.
                frmCompany.CompanyID = 0
                frmCompany.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here explicitly.
                frmCompany.Dispose()

                ' Rebinding the grid resets its focus, which is why the saved handle is reapplied
                ' afterwards.
                LoadData()
                If intOldRowHandle >= 0 Then
                    gvCompany.FocusedRowHandle = intOldRowHandle
                End If
            Else
                MsgBox("You cannot exceed the number of licenced companies." & vbCrLf & vbCrLf & "You are licenced for " & MaxCompanies & " companies.", MsgBoxStyle.Critical, "Licencing Error")
            End If


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub barbtnEditCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEditCompany.ItemClick

        Try
            ' Both conditions must hold, and And evaluates both. A negative FocusedRowHandle means
            ' no data row is focused, so nothing can be edited.
            If gvCompany.RowCount > 0 And gvCompany.FocusedRowHandle >= 0 Then
                intOldRowHandle = gvCompany.FocusedRowHandle
                Dim frmCompany As New frmCompanyMaster

                frmCompany.CompanyID = CInt(gvCompany.GetRowCellValue(gvCompany.FocusedRowHandle, "PK_CompanyID"))
                frmCompany.ShowDialog()
                frmCompany.Dispose()

                LoadData()
                If intOldRowHandle >= 0 Then
                    gvCompany.FocusedRowHandle = intOldRowHandle
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to edit.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub barbtnDeleteCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarBtnDeleteCompany.ItemClick

        Try
            If gvCompany.RowCount > 0 And gvCompany.FocusedRowHandle >= 0 Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete selected record?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A False result is reported as the company being in use. The grid is reloaded
                    ' on both outcomes.
                    If objCompany.DeleteCompany(CInt(gvCompany.GetRowCellValue(gvCompany.FocusedRowHandle, "PK_CompanyID"))) = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Cannot delete record since it is in use.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        LoadData()
                    Else
                        ' Reloading first lets the removed row disappear before the confirmation
                        ' appears.
                        LoadData()
                        DevExpress.XtraEditors.XtraMessageBox.Show("Record deleted successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to delete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region


    Private Sub gvCompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvCompany.DoubleClick
        Try
            ' Reuses the edit handler, which ignores sender and e, so passing Nothing is harmless.
            Call barbtnEditCompany_ItemClick(Nothing, Nothing)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub frmManageCompany_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Runs on every close path, including CloseForm and the window's own close button.
            objCompany.Dispose()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CloseForm()
        Try
            ' Clears the shared form reference before closing, then resets the main window caption
            ' to the default title.
            UIHelper.ManageCompany = Nothing
            Me.Close()

            UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadData()
        Try
            ' Each call replaces dtCompany with the returned table and rebinds the grid. Errors
            ' are rethrown to the calling handler, which shows the message.
            dtCompany = objCompany.GetCompanies(0)
            grdCompany.DataSource = dtCompany

            Exit Sub
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnHiddenEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenEdit.Click
        ' The hidden buttons route through PerformClick so that the bar item's handler and its
        ' checks run unchanged.
        barbtnEditCompany.PerformClick()
    End Sub

    Private Sub btnHiddenDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenDelete.Click
        BarBtnDeleteCompany.PerformClick()
    End Sub

    Private Sub btnHiddenAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenAdd.Click
        barbtnAddCompany.PerformClick()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenExit.Click
        ' Shares CloseForm with the Exit bar item.
        CloseForm()
    End Sub


    Private Sub BarbtnAuditLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnAuditLog.ItemClick
        Try
            ' The audit dialog triggers no reload, so the saved handle only re-asserts the focus
            ' after the dialog closes.
            intOldRowHandle = gvCompany.FocusedRowHandle
            Dim frmAudit As New frmCompanyAudit
            ' Centres the audit window over this form.
            frmAudit.StartPosition = FormStartPosition.CenterParent
            frmAudit.ShowDialog()
            If intOldRowHandle >= 0 Then
                gvCompany.FocusedRowHandle = intOldRowHandle
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnHiddenAuditLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHiddenAuditLog.Click
        ' Forwards to the audit log bar item, like the other hidden buttons.
        BarbtnAuditLog.PerformClick()
    End Sub
End Class
