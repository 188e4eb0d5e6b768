<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoGenerate
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.cmbDueDate = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblMessage = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.cmbDuration = New DevExpress.XtraEditors.ComboBoxEdit
        Me.BtnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cmbDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(249, 22)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl16.TabIndex = 12
        Me.LabelControl16.Text = "Due Date by"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.cmbDueDate)
        Me.GroupControl2.Controls.Add(Me.lblMessage)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.cmbDuration)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.ShowCaption = False
        Me.GroupControl2.Size = New System.Drawing.Size(423, 80)
        Me.GroupControl2.TabIndex = 2
        '
        'cmbDueDate
        '
        Me.cmbDueDate.Location = New System.Drawing.Point(315, 19)
        Me.cmbDueDate.Name = "cmbDueDate"
        Me.cmbDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDueDate.Properties.Items.AddRange(New Object() {"One Month", "Two Months", "Three Months", "Four Months", "Six Months", "Year"})
        Me.cmbDueDate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDueDate.Size = New System.Drawing.Size(89, 20)
        Me.cmbDueDate.TabIndex = 243
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(19, 48)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(264, 13)
        Me.lblMessage.TabIndex = 242
        Me.lblMessage.Text = "this will generate 4 schedules of 3 month duration each"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 22)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl1.TabIndex = 241
        Me.LabelControl1.Text = "Schedule Duration"
        '
        'cmbDuration
        '
        Me.cmbDuration.Location = New System.Drawing.Point(112, 19)
        Me.cmbDuration.Name = "cmbDuration"
        Me.cmbDuration.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDuration.Properties.Items.AddRange(New Object() {"One Month", "Two Months", "Quarter", "Half Year", "Year"})
        Me.cmbDuration.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDuration.Size = New System.Drawing.Size(112, 20)
        Me.cmbDuration.TabIndex = 239
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(255, 10)
        Me.BtnOK.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BtnOK.LookAndFeel.UseWindowsXPTheme = True
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(336, 10)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.BtnOK)
        Me.GroupControl1.Controls.Add(Me.btnCancel)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 80)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(423, 43)
        Me.GroupControl1.TabIndex = 14
        '
        'frmAutoGenerate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 123)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoGenerate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auto Generate Schedules"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cmbDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BtnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Private WithEvents cmbDuration As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents cmbDueby As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents cmbDueDate As DevExpress.XtraEditors.ComboBoxEdit
End Class
