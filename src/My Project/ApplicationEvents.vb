Namespace My
    Partial Friend Class MyApplication
        ' Every function of Module1 works on the connection that enlace opens.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            GYM.enlace()
        End Sub
    End Class
End Namespace
