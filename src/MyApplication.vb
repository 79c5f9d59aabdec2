Namespace My
    ' The compiler supplies the rest of MyApplication, with Sub Main, for MyType WindowsForms.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MemCardDownload.MainForm
        End Sub
    End Class
End Namespace
