' Lists agent records in a grid and lets the user add, edit or delete them, with each toolbar item
' and its matching button calling the same private routine. BindGrid reloads the table through
' objManageAgents and rebinds the grid; it runs on load and again after each agent dialog closes
' or a delete succeeds, so the grid shows changes made in frmAgentMaster. Edit and delete both act
' on the DataRow behind the focused grid row. Closing clears ManageAgents and puts the main form
' caption back.
Imports VATFiler.OnlineVATReturn.BIZ.UIHelper

Public Class frmManageAgents
    Private objManageAgents As New clsManageAgent
    ''' <summary>
    ''' Holds the most recently loaded table; each BindGrid call replaces it.
    ''' </summary>
    Private dtAgents As DataTable = Nothing

    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        CloseForm()
    End Sub

    ''' <summary>
    ''' Both exit handlers end up here. ManageAgents is cleared before the form closes, and the main
    ''' form caption is reset only after the Close call.
    ''' </summary>
    Private Sub CloseForm()
        ManageAgents = Nothing
        Me.Close()
        frmMainOnlineVAT.lblCaption.Text = "VAT Filer"

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub barbtnAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAdd.ItemClick
        AddNewAgent()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewAgent()
    End Sub

    Private Sub frmManageAgents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BindGrid()
    End Sub

    ''' <summary>
    ''' If loading fails, the exception text is shown and the grid keeps its earlier data source.
    ''' </summary>
    Private Sub BindGrid()
        Try
            dtAgents = objManageAgents.GetAllAgents()
            grdManageAgent.DataSource = dtAgents
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the dialog closes. The grid is then reloaded whether or not anything
    ''' was saved.
    ''' </summary>
    Private Sub AddNewAgent()
        Dim objfrmAgent As New frmAgentMaster
        objfrmAgent.IsNewAgent = True
        objfrmAgent.ShowDialog()
        BindGrid()
    End Sub
    Private Sub EditAgent()
        ' An empty grid and a negative focused handle, which means no data row is focused, both
        ' get the same prompt. Only a real data row reaches GetDataRow.
        If gvManageAgent.RowCount > 0 Then
            If gvManageAgent.FocusedRowHandle >= 0 Then
                Dim dr As DataRow = gvManageAgent.GetDataRow(gvManageAgent.FocusedRowHandle)
                Dim objfrmAgent As New frmAgentMaster
                objfrmAgent.IsNewAgent = False
                ' The dialog receives the grid's own DataRow from dtAgents, not a copy. The reload
                ' afterwards replaces the whole table.
                objfrmAgent.AgentRow = dr
                objfrmAgent.ShowDialog()
                BindGrid()
            Else
                XtraMessageBox.Show("Please select record to modify.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            XtraMessageBox.Show("Please select record to modify.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub DeleteAgent()
        Try
            If gvManageAgent.RowCount > 0 Then
                If gvManageAgent.FocusedRowHandle >= 0 Then
                    Dim dr As DataRow = gvManageAgent.GetDataRow(gvManageAgent.FocusedRowHandle)

                    ' The name is lower-cased and trimmed before comparing. So both "Admin " and
                    ' "SYSADMIN" are blocked from deletion.
                    If dr("cUserName").ToString().ToLower().Trim() <> "admin" And dr("cUserName").ToString().ToLower().Trim() <> "sysadmin" Then
                        If XtraMessageBox.Show("Do you want to delete selected record?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' A False result is reported as the record being in use. The grid is
                            ' reloaded only when the delete succeeds.
                            If objManageAgents.DeleteAgent(Convert.ToInt32(dr("PK_AgentID") _
                                                                           )) Then
                                BindGrid()
                                XtraMessageBox.Show("Record deleted successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                XtraMessageBox.Show("Record cannot deleted since it is used.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    Else
                        XtraMessageBox.Show("You cannot delete system administrator.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    XtraMessageBox.Show("Please select record to delete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                XtraMessageBox.Show("Please select record to delete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub barbtnEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEdit.ItemClick
        EditAgent()
    End Sub

    Private Sub barbtnDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnDelete.ItemClick
        DeleteAgent()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteAgent()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditAgent()
    End Sub

    Private Sub grdManageAgent_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdManageAgent.DoubleClick

    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the same editor as the Edit commands.
    ''' </summary>
    Private Sub gvManageAgent_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvManageAgent.DoubleClick
        EditAgent()
    End Sub
End Class
