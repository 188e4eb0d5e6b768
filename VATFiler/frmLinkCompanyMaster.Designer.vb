<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinkCompanyMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLinkCompanyMaster))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lookupEvolution = New DevExpress.XtraEditors.LookUpEdit()
        Me.rbEvolution = New System.Windows.Forms.RadioButton()
        Me.rbPartner = New System.Windows.Forms.RadioButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lookupPartner = New DevExpress.XtraEditors.LookUpEdit()
        Me.lookupVAT = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLinkCompany = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lookupEvolution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupPartner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookupVAT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.lookupEvolution)
        Me.GroupControl1.Controls.Add(Me.rbEvolution)
        Me.GroupControl1.Controls.Add(Me.rbPartner)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.lookupPartner)
        Me.GroupControl1.Controls.Add(Me.lookupVAT)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 10)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(445, 179)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Linking of VAT Company to Pastel Company"
        '
        'lookupEvolution
        '
        Me.lookupEvolution.Enabled = False
        Me.lookupEvolution.Location = New System.Drawing.Point(134, 144)
        Me.lookupEvolution.Name = "lookupEvolution"
        Me.lookupEvolution.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupEvolution.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PK_EvolutionCompanyID", "PK_EvolutionCompanyID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cCompanyName", "Company"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cCompanyServerName", "Server"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cDatabaseName", "Database")})
        Me.lookupEvolution.Properties.DisplayMember = "cCompanyName"
        Me.lookupEvolution.Properties.NullText = ""
        Me.lookupEvolution.Properties.ReadOnly = True
        Me.lookupEvolution.Properties.ValueMember = "PK_EvolutionCompanyID"
        Me.lookupEvolution.Size = New System.Drawing.Size(309, 20)
        Me.lookupEvolution.TabIndex = 4
        Me.lookupEvolution.Visible = False
        '
        'rbEvolution
        '
        Me.rbEvolution.AutoSize = True
        Me.rbEvolution.Location = New System.Drawing.Point(133, 90)
        Me.rbEvolution.Name = "rbEvolution"
        Me.rbEvolution.Size = New System.Drawing.Size(149, 17)
        Me.rbEvolution.TabIndex = 2
        Me.rbEvolution.Text = "Pastel Evolution Company"
        Me.rbEvolution.UseVisualStyleBackColor = True
        Me.rbEvolution.Visible = False
        '
        'rbPartner
        '
        Me.rbPartner.AutoSize = True
        Me.rbPartner.Checked = True
        Me.rbPartner.Location = New System.Drawing.Point(133, 67)
        Me.rbPartner.Name = "rbPartner"
        Me.rbPartner.Size = New System.Drawing.Size(141, 17)
        Me.rbPartner.TabIndex = 1
        Me.rbPartner.TabStop = True
        Me.rbPartner.Text = "Pastel Partner Company"
        Me.rbPartner.UseVisualStyleBackColor = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 147)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Pastel Evolution Company"
        Me.LabelControl4.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 121)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(116, 13)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Pastel Partner Company"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(8, 74)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Link To"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 39)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "VAT Company"
        '
        'lookupPartner
        '
        Me.lookupPartner.Location = New System.Drawing.Point(134, 118)
        Me.lookupPartner.Name = "lookupPartner"
        Me.lookupPartner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupPartner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PK_PartnerCompanyID", "PK_PartnerCompanyID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cPartnerCompanyName", "Company")})
        Me.lookupPartner.Properties.DisplayMember = "cPartnerCompanyName"
        Me.lookupPartner.Properties.NullText = ""
        Me.lookupPartner.Properties.ValueMember = "PK_PartnerCompanyID"
        Me.lookupPartner.Size = New System.Drawing.Size(309, 20)
        Me.lookupPartner.TabIndex = 3
        '
        'lookupVAT
        '
        Me.lookupVAT.Location = New System.Drawing.Point(133, 36)
        Me.lookupVAT.Name = "lookupVAT"
        Me.lookupVAT.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookupVAT.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PK_CompanyID", "PK_CompanyID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cCompanyName", "Company")})
        Me.lookupVAT.Properties.DisplayMember = "cCompanyName"
        Me.lookupVAT.Properties.NullText = ""
        Me.lookupVAT.Properties.ValueMember = "PK_CompanyID"
        Me.lookupVAT.Size = New System.Drawing.Size(309, 20)
        Me.lookupVAT.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(379, 199)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "&Exit"
        Me.btnExit.ToolTip = "Exit"
        '
        'btnLinkCompany
        '
        Me.btnLinkCompany.Location = New System.Drawing.Point(245, 199)
        Me.btnLinkCompany.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnLinkCompany.LookAndFeel.UseWindowsXPTheme = True
        Me.btnLinkCompany.Name = "btnLinkCompany"
        Me.btnLinkCompany.Size = New System.Drawing.Size(128, 25)
        Me.btnLinkCompany.TabIndex = 1
        Me.btnLinkCompany.Text = "&Link To Pastel Company"
        Me.btnLinkCompany.ToolTip = "Click here to link VAT Company to Pastel Company"
        '
        'frmLinkCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(463, 232)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLinkCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinkCompanyMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Company Link"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lookupEvolution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupPartner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookupVAT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLinkCompany As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lookupVAT As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupPartner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rbEvolution As System.Windows.Forms.RadioButton
    Friend WithEvents rbPartner As System.Windows.Forms.RadioButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lookupEvolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
End Class
