' Lists company linking records in a grid and lets the user add, edit or delete them, with toolbar
' items and buttons routed to the same AddLink, EditLink, DeleteLink and Closeform routines. Add
' and edit open frmLinkCompanyMaster modally after setting IsNewLinking, plus LinkRecord for
' edits, and reload the grid through LoadLink once the dialog returns. Deletion asks for
' confirmation, passes the focused row's PK_CompanyLinkingID to UnLinkCompany and reloads only
' when that call returns True. Closing clears the UIHelper.ManageLinkCompany reference and resets
' the main form's caption.
#Region "Imports"

Imports DevExpress
Imports DevExpress.XtraEditors


#End Region
Public Class frmManageLinkCompany

#Region "Declarations"

    ''' <summary>
    ''' Supplies the grid's table and performs the unlink, so every load and delete goes through
    ''' this one instance.
    ''' </summary>
    Private objManageLinking As New clsManageCompany
    ''' <summary>
    ''' Replaced on each successful LoadLink and bound directly as the grid's data source.
    ''' </summary>
    Dim dtLink As DataTable = Nothing

#End Region

#Region "Events"

#Region "Exit Event"
    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        Closeform()
    End Sub
#End Region

#Region "Closeform"
    Private Sub Closeform()
        ' Clears the shared UIHelper reference to this form before it closes.
        OnlineVATReturn.BIZ.UIHelper.ManageLinkCompany = Nothing
        Me.Close()
        OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub
#End Region

#Region "Edit A Link Company Record"

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditLink()
    End Sub

#End Region

#Region "Add New Link records"
    Private Sub barbtnAddLink_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddLink.ItemClick
        AddLink()
    End Sub
#End Region

#Region "Edit Link Record"
    Private Sub barbtnEditLink_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEditLink.ItemClick
        EditLink()
    End Sub
#End Region

#Region "Delete Link Record"
    Private Sub barnbtnDeleteLink_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barnbtnDeleteLink.ItemClick
        DeleteLink()
    End Sub
#End Region

#Region "Button Events"
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddLink()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteLink()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Closeform()
    End Sub
#End Region

#End Region

#Region "Functions"

#Region "Add Links"
    Private Sub AddLink()
        Dim frmLinkCompany As New frmLinkCompanyMaster
        frmLinkCompany.IsNewLinking = True
        frmLinkCompany.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' before the grid is refreshed to show any saved change.
        frmLinkCompany.Dispose()
        LoadLink()
    End Sub
#End Region

#Region "Edit A Link Company Record"
    Private Sub EditLink()
        Dim drLink As DataRow
        ' Requires at least one row and a focused row handle of zero or more, since a negative
        ' handle does not identify a data row that GetDataRow can return.
        If (gvLink.RowCount > 0 And gvLink.FocusedRowHandle >= 0) Then
            drLink = gvLink.GetDataRow(gvLink.FocusedRowHandle)
            Dim frmLinkCompany As New frmLinkCompanyMaster
            frmLinkCompany.LinkRecord = drLink
            frmLinkCompany.IsNewLinking = False
            frmLinkCompany.ShowDialog()
            frmLinkCompany.Dispose()
            LoadLink()
        Else
            XtraMessageBox.Show("No record present to edit link.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub
#End Region

#Region "Delete A Link Company Record"
    Private Sub DeleteLink()
        If (gvLink.RowCount > 0 And gvLink.FocusedRowHandle >= 0) Then
            Dim drLink As DataRow
            If XtraMessageBox.Show("Do you want to delete selected record?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                drLink = gvLink.GetDataRow(gvLink.FocusedRowHandle)
                ' The key column is converted with CInt; when UnLinkCompany returns False, the
                ' grid is not reloaded and no message is shown.
                If objManageLinking.UnLinkCompany(CInt(drLink("PK_CompanyLinkingID"))) Then
                    LoadLink()
                    XtraMessageBox.Show("Record deleted successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Else
            XtraMessageBox.Show("Please select record to delete.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

#Region "Load Link"
    Private Sub LoadLink()
        Try
            ' If loading throws, the message is shown and the grid keeps its previous data source.
            dtLink = objManageLinking.LoadLinking()
            grdLink.DataSource = dtLink
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Page Load"
    Private Sub frmManageLinkCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadLink()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try


    End Sub
#End Region

End Class
