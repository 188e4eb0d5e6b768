<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartnerCompanyMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPartnerCompanyMaster))
        Me.txtCompanyPath = New DevExpress.XtraEditors.TextEdit
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit
        Me.txtDataPath = New DevExpress.XtraEditors.TextEdit
        Me.chkCompanyActive = New DevExpress.XtraEditors.CheckEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.btnTestConnection = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtCompanyPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCompanyActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCompanyPath
        '
        Me.txtCompanyPath.Enabled = False
        Me.txtCompanyPath.Location = New System.Drawing.Point(96, 23)
        Me.txtCompanyPath.Name = "txtCompanyPath"
        Me.txtCompanyPath.Properties.ReadOnly = True
        Me.txtCompanyPath.Size = New System.Drawing.Size(277, 20)
        Me.txtCompanyPath.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Enabled = False
        Me.txtCompanyName.Location = New System.Drawing.Point(96, 44)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(277, 20)
        Me.txtCompanyName.TabIndex = 2
        '
        'txtDataPath
        '
        Me.txtDataPath.Enabled = False
        Me.txtDataPath.Location = New System.Drawing.Point(96, 65)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.Properties.ReadOnly = True
        Me.txtDataPath.Size = New System.Drawing.Size(277, 20)
        Me.txtDataPath.TabIndex = 3
        '
        'chkCompanyActive
        '
        Me.chkCompanyActive.EditValue = True
        Me.chkCompanyActive.Location = New System.Drawing.Point(93, 87)
        Me.chkCompanyActive.Name = "chkCompanyActive"
        Me.chkCompanyActive.Properties.Caption = "Is Company Active"
        Me.chkCompanyActive.Size = New System.Drawing.Size(117, 20)
        Me.chkCompanyActive.TabIndex = 4
        Me.chkCompanyActive.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(206, 127)
        Me.btnSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSave.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Click here to save pastel partner company information"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(287, 127)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Click here to close the form"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(375, 21)
        Me.btnBrowse.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnBrowse.LookAndFeel.UseWindowsXPTheme = True
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(51, 23)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.Tag = "Click here to select pastel partner company path"
        Me.btnBrowse.Text = "&Browse"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 26)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Company Path"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(13, 47)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Company Name"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 68)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Data Path"
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Location = New System.Drawing.Point(96, 127)
        Me.btnTestConnection.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnTestConnection.LookAndFeel.UseWindowsXPTheme = True
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(104, 23)
        Me.btnTestConnection.TabIndex = 5
        Me.btnTestConnection.Text = "&Test Connection"
        Me.btnTestConnection.ToolTip = "Click here to test the connection"
        '
        'frmPartnerCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 163)
        Me.Controls.Add(Me.btnTestConnection)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkCompanyActive)
        Me.Controls.Add(Me.txtDataPath)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtCompanyPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPartnerCompanyMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Pastel Partner Company"
        CType(Me.txtCompanyPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCompanyActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCompanyPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDataPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkCompanyActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnTestConnection As DevExpress.XtraEditors.SimpleButton
End Class
