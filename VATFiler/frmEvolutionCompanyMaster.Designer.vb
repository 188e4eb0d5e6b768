<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEvolutionCompanyMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvolutionCompanyMaster))
        Me.cmb_Server = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Testconnection = New DevExpress.XtraEditors.SimpleButton()
        Me.lblUsername = New DevExpress.XtraEditors.LabelControl()
        Me.txt_password = New DevExpress.XtraEditors.TextEdit()
        Me.lblCommonServername = New DevExpress.XtraEditors.LabelControl()
        Me.txt_username = New DevExpress.XtraEditors.TextEdit()
        Me.cmb_DB = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lbl_Database = New DevExpress.XtraEditors.LabelControl()
        Me.grpLogin = New DevExpress.XtraEditors.GroupControl()
        Me.rb_specific = New System.Windows.Forms.RadioButton()
        Me.rb_winint = New System.Windows.Forms.RadioButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cmb_Server.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_DB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLogin.SuspendLayout()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb_Server
        '
        Me.cmb_Server.Location = New System.Drawing.Point(10, 31)
        Me.cmb_Server.Name = "cmb_Server"
        Me.cmb_Server.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmb_Server.Properties.Appearance.Options.UseBackColor = True
        Me.cmb_Server.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_Server.Size = New System.Drawing.Size(284, 20)
        Me.cmb_Server.TabIndex = 0
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(7, 105)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(46, 13)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "Password"
        '
        'btn_Testconnection
        '
        Me.btn_Testconnection.ImageIndex = 9
        Me.btn_Testconnection.Location = New System.Drawing.Point(185, 276)
        Me.btn_Testconnection.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btn_Testconnection.LookAndFeel.UseWindowsXPTheme = True
        Me.btn_Testconnection.Name = "btn_Testconnection"
        Me.btn_Testconnection.Size = New System.Drawing.Size(109, 23)
        Me.btn_Testconnection.TabIndex = 3
        Me.btn_Testconnection.Text = "&Test Connection"
        Me.btn_Testconnection.ToolTip = "Click here to test connection "
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(7, 79)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(48, 13)
        Me.lblUsername.TabIndex = 8
        Me.lblUsername.Text = "Username"
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(73, 102)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(199, 20)
        Me.txt_password.TabIndex = 3
        '
        'lblCommonServername
        '
        Me.lblCommonServername.Location = New System.Drawing.Point(10, 11)
        Me.lblCommonServername.Name = "lblCommonServername"
        Me.lblCommonServername.Size = New System.Drawing.Size(250, 13)
        Me.lblCommonServername.TabIndex = 9
        Me.lblCommonServername.Text = "Server Name* ( Pick from the list or enter manually )"
        '
        'txt_username
        '
        Me.txt_username.Location = New System.Drawing.Point(73, 76)
        Me.txt_username.Name = "txt_username"
        Me.txt_username.Size = New System.Drawing.Size(199, 20)
        Me.txt_username.TabIndex = 2
        '
        'cmb_DB
        '
        Me.cmb_DB.Location = New System.Drawing.Point(10, 246)
        Me.cmb_DB.Name = "cmb_DB"
        Me.cmb_DB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmb_DB.Size = New System.Drawing.Size(284, 20)
        Me.cmb_DB.TabIndex = 2
        '
        'lbl_Database
        '
        Me.lbl_Database.Location = New System.Drawing.Point(10, 223)
        Me.lbl_Database.Name = "lbl_Database"
        Me.lbl_Database.Size = New System.Drawing.Size(82, 13)
        Me.lbl_Database.TabIndex = 12
        Me.lbl_Database.Text = "Database Name*"
        '
        'grpLogin
        '
        Me.grpLogin.Controls.Add(Me.lblPassword)
        Me.grpLogin.Controls.Add(Me.lblUsername)
        Me.grpLogin.Controls.Add(Me.txt_password)
        Me.grpLogin.Controls.Add(Me.txt_username)
        Me.grpLogin.Controls.Add(Me.rb_specific)
        Me.grpLogin.Controls.Add(Me.rb_winint)
        Me.grpLogin.Location = New System.Drawing.Point(10, 62)
        Me.grpLogin.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpLogin.LookAndFeel.UseWindowsXPTheme = True
        Me.grpLogin.Name = "grpLogin"
        Me.grpLogin.Size = New System.Drawing.Size(284, 149)
        Me.grpLogin.TabIndex = 1
        Me.grpLogin.Text = "Login information"
        '
        'rb_specific
        '
        Me.rb_specific.AutoSize = True
        Me.rb_specific.Location = New System.Drawing.Point(23, 50)
        Me.rb_specific.Name = "rb_specific"
        Me.rb_specific.Size = New System.Drawing.Size(201, 17)
        Me.rb_specific.TabIndex = 1
        Me.rb_specific.Text = "Use specific username and password"
        Me.rb_specific.UseVisualStyleBackColor = True
        '
        'rb_winint
        '
        Me.rb_winint.AutoSize = True
        Me.rb_winint.Location = New System.Drawing.Point(23, 31)
        Me.rb_winint.Name = "rb_winint"
        Me.rb_winint.Size = New System.Drawing.Size(183, 17)
        Me.rb_winint.TabIndex = 0
        Me.rb_winint.Text = "Use Windows integrated security"
        Me.rb_winint.UseVisualStyleBackColor = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 308)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Company Name*"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Enabled = False
        Me.txtCompanyName.Location = New System.Drawing.Point(9, 327)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(285, 20)
        Me.txtCompanyName.TabIndex = 16
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 89
        Me.btnSave.Location = New System.Drawing.Point(123, 374)
        Me.btnSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSave.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(82, 23)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Click here to set the database settings"
        '
        'btnCancel
        '
        Me.btnCancel.ImageIndex = 11
        Me.btnCancel.Location = New System.Drawing.Point(219, 374)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Click here to cancel the operation"
        '
        'frmEvolutionCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 421)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.cmb_Server)
        Me.Controls.Add(Me.btn_Testconnection)
        Me.Controls.Add(Me.lblCommonServername)
        Me.Controls.Add(Me.cmb_DB)
        Me.Controls.Add(Me.lbl_Database)
        Me.Controls.Add(Me.grpLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEvolutionCompanyMaster"
        Me.ShowInTaskbar = False
        Me.Text = "Add Evolution Company"
        CType(Me.cmb_Server.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_DB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLogin.ResumeLayout(False)
        Me.grpLogin.PerformLayout()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents cmb_Server As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_Testconnection As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lblUsername As DevExpress.XtraEditors.LabelControl
    Public WithEvents txt_password As DevExpress.XtraEditors.TextEdit
    Private WithEvents lblCommonServername As DevExpress.XtraEditors.LabelControl
    Public WithEvents txt_username As DevExpress.XtraEditors.TextEdit
    Public WithEvents cmb_DB As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents lbl_Database As DevExpress.XtraEditors.LabelControl
    Private WithEvents grpLogin As DevExpress.XtraEditors.GroupControl
    Public WithEvents rb_specific As System.Windows.Forms.RadioButton
    Public WithEvents rb_winint As System.Windows.Forms.RadioButton
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Private WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
