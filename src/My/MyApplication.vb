' Reports any unhandled exception in a message box, then keeps the application running instead of
' letting it exit.
Namespace My
    Partial Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object,
                                                     ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException

            MsgBox("Unhandled Error: " & e.Exception.Message & " '" & sender.ToString() & "' ")
            ' Clearing ExitApplication keeps the application running after the message; if it
            ' stayed True, the application would shut down.
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
