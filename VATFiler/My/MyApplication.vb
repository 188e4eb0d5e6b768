Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Reads the default settings from the config before the splash's timer runs. Leaves
        ''' e.Cancel unset, so startup is never cancelled here.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim objCommon As New Common
            objCommon.CheckDefaultSettings()
        End Sub
    End Class
End Namespace
