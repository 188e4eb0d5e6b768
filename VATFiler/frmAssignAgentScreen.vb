''' <summary>
''' Manage Permissions: for the chosen user, one checked list of screens per module; a checked
''' screen is assigned to the user when saved.
''' </summary>
Public Class frmAssignAgentScreen

    ''' <summary>
    ''' Used for every read and save on this form: agents, modules, agent screens and the rights
    ''' update.
    ''' </summary>
    Private objScreenRights As New clsScreenRights
    ''' <summary>
    ''' Nothing means no user is loaded, and save refuses to run then. Each module's DataView
    ''' filters this one table, so checks written through the views land here, and UpdateRights
    ''' saves it.
    ''' </summary>
    Private dtAgentScreen As DataTable = Nothing

    Private Sub frmAssignAgentScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lkpAgent.Properties.DataSource = objScreenRights.GetAgents()
            lkpAgent.Properties.DisplayMember = "cUserName"
            lkpAgent.Properties.ValueMember = "PK_AgentID"
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A user without rights rows gets one unassigned row per screen first.
    ''' </summary>
    Private Sub lkpAgent_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpAgent.EditValueChanged
        Try
            ' The old groups and table are cleared first, so a cleared selection or a failed load
            ' leaves nothing that save could write.
            flowScreens.Controls.Clear()
            dtAgentScreen = Nothing
            If lkpAgent.EditValue Is Nothing OrElse IsDBNull(lkpAgent.EditValue) Then Return
            ' This must run before GetAgentsScreen, so a new user's rows already exist when the
            ' table is read.
            objScreenRights.CheckAgentScreenExists(CInt(lkpAgent.EditValue))
            dtAgentScreen = objScreenRights.GetAgentsScreen(CInt(lkpAgent.EditValue))
            For Each rowModule As DataRow In objScreenRights.GetModules().Rows
                ' Example: module 3 gives the filter "PK_ModuleID = 3", with rows sorted by screen
                ' name.
                Dim viewScreens As New DataView(dtAgentScreen, "PK_ModuleID = " & rowModule("PK_ModuleID"), "cScreenName", DataViewRowState.CurrentRows)
                ' Modules with no screens get no group, so every child of flowScreens is a group
                ' holding a list.
                If viewScreens.Count = 0 Then Continue For
                Dim grpModule As New GroupControl
                grpModule.Text = rowModule("cSModuleName").ToString
                ' The height grows 18 per screen on a base of 40; for example, 5 screens gives
                ' 130.
                grpModule.Size = New Size(320, 40 + 18 * viewScreens.Count)
                Dim chkListScreens As New CheckedListBoxControl
                chkListScreens.Dock = DockStyle.Fill
                ' The list is the group's first and only control, and save reads it back as
                ' Controls(0).
                grpModule.Controls.Add(chkListScreens)
                flowScreens.Controls.Add(grpModule)
                chkListScreens.DataSource = viewScreens
                chkListScreens.DisplayMember = "cScreenName"
                chkListScreens.ValueMember = "PK_AgentScreenID"
                For i As Integer = 0 To chkListScreens.ItemCount - 1
                    ' Index i of the list and row i of the view are the same row, because the list
                    ' is bound to this sorted view.
                    chkListScreens.SetItemChecked(i, CBool(viewScreens(i)("bIsAssigned")))
                Next
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If dtAgentScreen Is Nothing Then
                XtraMessageBox.Show("Please select user.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            For Each grpModule As Control In flowScreens.Controls
                Dim chkListScreens As CheckedListBoxControl = CType(grpModule.Controls(0), CheckedListBoxControl)
                Dim viewScreens As DataView = CType(chkListScreens.DataSource, DataView)
                For i As Integer = 0 To chkListScreens.ItemCount - 1
                    ' Each check is written back as 1 or 0 into bIsAssigned through the view.
                    viewScreens(i)("bIsAssigned") = If(chkListScreens.GetItemChecked(i), 1, 0)
                Next
            Next
            ' Every module's changes go in this one call, since all the views share dtAgentScreen.
            objScreenRights.UpdateRights(dtAgentScreen)
            XtraMessageBox.Show("Permissions saved successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The form reference held by UIHelper is cleared before the form closes, and then the main
        ' caption is reset.
        OnlineVATReturn.BIZ.UIHelper.AssignAgentScreen = Nothing
        Me.Close()
        OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

End Class
