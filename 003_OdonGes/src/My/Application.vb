Namespace My
    ' The start of the program: the main window is the MDI default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            TeclasEnEsperaConDoEvents() ' keys in DoEvents waits get PreProcessMessage, as in Windows
            AtajosDeMenus() ' Ctrl+S and Ctrl+N of a form's top-level menu items fire their Click, as in Windows
            Me.MainForm = Global.OdonGes.MDI
        End Sub
    End Class
End Namespace
