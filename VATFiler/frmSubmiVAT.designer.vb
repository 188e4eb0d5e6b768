Imports DevExpress.XtraEditors

Partial Class frmSubmiVAT
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubmiVAT))
        Me.rdbManaul = New System.Windows.Forms.RadioButton()
        Me.rdbImport = New System.Windows.Forms.RadioButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAASBalancePayment = New DevExpress.XtraEditors.TextEdit()
        Me.txtNetECAquisition = New DevExpress.XtraEditors.TextEdit()
        Me.txtNetECSupply = New DevExpress.XtraEditors.TextEdit()
        Me.txtNetPurchaseInput = New DevExpress.XtraEditors.TextEdit()
        Me.txtNetSalesOutPut = New DevExpress.XtraEditors.TextEdit()
        Me.txtNetVAT = New DevExpress.XtraEditors.TextEdit()
        Me.txtTOtalVatReclaimed = New DevExpress.XtraEditors.TextEdit()
        Me.txtTotalVAT = New DevExpress.XtraEditors.TextEdit()
        Me.txtVATDueEC = New DevExpress.XtraEditors.TextEdit()
        Me.txtVATDueOutput = New DevExpress.XtraEditors.TextEdit()
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSageCompany = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.dtScheduleDueDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtScheduleEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtScheduleStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtSchedule = New DevExpress.XtraEditors.TextEdit()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.gcEvolutionAccounts = New DevExpress.XtraEditors.GroupControl()
        Me.lookupASSBalace_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetECAcq_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetEC_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetPurchase_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetSale_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupReclaimed_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupVATDueEC_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupVATDue_Evolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.gcPastel = New DevExpress.XtraEditors.GroupControl()
        Me.lookupASSBalace_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetECAcq_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetEC_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetPurchase_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupNetSale_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupReclaimed_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupVATDueEC_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupVATDue_Partner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblMessage = New DevExpress.XtraEditors.LabelControl()
        Me.lblVatReturn = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtAASBalancePayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetECAquisition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetECSupply.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetPurchaseInput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetSalesOutPut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetVAT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTOtalVatReclaimed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalVAT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVATDueEC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVATDueOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEvolutionAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEvolutionAccounts.SuspendLayout()
        CType(Me.lookupASSBalace_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetECAcq_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetPurchase_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetSale_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupReclaimed_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDueEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDue_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPastel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPastel.SuspendLayout()
        CType(Me.lookupASSBalace_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetECAcq_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetEC_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetPurchase_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetSale_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupReclaimed_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDueEC_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDue_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdbManaul
        '
        Me.rdbManaul.AutoSize = True
        Me.rdbManaul.Checked = True
        Me.rdbManaul.Location = New System.Drawing.Point(108, 28)
        Me.rdbManaul.Name = "rdbManaul"
        Me.rdbManaul.Size = New System.Drawing.Size(59, 17)
        Me.rdbManaul.TabIndex = 0
        Me.rdbManaul.TabStop = True
        Me.rdbManaul.Text = "Manual"
        Me.rdbManaul.UseVisualStyleBackColor = True
        '
        'rdbImport
        '
        Me.rdbImport.AutoSize = True
        Me.rdbImport.Location = New System.Drawing.Point(287, 28)
        Me.rdbImport.Name = "rdbImport"
        Me.rdbImport.Size = New System.Drawing.Size(116, 17)
        Me.rdbImport.TabIndex = 1
        Me.rdbImport.Text = "Import From Pastel"
        Me.rdbImport.UseVisualStyleBackColor = True
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.rdbManaul)
        Me.GroupControl1.Controls.Add(Me.rdbImport)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 147)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(513, 58)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Submission Type"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.lblVatReturn)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.txtAASBalancePayment)
        Me.GroupControl2.Controls.Add(Me.txtNetECAquisition)
        Me.GroupControl2.Controls.Add(Me.txtNetECSupply)
        Me.GroupControl2.Controls.Add(Me.txtNetPurchaseInput)
        Me.GroupControl2.Controls.Add(Me.txtNetSalesOutPut)
        Me.GroupControl2.Controls.Add(Me.txtNetVAT)
        Me.GroupControl2.Controls.Add(Me.txtTOtalVatReclaimed)
        Me.GroupControl2.Controls.Add(Me.txtTotalVAT)
        Me.GroupControl2.Controls.Add(Me.txtVATDueEC)
        Me.GroupControl2.Controls.Add(Me.txtVATDueOutput)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 206)
        Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl2.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(279, 249)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "VAT Details"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(7, 221)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "AAS balancing payment *"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(7, 200)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = "Net EC acquisitions *"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(7, 179)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = "Net EC supplies *"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(7, 158)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(131, 13)
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = "Net purchases and inputs *"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(7, 137)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl10.TabIndex = 15
        Me.LabelControl10.Text = "Net sales and outputs *"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 116)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl5.TabIndex = 14
        Me.LabelControl5.Text = "Net VAT *"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 95)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "VAT reclaimed on inputs *"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 74)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Total VAT *"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(138, 13)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "VAT due on EC acquisitions *"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "VAT due on outputs *"
        '
        'txtAASBalancePayment
        '
        Me.txtAASBalancePayment.EditValue = ""
        Me.txtAASBalancePayment.Location = New System.Drawing.Point(162, 218)
        Me.txtAASBalancePayment.Name = "txtAASBalancePayment"
        Me.txtAASBalancePayment.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAASBalancePayment.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAASBalancePayment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtAASBalancePayment.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtAASBalancePayment.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAASBalancePayment.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAASBalancePayment.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtAASBalancePayment.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtAASBalancePayment.Properties.Mask.ShowPlaceHolders = False
        Me.txtAASBalancePayment.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtAASBalancePayment.Size = New System.Drawing.Size(106, 20)
        Me.txtAASBalancePayment.TabIndex = 9
        '
        'txtNetECAquisition
        '
        Me.txtNetECAquisition.EditValue = ""
        Me.txtNetECAquisition.Location = New System.Drawing.Point(162, 197)
        Me.txtNetECAquisition.Name = "txtNetECAquisition"
        Me.txtNetECAquisition.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNetECAquisition.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetECAquisition.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNetECAquisition.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNetECAquisition.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetECAquisition.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetECAquisition.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}?"
        Me.txtNetECAquisition.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNetECAquisition.Properties.Mask.ShowPlaceHolders = False
        Me.txtNetECAquisition.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetECAquisition.Size = New System.Drawing.Size(106, 20)
        Me.txtNetECAquisition.TabIndex = 8
        '
        'txtNetECSupply
        '
        Me.txtNetECSupply.EditValue = ""
        Me.txtNetECSupply.Location = New System.Drawing.Point(162, 176)
        Me.txtNetECSupply.Name = "txtNetECSupply"
        Me.txtNetECSupply.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNetECSupply.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetECSupply.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNetECSupply.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNetECSupply.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetECSupply.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetECSupply.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}?"
        Me.txtNetECSupply.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNetECSupply.Properties.Mask.ShowPlaceHolders = False
        Me.txtNetECSupply.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetECSupply.Size = New System.Drawing.Size(106, 20)
        Me.txtNetECSupply.TabIndex = 7
        '
        'txtNetPurchaseInput
        '
        Me.txtNetPurchaseInput.EditValue = ""
        Me.txtNetPurchaseInput.Location = New System.Drawing.Point(162, 155)
        Me.txtNetPurchaseInput.Name = "txtNetPurchaseInput"
        Me.txtNetPurchaseInput.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNetPurchaseInput.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetPurchaseInput.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNetPurchaseInput.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNetPurchaseInput.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetPurchaseInput.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetPurchaseInput.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}?"
        Me.txtNetPurchaseInput.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNetPurchaseInput.Properties.Mask.ShowPlaceHolders = False
        Me.txtNetPurchaseInput.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetPurchaseInput.Size = New System.Drawing.Size(106, 20)
        Me.txtNetPurchaseInput.TabIndex = 6
        '
        'txtNetSalesOutPut
        '
        Me.txtNetSalesOutPut.EditValue = ""
        Me.txtNetSalesOutPut.Location = New System.Drawing.Point(162, 134)
        Me.txtNetSalesOutPut.Name = "txtNetSalesOutPut"
        Me.txtNetSalesOutPut.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNetSalesOutPut.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetSalesOutPut.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNetSalesOutPut.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNetSalesOutPut.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetSalesOutPut.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetSalesOutPut.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}?"
        Me.txtNetSalesOutPut.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNetSalesOutPut.Properties.Mask.ShowPlaceHolders = False
        Me.txtNetSalesOutPut.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetSalesOutPut.Size = New System.Drawing.Size(106, 20)
        Me.txtNetSalesOutPut.TabIndex = 5
        '
        'txtNetVAT
        '
        Me.txtNetVAT.EditValue = ""
        Me.txtNetVAT.Enabled = False
        Me.txtNetVAT.Location = New System.Drawing.Point(162, 113)
        Me.txtNetVAT.Name = "txtNetVAT"
        Me.txtNetVAT.Properties.Appearance.Options.UseTextOptions = True
        Me.txtNetVAT.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetVAT.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNetVAT.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNetVAT.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetVAT.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetVAT.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtNetVAT.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNetVAT.Properties.Mask.ShowPlaceHolders = False
        Me.txtNetVAT.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetVAT.Size = New System.Drawing.Size(106, 20)
        Me.txtNetVAT.TabIndex = 4
        '
        'txtTOtalVatReclaimed
        '
        Me.txtTOtalVatReclaimed.EditValue = ""
        Me.txtTOtalVatReclaimed.Location = New System.Drawing.Point(162, 92)
        Me.txtTOtalVatReclaimed.Name = "txtTOtalVatReclaimed"
        Me.txtTOtalVatReclaimed.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTOtalVatReclaimed.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTOtalVatReclaimed.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtTOtalVatReclaimed.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtTOtalVatReclaimed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTOtalVatReclaimed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTOtalVatReclaimed.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtTOtalVatReclaimed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtTOtalVatReclaimed.Properties.Mask.ShowPlaceHolders = False
        Me.txtTOtalVatReclaimed.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTOtalVatReclaimed.Size = New System.Drawing.Size(106, 20)
        Me.txtTOtalVatReclaimed.TabIndex = 3
        '
        'txtTotalVAT
        '
        Me.txtTotalVAT.EditValue = ""
        Me.txtTotalVAT.Enabled = False
        Me.txtTotalVAT.Location = New System.Drawing.Point(162, 71)
        Me.txtTotalVAT.Name = "txtTotalVAT"
        Me.txtTotalVAT.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalVAT.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotalVAT.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtTotalVAT.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtTotalVAT.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalVAT.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalVAT.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtTotalVAT.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtTotalVAT.Properties.Mask.ShowPlaceHolders = False
        Me.txtTotalVAT.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalVAT.Size = New System.Drawing.Size(106, 20)
        Me.txtTotalVAT.TabIndex = 2
        '
        'txtVATDueEC
        '
        Me.txtVATDueEC.EditValue = ""
        Me.txtVATDueEC.Location = New System.Drawing.Point(162, 50)
        Me.txtVATDueEC.Name = "txtVATDueEC"
        Me.txtVATDueEC.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVATDueEC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtVATDueEC.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtVATDueEC.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtVATDueEC.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVATDueEC.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVATDueEC.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtVATDueEC.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtVATDueEC.Properties.Mask.ShowPlaceHolders = False
        Me.txtVATDueEC.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtVATDueEC.Size = New System.Drawing.Size(106, 20)
        Me.txtVATDueEC.TabIndex = 1
        '
        'txtVATDueOutput
        '
        Me.txtVATDueOutput.EditValue = ""
        Me.txtVATDueOutput.Location = New System.Drawing.Point(162, 29)
        Me.txtVATDueOutput.Name = "txtVATDueOutput"
        Me.txtVATDueOutput.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVATDueOutput.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtVATDueOutput.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtVATDueOutput.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtVATDueOutput.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVATDueOutput.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtVATDueOutput.Properties.Mask.EditMask = "[-]{0,1}[0-9]{0,10}(\.[0-9]{1,2})?"
        Me.txtVATDueOutput.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtVATDueOutput.Properties.Mask.ShowPlaceHolders = False
        Me.txtVATDueOutput.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtVATDueOutput.Properties.MaxLength = 14
        Me.txtVATDueOutput.Size = New System.Drawing.Size(106, 20)
        Me.txtVATDueOutput.TabIndex = 0
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(369, 462)
        Me.btnSubmit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSubmit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 25)
        ToolTipItem1.Text = "Save VAT return details (Alt + S)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnSubmit.SuperTip = SuperToolTip1
        Me.btnSubmit.TabIndex = 2
        Me.btnSubmit.Text = "&Save"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(450, 462)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        ToolTipItem2.Text = "Close screen (Alt + X)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnExit.SuperTip = SuperToolTip2
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "&Exit"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl16)
        Me.GroupControl3.Controls.Add(Me.txtSageCompany)
        Me.GroupControl3.Controls.Add(Me.LabelControl15)
        Me.GroupControl3.Controls.Add(Me.dtScheduleDueDate)
        Me.GroupControl3.Controls.Add(Me.dtScheduleEndDate)
        Me.GroupControl3.Controls.Add(Me.dtScheduleStartDate)
        Me.GroupControl3.Controls.Add(Me.txtSchedule)
        Me.GroupControl3.Controls.Add(Me.txtCompanyName)
        Me.GroupControl3.Controls.Add(Me.LabelControl14)
        Me.GroupControl3.Controls.Add(Me.LabelControl13)
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.LabelControl11)
        Me.GroupControl3.Location = New System.Drawing.Point(12, -1)
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(513, 155)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "Company Schedule Details"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(7, 67)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(110, 13)
        Me.LabelControl16.TabIndex = 11
        Me.LabelControl16.Text = "Linked Pastel Company"
        '
        'txtSageCompany
        '
        Me.txtSageCompany.Enabled = False
        Me.txtSageCompany.Location = New System.Drawing.Point(162, 64)
        Me.txtSageCompany.Name = "txtSageCompany"
        Me.txtSageCompany.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtSageCompany.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtSageCompany.Properties.ReadOnly = True
        Me.txtSageCompany.Size = New System.Drawing.Size(326, 20)
        Me.txtSageCompany.TabIndex = 10
        Me.txtSageCompany.TabStop = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(7, 130)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl15.TabIndex = 9
        Me.LabelControl15.Text = "Schedule Due Date"
        '
        'dtScheduleDueDate
        '
        Me.dtScheduleDueDate.EditValue = Nothing
        Me.dtScheduleDueDate.Enabled = False
        Me.dtScheduleDueDate.Location = New System.Drawing.Point(162, 127)
        Me.dtScheduleDueDate.Name = "dtScheduleDueDate"
        Me.dtScheduleDueDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleDueDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleDueDate.Properties.ReadOnly = True
        Me.dtScheduleDueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleDueDate.Size = New System.Drawing.Size(141, 20)
        Me.dtScheduleDueDate.TabIndex = 4
        '
        'dtScheduleEndDate
        '
        Me.dtScheduleEndDate.EditValue = Nothing
        Me.dtScheduleEndDate.Enabled = False
        Me.dtScheduleEndDate.Location = New System.Drawing.Point(162, 106)
        Me.dtScheduleEndDate.Name = "dtScheduleEndDate"
        Me.dtScheduleEndDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleEndDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleEndDate.Properties.Mask.EditMask = "y"
        Me.dtScheduleEndDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtScheduleEndDate.Properties.ReadOnly = True
        Me.dtScheduleEndDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleEndDate.Size = New System.Drawing.Size(141, 20)
        Me.dtScheduleEndDate.TabIndex = 3
        '
        'dtScheduleStartDate
        '
        Me.dtScheduleStartDate.EditValue = Nothing
        Me.dtScheduleStartDate.Enabled = False
        Me.dtScheduleStartDate.Location = New System.Drawing.Point(162, 85)
        Me.dtScheduleStartDate.Name = "dtScheduleStartDate"
        Me.dtScheduleStartDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleStartDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleStartDate.Properties.Mask.EditMask = "y"
        Me.dtScheduleStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtScheduleStartDate.Properties.ReadOnly = True
        Me.dtScheduleStartDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleStartDate.Size = New System.Drawing.Size(141, 20)
        Me.dtScheduleStartDate.TabIndex = 2
        '
        'txtSchedule
        '
        Me.txtSchedule.Enabled = False
        Me.txtSchedule.Location = New System.Drawing.Point(162, 43)
        Me.txtSchedule.Name = "txtSchedule"
        Me.txtSchedule.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtSchedule.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtSchedule.Properties.ReadOnly = True
        Me.txtSchedule.Size = New System.Drawing.Size(326, 20)
        Me.txtSchedule.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Enabled = False
        Me.txtCompanyName.Location = New System.Drawing.Point(162, 22)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtCompanyName.Properties.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(326, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(7, 109)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl14.TabIndex = 8
        Me.LabelControl14.Text = "Schedule End Date"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(7, 88)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl13.TabIndex = 7
        Me.LabelControl13.Text = "Schedule Start Date"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(7, 46)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Schedule"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(7, 25)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = "Company"
        '
        'gcEvolutionAccounts
        '
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupASSBalace_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupNetECAcq_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupNetEC_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupNetPurchase_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupNetSale_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupReclaimed_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupVATDueEC_Evolution)
        Me.gcEvolutionAccounts.Controls.Add(Me.lookupVATDue_Evolution)
        Me.gcEvolutionAccounts.Location = New System.Drawing.Point(297, 206)
        Me.gcEvolutionAccounts.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcEvolutionAccounts.LookAndFeel.UseWindowsXPTheme = True
        Me.gcEvolutionAccounts.Name = "gcEvolutionAccounts"
        Me.gcEvolutionAccounts.Size = New System.Drawing.Size(228, 251)
        Me.gcEvolutionAccounts.TabIndex = 20
        Me.gcEvolutionAccounts.Text = "GL Accounts (Pastel Evolution)"
        '
        'lookupASSBalace_Evolution
        '
        Me.lookupASSBalace_Evolution.Enabled = False
        Me.lookupASSBalace_Evolution.Location = New System.Drawing.Point(7, 218)
        Me.lookupASSBalace_Evolution.Name = "lookupASSBalace_Evolution"
        Me.lookupASSBalace_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupASSBalace_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupASSBalace_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupASSBalace_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupASSBalace_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupASSBalace_Evolution.Properties.NullText = ""
        Me.lookupASSBalace_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupASSBalace_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupASSBalace_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupASSBalace_Evolution.TabIndex = 15
        '
        'lookupNetECAcq_Evolution
        '
        Me.lookupNetECAcq_Evolution.Enabled = False
        Me.lookupNetECAcq_Evolution.Location = New System.Drawing.Point(7, 197)
        Me.lookupNetECAcq_Evolution.Name = "lookupNetECAcq_Evolution"
        Me.lookupNetECAcq_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetECAcq_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetECAcq_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetECAcq_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetECAcq_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetECAcq_Evolution.Properties.NullText = ""
        Me.lookupNetECAcq_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetECAcq_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetECAcq_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetECAcq_Evolution.TabIndex = 14
        '
        'lookupNetEC_Evolution
        '
        Me.lookupNetEC_Evolution.Enabled = False
        Me.lookupNetEC_Evolution.Location = New System.Drawing.Point(7, 176)
        Me.lookupNetEC_Evolution.Name = "lookupNetEC_Evolution"
        Me.lookupNetEC_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetEC_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetEC_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetEC_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetEC_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetEC_Evolution.Properties.NullText = ""
        Me.lookupNetEC_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetEC_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetEC_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetEC_Evolution.TabIndex = 13
        '
        'lookupNetPurchase_Evolution
        '
        Me.lookupNetPurchase_Evolution.Enabled = False
        Me.lookupNetPurchase_Evolution.Location = New System.Drawing.Point(7, 155)
        Me.lookupNetPurchase_Evolution.Name = "lookupNetPurchase_Evolution"
        Me.lookupNetPurchase_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetPurchase_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetPurchase_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetPurchase_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetPurchase_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetPurchase_Evolution.Properties.NullText = ""
        Me.lookupNetPurchase_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetPurchase_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetPurchase_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetPurchase_Evolution.TabIndex = 12
        '
        'lookupNetSale_Evolution
        '
        Me.lookupNetSale_Evolution.Enabled = False
        Me.lookupNetSale_Evolution.Location = New System.Drawing.Point(7, 134)
        Me.lookupNetSale_Evolution.Name = "lookupNetSale_Evolution"
        Me.lookupNetSale_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetSale_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetSale_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetSale_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetSale_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetSale_Evolution.Properties.NullText = ""
        Me.lookupNetSale_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetSale_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetSale_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetSale_Evolution.TabIndex = 11
        '
        'lookupReclaimed_Evolution
        '
        Me.lookupReclaimed_Evolution.Enabled = False
        Me.lookupReclaimed_Evolution.Location = New System.Drawing.Point(7, 92)
        Me.lookupReclaimed_Evolution.Name = "lookupReclaimed_Evolution"
        Me.lookupReclaimed_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupReclaimed_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupReclaimed_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupReclaimed_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupReclaimed_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupReclaimed_Evolution.Properties.NullText = ""
        Me.lookupReclaimed_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupReclaimed_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupReclaimed_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupReclaimed_Evolution.TabIndex = 10
        '
        'lookupVATDueEC_Evolution
        '
        Me.lookupVATDueEC_Evolution.Enabled = False
        Me.lookupVATDueEC_Evolution.Location = New System.Drawing.Point(7, 50)
        Me.lookupVATDueEC_Evolution.Name = "lookupVATDueEC_Evolution"
        Me.lookupVATDueEC_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupVATDueEC_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupVATDueEC_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDueEC_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupVATDueEC_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupVATDueEC_Evolution.Properties.NullText = ""
        Me.lookupVATDueEC_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDueEC_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupVATDueEC_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupVATDueEC_Evolution.TabIndex = 9
        '
        'lookupVATDue_Evolution
        '
        Me.lookupVATDue_Evolution.Enabled = False
        Me.lookupVATDue_Evolution.Location = New System.Drawing.Point(7, 29)
        Me.lookupVATDue_Evolution.Name = "lookupVATDue_Evolution"
        Me.lookupVATDue_Evolution.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupVATDue_Evolution.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupVATDue_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDue_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupVATDue_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupVATDue_Evolution.Properties.NullText = ""
        Me.lookupVATDue_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDue_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupVATDue_Evolution.Size = New System.Drawing.Size(214, 20)
        Me.lookupVATDue_Evolution.TabIndex = 8
        '
        'gcPastel
        '
        Me.gcPastel.Controls.Add(Me.lookupASSBalace_Partner)
        Me.gcPastel.Controls.Add(Me.lookupNetECAcq_Partner)
        Me.gcPastel.Controls.Add(Me.lookupNetEC_Partner)
        Me.gcPastel.Controls.Add(Me.lookupNetPurchase_Partner)
        Me.gcPastel.Controls.Add(Me.lookupNetSale_Partner)
        Me.gcPastel.Controls.Add(Me.lookupReclaimed_Partner)
        Me.gcPastel.Controls.Add(Me.lookupVATDueEC_Partner)
        Me.gcPastel.Controls.Add(Me.lookupVATDue_Partner)
        Me.gcPastel.Location = New System.Drawing.Point(297, 206)
        Me.gcPastel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcPastel.LookAndFeel.UseWindowsXPTheme = True
        Me.gcPastel.Name = "gcPastel"
        Me.gcPastel.Size = New System.Drawing.Size(228, 251)
        Me.gcPastel.TabIndex = 21
        Me.gcPastel.Text = "GL Accounts (Pastel Partner)"
        '
        'lookupASSBalace_Partner
        '
        Me.lookupASSBalace_Partner.Enabled = False
        Me.lookupASSBalace_Partner.Location = New System.Drawing.Point(7, 218)
        Me.lookupASSBalace_Partner.Name = "lookupASSBalace_Partner"
        Me.lookupASSBalace_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupASSBalace_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupASSBalace_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupASSBalace_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupASSBalace_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupASSBalace_Partner.Properties.NullText = ""
        Me.lookupASSBalace_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupASSBalace_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupASSBalace_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupASSBalace_Partner.TabIndex = 15
        Me.lookupASSBalace_Partner.TabStop = False
        Me.lookupASSBalace_Partner.Visible = False
        '
        'lookupNetECAcq_Partner
        '
        Me.lookupNetECAcq_Partner.Enabled = False
        Me.lookupNetECAcq_Partner.Location = New System.Drawing.Point(7, 197)
        Me.lookupNetECAcq_Partner.Name = "lookupNetECAcq_Partner"
        Me.lookupNetECAcq_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetECAcq_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetECAcq_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetECAcq_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupNetECAcq_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetECAcq_Partner.Properties.NullText = ""
        Me.lookupNetECAcq_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetECAcq_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetECAcq_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetECAcq_Partner.TabIndex = 14
        Me.lookupNetECAcq_Partner.TabStop = False
        '
        'lookupNetEC_Partner
        '
        Me.lookupNetEC_Partner.Enabled = False
        Me.lookupNetEC_Partner.Location = New System.Drawing.Point(7, 176)
        Me.lookupNetEC_Partner.Name = "lookupNetEC_Partner"
        Me.lookupNetEC_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetEC_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetEC_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetEC_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupNetEC_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetEC_Partner.Properties.NullText = ""
        Me.lookupNetEC_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetEC_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetEC_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetEC_Partner.TabIndex = 13
        Me.lookupNetEC_Partner.TabStop = False
        '
        'lookupNetPurchase_Partner
        '
        Me.lookupNetPurchase_Partner.Enabled = False
        Me.lookupNetPurchase_Partner.Location = New System.Drawing.Point(7, 155)
        Me.lookupNetPurchase_Partner.Name = "lookupNetPurchase_Partner"
        Me.lookupNetPurchase_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetPurchase_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetPurchase_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetPurchase_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupNetPurchase_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetPurchase_Partner.Properties.NullText = ""
        Me.lookupNetPurchase_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetPurchase_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetPurchase_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetPurchase_Partner.TabIndex = 12
        Me.lookupNetPurchase_Partner.TabStop = False
        '
        'lookupNetSale_Partner
        '
        Me.lookupNetSale_Partner.Enabled = False
        Me.lookupNetSale_Partner.Location = New System.Drawing.Point(7, 134)
        Me.lookupNetSale_Partner.Name = "lookupNetSale_Partner"
        Me.lookupNetSale_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupNetSale_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupNetSale_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetSale_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupNetSale_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetSale_Partner.Properties.NullText = ""
        Me.lookupNetSale_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetSale_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetSale_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupNetSale_Partner.TabIndex = 11
        Me.lookupNetSale_Partner.TabStop = False
        '
        'lookupReclaimed_Partner
        '
        Me.lookupReclaimed_Partner.Enabled = False
        Me.lookupReclaimed_Partner.Location = New System.Drawing.Point(7, 92)
        Me.lookupReclaimed_Partner.Name = "lookupReclaimed_Partner"
        Me.lookupReclaimed_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupReclaimed_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupReclaimed_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupReclaimed_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupReclaimed_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupReclaimed_Partner.Properties.NullText = ""
        Me.lookupReclaimed_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupReclaimed_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupReclaimed_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupReclaimed_Partner.TabIndex = 10
        Me.lookupReclaimed_Partner.TabStop = False
        '
        'lookupVATDueEC_Partner
        '
        Me.lookupVATDueEC_Partner.Enabled = False
        Me.lookupVATDueEC_Partner.Location = New System.Drawing.Point(7, 50)
        Me.lookupVATDueEC_Partner.Name = "lookupVATDueEC_Partner"
        Me.lookupVATDueEC_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupVATDueEC_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupVATDueEC_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDueEC_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupVATDueEC_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupVATDueEC_Partner.Properties.NullText = ""
        Me.lookupVATDueEC_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDueEC_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupVATDueEC_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupVATDueEC_Partner.TabIndex = 9
        Me.lookupVATDueEC_Partner.TabStop = False
        '
        'lookupVATDue_Partner
        '
        Me.lookupVATDue_Partner.Enabled = False
        Me.lookupVATDue_Partner.Location = New System.Drawing.Point(7, 29)
        Me.lookupVATDue_Partner.Name = "lookupVATDue_Partner"
        Me.lookupVATDue_Partner.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lookupVATDue_Partner.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lookupVATDue_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDue_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category")})
        Me.lookupVATDue_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupVATDue_Partner.Properties.NullText = ""
        Me.lookupVATDue_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDue_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupVATDue_Partner.Size = New System.Drawing.Size(214, 20)
        Me.lookupVATDue_Partner.TabIndex = 8
        Me.lookupVATDue_Partner.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Appearance.Options.UseFont = True
        Me.lblMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblMessage.Location = New System.Drawing.Point(29, 465)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(334, 19)
        Me.lblMessage.TabIndex = 22
        Me.lblMessage.Text = "Negative VAT amount is not accepted by HMRC gateway."
        Me.lblMessage.Visible = False
        '
        'lblVatReturn
        '
        Me.lblVatReturn.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatReturn.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblVatReturn.Appearance.Options.UseFont = True
        Me.lblVatReturn.Appearance.Options.UseForeColor = True
        Me.lblVatReturn.Location = New System.Drawing.Point(151, 116)
        Me.lblVatReturn.Name = "lblVatReturn"
        Me.lblVatReturn.Size = New System.Drawing.Size(8, 13)
        Me.lblVatReturn.TabIndex = 20
        Me.lblVatReturn.Text = "R"
        Me.lblVatReturn.ToolTip = "VAT Refund"
        Me.lblVatReturn.Visible = False
        '
        'frmSubmiVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(537, 493)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.gcPastel)
        Me.Controls.Add(Me.gcEvolutionAccounts)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSubmiVAT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add/Edit VAT return"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtAASBalancePayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetECAquisition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetECSupply.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetPurchaseInput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetSalesOutPut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetVAT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTOtalVatReclaimed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalVAT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVATDueEC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVATDueOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEvolutionAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEvolutionAccounts.ResumeLayout(False)
        CType(Me.lookupASSBalace_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetECAcq_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetPurchase_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetSale_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupReclaimed_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDueEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDue_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPastel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPastel.ResumeLayout(False)
        CType(Me.lookupASSBalace_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetECAcq_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetEC_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetPurchase_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetSale_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupReclaimed_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDueEC_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDue_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
