Imports System.Globalization
Imports DevExpress.XtraEditors
''' <summary>
''' Dialog for adding a user (IsNewAgent True) or editing the user in AgentRow. Set both before the
''' form loads.
''' </summary>
Public Class frmAgentMaster

#Region "Variable Declarations"

    'Flag to check if any key is pressed
    Private _isKeyPress As Boolean = False
    'Data table to store the User information
    Private dtAgent As DataTable = Nothing
    'Object of clsManageAgent class
    Private objManageAgent As New clsManageAgent
    'Default dummy password
    Private defaultPassword As String = "xppp012@#"

    ''' <summary>
    ''' Set by btnSave_Click once CheckValidation passes. FormClosing reads it to decide whether the
    ''' close may proceed.
    ''' </summary>
    Private _SavedFlag As Boolean
    Private _isNewAgent As Boolean
    Private _agentRow As DataRow
#End Region

#Region "Properties"
    Public Property IsNewAgent() As Boolean
        Get
            Return _isNewAgent
        End Get
        Set(ByVal value As Boolean)
            _isNewAgent = value
        End Set
    End Property
    ''' <summary>
    ''' Columns read here include cAgentID, cUserName, PK_AgentID and the contact fields. Fields
    ''' that can be DBNull are tested before use.
    ''' </summary>
    Public Property AgentRow() As DataRow
        Get
            Return _agentRow
        End Get
        Set(ByVal value As DataRow)
            _agentRow = value
        End Set
    End Property
#End Region

#Region "Events"

    ''' <summary>
    ''' Form load event.
    ''' It loads the user information
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAgentMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Loading all the countries to the country combobox
        LoadAllCountries()

        ' Editing needs AgentRow. If it is Nothing, LoadData fills nothing and the form stays
        ' blank.
        If Not IsNewAgent Then
            LoadData()
        Else
            'If new user is being added.
            'Generation new ID for the user
            txtAgentID.Text = objManageAgent.GetNextAgentID()
            ' For a new user the ID comes from GetNextAgentID and cannot be edited. Cancel is
            ' disabled because LoadData has no row to reload.
            txtAgentID.Enabled = False
            'Disabling the cancel button
            btnCancel.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exit button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' btnExit is also the form's CancelButton, so Esc comes here too. Both paths go through
        ' FormClosing and its save prompt.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form closing event.
    ''' It asks for saving the changes if user has change anything.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAgentMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'If user has earlier done some changes then it asks for confirmation for saving the changes.
        If _isKeyPress Then
            If XtraMessageBox.Show("Do you want to save the chagnes?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' The close is held back first. It goes ahead only if the save path set
                ' _SavedFlag, so a failed validation keeps the dialog open with its data.
                e.Cancel = True
                btnSave_Click(sender, e)
                If _SavedFlag Then
                    e.Cancel = False
                End If
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Save button click event.
    ''' It calls the validation method and saves the data accordingly
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Calling the validation function
        'Will return true is each call all input value is correct.
        If CheckValidation() Then
            'Checks whatter it is new user or not.
            If IsNewAgent Then
                SaveData(True)
                _SavedFlag = Not _isKeyPress
            Else
                SaveData(False)
                _SavedFlag = Not _isKeyPress
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel button clicked event.
    ''' It loads the data for user.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel discards edits by reloading every field from AgentRow. It also resets both
        ' password boxes to the placeholder.
        LoadData()
    End Sub

    ''' <summary>
    ''' Key press event.
    ''' Raised when ever any key is presssed on the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAgentMaster_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyPreview is on, so keys typed into any child editor reach this handler and mark the
        ' form dirty. Changes made only with the mouse (radio buttons, checkbox, picking a
        ' country) do not set the flag.
        _isKeyPress = True
    End Sub

    Private Sub rbWorkEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWorkEmail.CheckedChanged
    End Sub

    Private Sub rbPersonalEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPersonalEmail.CheckedChanged
    End Sub
#End Region

#Region "Methods"

#Region "Loading Methods"


    ''' <summary>
    ''' Loading all the countries of the entire world to the country combobox.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadAllCountries()
        ' Items are cleared and added only after the loop ends. A culture whose RegionInfo cannot
        ' be built from its LCID is skipped. Any other exception leaves the combo's list as it was.
        Try
            'First we create a new dictionary to store region infos. We do this in order
            'to avoid duplicated entries in case there are "CultureInfo"s that only differ
            'in the language or other properties, but that happen to represent the same
            'region.
            Dim dicRegionInfo As New System.Collections.Specialized.StringDictionary
            'Now we create a list that will hold the text we want to display for each
            'region.
            Dim lstDisplayedRegionInfo As New List(Of String)
            'Now we loop through all the relevant cultures. Important to use 
            'SpecificCultures here as this returns the cultures that are not neutral
            'only (neutral cultures have cultural subsets). If we didnt do this, we were
            'sure to get exceptions in "new RegionInfo(.ID)"
            'Also, we add the InstalledWin32Cultures in order to make sure that
            'we add the culture for the machines local culture, even if that local
            'culture happens to be a neutral culture.
            For Each ci As CultureInfo In CultureInfo.GetCultures(CultureTypes.SpecificCultures Or CultureTypes.InstalledWin32Cultures)
                'Creating the RegionInfo object using the region ID for the 
                'current specific culture.
                Dim ri As RegionInfo
                Try
                    ri = New RegionInfo(ci.LCID)
                Catch ex As ArgumentException
                    Continue For
                End Try
                ' StringDictionary keys are case-insensitive, so names differing only in case
                ' count as the same region.
                If Not dicRegionInfo.ContainsKey(ri.EnglishName) Then
                    Try
                        dicRegionInfo.Add(ri.EnglishName, ri.TwoLetterISORegionName.ToLowerInvariant())
                    Catch ex As Exception

                    End Try
                End If
                'The name has to be distinct from the previously inserted entries,
                'as only the English Name is displayed.
                If Not lstDisplayedRegionInfo.Contains(ri.EnglishName) Then
                    lstDisplayedRegionInfo.Add(ri.EnglishName)
                End If
            Next
            'We now sort the inserted English names here, as the are being added
            'on a culture-by-culture basis and not based on their sorted result
            lstDisplayedRegionInfo.Sort()
            'We finally add the items into the list thats bound to the control.

            cmbCountries.Properties.Items.Clear()
            ' The combo still accepts typed text, so the saved country is cmbCountries.Text and
            ' need not be one of these names.
            cmbCountries.Properties.Items.AddRange(lstDisplayedRegionInfo)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loading data for the user.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadData()
        Try
            If AgentRow IsNot Nothing Then

                txtAgentID.Enabled = False
                txtAgentID.Properties.ReadOnly = True
                txtAgentID.Text = AgentRow("cAgentID")
                txtAgentName.Text = AgentRow("cAgentCompanyName")
                ' This test is case-sensitive on the full name. The user name test below ignores
                ' case and also covers "sysadmin".
                If txtAgentName.Text.Trim = "Admin" Then
                    txtAgentName.Enabled = False
                    txtUserName.Enabled = False
                    txtAgentName.Properties.ReadOnly = True
                End If
                txtUserName.Text = AgentRow("cUserName")
                If txtUserName.Text.Trim.ToLower = "admin" Or txtUserName.Text.Trim.ToLower = "sysadmin" Then
                    txtAgentName.Enabled = False
                    txtUserName.Enabled = False
                    txtAgentName.Properties.ReadOnly = True
                End If
                ' The stored password is not shown. Both boxes get the placeholder, so
                ' CheckValidation passes when neither box is changed.
                txtPassword.Text = defaultPassword
                txtConfirmPassword.Text = defaultPassword

                If Not AgentRow("cAddress") Is DBNull.Value Then
                    txtAddress.Text = AgentRow("cAddress")
                Else
                    txtAddress.Text = String.Empty
                End If
                If Not AgentRow("cPostCode") Is DBNull.Value Then
                    txtPincode.Text = AgentRow("cPostCode")
                Else
                    txtPincode.Text = String.Empty
                End If

                If Not AgentRow("cCountry") Is DBNull.Value Then
                    cmbCountries.Text = AgentRow("cCountry")
                Else
                    cmbCountries.Text = String.Empty
                End If
                If Not AgentRow("cTitle") Is DBNull.Value Then
                    txttitle.Text = AgentRow("cTitle")
                Else
                    txttitle.Text = String.Empty
                End If
                If Not AgentRow("cForename") Is DBNull.Value Then
                    txtForename.Text = AgentRow("cForename")
                Else
                    txtForename.Text = String.Empty
                End If
                If Not AgentRow("cSurname") Is DBNull.Value Then
                    txtSurname.Text = AgentRow("cSurname")
                Else
                    txtSurname.Text = String.Empty
                End If
                If Not AgentRow("cEmailType") Is DBNull.Value Then
                    ' Any stored type other than "Work" selects Personal.
                    If AgentRow("cEmailType") = "Work" Then
                        rbWorkEmail.Checked = True
                        txtWorkEmailid.Text = AgentRow("cWorkEmailID")
                        txtPersonalEmailID.Text = AgentRow("cPersonalEmailID")
                    Else
                        rbPersonalEmail.Checked = True
                        txtWorkEmailid.Text = AgentRow("cWorkEmailID")
                        txtPersonalEmailID.Text = AgentRow("cPersonalEmailID")
                    End If
                Else
                    ' A null email type defaults to Work and leaves the email boxes as they were.
                    rbWorkEmail.Checked = True
                End If
                If Not AgentRow("cPhoneType") Is DBNull.Value Then
                    txtPhoneType.Text = AgentRow("cPhoneType")
                Else
                    txtPhoneType.Text = String.Empty
                End If
                If Not AgentRow("cPhoneNumber") Is DBNull.Value Then
                    txtPhoneNumber.Text = AgentRow("cPhoneNumber")
                Else
                    txtPhoneNumber.Text = String.Empty
                End If
                If Not AgentRow("cPhoneExtn") Is DBNull.Value Then
                    txtPhoneExtension.Text = AgentRow("cPhoneExtn")
                Else
                    txtPhoneExtension.Text = String.Empty
                End If
                If Not AgentRow("cMobileType") Is DBNull.Value Then
                    txtMobiletype.Text = AgentRow("cMobileType")
                Else
                    txtMobiletype.Text = String.Empty
                End If
                If Not AgentRow("cMobileNumber") Is DBNull.Value Then
                    txtMobileNumber.Text = AgentRow("cMobileNumber")
                Else
                    txtMobileNumber.Text = String.Empty
                End If
                If Not AgentRow("cFaxType") Is DBNull.Value Then
                    txtFaxType.Text = AgentRow("cFaxType")
                Else
                    txtFaxType.Text = String.Empty
                End If
                If Not AgentRow("cFaxNumber") Is DBNull.Value Then
                    txtFaxNumber.Text = AgentRow("cFaxNumber")
                Else
                    txtFaxNumber.Text = String.Empty
                End If
                If Not AgentRow("cFaxExtn") Is DBNull.Value Then
                    txtFaxExtension.Text = AgentRow("cFaxExtn")
                Else
                    txtFaxExtension.Text = String.Empty
                End If
                ' A null flag leaves the checkbox unchanged.
                If Not AgentRow("bIsAdmin") Is DBNull.Value Then
                    If AgentRow("bIsAdmin") = True Then
                        chkIsAdmin.Checked = True
                    Else
                        chkIsAdmin.Checked = False
                    End If
                End If
                ' The "admin" account's password and admin flag stay editable only when the
                ' logged-in user is admin or sysadmin. This check looks only at the row's user
                ' name "admin".
                If Common._logedInAgentName.ToLower <> "admin" And Common._logedInAgentName.ToLower <> "sysadmin" And AgentRow("cUserName").ToString.ToLower = "admin" Then
                    txtPassword.Enabled = False
                    txtConfirmPassword.Enabled = False
                    chkIsAdmin.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' On an error the form stays open with only the fields filled before the failure.
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Saving"

    ''' <summary>
    ''' Saving the user information.
    ''' </summary>
    ''' <param name="IsNew">Boolean value to check if the user is being added or updated.</param>
    ''' <remarks></remarks>
    Private Sub SaveData(ByVal IsNew As Boolean)
        Try
            Dim typeData As New ArrayList
            Dim Returnval As String

            Dim isPasswordChnaged As Boolean = False
            'clearing the member list 
            typeData.Clear()
            'Adding the objects to the arraylist.

            typeData.Add(txtAgentID.Text.Trim)
            typeData.Add(txtAgentName.Text.Trim)
            typeData.Add(txtAddress.Text.Trim)
            typeData.Add(txtPincode.Text.Trim)
            typeData.Add(cmbCountries.Text.Trim)
            typeData.Add(txttitle.Text.Trim)
            typeData.Add(txtForename.Text.Trim)
            typeData.Add(txtSurname.Text.Trim)
            If rbWorkEmail.Checked Then
                typeData.Add("Work")
            Else : typeData.Add("Personal")
            End If
            typeData.Add(txtPersonalEmailID.Text.Trim)
            typeData.Add(txtWorkEmailid.Text.Trim)
            typeData.Add(txtPhoneType.Text.Trim)
            typeData.Add(txtPhoneNumber.Text.Trim)
            typeData.Add(txtPhoneExtension.Text.Trim)
            typeData.Add(txtMobiletype.Text.Trim)
            typeData.Add(txtMobileNumber.Text.Trim)
            typeData.Add(txtFaxType.Text.Trim)
            typeData.Add(txtFaxNumber.Text.Trim)
            typeData.Add(txtFaxExtension.Text.Trim)
            typeData.Add(txtUserName.Text.Trim)

            If IsNew Then
                Returnval = objManageAgent.OneWayEncrypt(txtPassword.Text.Trim)
                typeData.Add(Returnval)

                If chkIsAdmin.Checked Then
                    typeData.Add(1)
                Else
                    typeData.Add(0)
                End If
                ' Every entry becomes a string with single quotes doubled, as in SQL string
                ' literals. The admin flag therefore goes out as "1" or "0". A new user's list has
                ' 22 entries: 20 fields, the hash and the flag.
                For i As Integer = 0 To typeData.Count - 1 Step 1
                    typeData(i) = typeData(i).ToString().Replace("'", "''")
                Next
                If Not objManageAgent.CheckUniqueAgentId(txtAgentID.Text.Trim.Replace("'", "''")) Then
                    XtraMessageBox.Show("User ID is already present." + System.Environment.NewLine + "Please enter unique User ID.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    tabCompany.SelectedTabPage = pageCompany
                    txtAgentID.Focus()
                    ' The ID box is re-enabled so a different ID can be typed after a clash.
                    txtAgentID.Enabled = True
                    Exit Sub
                End If
                ' The second argument is 0 for a new user. On update it is the row's own
                ' PK_AgentID, so the user's own record is not counted as a duplicate.
                If Not objManageAgent.CheckUniqueAgentUserName(txtUserName.Text.Trim.Replace("'", "''"), 0) Then
                    XtraMessageBox.Show("User Name is already present.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    tabCompany.SelectedTabPage = pageLogin
                    txtUserName.Focus()
                    Exit Sub
                End If

                If objManageAgent.SaveAgent(IsNew, typeData, False) Then
                    ' The dirty flag is cleared before Me.Close so FormClosing does not ask to
                    ' save again.
                    _isKeyPress = False
                    XtraMessageBox.Show("New User successfully added.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If
            Else
                ' The edit boxes start out holding defaultPassword, so text still equal to it
                ' means the password was not touched. In that case no hash is added and the stored
                ' one is kept. The raw Text is compared here, but the hash below is taken of the
                ' trimmed text.
                If txtPassword.Text <> defaultPassword.Trim Then
                    Returnval = objManageAgent.OneWayEncrypt(txtPassword.Text.Trim)
                    typeData.Add(Returnval)
                    isPasswordChnaged = True
                Else
                    isPasswordChnaged = False
                End If

                If chkIsAdmin.Checked Then
                    typeData.Add(1)
                Else
                    typeData.Add(0)
                End If

                ' SaveAgent receives a plain ArrayList, so each value is known only by its
                ' position. On update the list holds 20 field values, the hash only if the
                ' password changed, the admin flag, then PK_AgentID. That makes 23 entries with a
                ' new password and 22 without. Do not reorder or insert entries.
                typeData.Add(AgentRow("PK_AgentID"))
                For i As Integer = 0 To typeData.Count - 1 Step 1
                    typeData(i) = typeData(i).ToString().Replace("'", "''")
                Next
                If Not objManageAgent.CheckUniqueAgentUserName(txtUserName.Text.Trim.Replace("'", "''"), Convert.ToInt32(AgentRow("PK_AgentID"))) Then
                    XtraMessageBox.Show("User Name is already present.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    tabCompany.SelectedTabPage = pageLogin
                    txtUserName.Focus()
                    Exit Sub
                End If
                ' The third SaveAgent argument is True exactly when the list carries a password
                ' hash, so it must track isPasswordChnaged.
                If Not isPasswordChnaged Then
                    If objManageAgent.SaveAgent(IsNew, typeData, False) Then
                        _isKeyPress = False
                        XtraMessageBox.Show("User information successfully updated.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    End If
                Else
                    If objManageAgent.SaveAgent(IsNew, typeData, True) Then
                        _isKeyPress = False
                        XtraMessageBox.Show("User information successfully updated.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    End If
                End If


            End If
        Catch ex As Exception
            ' Any error is shown and the form stays open.
            XtraMessageBox.Show(ex.Message)
        End Try


    End Sub
#End Region

    Private Function CheckValidation() As Boolean
        ' Comparing Text to Nothing in VB matches the empty string, so each test below fails only
        ' on empty text.
        If txtAgentID.Text = Nothing Or txtAgentID.Text = String.Empty Then
            XtraMessageBox.Show("Please enter unique USer ID.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabCompany.SelectedTabPage = pageCompany
            txtAgentID.Focus()
            Return False
        End If

        If txtAgentName.Text = Nothing Or txtAgentName.Text = String.Empty Then
            XtraMessageBox.Show("Please specify User name.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabCompany.SelectedTabPage = pageCompany
            txtAgentName.Focus()
            Return False
        End If
        If txtUserName.Text = Nothing Or txtUserName.Text = String.Empty Then
            XtraMessageBox.Show("User Name should not be blank." + System.Environment.NewLine + "Please specify user name.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabCompany.SelectedTabPage = pageLogin
            txtUserName.Focus()
            Return False
        End If

        If txtPassword.Text = Nothing Or txtPassword.Text = String.Empty Then
            XtraMessageBox.Show("Password should not be blank." + System.Environment.NewLine + "Please specify password.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabCompany.SelectedTabPage = pageLogin
            txtPassword.Focus()
            Return False
        End If

        ' Both values are trimmed before comparing, so surrounding spaces do not cause a mismatch.
        If txtPassword.Text.Trim <> txtConfirmPassword.Text.Trim Then
            XtraMessageBox.Show("Password and confirm password do not match.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabCompany.SelectedTabPage = pageLogin
            txtPassword.Focus()
            Return False
        End If
        Return True
    End Function
#End Region

End Class
