' Extends the application framework's MyApplication class with a public argument array and empty
' handlers for the first-instance and later-instance startup events.
Namespace My

    Partial Friend Class MyApplication
        Public argumentos() As String

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        End Sub
    End Class
End Namespace
