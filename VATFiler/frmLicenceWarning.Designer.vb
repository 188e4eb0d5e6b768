<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenceWarning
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.rtb_Licence = New System.Windows.Forms.RichTextBox
        Me.optAgreementYes = New System.Windows.Forms.RadioButton
        Me.optAgreementNo = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(365, 305)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'rtb_Licence
        '
        Me.rtb_Licence.Location = New System.Drawing.Point(12, 12)
        Me.rtb_Licence.Name = "rtb_Licence"
        Me.rtb_Licence.Size = New System.Drawing.Size(496, 272)
        Me.rtb_Licence.TabIndex = 1
        Me.rtb_Licence.Text = ""
        '
        'optAgreementYes
        '
        Me.optAgreementYes.AutoSize = True
        Me.optAgreementYes.Location = New System.Drawing.Point(12, 311)
        Me.optAgreementYes.Name = "optAgreementYes"
        Me.optAgreementYes.Size = New System.Drawing.Size(58, 17)
        Me.optAgreementYes.TabIndex = 2
        Me.optAgreementYes.TabStop = True
        Me.optAgreementYes.Text = "I agree"
        Me.optAgreementYes.UseVisualStyleBackColor = True
        Me.optAgreementYes.Visible = False
        '
        'optAgreementNo
        '
        Me.optAgreementNo.AutoSize = True
        Me.optAgreementNo.Location = New System.Drawing.Point(94, 311)
        Me.optAgreementNo.Name = "optAgreementNo"
        Me.optAgreementNo.Size = New System.Drawing.Size(71, 17)
        Me.optAgreementNo.TabIndex = 3
        Me.optAgreementNo.TabStop = True
        Me.optAgreementNo.Text = "I disagree"
        Me.optAgreementNo.UseVisualStyleBackColor = True
        Me.optAgreementNo.Visible = False
        '
        'frmLicenceWarning
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(523, 346)
        Me.Controls.Add(Me.optAgreementNo)
        Me.Controls.Add(Me.optAgreementYes)
        Me.Controls.Add(Me.rtb_Licence)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenceWarning"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licence Agreement"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents rtb_Licence As System.Windows.Forms.RichTextBox
    Friend WithEvents optAgreementYes As System.Windows.Forms.RadioButton
    Friend WithEvents optAgreementNo As System.Windows.Forms.RadioButton

End Class
