<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.AxRegControl3 = New AxRegisterControl.AxRegControl()
        CType(Me.AxRegControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(656, 454)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 36)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'AxRegControl3
        '
        Me.AxRegControl3.Enabled = True
        Me.AxRegControl3.Location = New System.Drawing.Point(7, 8)
        Me.AxRegControl3.Name = "AxRegControl3"
        Me.AxRegControl3.OcxState = CType(resources.GetObject("AxRegControl3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxRegControl3.Size = New System.Drawing.Size(729, 429)
        Me.AxRegControl3.TabIndex = 2
        '
        'frmRegistration
        '
        Me.ClientSize = New System.Drawing.Size(748, 510)
        Me.Controls.Add(Me.AxRegControl3)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmRegistration"
        CType(Me.AxRegControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents AxRegControl1 As RegisterControl.RegControl
    Friend WithEvents AxRegControl2 As RegisterControl.RegControl
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents AxRegControl3 As AxRegisterControl.AxRegControl
End Class
