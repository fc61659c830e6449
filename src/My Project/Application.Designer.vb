Namespace My

    ' The start: the compiler supplies Main for MyType WindowsForms, and Main runs this application.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CaptureD.frmMain
        End Sub

    End Class

End Namespace
