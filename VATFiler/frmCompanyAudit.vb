' Shows a grid of company audit records, with refresh, close, export and print preview commands.
' On load and on refresh, LoadData fetches a new table from objCompany and binds it to grdCompany.
' Errors surface as message boxes in each handler rather than escaping. Each export opens a fresh
' frmSaveFileDialog, reads the chosen path back from frmSaveFileDialog.filePath, and writes the
' gvCompany view to that path. The shared objCompany is disposed when the form closes.
Imports DevExpress.XtraEditors

Public Class frmCompanyAudit
    ''' <summary>
    ''' Holds the table from the latest LoadData call; each load or refresh replaces it with a new
    ''' table rather than merging rows.
    ''' </summary>
    Dim dtableCompanyAudit As DataTable = New DataTable
    ''' <summary>
    ''' Shared by the load and refresh paths for the form's whole life, and disposed in FormClosing.
    ''' </summary>
    Private objCompany As clsManageCompany = New clsManageCompany

    ''' <summary>
    ''' Method is for closeing the currecnt form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BarbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnExit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Method is for disposing of object
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCompanyAudit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The empty Catch swallows any Dispose failure, so closing the form is never blocked
            ' by it.
            objCompany.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCompanyAudit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' LoadData rethrows, so a failed fetch ends here as an error message while the form
            ' stays open.
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub barbtnRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnRefresh.ItemClick
        Try
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Method is for filling data in grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadData()
        Try
            ' Fetch happens before binding, so if GetAuditRecords throws, the grid keeps whatever
            ' DataSource it had before.
            dtableCompanyAudit = objCompany.GetAuditRecords()
            grdCompany.DataSource = dtableCompanyAudit
        Catch ex As Exception
            ' Rethrowing hands the error to the Load or Refresh handler, which shows the message.
            Throw ex
        End Try
    End Sub

    Private Sub btnHiddenRefresh_Click(sender As Object, e As System.EventArgs) Handles btnHiddenRefresh.Click
        ' Goes through the bar button's click so the hidden button takes the same refresh and
        ' error-display path.
        barbtnRefresh.PerformClick()
    End Sub

    Private Sub btnHiddenExit_Click(sender As System.Object, e As System.EventArgs) Handles btnHiddenExit.Click
        ' Closing here also runs FormClosing, which disposes objCompany.
        Me.Close()
    End Sub

#Region "export data click"
    Private Sub BarExportExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        Dim objSaveFileDialodGlobal As frmSaveFileDialog = New frmSaveFileDialog
        Try
            ' The filter is set on frmSaveFileDialog before the dialog is shown; the local
            ' instance only supplies the position and the modal display.
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            objSaveFileDialodGlobal.StartPosition = FormStartPosition.CenterParent
            objSaveFileDialodGlobal.ShowDialog()

            ' The path is read after ShowDialog returns, from frmSaveFileDialog.filePath rather
            ' than from the local instance.
            Dim strFilePath As String = frmSaveFileDialog.filePath
            ' With an empty path nothing is written and no success message appears.
            If Not strFilePath = "" Then
                Me.gvCompany.ExportToXls(strFilePath)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally disposes the dialog whether the export succeeded, was skipped or threw.
            objSaveFileDialodGlobal.Dispose()
        End Try
    End Sub

    Private Sub BarExportHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim objSaveFileDialodGlobal As frmSaveFileDialog = New frmSaveFileDialog
        Try
            ' Same flow as the Excel export, with an HTML filter and ExportToHtml.
            frmSaveFileDialog.Filter = "Html Files|*.html"
            objSaveFileDialodGlobal.StartPosition = FormStartPosition.CenterParent
            objSaveFileDialodGlobal.ShowDialog()

            Dim strFilePath As String = frmSaveFileDialog.filePath
            If Not strFilePath = "" Then
                Me.gvCompany.ExportToHtml(strFilePath)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objSaveFileDialodGlobal.Dispose()
        End Try
    End Sub

    Private Sub BarExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportPDF.ItemClick
        Dim objSaveFileDialodGlobal As frmSaveFileDialog = New frmSaveFileDialog
        Try
            ' Same flow as the Excel export, with a PDF filter and ExportToPdf.
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            objSaveFileDialodGlobal.StartPosition = FormStartPosition.CenterParent
            objSaveFileDialodGlobal.ShowDialog()

            Dim strFilePath As String = frmSaveFileDialog.filePath
            If Not strFilePath = "" Then
                Me.gvCompany.ExportToPdf(strFilePath)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objSaveFileDialodGlobal.Dispose()
        End Try
    End Sub

    Private Sub BarExportRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim objSaveFileDialodGlobal As frmSaveFileDialog = New frmSaveFileDialog
        Try
            ' Same flow as the Excel export, with an RTF filter and ExportToRtf.
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            objSaveFileDialodGlobal.StartPosition = FormStartPosition.CenterParent
            objSaveFileDialodGlobal.ShowDialog()

            Dim strFilePath As String = frmSaveFileDialog.filePath
            If Not strFilePath = "" Then
                Me.gvCompany.ExportToRtf(strFilePath)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objSaveFileDialodGlobal.Dispose()
        End Try
    End Sub
#End Region

#Region "Show the print preview"
    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarPrintPreview.ItemClick
        Try
            ' Previews through the GridControl that owns gvCompany, so the preview shows the grid
            ' as it is currently bound and displayed.
            Me.gvCompany.GridControl.ShowPrintPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
