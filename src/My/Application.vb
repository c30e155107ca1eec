Namespace My

    ' The program starts with the main window.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ZallaLor.RalleFen.RadFormWorkspace
        End Sub

    End Class

End Namespace
