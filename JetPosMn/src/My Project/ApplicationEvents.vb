Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Startup fires before the startup form is created, so Baslat runs first.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Baslat()
        End Sub
    End Class
End Namespace
