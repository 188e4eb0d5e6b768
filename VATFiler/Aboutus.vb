''' <summary>
''' Shows the product name and version.
''' </summary>
Public Class Aboutus

    Private Sub Aboutus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProductName.Text = Common.ProductName
        lblVersion.Text = "Version " & GetSoftwareVersion()
    End Sub

End Class
