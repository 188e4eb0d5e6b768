' Lists submitted VAT returns in a DevExpress grid and lets the user reload them, export or print
' the grid, open the focused row's submitted or acknowledgement XML, and open a per-return report.
' The data comes from one clsReports instance that lives as long as the form: LoadData fills
' grdVAT from it on load and on refresh, and the FormClosing handler disposes it. Plain buttons
' forward to bar items through PerformClick, so each action is written once in the bar item's
' handler. Row actions read cells of gvVAT's focused row by column name. Most handlers catch
' exceptions and show the message instead of passing them on.
Imports System.IO
Imports VATFiler.OnlineVATReturn
Public Class rptSubmitedVat

    ''' <summary>
    ''' Created with the form and shared by every LoadData call; it is disposed in FormClosing, so
    ''' it must not be used after the form starts closing.
    ''' </summary>
    Dim objrpt As New clsReports
    Private Sub CloseForm()
        ' Clears the reference BIZ.UIHelper keeps to this report form before closing it. The main
        ' form's caption is reset only after Close returns.
        BIZ.UIHelper.VATSubmissionReport = Nothing
        Me.Close()
        BIZ.UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    ''' <summary>
    ''' Replaces the grid's data source on each call, so a refresh shows a fresh result set rather
    ''' than adding rows. Errors are thrown again so that the Load and Refresh handlers can show
    ''' them in a message box.
    ''' </summary>
    Private Sub LoadData()
        Try
            grdVAT.DataSource = objrpt.GetVATSubmittedReport()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub BarbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnExit.ItemClick
        CloseForm()
    End Sub

    ''' <summary>
    ''' Runs however the form is closed, whether through CloseForm or the window's own close box, so
    ''' the report object is disposed on every path.
    ''' </summary>
    Private Sub rptSubmitedVat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            objrpt.Dispose()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common._applicationName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub rptSubmitedVat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                             Common._applicationName, _
                                                             Windows.Forms.MessageBoxButtons.OK, _
                                                             Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BarbtnRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnRefresh.ItemClick
        Try
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                             Common._applicationName, _
                                                             Windows.Forms.MessageBoxButtons.OK, _
                                                             Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the focused row's submitted XML bytes to a file in the user's temp folder and asks
    ''' the shell to open it. A row with no value, a database null or a zero-length array is skipped
    ''' without any message.
    ''' </summary>
    Private Sub BarbtnViewXml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewXml.ItemClick
        Dim XML() As Byte
        Dim tmeFile As FileStream
        Dim tmeInfo As ProcessStartInfo
        Dim sFilename As String

        Try


            ' A negative focused handle means no data row is focused, for example a group row or
            ' an empty grid.
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then

                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML") IsNot Nothing Then

                    If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML") IsNot System.DBNull.Value Then

                        ' The cell must hold a Byte array. Any other type fails the implicit
                        ' conversion and ends in the Catch block's message box.
                        XML = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cSubmitXML")
                        ' Name example: company "Acme" and schedule "Q1" give "Acme-Q1", which is
                        ' passed through SafeFileName before ".xml" is added. Rows with the same
                        ' company and schedule map to the same file name.
                        sFilename = SafeFileName(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cAgentCompanyName") & "-" & gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cScheduleTitle")) & ".xml"

                        ' Besides skipping empty data, this check keeps the buffer-size argument
                        ' to File.Create above zero, because FileStream rejects a buffer size of
                        ' zero.
                        If XML.Length > 0 Then

                            'write file to temp folder
                            tmeFile = System.IO.File.Create(System.IO.Path.GetTempPath() & "\" & sFilename, XML.Length, FileOptions.None)
                            ' File.Create overwrites any earlier file with this name. The stream
                            ' is closed before the shell opens the file, so the viewing program
                            ' finds it complete and not locked.
                            tmeFile.Write(XML, 0, XML.Length)
                            tmeFile.Close()
                            tmeFile = Nothing

                            tmeInfo = New ProcessStartInfo(System.IO.Path.GetTempPath() & "\" & sFilename)
                            ' Passing only a file path lets the shell open it with whatever
                            ' program is associated with .xml files.
                            System.Diagnostics.Process.Start(tmeInfo)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common.ProductName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        Finally

        End Try
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Raises the bar item's ItemClick, so BarbtnRefresh_ItemClick does the work and shows any
        ' error itself.
        BarbtnRefresh.PerformClick()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub btnnViewXMl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnViewXMl.Click
        BarbtnViewXml.PerformClick()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Sends the export button to the export sub-menu item and not to any single format, so one
        ' of the BarExport handlers below does the actual saving.
        BarSubExportOptions.PerformClick()
    End Sub

    Private Sub BarExportExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        ' The dialog instance is shown modally and disposed in Finally, even when the export
        ' throws.
        Dim frm As New frmSaveFileDialog
        Try

            ' The filter is set on, and the chosen path is read from, frmSaveFileDialog's
            ' type-level (or default-instance) members and not from frm. An empty filePath after
            ' the dialog closes means nothing is exported.
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()

            If frmSaveFileDialog.filePath <> "" Then
                ' Writes the grid view as currently shown, including the user's sorting, filtering
                ' and grouping, and not the raw data source.
                gvVAT.ExportToXls(frmSaveFileDialog.filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common._applicationName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarExportHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim frm As New frmSaveFileDialog
        Try

            ' Same flow as the Excel export, with an HTML filter and the grid's HTML export.
            frmSaveFileDialog.Filter = "Html Files|*.html"
            frm.StartPosition = FormStartPosition.CenterParent

            frm.ShowDialog()

            If frmSaveFileDialog.filePath <> "" Then
                gvVAT.ExportToHtml(frmSaveFileDialog.filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common._applicationName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportPDF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try

            ' Same flow as the Excel export, producing a PDF of the grid view.
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            frm.StartPosition = FormStartPosition.CenterParent

            frm.ShowDialog()

            If frmSaveFileDialog.filePath <> "" Then
                gvVAT.ExportToPdf(frmSaveFileDialog.filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common._applicationName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try

    End Sub

    Private Sub BarExportRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim frm As New frmSaveFileDialog
        Try

            ' Same flow as the Excel export, producing an RTF document of the grid view.
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            frm.StartPosition = FormStartPosition.CenterParent

            frm.ShowDialog()

            If frmSaveFileDialog.filePath <> "" Then
                gvVAT.ExportToRtf(frmSaveFileDialog.filePath)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                              Common._applicationName, _
                                                              Windows.Forms.MessageBoxButtons.OK, _
                                                              Windows.Forms.MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarPrintPreview.ItemClick
        Try
            ' Opens DevExpress's preview window for the grid control, from which the user can
            ' print.
            grdVAT.ShowPrintPreview()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                             Common._applicationName, _
                                                             Windows.Forms.MessageBoxButtons.OK, _
                                                             Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Mirrors the submitted-XML viewer but reads the cVatXML column and prefixes the file name
    ''' with "Ack-". For company "Acme" and schedule "Q1" this gives "Ack-Acme-Q1" before ".xml".
    ''' That keeps it from overwriting the submitted XML of the same row.
    ''' </summary>
    Private Sub BarbtnViewAck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewAck.ItemClick

        Dim XML() As Byte
        Dim tmeFile As FileStream
        Dim tmeInfo As ProcessStartInfo
        Dim sFilename As String

        Try


            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then

                If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cVatXML") IsNot Nothing Then

                    If gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cVatXML") IsNot System.DBNull.Value Then

                        ' As with the submitted XML, anything other than a Byte array fails this
                        ' conversion and is reported by the Catch block.
                        XML = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cVatXML")
                        sFilename = SafeFileName("Ack-" & gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cAgentCompanyName") & "-" & gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "cScheduleTitle")) & ".xml"

                        If XML.Length > 0 Then

                            'write file to temp folder
                            tmeFile = System.IO.File.Create(System.IO.Path.GetTempPath() & "\" & sFilename, XML.Length, FileOptions.None)
                            tmeFile.Write(XML, 0, XML.Length)
                            tmeFile.Close()
                            tmeFile = Nothing

                            tmeInfo = New ProcessStartInfo(System.IO.Path.GetTempPath() & "\" & sFilename)
                            System.Diagnostics.Process.Start(tmeInfo)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                           Common.ProductName, _
                                                           Windows.Forms.MessageBoxButtons.OK, _
                                                           Windows.Forms.MessageBoxIcon.Error)
        Finally

        End Try
    End Sub


    Private Sub btnViewAck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAck.Click
    End Sub

    Private Sub barBtnViewReport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBtnViewReport.ItemClick
        Try
            ' The warning is shown when the handle is negative. A data row handle is passed on to
            ' the report viewer.
            If gvVAT.FocusedRowHandle >= 0 Then
                Dim objRpt As New clsVatSubReportViewer
                ' The row's PK_VatReturnID is converted implicitly to the viewer's id property. A
                ' null or non-numeric value throws and is shown by the Catch block.
                objRpt.iPk_VatSubmittedId = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatReturnID")
                ' GetFocusedRowCellValue reads the same focused row as the handle-based call
                ' above, so the id and the correlation value always come from one record.
                objRpt.strCorrelation = gvVAT.GetFocusedRowCellValue("cCorrelationID")
                ' Both properties must be set before this call, since it is the only point where
                ' the viewer is given the selected return.
                objRpt.ShowVatSubReport()
            Else

                DevExpress.XtraEditors.XtraMessageBox.Show("Please select the record to view its VAT details.", _
                                                                   Common._applicationName, _
                                                                   Windows.Forms.MessageBoxButtons.OK, _
                                                                   Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                             Common.ProductName, _
                                                             Windows.Forms.MessageBoxButtons.OK, _
                                                             Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
End Class
