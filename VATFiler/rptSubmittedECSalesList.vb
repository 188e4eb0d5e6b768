' Shows a grid of submitted EC sales lists and lets the user export, print, refresh or open the
' XML stored for a row. The clsReports object supplies the rows through LoadData, on load and on
' refresh, and is disposed when the form closes. The toolbar buttons only forward to the bar
' items, so each action has a single handler. The two XML viewers write the focused row's stored
' bytes to the temp folder and open that file with the program the system associates with .xml.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports System.IO
Imports System.Windows.Forms
Imports VATFiler.OnlineVATReturn.BIZ
Public Class rptSubmittedECSalesList

#Region "Variable declaration"

    ''' <summary>
    ''' Lives as long as the form: it feeds the grid in LoadData and is disposed in FormClosing.
    ''' </summary>
    Dim objrpt As New clsReports

#End Region

#Region "Form closing"
    ''' <summary>
    ''' Clears the shared UIHelper reference before closing, then resets the main window caption
    ''' once this report is gone.
    ''' </summary>
    Private Sub CloseForm()
        UIHelper.ECSalesListReport = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    Private Sub BarbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnExit.ItemClick
        CloseForm()
    End Sub

    Private Sub rptSubmittedECSalesList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' An error here is shown but does not cancel the close, because e.Cancel is never set.
            objrpt.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Load data"
    ''' <summary>
    ''' Rebinds the grid to a fresh result each time it runs, replacing whatever rows were shown.
    ''' Errors go to the caller, and both callers show them in a message box.
    ''' </summary>
    Private Sub LoadData()
        Try
            Me.grdEC.DataSource = objrpt.GetECSalesSubmittedReport
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region

#Region "Form Load"
    Private Sub rptSubmittedECSalesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Button"

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Each button triggers its matching bar item, so the button and the toolbar run the same
        ' handler.
        BarbtnRefresh.PerformClick()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub btnnViewXMl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnViewXMl.Click
        BarbtnViewXml.PerformClick()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Opens the export submenu rather than exporting directly, so the user still picks a
        ' format there.
        BarSubExportOptions.PerformClick()
    End Sub
#End Region

#Region "Export options"

    Private Sub BarExportExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        ' The four export handlers differ only in filter text and export call, so a change to one
        ' likely belongs in all four.
        Dim frm As New frmSaveFileDialog
        Try
            ' The filter is set, and the chosen path read back, on frmSaveFileDialog itself rather
            ' than on frm, so the dialog must pass its result through those members.
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim tempFile As String = frmSaveFileDialog.filePath
            ' An empty path means no file was chosen, so nothing is written and no success message
            ' appears.
            If tempFile <> "" Then
                ' Exports the grid view, so the file holds the rows and columns as currently
                ' shown.
                Me.gvEC.ExportToXls(tempFile)
                Dim msg As String = "Data successfully saved."
                XtraMessageBox.Show(msg, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Finally still runs after Exit Sub, so the dialog is disposed on this path too.
            Exit Sub
        Finally
            ' Runs whether or not the export succeeded, releasing the dialog created at the top of
            ' the handler.
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarExportHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Html Files|*.html"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim tempFile As String = frmSaveFileDialog.filePath
            If tempFile <> "" Then
                Me.gvEC.ExportToHtml(tempFile)
                Dim msg As String = "Data successfully saved."
                XtraMessageBox.Show(msg, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportPDF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim tempFile As String = frmSaveFileDialog.filePath
            If tempFile <> "" Then
                Me.gvEC.ExportToPdf(tempFile)
                Dim msg As String = "Data successfully saved."
                XtraMessageBox.Show(msg, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarExportRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim tempFile As String = frmSaveFileDialog.filePath
            If tempFile <> "" Then
                Me.gvEC.ExportToRtf(tempFile)
                Dim msg As String = "Data successfully saved."
                XtraMessageBox.Show(msg, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub


    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarPrintPreview.ItemClick
        Try
            ' Previews the whole grid control, not only the focused row.
            grdEC.ShowPrintPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "View Submitted XML"

    Private Sub BarbtnViewXml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewXml.ItemClick
        Try
            Dim b As Byte()
            Dim fileName As String
            Dim outFile As FileStream
            Dim myProcess As ProcessStartInfo
            Try
                ' Needs at least one row and a focused row handle that is not negative; a negative
                ' handle, such as a group row, makes the click do nothing.
                If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then
                    ' Rows whose stored submission is Nothing or DBNull are skipped without any
                    ' message.
                    If gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cSubmitXML") IsNot Nothing Then
                        If (gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cSubmitXML") IsNot DBNull.Value) Then
                            b = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cSubmitXML")
                            ' The name is built from the company name and schedule title, for
                            ' example "Acme" and "Q1" give "Acme-Q1", which passes through
                            ' SafeFileName before ".xml" is appended.
                            fileName = SafeFileName(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cAgentCompanyName") & "-" & gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                            ' A zero-length array writes no file and opens nothing.
                            If b.Length > 0 Then
                                ' File.Create replaces any existing file of the same name, so
                                ' viewing the same row again overwrites the earlier copy. The
                                ' buffer size is set to the data length.
                                outFile = File.Create(Path.GetTempPath() + "\" + fileName, b.Length, FileOptions.None)
                                outFile.Write(b, 0, b.Length)
                                ' The stream is closed before the file is opened, so the viewer
                                ' gets a complete file.
                                outFile.Close()
                                outFile = Nothing
                                myProcess = New ProcessStartInfo(Path.GetTempPath() + "\" + fileName)
                                ' Opens the file with the program associated with its extension,
                                ' not inside this application.
                                Process.Start(myProcess)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
        End Try
    End Sub

#End Region

#Region "View Acknowledgment XML"
    ''' <summary>
    ''' Works like the submission viewer but reads the cVatXML column and prefixes "Ack-", so both
    ''' XML files for one row can sit in the temp folder at once.
    ''' </summary>
    Private Sub BarbtnViewAck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewAck.ItemClick
        Try
            Dim b As Byte()
            Dim fileName As String
            Dim outFile As FileStream
            Dim myProcess As ProcessStartInfo
            Try
                If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then
                    If gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cVatXML") IsNot Nothing Then
                        If (gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cVatXML") IsNot DBNull.Value) Then
                            b = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cVatXML")
                            ' For example "Acme" and "Q1" give "Ack-Acme-Q1" before SafeFileName
                            ' and the ".xml" suffix.
                            fileName = SafeFileName("Ack-" & gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cAgentCompanyName") & "-" & gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                            If b.Length > 0 Then
                                outFile = File.Create(Path.GetTempPath() + "\" + fileName, b.Length, FileOptions.None)
                                outFile.Write(b, 0, b.Length)
                                outFile.Close()
                                outFile = Nothing
                                myProcess = New ProcessStartInfo(Path.GetTempPath() + "\" + fileName)
                                Process.Start(myProcess)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
        End Try
    End Sub
#End Region

#Region "Refresh form"
    Private Sub BarbtnRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnRefresh.ItemClick
        Try
            ' Re-queries through the same path as form load, so the grid shows any submissions
            ' added since the form opened.
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
