' Shows the audit records of one VAT return in a DevExpress grid and lets the user refresh,
' print-preview or export them. Callers must set VATReturnID before the form loads, because Load
' and the Refresh button both call LoadData, which passes that ID to clsSubmitVatReturn and binds
' the returned table to the grid. Each export item opens frmSaveFileDialog, writes the grid view
' to the chosen path and reports success. Closing the form disposes the objSubmitVAT instance that
' every load has used.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Public Class frmSubmitVATAudit

#Region "Variable Declaration"

    ''' <summary>
    ''' Holds the table from the most recent LoadData call, which replaces it rather than merging
    ''' into it.
    ''' </summary>
    Dim dTableVatReturnAudit As DataTable
    ''' <summary>
    ''' Created with the form and disposed in FormClosing, so one instance serves the first load and
    ''' every refresh.
    ''' </summary>
    Dim objSubmitVAT As New clsSubmitVatReturn
    ''' <summary>
    ''' Stays 0 until VATReturnID is set, and the audit query uses whatever value it holds when
    ''' LoadData runs.
    ''' </summary>
    Private _intVATReturnID As Integer

#End Region

#Region "Properties"

    Public Property VATReturnID() As Integer
        Get
            Return _intVATReturnID
        End Get
        Set(ByVal value As Integer)
            _intVATReturnID = value
        End Set
    End Property

#End Region

#Region "Form Level Events"

    ''' <summary>
    ''' Any exception from disposing is swallowed so that closing the form is never interrupted.
    ''' </summary>
    Private Sub frmSubmitVATAudit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            objSubmitVAT.Dispose()
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub frmSubmitVATAudit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' LoadData rethrows its errors, so a failed fetch shows a message here and the form
            ' opens without bound data.
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Form Controls Events"

    ' Events for exit button on tool bar
    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        Me.Close()
    End Sub

    ' Events for Refresh button on tool bar
    Private Sub barbtnRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnRefresh.ItemClick
        Try
            ' Re-runs the same fetch with the current VATReturnID and replaces the grid's data
            ' source.
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ' Default Exit Button
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Goes through the toolbar exit item so that both exit controls take the same close path.
        barbtnExit.PerformClick()
    End Sub

    ' Export data to excel
    Private Sub BarExportExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        ' The instance is positioned, shown and disposed, but the filter and chosen path are set
        ' and read through frmSaveFileDialog itself rather than through objDialogSave.
        Dim objDialogSave As New frmSaveFileDialog
        Try
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            objDialogSave.StartPosition = FormStartPosition.CenterParent
            objDialogSave.ShowDialog()
            Dim strFile As String = frmSaveFileDialog.filePath
            ' An empty path means no file was chosen, so nothing is written and no success message
            ' is shown.
            If strFile <> "" Then
                ' Exports from the grid view rather than from the DataTable, so the file follows
                ' what the view currently displays.
                gvVATReturn.ExportToXls(strFile)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether the export succeeded, failed or was cancelled, so the dialog is always
            ' released.
            objDialogSave.Dispose()
        End Try
    End Sub

    ' Export data to html
    Private Sub BarExportHTML_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barExportHTML.ItemClick
        Dim objDialogSave As New frmSaveFileDialog
        Try
            ' Same steps as the Excel export; only the filter and the export call differ.
            frmSaveFileDialog.Filter = "Html Files|*.html"
            objDialogSave.StartPosition = FormStartPosition.CenterParent
            objDialogSave.ShowDialog()
            Dim strFile As String = frmSaveFileDialog.filePath
            If strFile <> "" Then
                gvVATReturn.ExportToHtml(strFile)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            objDialogSave.Dispose()
        End Try
    End Sub

    ' Export data to PDF 
    Private Sub BarExportPDF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportPDF.ItemClick
        Dim objDialogSave As New frmSaveFileDialog
        Try
            ' Same steps as the Excel export, writing a PDF from the grid view.
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            objDialogSave.StartPosition = FormStartPosition.CenterParent
            objDialogSave.ShowDialog()
            Dim strFile As String = frmSaveFileDialog.filePath
            If strFile <> "" Then
                gvVATReturn.ExportToPdf(strFile)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            objDialogSave.Dispose()
        End Try
    End Sub

    ' Export to RTF
    Private Sub BarExportRTF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim objDialogSave As New frmSaveFileDialog
        Try
            ' Same steps as the Excel export, writing an RTF file from the grid view.
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            objDialogSave.StartPosition = FormStartPosition.CenterParent
            objDialogSave.ShowDialog()
            Dim strFile As String = frmSaveFileDialog.filePath
            If strFile <> "" Then
                gvVATReturn.ExportToRtf(strFile)
                XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            objDialogSave.Dispose()
        End Try
    End Sub

    ' Events for Print Preview on tool bar
    Private Sub BarPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarPrintPreview.ItemClick
        Try
            ' Previews the grid control that hosts gvVATReturn.
            gvVATReturn.GridControl.ShowPrintPreview()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Form Function"

    Private Sub LoadData()
        Try
            ' The grid is bound only after this fetch succeeds, so a failure leaves the previous
            ' data source in place.
            dTableVatReturnAudit = objSubmitVAT.GetAuditRecords(_intVATReturnID)
            grdVATReturn.DataSource = dTableVatReturnAudit
        Catch ex As Exception
            ' Passes the error to Load or Refresh, which display it to the user.
            Throw ex
        End Try
    End Sub

#End Region

End Class
