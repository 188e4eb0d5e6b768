<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminUser))
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl
        Me.txtConfirmPassword = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.LabelControl23)
        Me.GroupControl6.Controls.Add(Me.txtConfirmPassword)
        Me.GroupControl6.Controls.Add(Me.LabelControl19)
        Me.GroupControl6.Controls.Add(Me.LabelControl18)
        Me.GroupControl6.Controls.Add(Me.txtPassword)
        Me.GroupControl6.Controls.Add(Me.txtUserName)
        Me.GroupControl6.Location = New System.Drawing.Point(13, 11)
        Me.GroupControl6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl6.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(449, 99)
        Me.GroupControl6.TabIndex = 0
        Me.GroupControl6.Text = "Login Details"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(11, 71)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(92, 13)
        Me.LabelControl23.TabIndex = 18
        Me.LabelControl23.Text = "Confirm Password*"
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Location = New System.Drawing.Point(112, 68)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtConfirmPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.txtConfirmPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtConfirmPassword.Properties.Mask.ShowPlaceHolders = False
        Me.txtConfirmPassword.Properties.MaxLength = 50
        Me.txtConfirmPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(325, 20)
        Me.txtConfirmPassword.TabIndex = 3
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(11, 49)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl19.TabIndex = 15
        Me.LabelControl19.Text = "Password *"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(11, 27)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl18.TabIndex = 14
        Me.LabelControl18.Text = "User Name *"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(112, 46)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.txtPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtPassword.Properties.Mask.ShowPlaceHolders = False
        Me.txtPassword.Properties.MaxLength = 50
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(325, 20)
        Me.txtPassword.TabIndex = 2
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = "admin"
        Me.txtUserName.Enabled = False
        Me.txtUserName.Location = New System.Drawing.Point(112, 24)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtUserName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtUserName.Properties.Mask.EditMask = "[^']{0,50}"
        Me.txtUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtUserName.Properties.MaxLength = 50
        Me.txtUserName.Size = New System.Drawing.Size(325, 20)
        Me.txtUserName.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(306, 116)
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
        Me.btnCancel.Location = New System.Drawing.Point(387, 116)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Click here to cancel the operation"
        '
        'frmAdminUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 153)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupControl6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminUser"
        Me.Text = "Create Administrator User"
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtConfirmPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
