<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyMaster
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyMaster))
        Me.tabCompany = New DevExpress.XtraTab.XtraTabControl()
        Me.pageCompany = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtContactSurName = New DevExpress.XtraEditors.TextEdit()
        Me.txtContactForeName = New DevExpress.XtraEditors.TextEdit()
        Me.txtContactTitle = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVatRegNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtContactName = New DevExpress.XtraEditors.TextEdit()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.pageContact = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaxExtension = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaxNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaxType = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.rdbMobile = New System.Windows.Forms.RadioButton()
        Me.rdbLandLine = New System.Windows.Forms.RadioButton()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLanLineExtension = New DevExpress.XtraEditors.TextEdit()
        Me.txtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtMobileType = New DevExpress.XtraEditors.TextEdit()
        Me.txtLandLineNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtLandLineType = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.rdbPersonalEmail = New System.Windows.Forms.RadioButton()
        Me.rdbWorkEmail = New System.Windows.Forms.RadioButton()
        Me.txtPersonalEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtWorkEmail = New DevExpress.XtraEditors.TextEdit()
        Me.pageHMRC = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.lblECSubmitterName = New DevExpress.XtraEditors.LabelControl()
        Me.txtSubmitterName = New DevExpress.XtraEditors.TextEdit()
        Me.txtEcBranchNo = New DevExpress.XtraEditors.TextEdit()
        Me.lblECBranchNo = New DevExpress.XtraEditors.LabelControl()
        Me.lblECPostCode = New DevExpress.XtraEditors.LabelControl()
        Me.txtEcPostCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblECPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblECUserName = New DevExpress.XtraEditors.LabelControl()
        Me.txtEcPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtEcUserName = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.chkLinkingToSage = New DevExpress.XtraEditors.CheckEdit()
        Me.txtHRMCPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtHRMCUserName = New DevExpress.XtraEditors.TextEdit()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCompany.SuspendLayout()
        Me.pageCompany.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtContactSurName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactForeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtVatRegNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageContact.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtFaxExtension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtLanLineExtension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobileType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLandLineNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLandLineType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtPersonalEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageHMRC.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.txtSubmitterName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEcBranchNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEcPostCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEcPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEcUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.chkLinkingToSage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHRMCPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHRMCUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabCompany.Size = New System.Drawing.Size(462, 332)
        Me.tabCompany.TabIndex = 0
        Me.tabCompany.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageCompany, Me.pageContact, Me.pageHMRC})
        '
        'pageCompany
        '
        Me.pageCompany.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageCompany.Controls.Add(Me.GroupControl2)
        Me.pageCompany.Controls.Add(Me.GroupControl1)
        Me.pageCompany.Name = "pageCompany"
        Me.pageCompany.Size = New System.Drawing.Size(456, 306)
        Me.pageCompany.Text = "Company Details"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.LabelControl15)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Controls.Add(Me.txtContactSurName)
        Me.GroupControl2.Controls.Add(Me.txtContactForeName)
        Me.GroupControl2.Controls.Add(Me.txtContactTitle)
        Me.GroupControl2.Location = New System.Drawing.Point(7, 146)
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
        'txtContactSurName
        '
        Me.txtContactSurName.Location = New System.Drawing.Point(110, 69)
        Me.txtContactSurName.Name = "txtContactSurName"
        Me.txtContactSurName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtContactSurName.Properties.Mask.IgnoreMaskBlank = False
        Me.txtContactSurName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtContactSurName.Properties.MaxLength = 50
        Me.txtContactSurName.Size = New System.Drawing.Size(325, 20)
        Me.txtContactSurName.TabIndex = 2
        '
        'txtContactForeName
        '
        Me.txtContactForeName.Location = New System.Drawing.Point(110, 48)
        Me.txtContactForeName.Name = "txtContactForeName"
        Me.txtContactForeName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtContactForeName.Properties.Mask.IgnoreMaskBlank = False
        Me.txtContactForeName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtContactForeName.Properties.MaxLength = 50
        Me.txtContactForeName.Size = New System.Drawing.Size(325, 20)
        Me.txtContactForeName.TabIndex = 1
        '
        'txtContactTitle
        '
        Me.txtContactTitle.Location = New System.Drawing.Point(110, 27)
        Me.txtContactTitle.Name = "txtContactTitle"
        Me.txtContactTitle.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtContactTitle.Properties.Mask.IgnoreMaskBlank = False
        Me.txtContactTitle.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtContactTitle.Properties.MaxLength = 50
        Me.txtContactTitle.Size = New System.Drawing.Size(325, 20)
        Me.txtContactTitle.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl22)
        Me.GroupControl1.Controls.Add(Me.txtVatRegNo)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.txtContactName)
        Me.GroupControl1.Controls.Add(Me.txtCompanyName)
        Me.GroupControl1.Location = New System.Drawing.Point(7, 3)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(442, 111)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Company Details"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(20, 76)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl22.TabIndex = 15
        Me.LabelControl22.Text = "VAT Reg. No.*"
        '
        'txtVatRegNo
        '
        Me.txtVatRegNo.Location = New System.Drawing.Point(110, 73)
        Me.txtVatRegNo.Name = "txtVatRegNo"
        Me.txtVatRegNo.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,11}"
        Me.txtVatRegNo.Properties.Mask.IgnoreMaskBlank = False
        Me.txtVatRegNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtVatRegNo.Properties.MaxLength = 11
        Me.txtVatRegNo.Size = New System.Drawing.Size(325, 20)
        Me.txtVatRegNo.TabIndex = 14
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(20, 55)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl13.TabIndex = 13
        Me.LabelControl13.Text = "Contact Name"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(20, 33)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl14.TabIndex = 12
        Me.LabelControl14.Text = "Company Name *"
        '
        'txtContactName
        '
        Me.txtContactName.Location = New System.Drawing.Point(110, 51)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,100}"
        Me.txtContactName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtContactName.Properties.Mask.ShowPlaceHolders = False
        Me.txtContactName.Properties.MaxLength = 100
        Me.txtContactName.Size = New System.Drawing.Size(325, 20)
        Me.txtContactName.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(110, 29)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,100}"
        Me.txtCompanyName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtCompanyName.Properties.Mask.ShowPlaceHolders = False
        Me.txtCompanyName.Properties.MaxLength = 100
        Me.txtCompanyName.Size = New System.Drawing.Size(325, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'pageContact
        '
        Me.pageContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageContact.Controls.Add(Me.GroupControl5)
        Me.pageContact.Controls.Add(Me.GroupControl3)
        Me.pageContact.Controls.Add(Me.GroupControl4)
        Me.pageContact.Name = "pageContact"
        Me.pageContact.Size = New System.Drawing.Size(456, 306)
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
        Me.GroupControl5.Location = New System.Drawing.Point(2, 231)
        Me.GroupControl5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl5.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(449, 71)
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
        Me.txtFaxExtension.Location = New System.Drawing.Point(106, 66)
        Me.txtFaxExtension.Name = "txtFaxExtension"
        Me.txtFaxExtension.Properties.MaxLength = 20
        Me.txtFaxExtension.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxExtension.TabIndex = 2
        Me.txtFaxExtension.Visible = False
        '
        'txtFaxNumber
        '
        Me.txtFaxNumber.Location = New System.Drawing.Point(106, 45)
        Me.txtFaxNumber.Name = "txtFaxNumber"
        Me.txtFaxNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtFaxNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtFaxNumber.Properties.MaxLength = 20
        Me.txtFaxNumber.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxNumber.TabIndex = 1
        '
        'txtFaxType
        '
        Me.txtFaxType.Location = New System.Drawing.Point(106, 24)
        Me.txtFaxType.Name = "txtFaxType"
        Me.txtFaxType.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtFaxType.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtFaxType.Properties.MaxLength = 50
        Me.txtFaxType.Size = New System.Drawing.Size(141, 20)
        Me.txtFaxType.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl21)
        Me.GroupControl3.Controls.Add(Me.rdbMobile)
        Me.GroupControl3.Controls.Add(Me.rdbLandLine)
        Me.GroupControl3.Controls.Add(Me.LabelControl11)
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.LabelControl7)
        Me.GroupControl3.Controls.Add(Me.LabelControl5)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Controls.Add(Me.LabelControl2)
        Me.GroupControl3.Controls.Add(Me.LabelControl1)
        Me.GroupControl3.Controls.Add(Me.txtLanLineExtension)
        Me.GroupControl3.Controls.Add(Me.txtMobileNumber)
        Me.GroupControl3.Controls.Add(Me.txtMobileType)
        Me.GroupControl3.Controls.Add(Me.txtLandLineNumber)
        Me.GroupControl3.Controls.Add(Me.txtLandLineType)
        Me.GroupControl3.Location = New System.Drawing.Point(3, 104)
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(449, 127)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Telephone Details"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(28, 108)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl21.TabIndex = 19
        Me.LabelControl21.Text = "Preferred"
        '
        'rdbMobile
        '
        Me.rdbMobile.AutoSize = True
        Me.rdbMobile.Location = New System.Drawing.Point(178, 106)
        Me.rdbMobile.Name = "rdbMobile"
        Me.rdbMobile.Size = New System.Drawing.Size(55, 17)
        Me.rdbMobile.TabIndex = 4
        Me.rdbMobile.TabStop = True
        Me.rdbMobile.Text = "Mobile"
        Me.rdbMobile.UseVisualStyleBackColor = True
        '
        'rdbLandLine
        '
        Me.rdbLandLine.AutoSize = True
        Me.rdbLandLine.Location = New System.Drawing.Point(106, 106)
        Me.rdbLandLine.Name = "rdbLandLine"
        Me.rdbLandLine.Size = New System.Drawing.Size(67, 17)
        Me.rdbLandLine.TabIndex = 3
        Me.rdbLandLine.TabStop = True
        Me.rdbLandLine.Text = "LandLine"
        Me.rdbLandLine.UseVisualStyleBackColor = True
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(258, 64)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl11.TabIndex = 16
        Me.LabelControl11.Text = "Number"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(258, 43)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl12.TabIndex = 15
        Me.LabelControl12.Text = "Type"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(29, 85)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl7.TabIndex = 14
        Me.LabelControl7.Text = "Extension"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(29, 64)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Number"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(29, 43)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl6.TabIndex = 12
        Me.LabelControl6.Text = "Type"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(334, 21)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Mobile"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(135, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Landline"
        '
        'txtLanLineExtension
        '
        Me.txtLanLineExtension.Location = New System.Drawing.Point(106, 82)
        Me.txtLanLineExtension.Name = "txtLanLineExtension"
        Me.txtLanLineExtension.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtLanLineExtension.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtLanLineExtension.Properties.MaxLength = 20
        Me.txtLanLineExtension.Size = New System.Drawing.Size(141, 20)
        Me.txtLanLineExtension.TabIndex = 2
        '
        'txtMobileNumber
        '
        Me.txtMobileNumber.Location = New System.Drawing.Point(301, 61)
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtMobileNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.txtMobileNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtMobileNumber.Properties.MaxLength = 20
        Me.txtMobileNumber.Size = New System.Drawing.Size(135, 20)
        Me.txtMobileNumber.TabIndex = 6
        '
        'txtMobileType
        '
        Me.txtMobileType.Location = New System.Drawing.Point(301, 40)
        Me.txtMobileType.Name = "txtMobileType"
        Me.txtMobileType.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtMobileType.Properties.Mask.IgnoreMaskBlank = False
        Me.txtMobileType.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtMobileType.Properties.MaxLength = 50
        Me.txtMobileType.Size = New System.Drawing.Size(135, 20)
        Me.txtMobileType.TabIndex = 5
        '
        'txtLandLineNumber
        '
        Me.txtLandLineNumber.Location = New System.Drawing.Point(106, 61)
        Me.txtLandLineNumber.Name = "txtLandLineNumber"
        Me.txtLandLineNumber.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,20}"
        Me.txtLandLineNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.txtLandLineNumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtLandLineNumber.Properties.MaxLength = 20
        Me.txtLandLineNumber.Size = New System.Drawing.Size(141, 20)
        Me.txtLandLineNumber.TabIndex = 1
        '
        'txtLandLineType
        '
        Me.txtLandLineType.Location = New System.Drawing.Point(106, 40)
        Me.txtLandLineType.Name = "txtLandLineType"
        Me.txtLandLineType.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtLandLineType.Properties.Mask.IgnoreMaskBlank = False
        Me.txtLandLineType.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtLandLineType.Properties.MaxLength = 50
        Me.txtLandLineType.Size = New System.Drawing.Size(141, 20)
        Me.txtLandLineType.TabIndex = 0
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.LabelControl20)
        Me.GroupControl4.Controls.Add(Me.LabelControl4)
        Me.GroupControl4.Controls.Add(Me.LabelControl3)
        Me.GroupControl4.Controls.Add(Me.rdbPersonalEmail)
        Me.GroupControl4.Controls.Add(Me.rdbWorkEmail)
        Me.GroupControl4.Controls.Add(Me.txtPersonalEmail)
        Me.GroupControl4.Controls.Add(Me.txtWorkEmail)
        Me.GroupControl4.Location = New System.Drawing.Point(2, 3)
        Me.GroupControl4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl4.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(449, 100)
        Me.GroupControl4.TabIndex = 0
        Me.GroupControl4.Text = "Email Details"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(18, 78)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl20.TabIndex = 12
        Me.LabelControl20.Text = "Preferred"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(18, 56)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Personal Email "
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(18, 34)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Work Email"
        '
        'rdbPersonalEmail
        '
        Me.rdbPersonalEmail.AutoSize = True
        Me.rdbPersonalEmail.Location = New System.Drawing.Point(173, 76)
        Me.rdbPersonalEmail.Name = "rdbPersonalEmail"
        Me.rdbPersonalEmail.Size = New System.Drawing.Size(66, 17)
        Me.rdbPersonalEmail.TabIndex = 3
        Me.rdbPersonalEmail.TabStop = True
        Me.rdbPersonalEmail.Text = "Personal"
        Me.rdbPersonalEmail.UseVisualStyleBackColor = True
        '
        'rdbWorkEmail
        '
        Me.rdbWorkEmail.AutoSize = True
        Me.rdbWorkEmail.Location = New System.Drawing.Point(107, 76)
        Me.rdbWorkEmail.Name = "rdbWorkEmail"
        Me.rdbWorkEmail.Size = New System.Drawing.Size(50, 17)
        Me.rdbWorkEmail.TabIndex = 2
        Me.rdbWorkEmail.TabStop = True
        Me.rdbWorkEmail.Text = "Work"
        Me.rdbWorkEmail.UseVisualStyleBackColor = True
        '
        'txtPersonalEmail
        '
        Me.txtPersonalEmail.Location = New System.Drawing.Point(106, 52)
        Me.txtPersonalEmail.Name = "txtPersonalEmail"
        Me.txtPersonalEmail.Properties.MaxLength = 100
        Me.txtPersonalEmail.Size = New System.Drawing.Size(325, 20)
        Me.txtPersonalEmail.TabIndex = 1
        '
        'txtWorkEmail
        '
        Me.txtWorkEmail.Location = New System.Drawing.Point(106, 31)
        Me.txtWorkEmail.Name = "txtWorkEmail"
        Me.txtWorkEmail.Properties.MaxLength = 100
        Me.txtWorkEmail.Size = New System.Drawing.Size(325, 20)
        Me.txtWorkEmail.TabIndex = 0
        '
        'pageHMRC
        '
        Me.pageHMRC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pageHMRC.Controls.Add(Me.GroupControl7)
        Me.pageHMRC.Controls.Add(Me.GroupControl6)
        Me.pageHMRC.Name = "pageHMRC"
        Me.pageHMRC.Size = New System.Drawing.Size(456, 306)
        Me.pageHMRC.Text = "HMRC Details"
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.lblECSubmitterName)
        Me.GroupControl7.Controls.Add(Me.txtSubmitterName)
        Me.GroupControl7.Controls.Add(Me.txtEcBranchNo)
        Me.GroupControl7.Controls.Add(Me.lblECBranchNo)
        Me.GroupControl7.Controls.Add(Me.lblECPostCode)
        Me.GroupControl7.Controls.Add(Me.txtEcPostCode)
        Me.GroupControl7.Controls.Add(Me.lblECPassword)
        Me.GroupControl7.Controls.Add(Me.lblECUserName)
        Me.GroupControl7.Controls.Add(Me.txtEcPassword)
        Me.GroupControl7.Controls.Add(Me.txtEcUserName)
        Me.GroupControl7.Location = New System.Drawing.Point(4, 117)
        Me.GroupControl7.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl7.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(449, 164)
        Me.GroupControl7.TabIndex = 16
        Me.GroupControl7.Text = "HMRC Login Details for EC Sales"
        '
        'lblECSubmitterName
        '
        Me.lblECSubmitterName.Location = New System.Drawing.Point(43, 79)
        Me.lblECSubmitterName.Name = "lblECSubmitterName"
        Me.lblECSubmitterName.Size = New System.Drawing.Size(83, 13)
        Me.lblECSubmitterName.TabIndex = 22
        Me.lblECSubmitterName.Text = "Submitter's Name"
        '
        'txtSubmitterName
        '
        Me.txtSubmitterName.Location = New System.Drawing.Point(147, 76)
        Me.txtSubmitterName.Name = "txtSubmitterName"
        Me.txtSubmitterName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtSubmitterName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtSubmitterName.Properties.MaxLength = 50
        Me.txtSubmitterName.Size = New System.Drawing.Size(295, 20)
        Me.txtSubmitterName.TabIndex = 2
        '
        'txtEcBranchNo
        '
        Me.txtEcBranchNo.Location = New System.Drawing.Point(147, 120)
        Me.txtEcBranchNo.Name = "txtEcBranchNo"
        Me.txtEcBranchNo.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,5}"
        Me.txtEcBranchNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEcBranchNo.Properties.MaxLength = 5
        Me.txtEcBranchNo.Size = New System.Drawing.Size(147, 20)
        Me.txtEcBranchNo.TabIndex = 4
        '
        'lblECBranchNo
        '
        Me.lblECBranchNo.Location = New System.Drawing.Point(43, 123)
        Me.lblECBranchNo.Name = "lblECBranchNo"
        Me.lblECBranchNo.Size = New System.Drawing.Size(53, 13)
        Me.lblECBranchNo.TabIndex = 19
        Me.lblECBranchNo.Text = "Branch No."
        '
        'lblECPostCode
        '
        Me.lblECPostCode.Location = New System.Drawing.Point(43, 101)
        Me.lblECPostCode.Name = "lblECPostCode"
        Me.lblECPostCode.Size = New System.Drawing.Size(49, 13)
        Me.lblECPostCode.TabIndex = 18
        Me.lblECPostCode.Text = "Post Code"
        '
        'txtEcPostCode
        '
        Me.txtEcPostCode.Location = New System.Drawing.Point(147, 98)
        Me.txtEcPostCode.Name = "txtEcPostCode"
        Me.txtEcPostCode.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,10}"
        Me.txtEcPostCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEcPostCode.Properties.MaxLength = 10
        Me.txtEcPostCode.Size = New System.Drawing.Size(147, 20)
        Me.txtEcPostCode.TabIndex = 3
        '
        'lblECPassword
        '
        Me.lblECPassword.Location = New System.Drawing.Point(43, 57)
        Me.lblECPassword.Name = "lblECPassword"
        Me.lblECPassword.Size = New System.Drawing.Size(46, 13)
        Me.lblECPassword.TabIndex = 15
        Me.lblECPassword.Text = "Password"
        '
        'lblECUserName
        '
        Me.lblECUserName.Location = New System.Drawing.Point(43, 35)
        Me.lblECUserName.Name = "lblECUserName"
        Me.lblECUserName.Size = New System.Drawing.Size(52, 13)
        Me.lblECUserName.TabIndex = 14
        Me.lblECUserName.Text = "User Name"
        '
        'txtEcPassword
        '
        Me.txtEcPassword.Location = New System.Drawing.Point(147, 54)
        Me.txtEcPassword.Name = "txtEcPassword"
        Me.txtEcPassword.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtEcPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEcPassword.Properties.MaxLength = 50
        Me.txtEcPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEcPassword.Size = New System.Drawing.Size(295, 20)
        Me.txtEcPassword.TabIndex = 1
        '
        'txtEcUserName
        '
        Me.txtEcUserName.Location = New System.Drawing.Point(147, 32)
        Me.txtEcUserName.Name = "txtEcUserName"
        Me.txtEcUserName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtEcUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtEcUserName.Properties.MaxLength = 50
        Me.txtEcUserName.Size = New System.Drawing.Size(295, 20)
        Me.txtEcUserName.TabIndex = 0
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.LabelControl19)
        Me.GroupControl6.Controls.Add(Me.LabelControl18)
        Me.GroupControl6.Controls.Add(Me.chkLinkingToSage)
        Me.GroupControl6.Controls.Add(Me.txtHRMCPassword)
        Me.GroupControl6.Controls.Add(Me.txtHRMCUserName)
        Me.GroupControl6.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl6.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(449, 108)
        Me.GroupControl6.TabIndex = 0
        Me.GroupControl6.Text = "HMRC Login Details for VAT Return"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(43, 57)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl19.TabIndex = 15
        Me.LabelControl19.Text = "Password *"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(43, 35)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl18.TabIndex = 14
        Me.LabelControl18.Text = "User Name *"
        '
        'chkLinkingToSage
        '
        Me.chkLinkingToSage.Location = New System.Drawing.Point(117, 81)
        Me.chkLinkingToSage.Name = "chkLinkingToSage"
        Me.chkLinkingToSage.Properties.Caption = "Enable Linking to Pastel Company"
        Me.chkLinkingToSage.Size = New System.Drawing.Size(190, 19)
        Me.chkLinkingToSage.TabIndex = 2
        '
        'txtHRMCPassword
        '
        Me.txtHRMCPassword.Location = New System.Drawing.Point(117, 54)
        Me.txtHRMCPassword.Name = "txtHRMCPassword"
        Me.txtHRMCPassword.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtHRMCPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtHRMCPassword.Properties.MaxLength = 50
        Me.txtHRMCPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtHRMCPassword.Size = New System.Drawing.Size(325, 20)
        Me.txtHRMCPassword.TabIndex = 1
        '
        'txtHRMCUserName
        '
        Me.txtHRMCUserName.Location = New System.Drawing.Point(117, 32)
        Me.txtHRMCUserName.Name = "txtHRMCUserName"
        Me.txtHRMCUserName.Properties.Mask.EditMask = "[^{*,?,|,\\,/,:,<,>,""}]{0,50}"
        Me.txtHRMCUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtHRMCUserName.Properties.MaxLength = 50
        Me.txtHRMCUserName.Size = New System.Drawing.Size(325, 20)
        Me.txtHRMCUserName.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(387, 332)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        ToolTipItem1.Text = "Close screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnExit.SuperTip = SuperToolTip1
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Exit the form"
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(312, 332)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        ToolTipItem2.Text = "Cancel changes (Alt + C)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnCancel.SuperTip = SuperToolTip2
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Cancel the operation"
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.Location = New System.Drawing.Point(237, 332)
        Me.btnSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSave.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 25)
        ToolTipItem3.Text = "Save Record (Alt + S)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.btnSave.SuperTip = SuperToolTip3
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save"
        '
        'frmCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(462, 357)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.tabCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Company"
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCompany.ResumeLayout(False)
        Me.pageCompany.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtContactSurName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactForeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtVatRegNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtLanLineExtension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobileType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLandLineNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLandLineType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtPersonalEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageHMRC.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.txtSubmitterName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEcBranchNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEcPostCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEcPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEcUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.chkLinkingToSage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHRMCPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHRMCUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabCompany As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageCompany As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageContact As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pageHMRC As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtContactSurName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactForeName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactTitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMobileType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLandLineNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLandLineType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPersonalEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWorkEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaxExtension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaxNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFaxType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLanLineExtension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rdbPersonalEmail As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWorkEmail As System.Windows.Forms.RadioButton
    Friend WithEvents chkLinkingToSage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtHRMCPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHRMCUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdbMobile As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLandLine As System.Windows.Forms.RadioButton
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVatRegNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblECPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblECUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEcPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEcUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblECBranchNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblECPostCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEcPostCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEcBranchNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblECSubmitterName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSubmitterName As DevExpress.XtraEditors.TextEdit
End Class
