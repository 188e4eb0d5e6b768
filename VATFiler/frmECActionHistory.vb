' Shows a grid of action history rows fetched from clsECSaleList.GetActionHistory(0) and lets the
' user refresh it, open the XML stored in the focused row, print-preview it, or export it to
' Excel, HTML, PDF or RTF. LoadData is the one routine that fills the grid, and both the form's
' Load event and the refresh command go through it. The plain buttons forward to the matching
' toolbar items through PerformClick, so each action's real work sits in the bar item handler.
' Handlers catch their own exceptions and report them in a message box instead of letting them
' escape.
Imports System.Windows.Forms
Public Class frmECActionHistory
    ''' <summary>
    ''' Holds the table currently bound to the grid; the empty table created here is replaced on the
    ''' first LoadData call.
    ''' </summary>
    Dim dtableActionHistory As DataTable = New DataTable
    ''' <summary>
    ''' Data object that LoadData reads from; exit and closing set it to Nothing, so loading has to
    ''' happen before either of those.
    ''' </summary>
    Dim objECSalesList As clsECSaleList = New clsECSaleList

    ''' <summary>
    ''' Releases the data object however the form is closed; any exception is swallowed so it cannot
    ''' block the close.
    ''' </summary>
    Private Sub frmActionHistory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            objECSalesList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A failed initial load is shown to the user, and the form still opens because the exception
    ''' stops here.
    ''' </summary>
    Private Sub frmECActionHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call LoadData()
        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches the history and binds the new table as the grid's data source, replacing whatever
    ''' was shown before. It reports nothing itself: exceptions are rethrown so the Load and refresh
    ''' handlers can show their own message.
    ''' </summary>
    Private Sub LoadData()
        Try
            dtableActionHistory = objECSalesList.GetActionHistory(0)
            grdECActionHistory.DataSource = dtableActionHistory
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Clears the data object and then closes, which also raises FormClosing and clears the already
    ''' empty reference a second time.
    ''' </summary>
    Private Sub BarBtnExit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarBtnExit.ItemClick
        Try
            objECSalesList = Nothing
            Me.Close()
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Re-queries and rebinds through LoadData, so the grid shows a fresh table rather than an
    ''' updated copy of the old one.
    ''' </summary>
    Private Sub BarbtnRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnRefresh.ItemClick
        Try
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the focused row's cVatXML bytes to a file in the temp folder and opens that file with
    ''' the program the system links to .xml.
    ''' </summary>
    Private Sub BarbtnViewXML_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarbtnViewXML.ItemClick
        Try
            Try
                Dim strFileName As String
                Dim bytes As Byte()
                Dim fs As System.IO.FileStream
                ' Continues only when the grid has rows and the focused handle is zero or more,
                ' meaning an ordinary data row has the focus.
                If gvActionHistory.RowCount > 0 And gvActionHistory.FocusedRowHandle >= 0 Then
                    ' The cell is rejected both when it is Nothing and when it is DBNull.Value, so
                    ' only a real value reaches the byte array assignment.
                    If Not gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML") Is Nothing Then
                        If Not gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML") Is DBNull.Value Then
                            bytes = gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cVatXML")
                            ' The name is company name, a hyphen and schedule title passed through
                            ' SafeFileName, plus .xml; for example, company X with title Y gives
                            ' X-Y.xml if SafeFileName leaves them unchanged.
                            strFileName = SafeFileName(gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cAgentCompanyName") & "-" & gvActionHistory.GetRowCellValue(gvActionHistory.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                            ' An empty byte array writes no file and opens nothing.
                            If bytes.Length > 0 Then
                                ' File.Create overwrites an earlier file of the same name, so
                                ' viewing the same row again reuses one temp file; the byte count
                                ' is also used as the buffer size.
                                fs = System.IO.File.Create(System.IO.Path.GetTempPath + "\" + strFileName, bytes.Length, System.IO.FileOptions.None)
                                fs.Write(bytes, 0, bytes.Length)
                                fs.Close()
                                fs = Nothing
                                Dim TempFile As System.Diagnostics.ProcessStartInfo
                                TempFile = New System.Diagnostics.ProcessStartInfo(System.IO.Path.GetTempPath + "\" + strFileName)

                                ' Start the main document.
                                System.Diagnostics.Process.Start(TempFile)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
        End Try
    End Sub

    Private Sub BarExportExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportExcel.ItemClick
        Dim frmSaveFileDia As New frmSaveFileDialog()
        Try
            frmSaveFileDialog.Filter = "Excel Files|*.xls"
            frmSaveFileDia.StartPosition = FormStartPosition.CenterParent
            frmSaveFileDia.ShowDialog()
            Dim strFileName As String = frmSaveFileDialog.filePath
            ' An empty path means no file was chosen, so nothing is exported and no success
            ' message appears.
            If strFileName <> "" Then
                grdECActionHistory.ExportToXls(strFileName)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The dialog form is disposed whether the export succeeds, fails or is skipped.
            frmSaveFileDia.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, using an HTML filter and ExportToHtml.
    ''' </summary>
    Private Sub BarExportHTML_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportHTML.ItemClick
        Dim frmSaveFileDia As New frmSaveFileDialog()
        Try
            frmSaveFileDialog.Filter = "Html Files|*.html"
            frmSaveFileDia.StartPosition = FormStartPosition.CenterParent
            frmSaveFileDia.ShowDialog()
            Dim strFileName As String = frmSaveFileDialog.filePath
            If strFileName <> "" Then
                grdECActionHistory.ExportToHtml(strFileName)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frmSaveFileDia.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, using a PDF filter and ExportToPdf.
    ''' </summary>
    Private Sub BarExportPDF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BARExportPDF.ItemClick
        Dim frmSaveFileDia As New frmSaveFileDialog()
        Try
            frmSaveFileDialog.Filter = "Pdf Files|*.pdf"
            frmSaveFileDia.StartPosition = FormStartPosition.CenterParent
            frmSaveFileDia.ShowDialog()
            Dim strFileName As String = frmSaveFileDialog.filePath
            If strFileName <> "" Then
                grdECActionHistory.ExportToPdf(strFileName)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frmSaveFileDia.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, using an RTF filter and ExportToRtf.
    ''' </summary>
    Private Sub BarExportRTF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarExportRTF.ItemClick
        Dim frmSaveFileDia As New frmSaveFileDialog()
        Try
            frmSaveFileDialog.Filter = "Rtf Files|*.rtf"
            frmSaveFileDia.StartPosition = FormStartPosition.CenterParent
            frmSaveFileDia.ShowDialog()
            Dim strFileName As String = frmSaveFileDialog.filePath
            If strFileName <> "" Then
                grdECActionHistory.ExportToRtf(strFileName)
                DevExpress.XtraEditors.XtraMessageBox.Show("Data successfully saved.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frmSaveFileDia.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the grid's print preview, which reflects the grid as it is currently shown.
    ''' </summary>
    Private Sub BarPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barPrintPreview.ItemClick
        Try
            grdECActionHistory.ShowPrintPreview()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each plain button triggers its toolbar item, so the two controls share a single handler and
    ''' behave the same way.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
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
