Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDate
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
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.dtScheduleStartDate = New DevExpress.XtraEditors.DateEdit
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(125, 49)
        Me.btnOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnOk.LookAndFeel.UseWindowsXPTheme = True
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(63, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "&Ok"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl13.TabIndex = 9
        Me.LabelControl13.Text = "Schedule Start Date"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(194, 49)
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(63, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        '
        'dtScheduleStartDate
        '
        Me.dtScheduleStartDate.EditValue = New Date(2010, 6, 11, 0, 0, 0, 0)
        Me.dtScheduleStartDate.Location = New System.Drawing.Point(125, 12)
        Me.dtScheduleStartDate.Name = "dtScheduleStartDate"
        Me.dtScheduleStartDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtScheduleStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleStartDate.Properties.Mask.EditMask = "y"
        Me.dtScheduleStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtScheduleStartDate.Properties.MaxValue = New Date(2099, 1, 1, 0, 0, 0, 0)
        Me.dtScheduleStartDate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtScheduleStartDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtScheduleStartDate.Size = New System.Drawing.Size(132, 20)
        Me.dtScheduleStartDate.TabIndex = 11
        '
        'frmInputDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(288, 84)
        Me.Controls.Add(Me.dtScheduleStartDate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.LabelControl13)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Schedule Start date"
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtScheduleStartDate As DevExpress.XtraEditors.DateEdit
End Class
