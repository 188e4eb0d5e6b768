' Lists VAT schedules in a grid and launches the dialogs that submit, view, audit, map or add
' them. The grid is bound to dtableVAT, which LoadData refills from clsSubmitVatReturn; the
' company lookup narrows it through the table's DefaultView.RowFilter. Each dialog action reads
' key columns from the focused grid row and opens a modal form. After the form closes, it reloads
' the data and refocuses the same row position. Panel buttons and the grid double-click forward to
' the bar items with PerformClick, so each action has a single implementation.
Imports VATFiler.OnlineVATReturn.BIZ
Public Class frmManageSubmitVATReturn
    ''' <summary>
    ''' Grid source; LoadData replaces it with a new table, so any row filter must be reapplied
    ''' after every reload.
    ''' </summary>
    Dim dtableVAT As New DataTable
    Dim IsLinkToSageCompany As Boolean = False
    Dim CompanyId As Integer = 0
    ''' <summary>
    ''' Shared business object, disposed and recreated after each submit, and disposed again when
    ''' the form closes.
    ''' </summary>
    Dim objSubmitVAT As New clsSubmitVatReturn
    ''' <summary>
    ''' Focused row handle saved before a dialog opens, so focus can be restored by position after
    ''' the reload, which is not necessarily the same record.
    ''' </summary>
    Dim intOldRowHandle As Integer
    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        CloseForm()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    ''' <summary>
    ''' Opens the submit dialog for the focused schedule. A row with no PK_VatReturnID opens it in
    ''' new mode; otherwise the existing return is edited.
    ''' </summary>
    Private Sub barbtnSumbit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnSumbit.ItemClick
        Try
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                intOldRowHandle = gvVAT.FocusedRowHandle
                'Show Maintain page
                Dim objfrmSumbitVat As New VATFiler.frmSubmiVAT
                objfrmSumbitVat.VATScheduleID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID"), Integer)
                objfrmSumbitVat.IsLinkedToSageCompany = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "IsLinkToSageCompany"), Boolean)
                ' A DBNull return ID means no return has been saved yet for this schedule.
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID") Is DBNull.Value Then
                    objfrmSumbitVat.IsNew = True
                Else
                    objfrmSumbitVat.IsNew = False
                End If
                objfrmSumbitVat.VATCompanyID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "FK_CompanyID"), Integer)
                objfrmSumbitVat.ShowDialog()
                objfrmSumbitVat.Dispose()
                ' Reload so the grid shows whatever the dialog saved.
                LoadData(True)
                If intOldRowHandle >= 0 Then
                    gvVAT.FocusedRowHandle = intOldRowHandle
                End If
            Else
                XtraMessageBox.Show("Please select record to update.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path, including the warning and error paths, so the next call always
            ' gets a fresh business object.
            objSubmitVAT.Dispose()
            objSubmitVAT = New clsSubmitVatReturn
        End Try
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        barbtnSumbit.PerformClick()
    End Sub

    Private Sub frmManageSubmitVATReturn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            objSubmitVAT.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmManageSubmitVATReturn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Passing False leaves the grid empty at startup and fills only the company lookup;
            ' rows appear once a company is picked or Show All is clicked.
            LoadData(False)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the grid table when blnLoadGriddata is True and always rebinds the company lookup,
    ''' then reapplies the company filter. Exceptions are rethrown for the caller to show.
    ''' </summary>
    Private Sub LoadData(ByVal blnLoadGriddata As Boolean)
        Dim lCompany As Long
        Try
            If blnLoadGriddata Then
                dtableVAT = objSubmitVAT.GetVatSchedulesList()
                grdVAT.DataSource = dtableVAT
            End If
            Dim objVATSchedule As New clsManageVATSchedule
            ' Remember the selected company before the lookup's data source is replaced, then
            ' restore it only when it is positive.
            If Not lkpCompany.EditValue Is Nothing Then lCompany = lkpCompany.EditValue
            lkpCompany.Properties.DataSource = objVATSchedule.GetCompanies
            If lCompany > 0 Then lkpCompany.EditValue = lCompany
            objVATSchedule.Dispose()
            ' The table may be new, so its DefaultView carries no filter until SetFilter sets one
            ' again.
            Call SetFilter()
        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Sub
    Private Sub CloseForm()
        ' Clears the shared reference before closing, so the form is not reused after it closes.
        UIHelper.ManageSubmitVATReturn = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub
    ''' <summary>
    ''' Filters by the selected company, e.g. EditValue 7 gives "FK_CompanyID = 7"; otherwise the
    ''' filter is empty and every loaded row shows.
    ''' </summary>
    Private Sub SetFilter()
        Try
            If (Not lkpCompany.EditValue Is Nothing And lkpCompany.EditValue > 0) Then
                dtableVAT.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
            Else
                dtableVAT.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A positive company reloads the grid and filters it; a cleared lookup removes the filter
    ''' without reloading; zero or negative values change nothing.
    ''' </summary>
    Private Sub lkpCompany_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try
            If Not lkpCompany.EditValue Is Nothing Then
                If lkpCompany.EditValue > 0 Then
                    ' LoadData already filters through SetFilter; the next line sets the same
                    ' filter again.
                    LoadData(True)
                    dtableVAT.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
                End If
            Else
                dtableVAT.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reload first, then clear the lookup; clearing raises EditValueChanged, which empties the row
    ''' filter so every schedule is shown.
    ''' </summary>
    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Try
            LoadData(True)
            lkpCompany.EditValue = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Read-only path to the submit dialog. It is allowed only when a return already exists, so
    ''' IsNew is always False here.
    ''' </summary>
    Private Sub barbtnView_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnView.ItemClick
        Try
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID") Is DBNull.Value Then

                    XtraMessageBox.Show("VAT return details not updated for selected schedule.", _applicationName, _
                  MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    intOldRowHandle = gvVAT.FocusedRowHandle
                    Dim objfrmSumbitVat As New VATFiler.frmSubmiVAT
                    objfrmSumbitVat.VATScheduleID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID"), Integer)
                    objfrmSumbitVat.IsLinkedToSageCompany = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "IsLinkToSageCompany"), Boolean)
                    objfrmSumbitVat.IsNew = False
                    objfrmSumbitVat.VATCompanyID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "FK_CompanyID"), Integer)
                    objfrmSumbitVat.ShowDialog()
                    objfrmSumbitVat.Dispose()
                    LoadData(True)
                    If intOldRowHandle >= 0 Then
                        gvVAT.FocusedRowHandle = intOldRowHandle
                    End If
                End If
            Else
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        barbtnView.PerformClick()
    End Sub

    ''' <summary>
    ''' Double-clicking a row behaves like Submit.
    ''' </summary>
    Private Sub gvVAT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvVAT.DoubleClick
        btnSubmit.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the audit history for the focused row's return. Rows without a return ID fall into the
    ''' empty branch and nothing happens. The grid is not reloaded afterwards because the history
    ''' dialog only views data.
    ''' </summary>
    Private Sub BarBtnHistory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarBtnHistory.ItemClick
        Try
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID") Is DBNull.Value Then
                Else
                    intOldRowHandle = gvVAT.FocusedRowHandle
                    Dim objfrmShowVATHistory As New VATFiler.frmSubmitVATAudit
                    objfrmShowVATHistory.StartPosition = FormStartPosition.CenterParent
                    objfrmShowVATHistory.VATReturnID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID"), Integer)
                    objfrmShowVATHistory.ShowDialog()
                    objfrmShowVATHistory.Dispose()
                    If intOldRowHandle >= 0 Then
                        gvVAT.FocusedRowHandle = intOldRowHandle
                    End If
                End If
            Else
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        BarBtnHistory.PerformClick()
    End Sub

    Private Sub barbtnMpping_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnMpping.ItemClick

        Call Mapping()

    End Sub

    Private Sub buttonHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonHistory.Click
        BarBtnHistory.PerformClick()
    End Sub

    Private Sub btnMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapping.Click

        Call Mapping()

    End Sub
    ''' <summary>
    ''' Opens the account mapping dialog for the focused row's company, but only when the row's
    ''' IsLinkToSageCompany flag is True; otherwise it warns and leaves.
    ''' </summary>
    Private Sub Mapping()
        Try
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                IsLinkToSageCompany = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "IsLinkToSageCompany"), Boolean)
                If IsLinkToSageCompany = True Then
                    Dim objfrmMapping As New VATFiler.frmMapping
                    CompanyId = CLng(lkpCompany.EditValue)
                    ' The company comes from the grid row, not the lookup, so this also works when
                    ' no company is selected.
                    objfrmMapping.CompanyID = CType(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "FK_CompanyID"), Integer)
                    objfrmMapping.ShowDialog()
                    objfrmMapping.Dispose()
                Else
                    XtraMessageBox.Show("Company is not linked with Pastel company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnAddSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSchedule.Click
        BarbtnAddVatSchedule.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the schedule master with VATScheduleID 0, which this code uses to ask for a new
    ''' schedule, then reloads the grid and restores focus.
    ''' </summary>
    Private Sub BarbtnAddVatSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnAddVatSchedule.ItemClick
        Dim objfrmScheduleMaster As New frmScheduleMaster
        Try
            intOldRowHandle = gvVAT.FocusedRowHandle
            objfrmScheduleMaster.VATScheduleID = 0
            objfrmScheduleMaster.ShowDialog()
            LoadData(True)
            If intOldRowHandle >= 0 Then
                gvVAT.FocusedRowHandle = intOldRowHandle
            End If

            ' Re-runs the lookup handler to reapply the company filter; with a positive company
            ' this reloads the table a second time.
            Me.lkpCompany_EditValueChanged(Nothing, Nothing)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' In Finally, so the dialog is released even if the reload throws.
            objfrmScheduleMaster.Dispose()
        End Try
    End Sub
End Class
