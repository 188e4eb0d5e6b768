Imports VATFiler.Common
Imports DevExpress.XtraEditors

Public Class frmCompanyMaster
    ''' <summary>
    ''' Holds the table returned by the last GetCompanies call. LoadData reads only its first row,
    ''' and any further rows are ignored.
    ''' </summary>
    Dim dtableCompany As New DataTable
    ''' <summary>
    ''' Rebuilt from scratch on every save. The position of each entry is the only thing that tells
    ''' InsertUpdateCompany which value it is.
    ''' </summary>
    Dim arrParamList As New ArrayList
    ''' <summary>
    ''' A single instance serves the whole life of the form, for loading, the duplicate-name check
    ''' and saving. FormClosing disposes it.
    ''' </summary>
    Dim objCompany As New clsManageCompany
    ''' <summary>
    ''' Unsaved-changes flag. Only the form's KeyPress handler sets it, so changing only the radio
    ''' buttons or the check box with the mouse leaves it False. Cancel and a successful save clear
    ''' it, and FormClosing reads it to decide whether to offer a save.
    ''' </summary>
    Dim blnKeyPressed As Boolean

    Private _iCompanyID As Integer
    ''' <summary>
    ''' Set by the caller before the form loads. A value of zero or less opens a blank new company;
    ''' a positive value loads that company. The value is also sent as the first save parameter and
    ''' to the duplicate-name check.
    ''' </summary>
    Public Property CompanyID() As Integer
        Get
            Return _iCompanyID
        End Get
        Set(ByVal value As Integer)
            _iCompanyID = value
        End Set
    End Property
    ''' <summary>
    ''' Exit Screen
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' A failure in LoadData shows only a message, and the form stays open with whatever fields
    ''' were already filled.
    ''' </summary>
    Private Sub frmCompanyMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' SaveData's Boolean result is ignored here because a failed validation has already shown its
    ''' own message and moved focus.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            SaveData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The flag is cleared before reloading so that closing after a Cancel does not offer a save.
    ''' For a new company LoadData disables this button, so it only ever reverts to stored values.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            blnKeyPressed = False
            LoadData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' For a positive CompanyID, copies the first returned row into the controls. An empty result
    ''' leaves every control as it was. Each column except cECUserName and cBranchNo is read without
    ''' a DBNull check, so those columns must be non-null or the assignment throws and the error
    ''' reaches the caller's message box.
    ''' </summary>
    Private Sub LoadData()
        Try
            If CompanyID > 0 Then
                dtableCompany = objCompany.GetCompanies(CompanyID)
                If dtableCompany.Rows.Count > 0 Then
                    txtCompanyName.Text = dtableCompany.Rows(0)("cCompanyName")
                    txtContactName.Text = dtableCompany.Rows(0)("cContactName")
                    txtContactTitle.Text = dtableCompany.Rows(0)("cContactTitle")
                    txtContactForeName.Text = dtableCompany.Rows(0)("cContactForename")
                    txtContactSurName.Text = dtableCompany.Rows(0)("cContactSurname")
                    txtVatRegNo.Text = dtableCompany.Rows(0)("cVATRegNo")
                    txtWorkEmail.Text = dtableCompany.Rows(0)("cWorkEmail")
                    txtPersonalEmail.Text = dtableCompany.Rows(0)("cPersonalEmail")
                    ' The stored flag selects one of a pair of radio buttons. CBool accepts either
                    ' a Boolean or a numeric bit, so 1 selects work email and 0 selects personal
                    ' email.
                    If CBool(dtableCompany.Rows(0)("bIsWorkEmail")) Then
                        rdbWorkEmail.Checked = True
                    Else
                        rdbPersonalEmail.Checked = True
                    End If

                    txtLandLineType.Text = dtableCompany.Rows(0)("cLandLineType")
                    txtLandLineNumber.Text = dtableCompany.Rows(0)("cLandLineNumber")
                    txtLanLineExtension.Text = dtableCompany.Rows(0)("cLandLineExtension")
                    txtMobileType.Text = dtableCompany.Rows(0)("cMobileType")
                    txtMobileNumber.Text = dtableCompany.Rows(0)("cMobileNumber")
                    ' Same pattern for the preferred phone: a true bPreferedLadLine selects
                    ' landline, and anything else selects mobile.
                    If CBool(dtableCompany.Rows(0)("bPreferedLadLine")) Then
                        rdbLandLine.Checked = True
                    Else
                        rdbMobile.Checked = True
                    End If
                    txtFaxType.Text = dtableCompany.Rows(0)("cFaxType")
                    txtFaxNumber.Text = dtableCompany.Rows(0)("cFaxNumber")
                    txtFaxExtension.Text = dtableCompany.Rows(0)("cFaxExtension")
                    txtHRMCUserName.Text = dtableCompany.Rows(0)("cHRMCUserName")
                    txtHRMCPassword.Text = dtableCompany.Rows(0)("cHRMCPassword")
                    chkLinkingToSage.Checked = CBool(dtableCompany.Rows(0)("IsLinkToSageCompany"))
                    ' The EC Sales fields are filled only when a user name is stored. Password,
                    ' submitter name and post code are then read unguarded, but the branch number
                    ' may still be null and has its own check.
                    If Not IsDBNull(dtableCompany.Rows(0)("cECUserName")) Then
                        txtEcUserName.Text = dtableCompany.Rows(0)("cECUserName")
                        txtEcPassword.Text = dtableCompany.Rows(0)("cEcPassword")
                        txtSubmitterName.Text = dtableCompany.Rows(0)("cSubmitterName")
                        If Not IsDBNull(dtableCompany.Rows(0)("cBranchNo")) Then
                            txtEcBranchNo.Text = dtableCompany.Rows(0)("cBranchNo")
                        End If
                        txtEcPostCode.Text = dtableCompany.Rows(0)("cPostCode")
                    End If

                End If
            Else
                ' New-company defaults that SaveData will send as 1 and 1 unless the user changes
                ' them. Cancel is disabled because there is no stored record to revert to.
                rdbWorkEmail.Checked = True
                rdbLandLine.Checked = True
                btnCancel.Enabled = False
            End If
        Catch ex As Exception
            ' Rethrows so that the calling event handler shows the message.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns False only when CheckValidation rejects the input. On success it saves, clears the
    ''' flag, closes the form and returns True. Any other failure propagates to the caller.
    ''' </summary>
    Private Function SaveData() As Boolean
        Try
            If Not CheckValidation() Then
                Return False
            End If

            ' Fixed order of 22 entries: ID, company name, contact name, title, forename, surname,
            ' email flag, work email, personal email, landline type, number and extension, mobile
            ' type and number, landline flag, fax type, number and extension, HRMC user name and
            ' password, link flag, and VAT number.
            arrParamList = New ArrayList
            arrParamList.Add(_iCompanyID)
            arrParamList.Add(txtCompanyName.Text.Trim)
            arrParamList.Add(txtContactName.Text.Trim)
            arrParamList.Add(txtContactTitle.Text.Trim)
            arrParamList.Add(txtContactForeName.Text.Trim)
            arrParamList.Add(txtContactSurName.Text.Trim)
            ' 1 means work email is preferred, matching how LoadData reads bIsWorkEmail. In the
            ' list this flag comes before the two addresses, not after them as on load.
            If rdbWorkEmail.Checked Then
                arrParamList.Add(1)
            Else
                arrParamList.Add(0)
            End If
            arrParamList.Add(txtWorkEmail.Text.Trim)
            arrParamList.Add(txtPersonalEmail.Text.Trim)
            arrParamList.Add(txtLandLineType.Text.Trim)
            arrParamList.Add(txtLandLineNumber.Text.Trim)
            arrParamList.Add(txtLanLineExtension.Text.Trim)
            arrParamList.Add(txtMobileType.Text.Trim)
            arrParamList.Add(txtMobileNumber.Text.Trim)
            ' 1 means landline is preferred, matching the bPreferedLadLine check in LoadData.
            If rdbLandLine.Checked Then
                arrParamList.Add(1)
            Else
                arrParamList.Add(0)
            End If
            arrParamList.Add(txtFaxType.Text.Trim)
            arrParamList.Add(txtFaxNumber.Text.Trim)
            arrParamList.Add(txtFaxExtension.Text.Trim)
            arrParamList.Add(txtHRMCUserName.Text.Trim)
            arrParamList.Add(txtHRMCPassword.Text.Trim)
            If chkLinkingToSage.Checked Then
                arrParamList.Add(1)
            Else
                arrParamList.Add(0)
            End If
            arrParamList.Add(txtVatRegNo.Text.Trim)
            ' The five EC entries are appended only when the EC user name is non-blank, so the
            ' list has either 22 or 27 entries. CheckValidation has already ensured that password,
            ' submitter name and post code are filled in that case, while the branch number may be
            ' empty. Note that the order here is user name, password, branch, post code,
            ' submitter.
            If txtEcUserName.Text.Trim <> String.Empty Or txtEcUserName.Text.Trim <> "" Then
                arrParamList.Add(txtEcUserName.Text.Trim)
                arrParamList.Add(txtEcPassword.Text.Trim)
                arrParamList.Add(txtEcBranchNo.Text.Trim)
                arrParamList.Add(txtEcPostCode.Text.Trim)
                arrParamList.Add(txtSubmitterName.Text.Trim)
            End If

            ' Turns every entry into a string with each single quote doubled. For example O'Neil
            ' becomes O''Neil, the flags become "1" or "0", and the ID becomes text such as "0"
            ' for a new company.
            For intCount As Integer = 0 To arrParamList.Count - 1

                arrParamList(intCount) = arrParamList(intCount).ToString.Replace("'", "''")

            Next

            objCompany.InsertUpdateCompany(arrParamList)
            ' The flag is cleared before Close, so the FormClosing that Close raises does not
            ' prompt again.
            blnKeyPressed = False
            XtraMessageBox.Show("Record saved successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Each failure switches to the tab
    ''' holding the field, selects it, shows a message and returns False. True is returned only when
    ''' every check passes.
    ''' </summary>
    Private Function CheckValidation() As Boolean
        Try
            If txtCompanyName.Text.Trim = "" Then
                tabCompany.SelectedTabPage = pageCompany
                txtCompanyName.Select()
                XtraMessageBox.Show("Please enter company name.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf Not objCompany.CheckDuplicateCompanyName(txtCompanyName.Text.Trim.Replace("'", "''"), CompanyID) Then
                tabCompany.SelectedTabPage = pageCompany
                txtCompanyName.Select()
                XtraMessageBox.Show("Company name already exists.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf txtVatRegNo.Text.Trim = "" Then
                tabCompany.SelectedTabPage = pageCompany
                txtVatRegNo.Select()
                XtraMessageBox.Show("Please enter VAT registration number.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf txtHRMCUserName.Text.Trim = ("") Then
                tabCompany.SelectedTabPage = pageHMRC
                txtHRMCUserName.Select()
                XtraMessageBox.Show("Please enter user name for HMRC VAT login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf txtHRMCPassword.Text.Trim = ("") Then
                tabCompany.SelectedTabPage = pageHMRC
                txtHRMCPassword.Select()
                XtraMessageBox.Show("Please enter password for HMRC VAT login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' These four blocks make EC user name, password, submitter name and post code
            ' all-or-none; the branch number is never required. Each block starts from one filled
            ' field and demands the other three. For example, with only a post code entered, the
            ' first three blocks are skipped and the fourth asks for the user name.
            If txtEcUserName.Text.Trim <> String.Empty Or txtEcUserName.Text.Trim <> "" Then
                If txtEcPassword.Text.Trim = String.Empty Or txtEcPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter password for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcPassword.Select()
                    txtEcPassword.Focus()
                    Return False
                ElseIf txtSubmitterName.Text.Trim = String.Empty Or txtSubmitterName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Submitter's Contact name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtSubmitterName.Select()
                    txtSubmitterName.Focus()
                    Return False
                ElseIf txtEcPostCode.Text.Trim = String.Empty Or txtEcPostCode.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Post code for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcPostCode.Select()
                    txtEcPostCode.Focus()
                    Return False
                End If
            End If
            ' Second block, triggered by a filled EC password.
            If txtEcPassword.Text.Trim <> String.Empty Or txtEcPassword.Text.Trim <> "" Then
                If txtEcUserName.Text.Trim = String.Empty Or txtEcUserName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter user name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcUserName.Select()
                    txtEcUserName.Focus()
                    Return False
                ElseIf txtSubmitterName.Text.Trim = String.Empty Or txtSubmitterName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Submitter's Contact name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtSubmitterName.Select()
                    txtSubmitterName.Focus()
                    Return False
                ElseIf txtEcPostCode.Text.Trim = String.Empty Or txtEcPostCode.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Post code for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcPostCode.Select()
                    txtEcPostCode.Focus()
                    Return False
                End If
            End If
            ' Third block, triggered by a filled submitter name.
            If txtSubmitterName.Text.Trim <> String.Empty Or txtSubmitterName.Text.Trim <> "" Then
                If txtEcUserName.Text.Trim = String.Empty Or txtEcUserName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter user name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcUserName.Select()
                    txtEcUserName.Focus()
                    Return False
                ElseIf txtEcPassword.Text.Trim = String.Empty Or txtEcPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter password for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtSubmitterName.Select()
                    txtEcPassword.Focus()
                    Return False
                ElseIf txtEcPostCode.Text.Trim = String.Empty Or txtEcPostCode.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Post code for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcPostCode.Select()
                    txtEcPostCode.Focus()
                    Return False
                End If
            End If
            ' Fourth block, triggered by a filled post code.
            If txtEcPostCode.Text.Trim <> String.Empty Or txtEcPostCode.Text.Trim <> "" Then
                If txtEcUserName.Text.Trim = String.Empty Or txtEcUserName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter user name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcUserName.Select()
                    txtEcUserName.Focus()
                    Return False
                ElseIf txtEcPassword.Text.Trim = String.Empty Or txtEcPassword.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter password for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtEcPassword.Select()
                    txtEcPassword.Focus()
                    Return False
                ElseIf txtSubmitterName.Text.Trim = String.Empty Or txtSubmitterName.Text.Trim = "" Then
                    XtraMessageBox.Show("Please enter Submitter's Contact name for HMRC EC Sales login.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabCompany.SelectedTabPage = pageHMRC
                    txtSubmitterName.Select()
                    txtSubmitterName.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' If keys were pressed and the user answers Yes, the close is first cancelled and then allowed
    ''' again only when SaveData returns True. A failed validation therefore keeps the form open
    ''' with its message shown. Answering No closes without saving. An exception from SaveData skips
    ''' Dispose, shows the error and leaves e.Cancel True.
    ''' </summary>
    Private Sub frmCompanyMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If blnKeyPressed Then
                If XtraMessageBox.Show("Do you want to save changes ?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    If SaveData() Then
                        e.Cancel = False
                    End If
                End If
            End If
            objCompany.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Any key press marks the form as changed, even one that does not alter a value.
    ''' </summary>
    Private Sub frmCompanyMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        blnKeyPressed = True
    End Sub
    ''' <summary>
    ''' All four EC edit handlers share setECLabels, so the required-field markers follow every edit
    ''' in any of the four fields.
    ''' </summary>
    Private Sub txtEcUserName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEcUserName.EditValueChanged
        setECLabels()
    End Sub
    Private Sub txtEcPassword_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEcPassword.EditValueChanged
        setECLabels()
    End Sub
    Private Sub txtSubmitterName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubmitterName.EditValueChanged
        setECLabels()
    End Sub
    Private Sub txtEcPostCode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEcPostCode.EditValueChanged
        setECLabels()
    End Sub
    ''' <summary>
    ''' Marks all four EC labels as required as soon as any one of the four fields has a value,
    ''' mirroring the all-or-none rule in CheckValidation. A Nothing EditValue compares equal to ""
    ''' in Visual Basic, so an empty editor counts as blank.
    ''' </summary>
    Private Sub setECLabels()
        If _
                txtEcUserName.EditValue <> "" Or
                txtEcPassword.EditValue <> "" Or
                txtSubmitterName.EditValue <> "" Or
                txtEcPostCode.EditValue <> "" Then

            ' The user-name label serves as the marker for all four labels. If it already carries
            ' an asterisk, none are added again, which keeps repeated edits from stacking
            ' asterisks.
            If lblECUserName.Text.IndexOf("*") = -1 Then
                lblECPassword.Text = lblECPassword.Text & "*"
                lblECPostCode.Text = lblECPostCode.Text & "*"
                lblECSubmitterName.Text = lblECSubmitterName.Text & "*"
                lblECUserName.Text = lblECUserName.Text & "*"

            End If
        Else
            ' Trim removes asterisks from both ends of each label, restoring the original captions
            ' once all four fields are empty.
            lblECPassword.Text = lblECPassword.Text.Trim("*"c)
            lblECPostCode.Text = lblECPostCode.Text.Trim("*"c)
            lblECSubmitterName.Text = lblECSubmitterName.Text.Trim("*"c)
            lblECUserName.Text = lblECUserName.Text.Trim("*"c)
        End If
    End Sub
End Class
