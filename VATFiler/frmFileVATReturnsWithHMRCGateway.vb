' Shows a company-filtered grid of VAT return schedules and lets the user view, submit, re-submit
' and status-check returns with the HMRC gateway, print the submission report, or open the stored
' submission XML. LoadData refreshes the grid and the company lookup, and SetFilter then narrows
' the grid's default view to the chosen company. The toolbar item handlers do the work, and the
' plain buttons forward to them through PerformClick. Submission and status checks share the
' static iVatSubmitId, which decides whether the print prompt appears. Most handlers end with
' LoadData(True), so the grid shows the stored state after the action.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Collections.Generic
Imports System.ServiceModel
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmFileVATReturnsWithHMRCGateway
    ''' <summary>
    ''' Backs the grid; each LoadData(True) replaces it, so a row filter is applied to the current
    ''' instance's DefaultView.
    ''' </summary>
    Dim dtableVAT As New DataTable
    ''' <summary>
    ''' Form-wide data access object, disposed in FormClosing; status checks create their own
    ''' instance instead.
    ''' </summary>
    Dim objfileVAT As New clsFileHMRCVAT
    ''' <summary>
    ''' Row handle saved before the modal edit form opens and put back on the grid after it reloads.
    ''' </summary>
    Dim intOldRowHandle As Integer
    ''' <summary>
    ''' Shared across all instances; submission resets it to zero and both submit and status paths
    ''' read it afterwards to decide whether to offer the report.
    ''' </summary>
    Public Shared iVatSubmitId As Integer

    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        CloseForm()
    End Sub

    Private Sub btnActionHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionHistory.Click
        barbtnActionHistory.PerformClick()
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        barbtnProcess.PerformClick()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        barbtnView.PerformClick()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub frmFileVATReturnsWithHMRCGateway_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any disposal failure is swallowed so the form still closes.
            objfileVAT.Dispose()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub frmFileVATReturnsWithHMRCGateway_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' With blnLoadGriddata False, as on form load, the grid is not queried here; the lookup is
    ''' rebound either way. The chosen company ID is read before the lookup's data source is
    ''' replaced and written back only when it is above zero, so a refresh keeps the selection.
    ''' </summary>
    Private Sub LoadData(Optional ByVal blnLoadGriddata As Boolean = False)
        Dim LngCompanyID As Long
        Try
            If blnLoadGriddata Then
                dtableVAT = objfileVAT.GetVatReturnsList()
                grdVAT.DataSource = dtableVAT
            End If
            If lkpCompany.EditValue IsNot Nothing Then LngCompanyID = CLng(lkpCompany.EditValue)
            lkpCompany.Properties.DataSource = objfileVAT.GetCompanies
            If LngCompanyID > 0 Then lkpCompany.EditValue = LngCompanyID
            SetFilter()
        Catch ex As Exception
            ' Rethrown so the calling handler shows the message box.
            Throw ex
        Finally

        End Try
    End Sub

    Private Sub CloseForm()
        ' The shared reference is cleared before Close so the rest of the app no longer treats
        ' this form as open.
        UIHelper.ManageFileReturnWithHMRCGateway = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    ''' <summary>
    ''' A company ID of 5 gives the filter "FK_CompanyID = 5"; no selection, or zero, gives an empty
    ''' filter that shows every row.
    ''' </summary>
    Private Sub SetFilter()
        Try
            If lkpCompany.EditValue IsNot Nothing And lkpCompany.EditValue > 0 Then
                dtableVAT.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
            Else
                dtableVAT.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every gateway action calls this first and stops when it returns False, after the user has
    ''' been warned.
    ''' </summary>
    Private Function CheckConnected() As Boolean
        If My.Computer.Network.IsAvailable Then
            Return True
        Else
            XtraMessageBox.Show("Computer is not connected with network.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
    End Function

    ''' <summary>
    ''' A positive company reloads the grid from storage before filtering it; clearing the lookup
    ''' only removes the filter and keeps the loaded rows.
    ''' </summary>
    Private Sub lkpCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try
            If lkpCompany.EditValue IsNot Nothing Then
                If lkpCompany.EditValue > 0 Then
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

    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Try
            ' Reload first; setting the lookup to Nothing then raises EditValueChanged, whose
            ' Nothing branch clears the filter.
            LoadData(True)
            lkpCompany.EditValue = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub barbtnView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnView.ItemClick
        Try
            ' DevExpress gives group rows and the empty grid negative handles, so only a real data
            ' row passes.
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                ' A null return ID means the schedule has a row but no return details have been
                ' entered yet.
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID") Is DBNull.Value Then
                    XtraMessageBox.Show("VAT return details not submitted for selected schedule.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    intOldRowHandle = gvVAT.FocusedRowHandle
                    With New frmSubmiVAT
                        .VATScheduleID = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID")
                        .IsLinkedToSageCompany = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "IsLinkToSageCompany")
                        .IsNew = False
                        .VATCompanyID = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "FK_CompanyID")
                        ' A stored correlation ID means the return has already gone to the
                        ' gateway; unless its status is "error", the details open read-only so a
                        ' sent return cannot be edited.
                        If objfileVAT.getCorrelationID(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID")).Trim <> String.Empty And gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cStatus").ToString.ToLower <> "error" Then
                            .OpenReadOnly = True
                        End If
                        .ShowDialog()
                        ' Reload after the dialog so edits show, then restore the old position by
                        ' handle index, not by key.
                        LoadData(True)
                        If intOldRowHandle >= 0 Then gvVAT.FocusedRowHandle = intOldRowHandle
                    End With
                End If
            Else
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub barbtnProcess_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnProcess.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Dim dtVAT As New DataTable
        Dim dtCompany As New DataTable
        Dim strExceptionMessage As String
        Dim objVatReportViewer As clsVatSubReportViewer
        Dim objGateWay As New clsHMRC
        Dim strSubmitXML As String
        Dim strCorrelationID As String
        Dim strResponse As String
        Dim strReportTitle As String
        Dim strPeriodID As String
        Dim dteStartDate As Date
        Dim dictString As New Dictionary(Of String, String)
        Dim dictnumeric As New Dictionary(Of String, Double)
        Dim intPK_VatSubmittedId As Integer = 0
        Try
            ' Exit Sub inside Try still runs Finally, so the wait cursor is always reset.
            If CheckConnected() = False Then Exit Sub
            If gvVAT.FocusedRowHandle < 0 Then
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Same sent-and-not-failed test as View: such a row is not submitted again and the
            ' user is offered a status check instead.
            If objfileVAT.getCorrelationID(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID")).Trim <> String.Empty And gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cStatus").ToString.ToLower <> "error" Then
                If XtraMessageBox.Show("VAT returns are submitted for this record," & Chr(13) & Chr(10) & "Do you want to check status ?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    barBtnCheckStatus.PerformClick()
                End If
            Else
                ' A failed earlier submission is re-sent with its existing submitted ID; a first
                ' submission keeps the ID at zero.
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cStatus").ToString.ToLower = "error" Then
                    strExceptionMessage = "Do you want to Re-submit VAT Return for selected record ?"
                    intPK_VatSubmittedId = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSubmittedID").ToString.Trim
                Else
                    strExceptionMessage = "Do you want to submit VAT details for selected record ?"
                End If
                If XtraMessageBox.Show(strExceptionMessage, _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    dtVAT = objfileVAT.GetVATDetails(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID"))
                    dtCompany = objfileVAT.GetCompanyScheduleDetails(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID"))
                    ' Both the VAT figures and the company schedule must have a row; otherwise
                    ' nothing is sent, and the grid is still reloaded below.
                    If dtVAT.Rows.Count > 0 And dtCompany.Rows.Count > 0 Then
                        dictString.Add("HMRCUserName", dtCompany.Rows(0).Item("cHRMCUserName"))
                        dictString.Add("HMRCPassword", dtCompany.Rows(0).Item("cHRMCPassword"))
                        dictString.Add("VATRegNo", dtCompany.Rows(0).Item("cVATRegNo"))
                        ' The period ID is built from the schedule's end date as year, hyphen,
                        ' two-digit month, so an end date in month 3 gives a suffix of "-03" and
                        ' month 11 gives "-11".
                        dteStartDate = dtCompany.Rows(0).Item("dEndDate")
                        strPeriodID = dteStartDate.Year & "-" & dteStartDate.Month.ToString("00")
                        dictString.Add("PeriodID", strPeriodID)
                        dictString.Add("Sender", _logedInAgentName)
                        ' The ten return boxes come from the first VAT detail row and are keyed by
                        ' the names GenerateSubmitXML receives in dictnumeric.
                        dictnumeric.Add("VATDueOnOutputs", dtVAT.Rows(0).Item("fVATDueOutput"))
                        dictnumeric.Add("VATDueOnECAcquisitions", dtVAT.Rows(0).Item("fVATDueEC"))
                        dictnumeric.Add("TotalVAT", dtVAT.Rows(0).Item("fTotalVAT"))
                        dictnumeric.Add("VATReclaimedOnInputs", dtVAT.Rows(0).Item("fInputVATReclaimed"))
                        dictnumeric.Add("NetVAT", dtVAT.Rows(0).Item("fNetVAT"))
                        dictnumeric.Add("NetSalesAndOutputs", dtVAT.Rows(0).Item("fNetSaleOutput"))
                        dictnumeric.Add("NetPurchasesAndInputs", dtVAT.Rows(0).Item("fNetPurchaseInput"))
                        dictnumeric.Add("NetECSupplies", dtVAT.Rows(0).Item("fNetECSupply"))
                        dictnumeric.Add("NetECAcquisitions", dtVAT.Rows(0).Item("fNetECAquisition"))
                        dictnumeric.Add("AASBalancingPayment", dtVAT.Rows(0).Item("fAASBalancePayment"))
                        ' Report title is "Company-Schedule", trimmed; the same form is built
                        ' again for the status check.
                        strReportTitle = gvVAT.GetFocusedRowCellValue("cCompanyName").ToString.Trim & "-" & gvVAT.GetFocusedRowCellValue("cScheduleTitle").ToString.Trim
                        ' Reset before the gateway calls so a value left from an earlier
                        ' submission cannot raise the print prompt; the check below reads whatever
                        ' those calls leave in this shared field.
                        iVatSubmitId = 0
                        strSubmitXML = objGateWay.GenerateSubmitXML(dictString, dictnumeric, strReportTitle)
                        ' The raw gateway response goes to ReadCoRelationID together with the
                        ' return ID, figures, company, title, prior submitted ID and request XML,
                        ' and it hands back the correlation ID used for the report.
                        strResponse = objGateWay.SubmitVATReturn(strSubmitXML)

                        strCorrelationID = objfileVAT.ReadCoRelationID(strResponse, gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID"), dtVAT, dtCompany.Rows(0).Item("PK_CompanyID"), strReportTitle, CStr(intPK_VatSubmittedId), strSubmitXML)

                        If iVatSubmitId > 0 Then
                            If XtraMessageBox.Show("Do you want to print report?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                objVatReportViewer = New clsVatSubReportViewer
                                objVatReportViewer.iPk_VatSubmittedId = iVatSubmitId
                                objVatReportViewer.strCorrelation = strCorrelationID
                                objVatReportViewer.ShowVatSubReport()
                            End If
                        End If

                    End If
                End If
            End If
            ' Runs after every branch, including the status-check redirect, so the grid shows the
            ' latest status.
            LoadData(True)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The gateway object is only released here, not disposed, while the cursor is restored
            ' even after an error.
            objGateWay = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub barBtnCheckStatus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBtnCheckStatus.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Dim strCorrelationId As String
        Dim objVatReportViewer As clsVatSubReportViewer
        ' Own data access instance, separate from the form-wide one and disposed in Finally.
        Dim objFileVATReturn As New clsFileHMRCVAT
        Dim strReportTitle As String
        Try
            If CheckConnected() = False Then Exit Sub
            If gvVAT.FocusedRowHandle >= 0 Then
                strCorrelationId = objFileVATReturn.getCorrelationID(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID"))
                ' An empty correlation ID means the return was never sent, so there is nothing to
                ' poll.
                If strCorrelationId.Trim <> String.Empty Then
                    strReportTitle = gvVAT.GetFocusedRowCellValue("cCompanyName").ToString.Trim & "-" & gvVAT.GetFocusedRowCellValue("cScheduleTitle").ToString.Trim
                    objFileVATReturn.CheckStatusNew(strCorrelationId, gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID"), strReportTitle)
                    ' iVatSubmitId is not reset on this path; the prompt depends on the value in
                    ' the shared field after CheckStatusNew.
                    If iVatSubmitId > 0 Then
                        If XtraMessageBox.Show("Do you want to print report?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            objVatReportViewer = New clsVatSubReportViewer
                            objVatReportViewer.iPk_VatSubmittedId = iVatSubmitId
                            objVatReportViewer.strCorrelation = strCorrelationId
                            objVatReportViewer.ShowVatSubReport()
                        End If
                    End If
                Else
                    XtraMessageBox.Show("VAT details not submitted to HMRC gateway.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                XtraMessageBox.Show("Please select record.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            LoadData(True)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objFileVATReturn.Dispose()
            objFileVATReturn = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub barbtnActionHistory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnActionHistory.ItemClick
        ' Modal history dialog, centred on this form and disposed in Finally whether or not it
        ' opened.
        Dim FrmHistory As New frmActionHistory
        Try
            FrmHistory.StartPosition = FormStartPosition.CenterParent
            FrmHistory.ShowDialog()
        Catch ex As Exception

        Finally
            FrmHistory.Dispose()
        End Try
    End Sub

    Private Sub btnCheckStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckStatus.Click
        barBtnCheckStatus.PerformClick()
    End Sub

    Private Sub rbtnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnOpenFile.Click
        Try
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                ' A blank XMLColumn means no submission XML to show, so nothing happens.
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "XMLColumn").ToString.Trim = "" Then
                    Exit Sub
                End If
                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML") IsNot Nothing Then
                    If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML") IsNot DBNull.Value Then
                        ' The stored submission XML comes back from the grid as raw bytes and is
                        ' written out unchanged.
                        Dim ByteArray() As Byte = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML")

                        ' The file name joins the agent company and schedule title through
                        ' SafeFileName and adds ".xml", so the same row always maps to the same
                        ' temp file.
                        Dim strFileName As String = SafeFileName(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cAgentCompanyName") & "-" & gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                        Try
                            ' Any old copy is deleted first; if that fails, File.Create below
                            ' still truncates an existing file.
                            If System.IO.File.Exists(System.IO.Path.GetTempPath + "\" + strFileName) Then
                                System.IO.File.Delete(System.IO.Path.GetTempPath + "\" + strFileName)
                            End If

                        Catch ei As Exception
                            'Do Nothing
                        End Try
                        ' An empty byte array writes no file and opens nothing.
                        If ByteArray.Length > 0 Then
                            Dim file As System.IO.FileStream = System.IO.File.Create(System.IO.Path.GetTempPath + "\" + strFileName, ByteArray.Length, System.IO.FileOptions.None)
                            file.Write(ByteArray, 0, ByteArray.Length)
                            file.Close()
                            file = Nothing
                            ' The file opens in whatever program the shell associates with ".xml".
                            Dim pro As New System.Diagnostics.ProcessStartInfo(System.IO.Path.GetTempPath + "\" + strFileName)
                            Process.Start(pro)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
