<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapping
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapping))
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnMapp = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.grpPartner = New DevExpress.XtraEditors.GroupControl
        Me.rdbPartner_TaxTypes = New System.Windows.Forms.RadioButton
        Me.rdbPartner_GLAccounts = New System.Windows.Forms.RadioButton
        Me.lookupASSBalace_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetECAcq_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetEC_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetPurchase_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetSale_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupReclaimed_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupVATDueEC_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.lblCaptionPartner = New DevExpress.XtraEditors.LabelControl
        Me.lookupVATDue_Partner = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.txtSageCompany = New DevExpress.XtraEditors.TextEdit
        Me.rbEvolution = New System.Windows.Forms.RadioButton
        Me.grpEvolution = New DevExpress.XtraEditors.GroupControl
        Me.rdbEvo_TaxTypes = New System.Windows.Forms.RadioButton
        Me.rdbEVO_GLAccounts = New System.Windows.Forms.RadioButton
        Me.lookupASSBalace_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetECAcq_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetEC_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetPurchase_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupNetSale_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupReclaimed_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lookupVATDueEC_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.lblCaptionEvo = New DevExpress.XtraEditors.LabelControl
        Me.lookupVATDue_Evolution = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl
        Me.rbPartner = New System.Windows.Forms.RadioButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.grpItemPartner = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grpPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPartner.SuspendLayout()
        CType(Me.lookupASSBalace_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetECAcq_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetEC_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetPurchase_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetSale_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupReclaimed_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDueEC_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDue_Partner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpEvolution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEvolution.SuspendLayout()
        CType(Me.lookupASSBalace_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetECAcq_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetPurchase_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupNetSale_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupReclaimed_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDueEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVATDue_Evolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpItemPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Enabled = False
        Me.txtCompanyName.Location = New System.Drawing.Point(107, 41)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(377, 20)
        Me.txtCompanyName.StyleController = Me.LayoutControl1
        Me.txtCompanyName.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PanelControl1)
        Me.LayoutControl1.Controls.Add(Me.txtCompanyName)
        Me.LayoutControl1.Controls.Add(Me.grpPartner)
        Me.LayoutControl1.Controls.Add(Me.txtSageCompany)
        Me.LayoutControl1.Controls.Add(Me.rbEvolution)
        Me.LayoutControl1.Controls.Add(Me.rbPartner)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(496, 344)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.btnMapp)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 300)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(472, 32)
        Me.PanelControl1.TabIndex = 4
        '
        'btnMapp
        '
        Me.btnMapp.Location = New System.Drawing.Point(302, 6)
        Me.btnMapp.Name = "btnMapp"
        Me.btnMapp.Size = New System.Drawing.Size(80, 23)
        Me.btnMapp.StyleController = Me.LayoutControl1
        Me.btnMapp.TabIndex = 3
        Me.btnMapp.Text = "&Map"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(388, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 23)
        Me.btnExit.StyleController = Me.LayoutControl1
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "&Exit"
        '
        'grpPartner
        '
        Me.grpPartner.Controls.Add(Me.rdbPartner_TaxTypes)
        Me.grpPartner.Controls.Add(Me.rdbPartner_GLAccounts)
        Me.grpPartner.Controls.Add(Me.lookupASSBalace_Partner)
        Me.grpPartner.Controls.Add(Me.lookupNetECAcq_Partner)
        Me.grpPartner.Controls.Add(Me.lookupNetEC_Partner)
        Me.grpPartner.Controls.Add(Me.lookupNetPurchase_Partner)
        Me.grpPartner.Controls.Add(Me.lookupNetSale_Partner)
        Me.grpPartner.Controls.Add(Me.lookupReclaimed_Partner)
        Me.grpPartner.Controls.Add(Me.lookupVATDueEC_Partner)
        Me.grpPartner.Controls.Add(Me.lblCaptionPartner)
        Me.grpPartner.Controls.Add(Me.lookupVATDue_Partner)
        Me.grpPartner.Controls.Add(Me.LabelControl6)
        Me.grpPartner.Controls.Add(Me.LabelControl7)
        Me.grpPartner.Controls.Add(Me.LabelControl8)
        Me.grpPartner.Controls.Add(Me.LabelControl9)
        Me.grpPartner.Controls.Add(Me.LabelControl10)
        Me.grpPartner.Controls.Add(Me.LabelControl4)
        Me.grpPartner.Controls.Add(Me.LabelControl2)
        Me.grpPartner.Controls.Add(Me.LabelControl11)
        Me.grpPartner.Location = New System.Drawing.Point(12, 89)
        Me.grpPartner.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpPartner.LookAndFeel.UseWindowsXPTheme = True
        Me.grpPartner.Name = "grpPartner"
        Me.grpPartner.Size = New System.Drawing.Size(472, 207)
        Me.grpPartner.TabIndex = 1
        Me.grpPartner.Text = "VAT Details (Pastel Partner)"
        '
        'rdbPartner_TaxTypes
        '
        Me.rdbPartner_TaxTypes.Location = New System.Drawing.Point(302, 21)
        Me.rdbPartner_TaxTypes.Name = "rdbPartner_TaxTypes"
        Me.rdbPartner_TaxTypes.Size = New System.Drawing.Size(103, 20)
        Me.rdbPartner_TaxTypes.TabIndex = 23
        Me.rdbPartner_TaxTypes.Text = "Tax Types"
        Me.rdbPartner_TaxTypes.UseVisualStyleBackColor = True
        Me.rdbPartner_TaxTypes.Visible = False
        '
        'rdbPartner_GLAccounts
        '
        Me.rdbPartner_GLAccounts.Checked = True
        Me.rdbPartner_GLAccounts.Location = New System.Drawing.Point(188, 21)
        Me.rdbPartner_GLAccounts.Name = "rdbPartner_GLAccounts"
        Me.rdbPartner_GLAccounts.Size = New System.Drawing.Size(96, 20)
        Me.rdbPartner_GLAccounts.TabIndex = 22
        Me.rdbPartner_GLAccounts.TabStop = True
        Me.rdbPartner_GLAccounts.Text = "Tax Boxes"
        Me.rdbPartner_GLAccounts.UseVisualStyleBackColor = True
        '
        'lookupASSBalace_Partner
        '
        Me.lookupASSBalace_Partner.Location = New System.Drawing.Point(68, 22)
        Me.lookupASSBalace_Partner.Name = "lookupASSBalace_Partner"
        Me.lookupASSBalace_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupASSBalace_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupASSBalace_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupASSBalace_Partner.Properties.NullText = ""
        Me.lookupASSBalace_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupASSBalace_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupASSBalace_Partner.Size = New System.Drawing.Size(54, 20)
        Me.lookupASSBalace_Partner.TabIndex = 7
        Me.lookupASSBalace_Partner.Visible = False
        '
        'lookupNetECAcq_Partner
        '
        Me.lookupNetECAcq_Partner.Location = New System.Drawing.Point(188, 167)
        Me.lookupNetECAcq_Partner.Name = "lookupNetECAcq_Partner"
        Me.lookupNetECAcq_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetECAcq_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupNetECAcq_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetECAcq_Partner.Properties.NullText = ""
        Me.lookupNetECAcq_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetECAcq_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetECAcq_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupNetECAcq_Partner.TabIndex = 6
        '
        'lookupNetEC_Partner
        '
        Me.lookupNetEC_Partner.Location = New System.Drawing.Point(188, 146)
        Me.lookupNetEC_Partner.Name = "lookupNetEC_Partner"
        Me.lookupNetEC_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetEC_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupNetEC_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetEC_Partner.Properties.NullText = ""
        Me.lookupNetEC_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetEC_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetEC_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupNetEC_Partner.TabIndex = 5
        '
        'lookupNetPurchase_Partner
        '
        Me.lookupNetPurchase_Partner.Location = New System.Drawing.Point(188, 125)
        Me.lookupNetPurchase_Partner.Name = "lookupNetPurchase_Partner"
        Me.lookupNetPurchase_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetPurchase_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupNetPurchase_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetPurchase_Partner.Properties.NullText = ""
        Me.lookupNetPurchase_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetPurchase_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetPurchase_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupNetPurchase_Partner.TabIndex = 4
        '
        'lookupNetSale_Partner
        '
        Me.lookupNetSale_Partner.Location = New System.Drawing.Point(188, 104)
        Me.lookupNetSale_Partner.Name = "lookupNetSale_Partner"
        Me.lookupNetSale_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetSale_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupNetSale_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupNetSale_Partner.Properties.NullText = ""
        Me.lookupNetSale_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetSale_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupNetSale_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupNetSale_Partner.TabIndex = 3
        '
        'lookupReclaimed_Partner
        '
        Me.lookupReclaimed_Partner.Location = New System.Drawing.Point(188, 83)
        Me.lookupReclaimed_Partner.Name = "lookupReclaimed_Partner"
        Me.lookupReclaimed_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupReclaimed_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupReclaimed_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupReclaimed_Partner.Properties.NullText = ""
        Me.lookupReclaimed_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupReclaimed_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupReclaimed_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupReclaimed_Partner.TabIndex = 2
        '
        'lookupVATDueEC_Partner
        '
        Me.lookupVATDueEC_Partner.Location = New System.Drawing.Point(7, 22)
        Me.lookupVATDueEC_Partner.Name = "lookupVATDueEC_Partner"
        Me.lookupVATDueEC_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDueEC_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupVATDueEC_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupVATDueEC_Partner.Properties.NullText = ""
        Me.lookupVATDueEC_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDueEC_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupVATDueEC_Partner.Size = New System.Drawing.Size(47, 20)
        Me.lookupVATDueEC_Partner.TabIndex = 1
        Me.lookupVATDueEC_Partner.Visible = False
        '
        'lblCaptionPartner
        '
        Me.lblCaptionPartner.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCaptionPartner.Location = New System.Drawing.Point(189, 43)
        Me.lblCaptionPartner.Name = "lblCaptionPartner"
        Me.lblCaptionPartner.Size = New System.Drawing.Size(93, 13)
        Me.lblCaptionPartner.TabIndex = 5
        Me.lblCaptionPartner.Text = "SelectTax Boxes"
        '
        'lookupVATDue_Partner
        '
        Me.lookupVATDue_Partner.Location = New System.Drawing.Point(188, 62)
        Me.lookupVATDue_Partner.Name = "lookupVATDue_Partner"
        Me.lookupVATDue_Partner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDue_Partner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccNumber", "Account Number"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccDesc", "Account"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FinDesc", "Finantial Category", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.lookupVATDue_Partner.Properties.DisplayMember = "AccDesc"
        Me.lookupVATDue_Partner.Properties.NullText = ""
        Me.lookupVATDue_Partner.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDue_Partner.Properties.ValueMember = "AccNumber"
        Me.lookupVATDue_Partner.Size = New System.Drawing.Size(258, 20)
        Me.lookupVATDue_Partner.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(0, 39)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "AAS balancing payment *"
        Me.LabelControl6.Visible = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(8, 170)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = "Net EC acquisitions *"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(8, 149)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = "Net EC supplies *"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(8, 128)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(131, 13)
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = "Net purchases and inputs *"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(8, 107)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl10.TabIndex = 15
        Me.LabelControl10.Text = "Net sales and outputs *"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(8, 86)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "VAT reclaimed on inputs *"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(0, 25)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(138, 13)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "VAT due on EC acquisitions *"
        Me.LabelControl2.Visible = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(8, 65)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl11.TabIndex = 10
        Me.LabelControl11.Text = "VAT due on outputs *"
        '
        'txtSageCompany
        '
        Me.txtSageCompany.Enabled = False
        Me.txtSageCompany.Location = New System.Drawing.Point(107, 65)
        Me.txtSageCompany.Name = "txtSageCompany"
        Me.txtSageCompany.Properties.ReadOnly = True
        Me.txtSageCompany.Size = New System.Drawing.Size(377, 20)
        Me.txtSageCompany.StyleController = Me.LayoutControl1
        Me.txtSageCompany.TabIndex = 0
        '
        'rbEvolution
        '
        Me.rbEvolution.Enabled = False
        Me.rbEvolution.Location = New System.Drawing.Point(107, 12)
        Me.rbEvolution.Name = "rbEvolution"
        Me.rbEvolution.Size = New System.Drawing.Size(192, 25)
        Me.rbEvolution.TabIndex = 2
        Me.rbEvolution.TabStop = True
        Me.rbEvolution.Text = "Evolution Company"
        Me.rbEvolution.UseVisualStyleBackColor = True
        Me.rbEvolution.Visible = False
        '
        'grpEvolution
        '
        Me.grpEvolution.Controls.Add(Me.rdbEvo_TaxTypes)
        Me.grpEvolution.Controls.Add(Me.rdbEVO_GLAccounts)
        Me.grpEvolution.Controls.Add(Me.lookupASSBalace_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupNetECAcq_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupNetEC_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupNetPurchase_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupNetSale_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupReclaimed_Evolution)
        Me.grpEvolution.Controls.Add(Me.lookupVATDueEC_Evolution)
        Me.grpEvolution.Controls.Add(Me.lblCaptionEvo)
        Me.grpEvolution.Controls.Add(Me.lookupVATDue_Evolution)
        Me.grpEvolution.Controls.Add(Me.LabelControl14)
        Me.grpEvolution.Controls.Add(Me.LabelControl15)
        Me.grpEvolution.Controls.Add(Me.LabelControl16)
        Me.grpEvolution.Controls.Add(Me.LabelControl17)
        Me.grpEvolution.Controls.Add(Me.LabelControl18)
        Me.grpEvolution.Controls.Add(Me.LabelControl19)
        Me.grpEvolution.Controls.Add(Me.LabelControl20)
        Me.grpEvolution.Controls.Add(Me.LabelControl21)
        Me.grpEvolution.Location = New System.Drawing.Point(12, 403)
        Me.grpEvolution.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpEvolution.LookAndFeel.UseWindowsXPTheme = True
        Me.grpEvolution.Name = "grpEvolution"
        Me.grpEvolution.Size = New System.Drawing.Size(462, 207)
        Me.grpEvolution.TabIndex = 0
        Me.grpEvolution.Text = "VAT Details"
        '
        'rdbEvo_TaxTypes
        '
        Me.rdbEvo_TaxTypes.Location = New System.Drawing.Point(302, 21)
        Me.rdbEvo_TaxTypes.Name = "rdbEvo_TaxTypes"
        Me.rdbEvo_TaxTypes.Size = New System.Drawing.Size(103, 20)
        Me.rdbEvo_TaxTypes.TabIndex = 21
        Me.rdbEvo_TaxTypes.Text = "Tax Types"
        Me.rdbEvo_TaxTypes.UseVisualStyleBackColor = True
        '
        'rdbEVO_GLAccounts
        '
        Me.rdbEVO_GLAccounts.Checked = True
        Me.rdbEVO_GLAccounts.Location = New System.Drawing.Point(188, 21)
        Me.rdbEVO_GLAccounts.Name = "rdbEVO_GLAccounts"
        Me.rdbEVO_GLAccounts.Size = New System.Drawing.Size(96, 20)
        Me.rdbEVO_GLAccounts.TabIndex = 20
        Me.rdbEVO_GLAccounts.TabStop = True
        Me.rdbEVO_GLAccounts.Text = "GL Accounts"
        Me.rdbEVO_GLAccounts.UseVisualStyleBackColor = True
        '
        'lookupASSBalace_Evolution
        '
        Me.lookupASSBalace_Evolution.Location = New System.Drawing.Point(46, 25)
        Me.lookupASSBalace_Evolution.Name = "lookupASSBalace_Evolution"
        Me.lookupASSBalace_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupASSBalace_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupASSBalace_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupASSBalace_Evolution.Properties.NullText = ""
        Me.lookupASSBalace_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupASSBalace_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupASSBalace_Evolution.Size = New System.Drawing.Size(45, 20)
        Me.lookupASSBalace_Evolution.TabIndex = 7
        Me.lookupASSBalace_Evolution.Visible = False
        '
        'lookupNetECAcq_Evolution
        '
        Me.lookupNetECAcq_Evolution.Location = New System.Drawing.Point(188, 168)
        Me.lookupNetECAcq_Evolution.Name = "lookupNetECAcq_Evolution"
        Me.lookupNetECAcq_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetECAcq_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetECAcq_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetECAcq_Evolution.Properties.NullText = ""
        Me.lookupNetECAcq_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetECAcq_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetECAcq_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupNetECAcq_Evolution.TabIndex = 6
        '
        'lookupNetEC_Evolution
        '
        Me.lookupNetEC_Evolution.Location = New System.Drawing.Point(188, 147)
        Me.lookupNetEC_Evolution.Name = "lookupNetEC_Evolution"
        Me.lookupNetEC_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetEC_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetEC_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetEC_Evolution.Properties.NullText = ""
        Me.lookupNetEC_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetEC_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetEC_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupNetEC_Evolution.TabIndex = 5
        '
        'lookupNetPurchase_Evolution
        '
        Me.lookupNetPurchase_Evolution.Location = New System.Drawing.Point(188, 126)
        Me.lookupNetPurchase_Evolution.Name = "lookupNetPurchase_Evolution"
        Me.lookupNetPurchase_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetPurchase_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetPurchase_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetPurchase_Evolution.Properties.NullText = ""
        Me.lookupNetPurchase_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetPurchase_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetPurchase_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupNetPurchase_Evolution.TabIndex = 4
        '
        'lookupNetSale_Evolution
        '
        Me.lookupNetSale_Evolution.Location = New System.Drawing.Point(188, 105)
        Me.lookupNetSale_Evolution.Name = "lookupNetSale_Evolution"
        Me.lookupNetSale_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupNetSale_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupNetSale_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupNetSale_Evolution.Properties.NullText = ""
        Me.lookupNetSale_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupNetSale_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupNetSale_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupNetSale_Evolution.TabIndex = 3
        '
        'lookupReclaimed_Evolution
        '
        Me.lookupReclaimed_Evolution.Location = New System.Drawing.Point(188, 84)
        Me.lookupReclaimed_Evolution.Name = "lookupReclaimed_Evolution"
        Me.lookupReclaimed_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupReclaimed_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupReclaimed_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupReclaimed_Evolution.Properties.NullText = ""
        Me.lookupReclaimed_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupReclaimed_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupReclaimed_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupReclaimed_Evolution.TabIndex = 2
        '
        'lookupVATDueEC_Evolution
        '
        Me.lookupVATDueEC_Evolution.Location = New System.Drawing.Point(122, 36)
        Me.lookupVATDueEC_Evolution.Name = "lookupVATDueEC_Evolution"
        Me.lookupVATDueEC_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDueEC_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupVATDueEC_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupVATDueEC_Evolution.Properties.NullText = ""
        Me.lookupVATDueEC_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDueEC_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupVATDueEC_Evolution.Size = New System.Drawing.Size(60, 20)
        Me.lookupVATDueEC_Evolution.TabIndex = 1
        Me.lookupVATDueEC_Evolution.Visible = False
        '
        'lblCaptionEvo
        '
        Me.lblCaptionEvo.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCaptionEvo.Location = New System.Drawing.Point(188, 44)
        Me.lblCaptionEvo.Name = "lblCaptionEvo"
        Me.lblCaptionEvo.Size = New System.Drawing.Size(101, 13)
        Me.lblCaptionEvo.TabIndex = 5
        Me.lblCaptionEvo.Text = "Select GL Account"
        '
        'lookupVATDue_Evolution
        '
        Me.lookupVATDue_Evolution.Location = New System.Drawing.Point(188, 63)
        Me.lookupVATDue_Evolution.Name = "lookupVATDue_Evolution"
        Me.lookupVATDue_Evolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVATDue_Evolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountLink", "AccountLink", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Master_Sub_Account", "Account")})
        Me.lookupVATDue_Evolution.Properties.DisplayMember = "Master_Sub_Account"
        Me.lookupVATDue_Evolution.Properties.NullText = ""
        Me.lookupVATDue_Evolution.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lookupVATDue_Evolution.Properties.ValueMember = "AccountLink"
        Me.lookupVATDue_Evolution.Size = New System.Drawing.Size(252, 20)
        Me.lookupVATDue_Evolution.TabIndex = 0
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(7, 28)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl14.TabIndex = 19
        Me.LabelControl14.Text = "AAS balancing payment *"
        Me.LabelControl14.Visible = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(8, 171)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl15.TabIndex = 18
        Me.LabelControl15.Text = "Net EC acquisitions *"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(8, 150)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl16.TabIndex = 17
        Me.LabelControl16.Text = "Net EC supplies *"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(8, 129)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(131, 13)
        Me.LabelControl17.TabIndex = 16
        Me.LabelControl17.Text = "Net purchases and inputs *"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(8, 108)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl18.TabIndex = 15
        Me.LabelControl18.Text = "Net sales and outputs *"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(8, 87)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl19.TabIndex = 13
        Me.LabelControl19.Text = "VAT reclaimed on inputs *"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(1, 44)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(138, 13)
        Me.LabelControl20.TabIndex = 11
        Me.LabelControl20.Text = "VAT due on EC acquisitions *"
        Me.LabelControl20.Visible = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(8, 66)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl21.TabIndex = 10
        Me.LabelControl21.Text = "VAT due on outputs *"
        '
        'rbPartner
        '
        Me.rbPartner.Enabled = False
        Me.rbPartner.Location = New System.Drawing.Point(303, 12)
        Me.rbPartner.Name = "rbPartner"
        Me.rbPartner.Size = New System.Drawing.Size(181, 25)
        Me.rbPartner.TabIndex = 1
        Me.rbPartner.TabStop = True
        Me.rbPartner.Text = "Pastel Partner Company"
        Me.rbPartner.UseVisualStyleBackColor = True
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.grpItemPartner, Me.LayoutControlItem4, Me.LayoutControlItem1, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(496, 344)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.rbEvolution
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(291, 29)
        Me.LayoutControlItem2.Text = "Linked To"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(91, 13)
        Me.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtCompanyName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(476, 24)
        Me.LayoutControlItem3.Text = "VAT Company"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(91, 13)
        '
        'grpItemPartner
        '
        Me.grpItemPartner.Control = Me.grpPartner
        Me.grpItemPartner.CustomizationFormText = "LayoutControlItem5"
        Me.grpItemPartner.Location = New System.Drawing.Point(0, 77)
        Me.grpItemPartner.Name = "grpItemPartner"
        Me.grpItemPartner.Size = New System.Drawing.Size(476, 211)
        Me.grpItemPartner.Text = "grpItemPartner"
        Me.grpItemPartner.TextSize = New System.Drawing.Size(0, 0)
        Me.grpItemPartner.TextToControlDistance = 0
        Me.grpItemPartner.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtSageCompany
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(476, 24)
        Me.LayoutControlItem4.Text = "Pastel Company"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(91, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.rbPartner
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(291, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(185, 29)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.PanelControl1
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(476, 36)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'frmMapping
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 348)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.grpEvolution)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapping"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mapping to Pastel"
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grpPartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPartner.ResumeLayout(False)
        Me.grpPartner.PerformLayout()
        CType(Me.lookupASSBalace_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetECAcq_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetEC_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetPurchase_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetSale_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupReclaimed_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDueEC_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDue_Partner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpEvolution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEvolution.ResumeLayout(False)
        Me.grpEvolution.PerformLayout()
        CType(Me.lookupASSBalace_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetECAcq_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetPurchase_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupNetSale_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupReclaimed_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDueEC_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVATDue_Evolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpItemPartner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rbPartner As System.Windows.Forms.RadioButton
    Friend WithEvents rbEvolution As System.Windows.Forms.RadioButton
    Friend WithEvents grpPartner As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lookupVATDue_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCaptionPartner As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSageCompany As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lookupASSBalace_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetECAcq_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetEC_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetPurchase_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetSale_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupReclaimed_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDueEC_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grpEvolution As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lookupASSBalace_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetECAcq_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetEC_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetPurchase_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetSale_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupReclaimed_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDueEC_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCaptionEvo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lookupVATDue_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpItemPartner As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rdbEvo_TaxTypes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEVO_GLAccounts As System.Windows.Forms.RadioButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnMapp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rdbPartner_TaxTypes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPartner_GLAccounts As System.Windows.Forms.RadioButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
End Class
