' Lists agent-to-company assignments in a grid and lets the user add, edit or delete them. Add and
' edit open frmAssignCompanyToAgentMaster as a modal dialog, then reload the whole list and try to
' refocus the row that had focus before. Delete goes straight to the business object and reloads
' only on success. The plain buttons and the grid double-click route into the toolbar handlers, so
' each action's logic lives in one place, and the single business object lives as long as the form
' and is disposed when it closes.
Imports DevExpress.XtraEditors
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManageAgentsToComapany
    Private dtableAgentCompany As New DataTable
    Private objAgentCompany As New clsManageAgentCompany
    ''' <summary>
    ''' Holds a row handle, not a record key, so after a reload focus returns to the same row
    ''' position.
    ''' </summary>
    Private intOldRowHandle As Integer
#Region "Form Events"

    Private Sub frmManageAgentsToComapany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        CloseForm()
    End Sub
    Private Sub barbtnAddAgent_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddAgent.ItemClick
        Try
            ' Captured before the dialog because LoadData later rebinds the grid to a new table.
            intOldRowHandle = gvAgentCompany.FocusedRowHandle
            Dim objAgentCompany As New frmAssignCompanyToAgentMaster
            ' AgentID 0 here, versus the focused row's FK_AgentID in the edit handler, is what
            ' separates adding from editing.
            objAgentCompany.AgentID = 0
            objAgentCompany.ShowDialog()
            objAgentCompany.Dispose()
            ' The dialog's result is not checked, so the list is reloaded however the dialog was
            ' closed.
            LoadData()
            ' A negative handle means no data row had focus, so there is nothing to restore.
            If intOldRowHandle >= 0 Then gvAgentCompany.FocusedRowHandle = intOldRowHandle
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnEditAgent_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEditAgent.ItemClick
        Try
            ' Requires at least one row and a focused data row; in the XtraGrid, group rows and
            ' the no-focus state have negative handles.
            If gvAgentCompany.RowCount > 0 And gvAgentCompany.FocusedRowHandle >= 0 Then
                intOldRowHandle = gvAgentCompany.FocusedRowHandle
                Dim objAgentCompany As New frmAssignCompanyToAgentMaster
                objAgentCompany.AgentID = gvAgentCompany.GetRowCellValue(gvAgentCompany.FocusedRowHandle, "FK_AgentID")
                objAgentCompany.ShowDialog()
                objAgentCompany.Dispose()
                LoadData()
                If intOldRowHandle >= 0 Then gvAgentCompany.FocusedRowHandle = intOldRowHandle
            Else
                XtraMessageBox.Show("Please select record to edit.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnDeleteAgent_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnDeleteAgent.ItemClick
        Try
            If gvAgentCompany.RowCount > 0 And gvAgentCompany.FocusedRowHandle >= 0 Then
                If XtraMessageBox.Show("Do you want to delete selected record?", _applicationName, MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The grid reloads and the success message shows only when the call returns
                    ' True; any other result passes silently.
                    If objAgentCompany.DeleteAgentCompanies(gvAgentCompany.GetRowCellValue(gvAgentCompany.FocusedRowHandle, "FK_AgentID")) = True Then
                        LoadData()
                        XtraMessageBox.Show("Record deleted successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If

            Else
                XtraMessageBox.Show("Please select record to delete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub gvAgentCompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAgentCompany.DoubleClick
        Try
            ' The edit handler ignores its sender and event arguments, so passing Nothing is
            ' enough.
            barbtnEditAgent_ItemClick(Nothing, Nothing)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frmManageAgentsToComapany_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Runs on every close path, including CloseForm.
            objAgentCompany.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
    Private Sub CloseForm()
        ' The shared reference is cleared first. Close then raises FormClosing, which disposes
        ' objAgentCompany. The main window caption is reset last.
        UIHelper.AssignAgentsToCompany = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub
    Private Sub LoadData()
        Try
            ' Each call replaces the DataTable with a fresh one and rebinds the grid to it.
            dtableAgentCompany = objAgentCompany.GetAgentCompaniesList(0)
            grdAgentCompany.DataSource = dtableAgentCompany
        Catch ex As Exception
            ' Rethrows so the calling event handler's catch block shows the message.
            Throw (ex)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' PerformClick raises the toolbar item's ItemClick, so the button and the toolbar share
        ' one handler.
        barbtnAddAgent.PerformClick()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        barbtnEditAgent.PerformClick()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        barbtnDeleteAgent.PerformClick()
    End Sub
End Class
