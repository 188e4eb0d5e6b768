<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmECScheduleMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmECScheduleMaster))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lkpCompany = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDetails = New DevExpress.XtraEditors.MemoEdit()
        Me.dteDueDate = New DevExpress.XtraEditors.DateEdit()
        Me.dteEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dteStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtScheduleTitle = New DevExpress.XtraEditors.TextEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScheduleTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.lkpCompany)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.btnExit)
        Me.GroupControl1.Controls.Add(Me.btnSave)
        Me.GroupControl1.Controls.Add(Me.txtDetails)
        Me.GroupControl1.Controls.Add(Me.dteDueDate)
        Me.GroupControl1.Controls.Add(Me.dteEndDate)
        Me.GroupControl1.Controls.Add(Me.dteStartDate)
        Me.GroupControl1.Controls.Add(Me.txtScheduleTitle)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 3)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(394, 261)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Manage EC Sales Schedule"
        '
        'lkpCompany
        '
        Me.lkpCompany.Location = New System.Drawing.Point(117, 59)
        Me.lkpCompany.Name = "lkpCompany"
        Me.lkpCompany.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpCompany.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cCompanyName", "Company Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cContactName", "Contact Name")})
        Me.lkpCompany.Properties.DisplayMember = "cCompanyName"
        Me.lkpCompany.Properties.NullText = ""
        Me.lkpCompany.Properties.ValueMember = "PK_CompanyID"
        Me.lkpCompany.Size = New System.Drawing.Size(272, 20)
        Me.lkpCompany.TabIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(7, 62)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl6.TabIndex = 12
        Me.LabelControl6.Text = "Company"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 146)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Other details"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 125)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = "Schedule due date"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 104)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Schedule end date"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 83)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Schedule start date"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 41)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Schedule title"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(197, 229)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        ToolTipItem1.Text = "Close screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnExit.SuperTip = SuperToolTip1
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Exit form"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(116, 229)
        Me.btnSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSave.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        ToolTipItem2.Text = "Save record (Alt + S)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnSave.SuperTip = SuperToolTip2
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        '
        'txtDetails
        '
        Me.txtDetails.Location = New System.Drawing.Point(117, 143)
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Properties.MaxLength = 500
        Me.txtDetails.Size = New System.Drawing.Size(270, 80)
        Me.txtDetails.TabIndex = 5
        '
        'dteDueDate
        '
        Me.dteDueDate.EditValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteDueDate.Location = New System.Drawing.Point(117, 122)
        Me.dteDueDate.Name = "dteDueDate"
        Me.dteDueDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dteDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDueDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dteDueDate.Properties.MaxValue = New Date(2099, 1, 1, 0, 0, 0, 0)
        Me.dteDueDate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteDueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDueDate.Size = New System.Drawing.Size(131, 20)
        Me.dteDueDate.TabIndex = 4
        '
        'dteEndDate
        '
        Me.dteEndDate.EditValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteEndDate.Location = New System.Drawing.Point(117, 101)
        Me.dteEndDate.Name = "dteEndDate"
        Me.dteEndDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dteEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteEndDate.Properties.Mask.EditMask = "y"
        Me.dteEndDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dteEndDate.Properties.MaxValue = New Date(2099, 1, 1, 0, 0, 0, 0)
        Me.dteEndDate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteEndDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteEndDate.Size = New System.Drawing.Size(131, 20)
        Me.dteEndDate.TabIndex = 3
        '
        'dteStartDate
        '
        Me.dteStartDate.EditValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteStartDate.Location = New System.Drawing.Point(117, 80)
        Me.dteStartDate.Name = "dteStartDate"
        Me.dteStartDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dteStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteStartDate.Properties.Mask.EditMask = "y"
        Me.dteStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dteStartDate.Properties.MaxValue = New Date(2099, 1, 1, 0, 0, 0, 0)
        Me.dteStartDate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteStartDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteStartDate.Size = New System.Drawing.Size(131, 20)
        Me.dteStartDate.TabIndex = 2
        '
        'txtScheduleTitle
        '
        Me.txtScheduleTitle.Location = New System.Drawing.Point(117, 38)
        Me.txtScheduleTitle.Name = "txtScheduleTitle"
        Me.txtScheduleTitle.Properties.Mask.EditMask = "[^{*,?,|,\,/,:,<,>,""""}]{0,100}"
        Me.txtScheduleTitle.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtScheduleTitle.Properties.MaxLength = 100
        Me.txtScheduleTitle.Size = New System.Drawing.Size(271, 20)
        Me.txtScheduleTitle.TabIndex = 0
        '
        'frmECScheduleMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(405, 267)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmECScheduleMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage EC Schedule"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScheduleTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lkpCompany As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDetails As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents dteDueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtScheduleTitle As DevExpress.XtraEditors.TextEdit
End Class
