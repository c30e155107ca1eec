Namespace My

    ' The program starts with the main window.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ZallaLor.RalleFen.RadFormWorkspace
        End Sub

        ' An error that escapes an event of the running program is shown in the error report, and the
        ' program goes on.
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = False
            Exceptions.Handle(e.Exception)
        End Sub

    End Class

End Namespace
