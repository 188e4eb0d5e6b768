' Lists partner companies in a grid and sends toolbar items and their hidden button twins to one
' set of add, edit, delete and close routines. After each add or edit dialog, and after each
' confirmed delete attempt, BindGrid reloads the grid and replaces dtCompany with a fresh table
' from objManageCompany. That business object lives as long as the form and is disposed in
' CloseForm, which also clears the UIHelper reference.
Imports DevExpress.XtraEditors
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManagePartnerCompany
    ''' <summary>
    ''' Holds the table last bound to grdCompany; it stays Nothing if the first load throws.
    ''' </summary>
    Dim dtCompany As DataTable = Nothing
    ''' <summary>
    ''' Shared by loading and deleting for the form's whole life; it must not be used after
    ''' CloseForm disposes it.
    ''' </summary>
    Dim objManageCompany As New clsManagePartnerCompany

    Private Sub frmManagePartnerCompany_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindGrid()
    End Sub

    Private Sub btnAddCompany_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAddCompany.ItemClick
        AddNewCompany()
    End Sub

    Private Sub btnExit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        CloseForm()
    End Sub

    Private Sub btnEditCompany_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEditCompany.ItemClick
        EditCompany()
    End Sub

    Private Sub btnDeleteCompany_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDeleteCompany.ItemClick
        DeleteCompany()
    End Sub

    Private Sub btnHiddenAdd_Click(sender As Object, e As EventArgs) Handles btnHiddenAdd.Click
        AddNewCompany()
    End Sub

    Private Sub btnHiddenDelete_Click(sender As Object, e As EventArgs) Handles btnHiddenDelete.Click
        DeleteCompany()
    End Sub

    Private Sub btnHiddenEdit_Click(sender As Object, e As EventArgs) Handles btnHiddenEdit.Click
        EditCompany()
    End Sub

    Private Sub btnHiddenExit_Click(sender As Object, e As EventArgs) Handles btnHiddenExit.Click
        CloseForm()
    End Sub

    ''' <summary>
    ''' A load failure only shows its message, so the grid keeps whatever data it was bound to
    ''' before.
    ''' </summary>
    Private Sub BindGrid()
        Try
            dtCompany = objManageCompany.GetAllPartnerCompaniese()
            grdCompany.DataSource = dtCompany
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The business object is disposed before the form closes, and the main window caption is reset
    ''' only afterwards.
    ''' </summary>
    Private Sub CloseForm()
        objManageCompany.Dispose()
        UIHelper.ManagePartnerCompany = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    Private Sub AddNewCompany()
        Dim frmNewCompany As New frmPartnerCompanyMaster
        ' ShowDialog blocks until the master form closes, so BindGrid always runs after the
        ' dialog, whether or not anything changed.
        frmNewCompany.ShowDialog()
        frmNewCompany.Dispose()
        BindGrid()
    End Sub

    Private Sub EditCompany()
        ' An empty grid and a focus on a non-data row, such as a group row with a negative handle,
        ' both get the same warning.
        If gvCompany.RowCount > 0 Then
            If gvCompany.FocusedRowHandle >= 0 Then
                Dim drCompany As DataRow = gvCompany.GetDataRow(gvCompany.FocusedRowHandle)
                Dim frmEditCompany As New frmPartnerCompanyMaster
                frmEditCompany.ShowDialog()
                frmEditCompany.Dispose()
                BindGrid()
            Else
                XtraMessageBox.Show("Please select record to modify.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            XtraMessageBox.Show("Please select record to modify.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub DeleteCompany()
        If gvCompany.RowCount > 0 Then
            If gvCompany.FocusedRowHandle >= 0 Then
                ' The row is read only after the user confirms, and Convert.ToInt32 throws if
                ' PK_PartnerCompanyID is DBNull.
                If XtraMessageBox.Show("Do you want to delete selected record?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim drCompany As DataRow = gvCompany.GetDataRow(gvCompany.FocusedRowHandle)
                    ' A False result is reported as the record being in use, and the grid is
                    ' reloaded in both branches.
                    Dim blnResult As Boolean = objManageCompany.DeletePartnerCompany(Convert.ToInt32(drCompany("PK_PartnerCompanyID")))
                    If blnResult Then
                        BindGrid()
                        XtraMessageBox.Show("Record deleted successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        BindGrid()
                        XtraMessageBox.Show("Cannot delete record since it is in use.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                XtraMessageBox.Show("Please select record to delete", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            XtraMessageBox.Show("No record present to delete.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
