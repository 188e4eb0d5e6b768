' Shows a grid of action history rows fetched from clsFileHMRCVAT and lets the user refresh it,
' open a row's stored XML, export the grid or print it. Form load and the refresh button both go
' through LoadData, which replaces the grid's data source with a new table from
' GetActionHistory(0). The one objHistory instance serves every load and is disposed when the form
' closes. The plain buttons forward to the matching bar items through PerformClick, so each action
' has one handler. Each export handler sets a filter on frmSaveFileDialog, shows a dialog, reads
' filePath back from frmSaveFileDialog and exports only when that path is non-empty.
Imports System.IO

Public Class frmActionHistory
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Holds the most recent table from GetActionHistory; each LoadData replaces it rather than
    ''' merging rows.
    ''' </summary>
    Dim dtableActionHistory As New DataTable
    ''' <summary>
    ''' Lives as long as the form and is disposed in FormClosing, so LoadData must not run after the
    ''' form starts closing.
    ''' </summary>
    Dim objHistory As New clsFileHMRCVAT
    Private Sub frmActionHistory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any error from Dispose is swallowed, so a failing cleanup cannot stop the form from
            ' closing.
            objHistory.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmActionHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' LoadData rethrows its errors, so they surface here as a message box instead of
            ' ending the load silently.
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Throws instead of showing a message, which lets both Load and Refresh report failures
    ''' through their own message boxes.
    ''' </summary>
    Private Sub LoadData()
        Try
            dtableActionHistory = objHistory.GetActionHistory(0)
            ' Rebinding the grid to the new table is what makes Refresh show current data.
            grdActionHistory.DataSource = dtableActionHistory
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub BarBtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarBtnExit.ItemClick
        Me.Close()
    End Sub
    Private Sub BarbtnRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnRefresh.ItemClick
        Try
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub BarbtnViewXML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewXML.ItemClick
        Try
            Dim bXML() As Byte
            Dim sFileName As String
            Dim fsXML As FileStream
            Dim pro As ProcessStartInfo
            Try
                ' A negative FocusedRowHandle means no ordinary data row is focused, so nothing is
                ' opened; "And" evaluates both tests.
                If gvActionHistory.RowCount > 0 And gvActionHistory.FocusedRowHandle >= 0 Then
                    If gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML") IsNot Nothing Then
                        ' Nothing and DBNull are both rejected before the cast below, since
                        ' DirectCast of DBNull to Byte() would throw.
                        If gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML") IsNot DBNull.Value Then
                            bXML = DirectCast(gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML"), Byte())
                            ' Company name and schedule title are joined with a hyphen and passed
                            ' through SafeFileName, so "Alpha" and "Q1" give
                            ' SafeFileName("Alpha-Q1") & ".xml".
                            sFileName = SafeFileName(gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cAgentCompanyName") & "-" & gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                            ' An empty array writes no file and opens nothing.
                            If bXML.Length > 0 Then
                                ' File.Create overwrites any temp file of the same name, so
                                ' viewing the same row again reuses that path; the buffer size
                                ' equals the data length.
                                fsXML = File.Create(IO.Path.GetTempPath() & "\" & sFileName, bXML.Length, FileOptions.None)
                                fsXML.Write(bXML, 0, bXML.Length)
                                ' The stream must be closed before Process.Start, or the opening
                                ' program could find the file still locked.
                                fsXML.Close()
                                fsXML = Nothing
                                pro = New ProcessStartInfo(System.IO.Path.GetTempPath() & "\" & sFileName)
                                ' Starting a process with a file path opens the file in whatever
                                ' program the shell has registered for .xml.
                                System.Diagnostics.Process.Start(pro)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' This handler captions its errors with Common.ProductName, where the other
                ' handlers use _applicationName.
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally

        End Try
    End Sub

    Private Sub BarExportExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            ' The filter must be set before ShowDialog so the dialog offers only .xls files.
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim filePath As String = frmSaveFileDialog.filePath
            ' An empty path means no file was chosen, so nothing is exported and no success
            ' message appears.
            If filePath <> "" Then
                grdActionHistory.ExportToXls(filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposed in Finally so the dialog form is released even when the export throws.
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the Excel export exactly; only the filter and ExportToHtml differ.
    ''' </summary>
    Private Sub BarExportHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Html Files|*.html"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim filePath As String = frmSaveFileDialog.filePath
            If filePath <> "" Then
                grdActionHistory.ExportToHtml(filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the Excel export exactly; only the filter and ExportToPdf differ.
    ''' </summary>
    Private Sub BarExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BARExportPDF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim filePath As String = frmSaveFileDialog.filePath
            If filePath <> "" Then
                grdActionHistory.ExportToPdf(filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the Excel export exactly; only the filter and ExportToRtf differ.
    ''' </summary>
    Private Sub BarExportRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
            Dim filePath As String = frmSaveFileDialog.filePath
            If filePath <> "" Then
                grdActionHistory.ExportToRtf(filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barPrintPreview.ItemClick
        Try
            ' Previews whatever the grid currently shows, so it reflects the last load or refresh.
            grdActionHistory.ShowPrintPreview()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Forwarding through PerformClick keeps the closing logic in the bar item's handler alone.
        BarBtnExit.PerformClick()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        BarbtnRefresh.PerformClick()
    End Sub

    Private Sub btnViewXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewXML.Click
        BarbtnViewXML.PerformClick()
    End Sub

    Private Sub btnExportOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportOption.Click

    End Sub
End Class
