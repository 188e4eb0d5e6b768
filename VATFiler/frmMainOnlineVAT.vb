' Hosts the application's main window, a navigation bar that loads one screen at a time into a
' central panel. A link click disposes whatever the panel holds, clears the shared screen
' references kept on UIHelper, then hands the trimmed link caption to OpenLink, which embeds the
' matching screen. On load and after licence registration, the registered modules decide whether
' any link is usable, and AssignScreenRights then narrows the links to the logged-in user's
' rights. Closing asks for confirmation and ends the message loop, while logout hides this window
' and shows a new login form.
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress.XtraEditors
Imports VATFiler.OnlineVATReturn.BIZ
Imports System.Windows.Forms

Public Class frmMainOnlineVAT

#Region "Private methods & functions"

    ''' <summary>
    ''' Goes through Me.Close, so the confirmation prompt in FormClosing still applies to this
    ''' button.
    ''' </summary>
    Private Sub btnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Answering Yes ends the application's message loop with ExitThread. Answering No sets
    ''' e.Cancel so the window stays open. This runs for every close request that reaches the form,
    ''' not only the Exit button.
    ''' </summary>
    Private Sub frmMainOnlineVAT_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim result As DialogResult
        result = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close the application?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            Application.ExitThread()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnAboutus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAboutus.ItemClick
        ' The dialog is modal, so Dispose runs only after the user dismisses it, releasing the
        ' form's resources at once.
        Dim objFrmAboutus As Aboutus
        objFrmAboutus = New Aboutus
        objFrmAboutus.ShowDialog()
        objFrmAboutus.Dispose()
    End Sub

    ''' <summary>
    ''' Each Case string must equal a navigation link caption after trimming, or the click does
    ''' nothing. Most cases follow one pattern: empty the panel, set TopLevel to False, add the form
    ''' to the panel, show it, and set the caption label. TopLevel must be False first, because
    ''' Windows Forms will not add a top-level form as a child control. Each UIHelper member used
    ''' here was set to Nothing by NullifyObjects just before this call, so it must give back a
    ''' usable form afterwards.
    ''' </summary>
    Private Sub OpenLink(ByVal pLinkName As String)
        Select Case pLinkName
            Case "VAT Company"
                panelMain.Controls.Clear()
                UIHelper.ManageCompany.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageCompany)
                UIHelper.ManageCompany.Show()
                lblCaption.Text = "Manage Company"
            Case "Pastel Partner Company"
                panelMain.Controls.Clear()
                UIHelper.ManagePartnerCompany.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManagePartnerCompany)
                UIHelper.ManagePartnerCompany.Show()
                lblCaption.Text = "Manage Pastel Partner Company"
            Case "Pastel Evolution Company"
                panelMain.Controls.Clear()
                UIHelper.ManageEvolutionCompany.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageEvolutionCompany)
                UIHelper.ManageEvolutionCompany.Show()
                lblCaption.Text = "Manage Pastel Evolution Company"
            Case "Users"
                panelMain.Controls.Clear()
                UIHelper.ManageAgents.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageAgents)
                UIHelper.ManageAgents.Show()
                lblCaption.Text = "Manage Users"
            Case "Link Company"
                panelMain.Controls.Clear()
                UIHelper.ManageLinkCompany.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageLinkCompany)
                UIHelper.ManageLinkCompany.Show()
                lblCaption.Text = "Link Company"
            Case "Assign User to Company"
                panelMain.Controls.Clear()
                UIHelper.AssignAgentsToCompany.TopLevel = False
                panelMain.Controls.Add(UIHelper.AssignAgentsToCompany)
                UIHelper.AssignAgentsToCompany.Show()
                lblCaption.Text = "Assign User to Company"
            Case "VAT Schedule"
                panelMain.Controls.Clear()
                UIHelper.ManageVATSchedule.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageVATSchedule)
                UIHelper.ManageVATSchedule.Show()
                lblCaption.Text = "Manage VAT Schedule"
            Case "Add/Edit VAT Return"
                panelMain.Controls.Clear()
                UIHelper.ManageSubmitVATReturn.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageSubmitVATReturn)
                UIHelper.ManageSubmitVATReturn.Show()
                lblCaption.Text = "Add/Edit VAT Return"
            Case "Submit VAT to HMRC Gateway"
                panelMain.Controls.Clear()
                UIHelper.ManageFileReturnWithHMRCGateway.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageFileReturnWithHMRCGateway)
                UIHelper.ManageFileReturnWithHMRCGateway.Show()
                lblCaption.Text = "Submit VAT to HMRC Gateway"
            Case "VAT Returns Submission Report"
                panelMain.Controls.Clear()
                UIHelper.VATSubmissionReport.TopLevel = False
                panelMain.Controls.Add(UIHelper.VATSubmissionReport)
                UIHelper.VATSubmissionReport.Show()
                lblCaption.Text = "VAT Returns Submission Report"
            Case "VAT Returns Overdue Report"
                panelMain.Controls.Clear()
                UIHelper.VATOverdueReport.TopLevel = False
                panelMain.Controls.Add(UIHelper.VATOverdueReport)
                UIHelper.VATOverdueReport.Show()
                lblCaption.Text = "VAT Returns Overdue Report"
            ' Unlike the embedded screens, this one opens as a modal dialog and is disposed on
            ' return. The panel stays empty and the caption label keeps its previous text.
            Case "Data Location"
                panelMain.Controls.Clear()
                Dim r As frmDataLocation = New frmDataLocation
                r.ShowDialog()
                r.Dispose()
            Case "Manage Permissions"
                panelMain.Controls.Clear()
                UIHelper.AssignAgentScreen.TopLevel = False
                panelMain.Controls.Add(UIHelper.AssignAgentScreen)
                UIHelper.AssignAgentScreen.Show()
                lblCaption.Text = "Manage Permissions"
            Case "Add EC Sales Details"
                panelMain.Controls.Clear()
                UIHelper.ManageECSalesSchedule.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageECSalesSchedule)
                lblCaption.Text = "Manage EC Sales Schedule"
                UIHelper.ManageECSalesSchedule.Show()
            Case "Submit EC Sales List to HMRC"
                panelMain.Controls.Clear()
                UIHelper.SubmitECSale.TopLevel = False
                panelMain.Controls.Add(UIHelper.SubmitECSale)
                UIHelper.SubmitECSale.Show()
                lblCaption.Text = "Submit EC Sales List to HMRC"
            Case "EC Sales Submission Report"
                panelMain.Controls.Clear()
                UIHelper.ECSalesListReport.TopLevel = False
                panelMain.Controls.Add(UIHelper.ECSalesListReport)
                UIHelper.ECSalesListReport.Show()
                lblCaption.Text = "EC Sales Submission Report"

            Case "EC Sales Schedule"
                panelMain.Controls.Clear()
                UIHelper.ManageECSchedule.TopLevel = False
                panelMain.Controls.Add(UIHelper.ManageECSchedule)
                UIHelper.ManageECSchedule.Show()
                lblCaption.Text = "Manage EC Schedule"
            ' Shows the terms through Common and leaves the panel empty and the caption unchanged.
            ' Its link is never toggled by EnableAll or DisableAll, so it stays usable even when
            ' no module is registered.
            Case "Licence Agreement"
                panelMain.Controls.Clear()
                Common.Showterms(False, True)
        End Select
    End Sub

    Private Sub Navigation_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles _
    navItemFILEGateWay.LinkClicked, navItemVATReturn.LinkClicked, navItemVATSchedule.LinkClicked, _
    navItemCompany.LinkClicked, navItemLinkCompany.LinkClicked, navItemAgents.LinkClicked, _
    navItemAssingAgent.LinkClicked, NavItemVATReturnSubmissionReport.LinkClicked, _
    navItemPartnerCompany.LinkClicked, NavItemVATReturnOverdueReport.LinkClicked, navItemSubmitECSale.LinkClicked, _
    navItemECSalesReport.LinkClicked, navItemEvolutionCompany.LinkClicked, navItemAddECSalesDetails.LinkClicked, _
    navItemECSchedule.LinkClicked, navItemSettings.LinkClicked, navItemLicenceAgreement.LinkClicked, _
    navItemAgentScreen.LinkClicked

        ' Disposing a control removes it from its parent's collection, so Count drops on each pass
        ' and the loop ends once the panel is empty.
        Do While panelMain.Controls.Count > 0
            panelMain.Controls(0).Dispose()
        Loop
        ' Runs after the disposal loop so that no shared UIHelper reference still points at a form
        ' that was just disposed.
        NullifyObjects()

        ' Trim guards against padding in the designer captions, which must still match the
        ' OpenLink Case strings exactly.
        Dim linkName As String = e.Link.Caption.Trim()

        OpenLink(linkName)

    End Sub

    ''' <summary>
    ''' Nullify the forms
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NullifyObjects()
        UIHelper.AssignAgentsToCompany = Nothing
        UIHelper.ManageAgents = Nothing
        UIHelper.ManageCompany = Nothing
        UIHelper.ManageFileReturnWithHMRCGateway = Nothing
        UIHelper.ManageLinkCompany = Nothing
        UIHelper.ManageSubmitVATReturn = Nothing
        UIHelper.ManageVATSchedule = Nothing
        UIHelper.ManagePartnerCompany = Nothing
        UIHelper.ManageEvolutionCompany = Nothing
        UIHelper.AssignAgentScreen = Nothing
        UIHelper.VATSubmissionReport = Nothing
        UIHelper.VATOverdueReport = Nothing
        UIHelper.ManageECSalesSchedule = Nothing
        UIHelper.SubmitECSale = Nothing
        UIHelper.ECSalesListReport = Nothing
        UIHelper.ManageECSchedule = Nothing
    End Sub

    Private Sub btnLogout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLogout.ItemClick
        Dim result As DialogResult
        ' On Yes the form is hidden rather than closed, so FormClosing and its ExitThread call do
        ' not run. Clearing UIHelper.frmMainOnlineVAT and the screen references leaves the next
        ' login to start from empty references.
        result = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to logout the application?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            NullifyObjects()
            UIHelper.frmMainOnlineVAT = Nothing
            Me.Hide()
            Dim frmLoginScreen As New frmLogin
            frmLoginScreen.Show()
        End If
    End Sub

    ''' <summary>
    ''' The wait cursor is reset in Finally, so it clears even when registration or the module
    ''' refresh throws.
    ''' </summary>
    Private Sub btnLicense_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLicense.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The dialog is modal, so the module flags are re-read and the links refreshed only
            ' after it closes. A licence change therefore takes effect on the navigation bar
            ' without restarting.
            frmRegistration.ShowDialog()
            Common.GetRegisteredModules()
            ShowRegisteredModules()
            frmRegistration = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' When the online VAT return module is unregistered, every toggled link is off regardless of
    ''' user rights. When it is registered, EnableAll runs first, but AssignScreenRights begins with
    ''' DisableAll, so the user's rights alone decide the final state.
    ''' </summary>
    Private Sub ShowRegisteredModules()
        Try
            If Not Common._isOnlineVATReturnRegistered Then
                DisableAll()
            Else
                EnableAll()
                AssignScreenRights()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: module flags must be loaded before ShowRegisteredModules reads them. An
    ''' exception in any step shows its message and skips the later steps, so a failure while
    ''' reading modules also skips UpdateDatabase.
    ''' </summary>
    Private Sub frmMainOnlineVAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Common.GetRegisteredModules()
            ShowRegisteredModules()
            Common.UpdateDatabase()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user, and the links keep whatever state they had reached. A
    ''' failure after DisableAll, for example, leaves every toggled link disabled.
    ''' </summary>
    Private Sub AssignScreenRights()
        Dim cls As New clsScreenRights
        Dim dtGetScreenRights As New DataTable
        Try

            ' Starting from all-disabled means any screen without an assigned row stays off.
            DisableAll()
            ' The user names admin and sysadmin get every link. Because And does not
            ' short-circuit, GetUserName is called twice for every user.
            If Not cls.GetUserName(Common._logedInAgentID) = "admin" And _
            Not cls.GetUserName(Common._logedInAgentID) = "sysadmin" Then

                ' An agent flagged as admin gets every link except Data Location and the
                ' screen-access link. Other agents get only the screens listed for them.
                If Not cls.CheckAgentAdmin(Common._logedInAgentID) Then

                    dtGetScreenRights = cls.GetAgentsScreen(Common._logedInAgentID)

                    ' A row enables a link only when bIsAssigned is true and cScreenName matches a
                    ' Case exactly. Example: rows (VAT Company, True) and (VAT Schedule, False)
                    ' enable only navItemCompany. Names with no matching Case are ignored.
                    For iCount As Integer = 0 To dtGetScreenRights.Rows.Count - 1
                        If CBool(dtGetScreenRights.Rows(iCount).Item("bIsAssigned")) Then
                            Select Case dtGetScreenRights.Rows(iCount).Item("cScreenName")
                                Case "VAT Company" : navItemCompany.Enabled = True
                                Case "Pastel Partner Company" : navItemPartnerCompany.Enabled = True
                                Case "Pastel Evolution Company" : navItemEvolutionCompany.Enabled = True
                                Case "Users" : navItemAgents.Enabled = True
                                Case "Link Company" : navItemLinkCompany.Enabled = True
                                Case "Assign User To Company" : navItemAssingAgent.Enabled = True
                                Case "VAT Schedule" : navItemVATSchedule.Enabled = True
                                Case "Add/Edit VAT Return" : navItemVATReturn.Enabled = True
                                Case "Submit VAT to HMRC Gateway" : navItemFILEGateWay.Enabled = True
                                Case "VAT Returns Submission Report" : NavItemVATReturnSubmissionReport.Enabled = True
                                Case "VAT Returns Overdue Report" : NavItemVATReturnOverdueReport.Enabled = True
                                Case "EC Sales Submission Report" : navItemECSalesReport.Enabled = True
                                Case "EC Sales Schedule" : navItemECSchedule.Enabled = True
                                Case "Add EC Sales Details" : navItemAddECSalesDetails.Enabled = True
                                Case "Submit EC Sales List to HMRC" : navItemSubmitECSale.Enabled = True
                                Case "Data Location" : navItemSettings.Enabled = True
                                Case "Screen Access" : navItemAgentScreen.Enabled = True
                            End Select
                        End If
                    Next
                Else
                    ' Enables everything and then switches two links back off, so the order of
                    ' these three lines matters.
                    EnableAll()
                    navItemSettings.Enabled = False
                    navItemAgentScreen.Enabled = False
                End If
            Else
                EnableAll()
            End If

            Dim dtGetScreenRightChbx As New DataTable
            dtGetScreenRightChbx = cls.GetAgentsScreen(Common._logedInAgentID)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Drops the local reference in every path, including after an error.
            cls = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Covers the 17 links that depend on rights or registration. The licence agreement link is
    ''' left untouched, so it keeps its designer state.
    ''' </summary>
    Private Sub DisableAll()
        navItemCompany.Enabled = False
        navItemPartnerCompany.Enabled = False
        navItemEvolutionCompany.Enabled = False
        navItemAgents.Enabled = False
        navItemLinkCompany.Enabled = False
        navItemAssingAgent.Enabled = False
        navItemVATSchedule.Enabled = False
        navItemVATReturn.Enabled = False
        navItemFILEGateWay.Enabled = False
        NavItemVATReturnSubmissionReport.Enabled = False
        NavItemVATReturnOverdueReport.Enabled = False
        navItemECSalesReport.Enabled = False
        navItemECSchedule.Enabled = False
        navItemAddECSalesDetails.Enabled = False
        navItemSubmitECSale.Enabled = False
        navItemSettings.Enabled = False
        navItemAgentScreen.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors DisableAll link for link, so the two must be edited together when a navigation item
    ''' is added or removed.
    ''' </summary>
    Private Sub EnableAll()
        navItemCompany.Enabled = True
        navItemPartnerCompany.Enabled = True
        navItemEvolutionCompany.Enabled = True
        navItemAgents.Enabled = True
        navItemLinkCompany.Enabled = True
        navItemAssingAgent.Enabled = True
        navItemVATSchedule.Enabled = True
        navItemVATReturn.Enabled = True
        navItemFILEGateWay.Enabled = True
        NavItemVATReturnSubmissionReport.Enabled = True
        NavItemVATReturnOverdueReport.Enabled = True
        navItemECSalesReport.Enabled = True
        navItemECSchedule.Enabled = True
        navItemAddECSalesDetails.Enabled = True
        navItemSubmitECSale.Enabled = True
        navItemSettings.Enabled = True
        navItemAgentScreen.Enabled = True
    End Sub

#End Region

    Private Sub btnHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHelp.ItemClick
        ' Process.Start with a web address hands it to the operating system's default handler,
        ' which normally opens a browser.
        System.Diagnostics.Process.Start("http://support.example/")
    End Sub
End Class
