<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataLocation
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
        Me.txtDataSource = New DevExpress.XtraEditors.TextEdit
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton
        Me.rbPartner = New System.Windows.Forms.RadioButton
        Me.rbEvolution = New System.Windows.Forms.RadioButton
        Me.btnSaveSettings = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.txtXmlPath = New DevExpress.XtraEditors.TextEdit
        Me.btnBrowseXML = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtDataSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtXmlPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDataSource
        '
        Me.txtDataSource.Location = New System.Drawing.Point(92, 15)
        Me.txtDataSource.Name = "txtDataSource"
        Me.txtDataSource.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDataSource.Properties.Appearance.Options.UseBackColor = True
        Me.txtDataSource.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtDataSource.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtDataSource.Properties.MaxLength = 300
        Me.txtDataSource.Size = New System.Drawing.Size(331, 20)
        Me.txtDataSource.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(429, 12)
        Me.btnBrowse.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnBrowse.LookAndFeel.UseWindowsXPTheme = True
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(46, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.ToolTip = "Click here to set the SQLite data source file. Please note that the path should " & _
            "be shared on network and has full access to all users."
        '
        'rbPartner
        '
        Me.rbPartner.AutoSize = True
        Me.rbPartner.Checked = True
        Me.rbPartner.Location = New System.Drawing.Point(364, 60)
        Me.rbPartner.Name = "rbPartner"
        Me.rbPartner.Size = New System.Drawing.Size(120, 17)
        Me.rbPartner.TabIndex = 2
        Me.rbPartner.TabStop = True
        Me.rbPartner.Text = "Pastel Partner 2009"
        Me.rbPartner.UseVisualStyleBackColor = True
        Me.rbPartner.Visible = False
        '
        'rbEvolution
        '
        Me.rbEvolution.AutoSize = True
        Me.rbEvolution.Enabled = False
        Me.rbEvolution.Location = New System.Drawing.Point(364, 83)
        Me.rbEvolution.Name = "rbEvolution"
        Me.rbEvolution.Size = New System.Drawing.Size(101, 17)
        Me.rbEvolution.TabIndex = 3
        Me.rbEvolution.Text = "Pastel Evolution"
        Me.rbEvolution.UseVisualStyleBackColor = True
        Me.rbEvolution.Visible = False
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(145, 73)
        Me.btnSaveSettings.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSaveSettings.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(103, 23)
        Me.btnSaveSettings.TabIndex = 6
        Me.btnSaveSettings.Text = "&Save Settings"
        Me.btnSaveSettings.ToolTip = "Click here to save settings"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(254, 73)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Click here to cancel the operation"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Data Source"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Location = New System.Drawing.Point(4, 107)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(477, 40)
        Me.PanelControl1.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl2.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(458, 26)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Note: If you have multiple users, set the Data Source to a shared location on you" & _
            "r" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "network." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(10, 42)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "XML File Folder"
        '
        'txtXmlPath
        '
        Me.txtXmlPath.Location = New System.Drawing.Point(92, 39)
        Me.txtXmlPath.Name = "txtXmlPath"
        Me.txtXmlPath.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtXmlPath.Properties.Appearance.Options.UseBackColor = True
        Me.txtXmlPath.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtXmlPath.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtXmlPath.Properties.MaxLength = 300
        Me.txtXmlPath.Size = New System.Drawing.Size(331, 20)
        Me.txtXmlPath.TabIndex = 2
        '
        'btnBrowseXML
        '
        Me.btnBrowseXML.Location = New System.Drawing.Point(429, 36)
        Me.btnBrowseXML.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnBrowseXML.LookAndFeel.UseWindowsXPTheme = True
        Me.btnBrowseXML.Name = "btnBrowseXML"
        Me.btnBrowseXML.Size = New System.Drawing.Size(46, 23)
        Me.btnBrowseXML.TabIndex = 3
        Me.btnBrowseXML.Text = "Browse"
        Me.btnBrowseXML.ToolTip = "Click here to set the SQLite data source file. Please note that the path should " & _
            "be shared on network and has full access to all users."
        '
        'frmDataLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 148)
        Me.Controls.Add(Me.btnBrowseXML)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txtXmlPath)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.rbEvolution)
        Me.Controls.Add(Me.rbPartner)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDataSource)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataLocation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Location"
        CType(Me.txtDataSource.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtXmlPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDataSource As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rbPartner As System.Windows.Forms.RadioButton
    Friend WithEvents rbEvolution As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveSettings As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtXmlPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnBrowseXML As DevExpress.XtraEditors.SimpleButton
End Class
