Namespace My
    ' The start of the program: the main window is the MDI default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            TeclasEnEsperaConDoEvents() ' keys (in DoEvents waits, menu shortcuts) and clicks reach the program as in Windows
            Me.MainForm = Global.MyConsulta.MDI
        End Sub
    End Class
End Namespace
