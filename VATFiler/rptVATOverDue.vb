' Lets the user pick a due date, fetches the overdue VAT report for that date through a clsReports
' instance, shows it in a grid, and exports or prints it. Load sets the date to today, and Find
' checks the date before LoadData binds the grid. Each export handler opens a frmSaveFileDialog,
' reads the chosen path through the class name, and writes the grid view to that path. Closing
' clears the UIHelper reference and resets the main form caption, and the clsReports object is
' disposed in FormClosing.
Imports DevExpress.XtraEditors

Public Class rptVATOverDue
    ''' <summary>
    ''' Report source for the whole life of the form: LoadData reads from it and FormClosing
    ''' disposes it, so it must not be used once the form is closing.
    ''' </summary>
    Private objrpt As New clsReports

    Private Sub rptVATOverDue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any error is only shown, because e.Cancel is never set and the form still closes.
            objrpt.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub rptVATOverDue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Uses today's date with the time part stripped, so Find works at once without the
            ' user picking a date.
            dteDuedate.EditValue = Now.Date
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub CloseForm()
        ' The UIHelper reference is cleared before Close, and Close raises FormClosing, which
        ' disposes objrpt. The caption is reset only after Close returns.
        OnlineVATReturn.BIZ.UIHelper.VATOverdueReport = Nothing
        Me.Close()
        OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    Private Sub LoadData()
        Try

            ' CDate fails on Nothing or DBNull, so callers must check the date first, as btnFind
            ' does. Each call replaces the grid's whole data source.
            grdVAT.DataSource = objrpt.GetVATOverDueReport(CDate(dteDuedate.EditValue))
        Catch ex As Exception
            ' Rethrows so the calling handler shows the message in its own message box.
            Throw ex
        End Try
    End Sub

    Private Sub BarbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnExit.ItemClick
        Try
            CloseForm()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Routes the button through the bar item, so both exits share CloseForm and its error
        ' handling.
        BarbtnExit.PerformClick()
    End Sub

    Private Sub btnExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportOptions.Click
        ' Opens the same export submenu that the bar offers.
        BarSubExportOptions.PerformClick()
    End Sub

    Private Sub BarExportExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        Dim dlgSaveFile As New frmSaveFileDialog
        Try
            dlgSaveFile.Filter = "Excel Files|*.xls"
            dlgSaveFile.StartPosition = FormStartPosition.CenterParent
            dlgSaveFile.ShowDialog()
            ' The path is read through the class name, not through the dlgSaveFile instance. An
            ' empty path means nothing was chosen: nothing is written and no message is shown.
            Dim _pathExport As String = frmSaveFileDialog.filePath
            If _pathExport <> "" Then
                ' Exports from the grid view gvVAT rather than from the data source, so the file
                ' reflects the rows as the view presents them.
                Me.gvVAT.ExportToXls(_pathExport)
                XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposed in Finally, so the dialog is released even when the export throws.
            dlgSaveFile.Dispose()
        End Try
    End Sub

    Private Sub BarExportHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim dlgSaveFile As New frmSaveFileDialog
        Try
            dlgSaveFile.Filter = "Html Files|*.html"
            dlgSaveFile.StartPosition = FormStartPosition.CenterParent
            dlgSaveFile.ShowDialog()
            Dim _pathExport As String = frmSaveFileDialog.filePath
            If _pathExport <> "" Then
                ' Same flow as the Excel export; only the filter and the export call differ.
                Me.gvVAT.ExportToHtml(_pathExport)
                XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dlgSaveFile.Dispose()
        End Try
    End Sub

    Private Sub BarExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportPDF.ItemClick
        Dim dlgSaveFile As New frmSaveFileDialog
        Try
            dlgSaveFile.Filter = "Pdf Files|*.pdf"
            dlgSaveFile.StartPosition = FormStartPosition.CenterParent
            dlgSaveFile.ShowDialog()
            Dim _pathExport As String = frmSaveFileDialog.filePath
            If _pathExport <> "" Then
                ' Same save-path check as the other exports, with PDF output.
                Me.gvVAT.ExportToPdf(_pathExport)
                XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dlgSaveFile.Dispose()
        End Try
    End Sub

    Private Sub BarExportRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim dlgSaveFile As New frmSaveFileDialog
        Try
            dlgSaveFile.Filter = "Rtf Files|*.rtf"
            dlgSaveFile.StartPosition = FormStartPosition.CenterParent
            dlgSaveFile.ShowDialog()
            Dim _pathExport As String = frmSaveFileDialog.filePath
            If _pathExport <> "" Then
                ' Same save-path check as the other exports, with RTF output.
                Me.gvVAT.ExportToRtf(_pathExport)
                XtraMessageBox.Show("Data successfully saved.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dlgSaveFile.Dispose()
        End Try
    End Sub

    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarPrintPreview.ItemClick
        Try
            ' Previews the grid control as it stands, so it shows nothing until Find has loaded
            ' data.
            grdVAT.ShowPrintPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Try
            ' A cleared date editor can hold either Nothing or DBNull, so both get the same
            ' warning and LoadData never receives a value CDate cannot convert.
            If dteDuedate.EditValue IsNot Nothing Then
                If dteDuedate.EditValue IsNot DBNull.Value Then
                    LoadData()
                Else
                    XtraMessageBox.Show("Please select due date.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                XtraMessageBox.Show("Please select due date.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
