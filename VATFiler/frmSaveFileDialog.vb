''' <summary>
''' Lets the user choose a save path and returns it through shared fields: the caller sets Filter
''' before the form loads, Browse fills the text box from the save dialog, and OK stores a non-empty
''' path in filePath.
''' </summary>
Public Class frmSaveFileDialog
    Public Shared Filter As String
    ''' <summary>
    ''' Being shared, it keeps its previous value when the form is cancelled.
    ''' </summary>
    Public Shared filePath As String = ""

    Private Sub frmSaveFileDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        saveFileDialog1.Filter = Filter
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        If (saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtLocation.Text = saveFileDialog1.FileName
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With an empty box, OK does nothing and the form stays open.
        If txtLocation.Text <> "" Then
            filePath = txtLocation.Text
            Me.Close()
        End If
    End Sub
End Class
