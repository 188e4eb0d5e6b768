<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveFileDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.groupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.groupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.groupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.labelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLocation = New DevExpress.XtraEditors.TextEdit()
        Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.groupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupControl1.SuspendLayout()
        CType(Me.groupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupControl3.SuspendLayout()
        CType(Me.groupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupControl2.SuspendLayout()
        CType(Me.txtLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupControl1
        '
        Me.groupControl1.Controls.Add(Me.groupControl3)
        Me.groupControl1.Controls.Add(Me.groupControl2)
        Me.groupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupControl1.Location = New System.Drawing.Point(0, 0)
        Me.groupControl1.Name = "groupControl1"
        Me.groupControl1.ShowCaption = False
        Me.groupControl1.Size = New System.Drawing.Size(438, 111)
        Me.groupControl1.TabIndex = 7
        Me.groupControl1.Text = "groupControl1"
        '
        'groupControl3
        '
        Me.groupControl3.Controls.Add(Me.btnCancel)
        Me.groupControl3.Controls.Add(Me.btnOK)
        Me.groupControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.groupControl3.Location = New System.Drawing.Point(2, 71)
        Me.groupControl3.Name = "groupControl3"
        Me.groupControl3.ShowCaption = False
        Me.groupControl3.Size = New System.Drawing.Size(434, 38)
        Me.groupControl3.TabIndex = 1
        Me.groupControl3.Text = "groupControl3"
        '
        'btnCancel
        '
        Me.btnCancel.ImageIndex = 0
        Me.btnCancel.Location = New System.Drawing.Point(353, 8)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        ToolTipItem4.Text = "Close (ALT + X)"
        SuperToolTip1.Items.Add(ToolTipItem4)
        Me.btnCancel.SuperTip = SuperToolTip1
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Close"
        '
        'btnOK
        '
        Me.btnOK.ImageIndex = 1
        Me.btnOK.Location = New System.Drawing.Point(272, 8)
        Me.btnOK.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnOK.LookAndFeel.UseWindowsXPTheme = True
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        ToolTipItem5.Text = "Save (ALT + S)"
        SuperToolTip2.Items.Add(ToolTipItem5)
        Me.btnOK.SuperTip = SuperToolTip2
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&Save"
        '
        'groupControl2
        '
        Me.groupControl2.Controls.Add(Me.btnBrowse)
        Me.groupControl2.Controls.Add(Me.labelControl2)
        Me.groupControl2.Controls.Add(Me.txtLocation)
        Me.groupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupControl2.Location = New System.Drawing.Point(2, 2)
        Me.groupControl2.Name = "groupControl2"
        Me.groupControl2.ShowCaption = False
        Me.groupControl2.Size = New System.Drawing.Size(434, 70)
        Me.groupControl2.TabIndex = 0
        Me.groupControl2.Text = "groupControl2"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(364, 23)
        Me.btnBrowse.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnBrowse.LookAndFeel.UseWindowsXPTheme = True
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 22)
        ToolTipItem6.Text = "Select location to save file (ALT + B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip3.Items.Add(ToolTipItem6)
        Me.btnBrowse.SuperTip = SuperToolTip3
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "&Browse"
        '
        'labelControl2
        '
        Me.labelControl2.Location = New System.Drawing.Point(10, 26)
        Me.labelControl2.Name = "labelControl2"
        Me.labelControl2.Size = New System.Drawing.Size(72, 13)
        Me.labelControl2.TabIndex = 2
        Me.labelControl2.Text = "Select Location"
        '
        'txtLocation
        '
        Me.txtLocation.Enabled = False
        Me.txtLocation.Location = New System.Drawing.Point(88, 23)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtLocation.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtLocation.Size = New System.Drawing.Size(275, 20)
        Me.txtLocation.TabIndex = 0
        '
        'frmSaveFileDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 111)
        Me.Controls.Add(Me.groupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSaveFileDialog"
        Me.ShowIcon = False
        Me.Text = "Save File"
        CType(Me.groupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupControl1.ResumeLayout(False)
        CType(Me.groupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupControl3.ResumeLayout(False)
        CType(Me.groupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupControl2.ResumeLayout(False)
        Me.groupControl2.PerformLayout()
        CType(Me.txtLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupControl1 As DevExpress.XtraEditors.GroupControl
    Private WithEvents groupControl3 As DevExpress.XtraEditors.GroupControl
    Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents groupControl2 As DevExpress.XtraEditors.GroupControl
    Private WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Private WithEvents labelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txtLocation As DevExpress.XtraEditors.TextEdit
    Private WithEvents saveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
