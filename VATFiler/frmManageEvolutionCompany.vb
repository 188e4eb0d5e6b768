' Lists the stored companies in a grid and lets the user add one, delete one or leave. One
' clsManageEvolutionCompany instance serves the form for its whole life. LoadData refills
' dtCompany and rebinds the grid after every add or delete, so the grid matches the store. The
' plain buttons only forward to the matching bar items, so each action has a single handler.
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManageEvolutionCompany
    ''' <summary>
    ''' Holds the table from the most recent LoadData call, which replaces it.
    ''' </summary>
    Dim dtCompany As DataTable = Nothing
    Dim objManageCompany As New clsManageEvolutionCompany
    Private Sub frmManageEvolutionCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' LoadData rethrows its errors, so a load failure lands in this message box and the
            ' form still shows, with an unbound grid.
            LoadData()


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnAddEvolutionCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddEvolutionCompany.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Dim objfrm As New frmEvolutionCompanyMaster
        Try
            objfrm.StartPosition = FormStartPosition.CenterParent
            objfrm.ShowDialog()
            ' The dialog result is not checked, so the grid is reloaded even when the dialog is
            ' cancelled.
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            objfrm.Dispose()
        End Try
    End Sub
    Private Sub barBtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBtnExit.ItemClick
        CloseForm()
    End Sub
    Private Sub LoadData()
        Try
            ' Any exception passes to the caller, whose handler shows it to the user.
            dtCompany = objManageCompany.GetEvolutionCompanies(0)
            grdCompany.DataSource = dtCompany

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub CloseForm()
        objManageCompany.Dispose()
        ' Clears the shared reference so UIHelper no longer holds this closed instance.
        UIHelper.ManageEvolutionCompany = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"

    End Sub
    Private Sub BarbtnDeleteCompany_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnDeleteCompany.ItemClick
        Try
            ' A negative FocusedRowHandle means no data row is focused, such as in an empty grid.
            If Me.gvCompany.RowCount > 0 And Me.gvCompany.FocusedRowHandle >= 0 Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete selected record?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A False result is reported as the company being in use. The grid is reloaded
                    ' in both outcomes.
                    If objManageCompany.DeleteEvolutionCompany(CInt(Me.gvCompany.GetRowCellValue(Me.gvCompany.FocusedRowHandle, "PK_EvolutionCompanyID"))) = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Cannot delete record since it is in use.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        LoadData()
                        Exit Sub
                    Else
                        LoadData()
                        DevExpress.XtraEditors.XtraMessageBox.Show("Record deleted successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to delete.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Forwarding keeps the close steps only in barBtnExit_ItemClick.
        barBtnExit.PerformClick()
    End Sub
    Private Sub btnAddEvolutionCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEvolutionCompany.Click
        barbtnAddEvolutionCompany.PerformClick()
    End Sub
    Private Sub btnDeleteCOmpany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCOmpany.Click
        BarbtnDeleteCompany.PerformClick()
    End Sub
End Class
