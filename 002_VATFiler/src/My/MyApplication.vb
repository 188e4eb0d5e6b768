Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Leaves e.Cancel unset, so startup is never cancelled here.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs)

        End Sub
    End Class
End Namespace
