<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignCompanyToAgentMaster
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssignCompanyToAgentMaster))
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.lkpAgent = New DevExpress.XtraEditors.LookUpEdit
        Me.chkListCompanies = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.btnAssign = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        CType(Me.lkpAgent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkListCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(247, 271)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        ToolTipItem1.Text = "Cancel changes (Alt + C)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnCancel.SuperTip = SuperToolTip1
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(328, 271)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        ToolTipItem2.Text = "Close screen (Alt + E)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnExit.SuperTip = SuperToolTip2
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "&Exit"
        '
        'lkpAgent
        '
        Me.lkpAgent.Location = New System.Drawing.Point(66, 29)
        Me.lkpAgent.Name = "lkpAgent"
        Me.lkpAgent.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lkpAgent.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lkpAgent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpAgent.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cAgentID", "User ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cAgentCompanyName", "User Name")})
        Me.lkpAgent.Properties.DisplayMember = "cAgentCompanyName"
        Me.lkpAgent.Properties.NullText = ""
        Me.lkpAgent.Properties.ValueMember = "PK_AgentID"
        Me.lkpAgent.Size = New System.Drawing.Size(337, 20)
        Me.lkpAgent.TabIndex = 0
        '
        'chkListCompanies
        '
        Me.chkListCompanies.Location = New System.Drawing.Point(66, 65)
        Me.chkListCompanies.Name = "chkListCompanies"
        Me.chkListCompanies.Size = New System.Drawing.Size(337, 200)
        Me.chkListCompanies.TabIndex = 1
        '
        'btnAssign
        '
        Me.btnAssign.Location = New System.Drawing.Point(166, 271)
        Me.btnAssign.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnAssign.LookAndFeel.UseWindowsXPTheme = True
        Me.btnAssign.Name = "btnAssign"
        Me.btnAssign.Size = New System.Drawing.Size(75, 23)
        ToolTipItem3.Text = "Assign company to User (Alt + A)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.btnAssign.SuperTip = SuperToolTip3
        Me.btnAssign.TabIndex = 2
        Me.btnAssign.Text = "&Assign"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "User*"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 65)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Company*"
        '
        'frmAssignCompanyToAgentMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(415, 306)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnAssign)
        Me.Controls.Add(Me.chkListCompanies)
        Me.Controls.Add(Me.lkpAgent)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssignCompanyToAgentMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assign Company to User"
        CType(Me.lkpAgent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkListCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lkpAgent As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkListCompanies As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents btnAssign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
End Class
