<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgentMaster))
        Me.tabCompany = New DevExpress.XtraTab.XtraTabControl()
        Me.pageCompany = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSurname = New DevExpress.XtraEditors.TextEdit()
        Me.txtForename = New DevExpress.XtraEditors.TextEdit()
        Me.txttitle = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbCountries = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAgentName = New DevExpress.XtraEditors.TextEdit()
        Me.txtAgentID = New DevExpress.XtraEditors.TextEdit()
        Me.pageContact = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaxExtension = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaxNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaxType = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPhoneExtension = New DevExpress.XtraEditors.TextEdit()
        Me.txtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtMobiletype = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhoneType = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.rbPersonalEmail = New System.Windows.Forms.RadioButton()
        Me.rbWorkEmail = New System.Windows.Forms.RadioButton()
        Me.txtPersonalEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.txtWorkEmailid = New DevExpress.XtraEditors.TextEdit()
        Me.pageLogin = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.txtConfirmPassword = New DevExpress.XtraEditors.TextEdit()
        Me.chkIsAdmin = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCompany.SuspendLayout()
        Me.pageCompany.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtSurname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtForename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.cmbCountries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgentName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageContact.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtFaxExtension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtPhoneExtension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobiletype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhoneType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtPersonalEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkEmailid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageLogin.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabCompany
        '
        Me.tabCompany.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCompany.Location = New System.Drawing.Point(0, 0)
        Me.tabCompany.LookAndFeel.UseDefaultLookAndFeel = False
        Me.tabCompany.LookAndFeel.UseWindowsXPTheme = True
        Me.tabCompany.Name = "tabCompany"
        Me.tabCompany.SelectedTabPage = Me.pageCompany
        Me.tabCompany.Size = New System.Drawing.Size(463, 331)
        Me.tabCompany.TabIndex = 0
        Me.tabCompany.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageCompany, Me.pageContact, Me.pageLogin})
        '
        'pageCompany
        '
        Me.pageCompany.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageCompany.Controls.Add(Me.GroupControl2)
        Me.pageCompany.Controls.Add(Me.GroupControl1)
        Me.pageCompany.Name = "pageCompany"
        Me.pageCompany.Size = New System.Drawing.Size(457, 305)
        Me.pageCompany.Text = "User Details"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.LabelControl15)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Controls.Add(Me.txtSurname)
        Me.GroupControl2.Controls.Add(Me.txtForename)
        Me.GroupControl2.Controls.Add(Me.txttitle)
        Me.GroupControl2.Location = New System.Drawing.Point(7, 171)
        Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl2.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(442, 100)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Contact Person Details"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(24, 72)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl17.TabIndex = 14
        Me.LabelControl17.Text = "Surname"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(24, 51)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl15.TabIndex = 13
        Me.LabelControl15.Text = "Forename"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(24, 29)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl16.TabIndex = 12
        Me.LabelControl16.Text = "Title"
        '
        'txtSurname
        '
        Me.txtSurname.EditValue = ""
        Me.txtSurname.Location = New System.Drawing.Point(110, 69)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtSurname.Properties.Mask.IgnoreMaskBlank = False
        Me.txtSurname.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtSurname.Properties.Mask.ShowPlaceHolders = False
        Me.txtSurname.Properties.MaxLength = 50
        Me.txtSurname.Size = New System.Drawing.Size(325, 20)
        Me.txtSurname.TabIndex = 2
        '
        'txtForename
        '
        Me.txtForename.EditValue = ""
        Me.txtForename.Location = New System.Drawing.Point(110, 48)
        Me.txtForename.Name = "txtForename"
        Me.txtForename.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtForename.Properties.Mask.IgnoreMaskBlank = False
        Me.txtForename.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtForename.Properties.Mask.ShowPlaceHolders = False
        Me.txtForename.Properties.MaxLength = 50
        Me.txtForename.Size = New System.Drawing.Size(325, 20)
        Me.txtForename.TabIndex = 1
        '
        'txttitle
        '
        Me.txttitle.Location = New System.Drawing.Point(110, 27)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txttitle.Properties.Mask.IgnoreMaskBlank = False
        Me.txttitle.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txttitle.Properties.Mask.ShowPlaceHolders = False
        Me.txttitle.Properties.MaxLength = 50
        Me.txttitle.Size = New System.Drawing.Size(325, 20)
        Me.txttitle.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.cmbCountries)
        Me.GroupControl1.Controls.Add(Me.LabelControl22)
        Me.GroupControl1.Controls.Add(Me.LabelControl21)
        Me.GroupControl1.Controls.Add(Me.LabelControl20)
        Me.GroupControl1.Controls.Add(Me.txtPincode)
        Me.GroupControl1.Controls.Add(Me.txtAddress)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.txtAgentName)
        Me.GroupControl1.Controls.Add(Me.txtAgentID)
        Me.GroupControl1.Location = New System.Drawing.Point(7, 3)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(442, 150)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "User Details"
        '
        'cmbCountries
        '
        Me.cmbCountries.Location = New System.Drawing.Point(110, 113)
        Me.cmbCountries.Name = "cmbCountries"
        Me.cmbCountries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCountries.Properties.MaxLength = 50
        Me.cmbCountries.Size = New System.Drawing.Size(325, 20)
        Me.cmbCountries.TabIndex = 4
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(24, 116)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl22.TabIndex = 19
        Me.LabelControl22.Text = "Country"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(24, 95)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl21.TabIndex = 18
        Me.LabelControl21.Text = "Post Code"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(24, 74)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl20.TabIndex = 17
        Me.LabelControl20.Text = "Address"
        '
        'txtPincode
        '
        Me.txtPincode.Location = New System.Drawing.Point(110, 92)
        Me.txtPincode.Name = "txtPincode"
        Me.txtPincode.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtPincode.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPincode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPincode.Properties.Mask.ShowPlaceHolders = False
        Me.txtPincode.Properties.MaxLength = 10
        Me.txtPincode.Size = New System.Drawing.Size(325, 20)
        Me.txtPincode.TabIndex = 3
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(110, 71)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,500}"
        Me.txtAddress.Properties.Mask.IgnoreMaskBlank = False
        Me.txtAddress.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtAddress.Properties.Mask.ShowPlaceHolders = False
        Me.txtAddress.Properties.MaxLength = 500
        Me.txtAddress.Size = New System.Drawing.Size(325, 20)
        Me.txtAddress.TabIndex = 2
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(24, 54)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl13.TabIndex = 13
        Me.LabelControl13.Text = "Full Name *"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(24, 32)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl14.TabIndex = 12
        Me.LabelControl14.Text = "User ID"
        '
        'txtAgentName
        '
        Me.txtAgentName.Location = New System.Drawing.Point(110, 50)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>}]{0,80}"
        Me.txtAgentName.Properties.Mask.IgnoreMaskBlank = False
        Me.txtAgentName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtAgentName.Properties.Mask.ShowPlaceHolders = False
        Me.txtAgentName.Properties.MaxLength = 80
        Me.txtAgentName.Size = New System.Drawing.Size(325, 20)
        Me.txtAgentName.TabIndex = 1
        '
        'txtAgentID
        '
        Me.txtAgentID.Enabled = False
        Me.txtAgentID.Location = New System.Drawing.Point(110, 29)
        Me.txtAgentID.Name = "txtAgentID"
        Me.txtAgentID.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,15}"
        Me.txtAgentID.Properties.Mask.IgnoreMaskBlank = False
        Me.txtAgentID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtAgentID.Properties.Mask.ShowPlaceHolders = False
        Me.txtAgentID.Properties.MaxLength = 15
        Me.txtAgentID.Size = New System.Drawing.Size(325, 20)
        Me.txtAgentID.TabIndex = 0
        '
        'pageContact
        '
        Me.pageContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageContact.Controls.Add(Me.GroupControl5)
        Me.pageContact.Controls.Add(Me.GroupControl3)
        Me.pageContact.Controls.Add(Me.GroupControl4)
        Me.pageContact.Name = "pageContact"
        Me.pageContact.Size = New System.Drawing.Size(457, 305)
        Me.pageContact.Text = "Contact Details"
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.LabelControl8)
        Me.GroupControl5.Controls.Add(Me.LabelControl9)
        Me.GroupControl5.Controls.Add(Me.LabelControl10)
        Me.GroupControl5.Controls.Add(Me.txtFaxExtension)
        Me.GroupControl5.Controls.Add(Me.txtFaxNumber)
        Me.GroupControl5.Controls.Add(Me.txtFaxType)
        Me.GroupControl5.Location = New System.Drawing.Point(7, 231)
        Me.GroupControl5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl5.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(439, 70)
        Me.GroupControl5.TabIndex = 2
        Me.GroupControl5.Text = "Fax Details"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(29, 69)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = "Extension"
        Me.LabelControl8.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(29, 48)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = "Number"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(29, 27)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl10.TabIndex = 15
        Me.LabelControl10.Text = "Type"
        '
        'txtFaxExtension
        '
        Me.txtFaxExtension.Location = New System.Drawing.Point(117, 66)
        Me.txtFaxExtension.Name = "txtFaxExtension"
        Me.txtFaxExtension.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtFaxExtension.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtFaxExtension.Properties.MaxLength = 50
        Me.txtFaxExtension.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxExtension.TabIndex = 2
        Me.txtFaxExtension.Visible = False
        '
        'txtFaxNumber
        '
        Me.txtFaxNumber.Location = New System.Drawing.Point(117, 45)
        Me.txtFaxNumber.Name = "txtFaxNumber"
        Me.txtFaxNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtFaxNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtFaxNumber.Properties.MaxLength = 50
        Me.txtFaxNumber.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxNumber.TabIndex = 1
        '
        'txtFaxType
        '
        Me.txtFaxType.Location = New System.Drawing.Point(117, 24)
        Me.txtFaxType.Name = "txtFaxType"
        Me.txtFaxType.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtFaxType.Properties.Mask.IgnoreMaskBlank = False
        Me.txtFaxType.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtFaxType.Properties.Mask.ShowPlaceHolders = False
        Me.txtFaxType.Properties.MaxLength = 50
        Me.txtFaxType.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxType.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl11)
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.LabelControl7)
        Me.GroupControl3.Controls.Add(Me.LabelControl5)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Controls.Add(Me.LabelControl2)
        Me.GroupControl3.Controls.Add(Me.LabelControl1)
        Me.GroupControl3.Controls.Add(Me.txtPhoneExtension)
        Me.GroupControl3.Controls.Add(Me.txtMobileNumber)
        Me.GroupControl3.Controls.Add(Me.txtMobiletype)
        Me.GroupControl3.Controls.Add(Me.txtPhoneNumber)
        Me.GroupControl3.Controls.Add(Me.txtPhoneType)
        Me.GroupControl3.Location = New System.Drawing.Point(7, 104)
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(439, 121)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Telephone Details"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(264, 71)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl11.TabIndex = 16
        Me.LabelControl11.Text = "Number"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(264, 50)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl12.TabIndex = 15
        Me.LabelControl12.Text = "Type"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(29, 92)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl7.TabIndex = 14
        Me.LabelControl7.Text = "Extension"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(29, 71)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Number"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(29, 50)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl6.TabIndex = 12
        Me.LabelControl6.Text = "Type"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(340, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Mobile"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(146, 28)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Landline"
        '
        'txtPhoneExtension
        '
        Me.txtPhoneExtension.Location = New System.Drawing.Point(117, 89)
        Me.txtPhoneExtension.Name = "txtPhoneExtension"
        Me.txtPhoneExtension.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtPhoneExtension.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPhoneExtension.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPhoneExtension.Properties.Mask.ShowPlaceHolders = False
        Me.txtPhoneExtension.Properties.MaxLength = 20
        Me.txtPhoneExtension.Size = New System.Drawing.Size(134, 20)
        Me.txtPhoneExtension.TabIndex = 4
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.Location = New System.Drawing.Point(307, 68)
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtMobileNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.txtMobileNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtMobileNumber.Properties.Mask.ShowPlaceHolders = False
        Me.txtMobileNumber.Properties.MaxLength = 50
        Me.txtMobileNumber.Size = New System.Drawing.Size(125, 20)
        Me.txtMobileNumber.TabIndex = 6
        '
        'txtMobiletype
        '
        Me.txtMobiletype.Location = New System.Drawing.Point(307, 47)
        Me.txtMobiletype.Name = "txtMobiletype"
        Me.txtMobiletype.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtMobiletype.Properties.Mask.IgnoreMaskBlank = False
        Me.txtMobiletype.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtMobiletype.Properties.Mask.ShowPlaceHolders = False
        Me.txtMobiletype.Properties.MaxLength = 50
        Me.txtMobiletype.Size = New System.Drawing.Size(125, 20)
        Me.txtMobiletype.TabIndex = 5
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Location = New System.Drawing.Point(117, 68)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtPhoneNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPhoneNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPhoneNumber.Properties.Mask.ShowPlaceHolders = False
        Me.txtPhoneNumber.Properties.MaxLength = 50
        Me.txtPhoneNumber.Size = New System.Drawing.Size(134, 20)
        Me.txtPhoneNumber.TabIndex = 3
        '
        'txtPhoneType
        '
        Me.txtPhoneType.Location = New System.Drawing.Point(117, 47)
        Me.txtPhoneType.Name = "txtPhoneType"
        Me.txtPhoneType.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,40}"
        Me.txtPhoneType.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPhoneType.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPhoneType.Properties.Mask.ShowPlaceHolders = False
        Me.txtPhoneType.Properties.MaxLength = 50
        Me.txtPhoneType.Size = New System.Drawing.Size(134, 20)
        Me.txtPhoneType.TabIndex = 2
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.LabelControl4)
        Me.GroupControl4.Controls.Add(Me.LabelControl3)
        Me.GroupControl4.Controls.Add(Me.rbPersonalEmail)
        Me.GroupControl4.Controls.Add(Me.rbWorkEmail)
        Me.GroupControl4.Controls.Add(Me.txtPersonalEmailID)
        Me.GroupControl4.Controls.Add(Me.txtWorkEmailid)
        Me.GroupControl4.Location = New System.Drawing.Point(7, 3)
        Me.GroupControl4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl4.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(439, 100)
        Me.GroupControl4.TabIndex = 0
        Me.GroupControl4.Text = "Email Details"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(29, 75)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Personal Email ID"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(29, 53)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Work Email ID"
        '
        'rbPersonalEmail
        '
        Me.rbPersonalEmail.AutoSize = True
        Me.rbPersonalEmail.Location = New System.Drawing.Point(192, 27)
        Me.rbPersonalEmail.Name = "rbPersonalEmail"
        Me.rbPersonalEmail.Size = New System.Drawing.Size(66, 17)
        Me.rbPersonalEmail.TabIndex = 1
        Me.rbPersonalEmail.Text = "Personal"
        Me.rbPersonalEmail.UseVisualStyleBackColor = True
        '
        'rbWorkEmail
        '
        Me.rbWorkEmail.AutoSize = True
        Me.rbWorkEmail.Checked = True
        Me.rbWorkEmail.Location = New System.Drawing.Point(117, 27)
        Me.rbWorkEmail.Name = "rbWorkEmail"
        Me.rbWorkEmail.Size = New System.Drawing.Size(50, 17)
        Me.rbWorkEmail.TabIndex = 0
        Me.rbWorkEmail.TabStop = True
        Me.rbWorkEmail.Text = "Work"
        Me.rbWorkEmail.UseVisualStyleBackColor = True
        '
        'txtPersonalEmailID
        '
        Me.txtPersonalEmailID.Location = New System.Drawing.Point(117, 71)
        Me.txtPersonalEmailID.Name = "txtPersonalEmailID"
        Me.txtPersonalEmailID.Properties.MaxLength = 100
        Me.txtPersonalEmailID.Size = New System.Drawing.Size(315, 20)
        Me.txtPersonalEmailID.TabIndex = 3
        '
        'txtWorkEmailid
        '
        Me.txtWorkEmailid.Location = New System.Drawing.Point(117, 50)
        Me.txtWorkEmailid.Name = "txtWorkEmailid"
        Me.txtWorkEmailid.Properties.MaxLength = 100
        Me.txtWorkEmailid.Size = New System.Drawing.Size(315, 20)
        Me.txtWorkEmailid.TabIndex = 2
        '
        'pageLogin
        '
        Me.pageLogin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageLogin.Controls.Add(Me.GroupControl6)
        Me.pageLogin.Name = "pageLogin"
        Me.pageLogin.Size = New System.Drawing.Size(457, 305)
        Me.pageLogin.Text = "Login Details"
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.LabelControl23)
        Me.GroupControl6.Controls.Add(Me.txtConfirmPassword)
        Me.GroupControl6.Controls.Add(Me.chkIsAdmin)
        Me.GroupControl6.Controls.Add(Me.LabelControl19)
        Me.GroupControl6.Controls.Add(Me.LabelControl18)
        Me.GroupControl6.Controls.Add(Me.txtPassword)
        Me.GroupControl6.Controls.Add(Me.txtUserName)
        Me.GroupControl6.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl6.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(449, 136)
        Me.GroupControl6.TabIndex = 4
        Me.GroupControl6.Text = "Login Details"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(16, 89)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(92, 13)
        Me.LabelControl23.TabIndex = 18
        Me.LabelControl23.Text = "Confirm Password*"
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Location = New System.Drawing.Point(117, 86)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtConfirmPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.txtConfirmPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtConfirmPassword.Properties.Mask.ShowPlaceHolders = False
        Me.txtConfirmPassword.Properties.MaxLength = 50
        Me.txtConfirmPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(325, 20)
        Me.txtConfirmPassword.TabIndex = 2
        '
        'chkIsAdmin
        '
        Me.chkIsAdmin.Location = New System.Drawing.Point(115, 110)
        Me.chkIsAdmin.Name = "chkIsAdmin"
        Me.chkIsAdmin.Properties.Caption = "Administrator"
        Me.chkIsAdmin.Size = New System.Drawing.Size(89, 19)
        Me.chkIsAdmin.TabIndex = 3
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(16, 67)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl19.TabIndex = 15
        Me.LabelControl19.Text = "Password *"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(16, 45)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl18.TabIndex = 14
        Me.LabelControl18.Text = "User Name *"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(117, 64)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPassword.Properties.Mask.ShowPlaceHolders = False
        Me.txtPassword.Properties.MaxLength = 50
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(325, 20)
        Me.txtPassword.TabIndex = 1
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(117, 42)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtUserName.Properties.MaxLength = 50
        Me.txtUserName.Size = New System.Drawing.Size(325, 20)
        Me.txtUserName.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.Location = New System.Drawing.Point(238, 331)
        Me.btnSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSave.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Click here to save the User information"
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(313, 331)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Click here to cancel the operation"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(388, 331)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 26)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Click here to close the form"
        '
        'frmAgentMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(463, 357)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.tabCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgentMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage User"
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCompany.ResumeLayout(False)
        Me.pageCompany.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtSurname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtForename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.cmbCountries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgentName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageContact.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.txtFaxExtension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaxType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtPhoneExtension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobiletype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhoneType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtPersonalEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkEmailid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageLogin.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabCompany As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageCompany As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSurname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtForename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txttitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAgentName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAgentID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pageContact As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaxExtension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaxNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaxType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPhoneExtension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMobiletype As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rbPersonalEmail As System.Windows.Forms.RadioButton
    Friend WithEvents rbWorkEmail As System.Windows.Forms.RadioButton
    Friend WithEvents txtPersonalEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWorkEmailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pageLogin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbCountries As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkIsAdmin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtConfirmPassword As DevExpress.XtraEditors.TextEdit

End Class
