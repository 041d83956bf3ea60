Imports System.Runtime.InteropServices

Partial Public Class Programa
    ''' <summary>Un programa que otro arrancó (NorbeBex desde MyConsulta u OdonGes), para manejarlo igual.</summary>
    Public Sub New(ByVal proceso As Process)
        Me.Proceso = proceso
        ' Sus teclas también van a la ventana bajo el ratón: al centro, donde saldrán sus diálogos.
        Xdotool("mousemove " & Screen.PrimaryScreen.Bounds.Width \ 2 & " " & Screen.PrimaryScreen.Bounds.Height \ 2)
    End Sub

    ''' <summary>El programa que otro arrancó con esa orden (NorbeBex.exe /comando=…), en cuanto aparece; Nothing si no.</summary>
    Public Shared Function Arrancado(ByVal orden As String, Optional ByVal segundos As Integer = 15) As Programa
        Dim limite = Now.AddSeconds(segundos)
        Do
            For Each d In IO.Directory.GetDirectories("/proc").Where(Function(x) IsNumeric(IO.Path.GetFileName(x)))
                Try
                    If IO.File.ReadAllText(d & "/cmdline").Replace(vbNullChar, " ").Contains(orden) Then Return New Programa(Process.GetProcessById(CInt(IO.Path.GetFileName(d))))
                Catch
                End Try
            Next
            Threading.Thread.Sleep(250)
        Loop While Now < limite
        Return Nothing
    End Function

    ''' <summary>
    ''' Cierra la ventana de ese título como su botón de cerrar: Xvfb no tiene gestor de ventanas, así que se le manda
    ''' con Xlib el mensaje que el gestor le mandaría (ClientMessage WM_PROTOCOLS / WM_DELETE_WINDOW). Las ventanas
    ''' que las pruebas muestran en su propio proceso (las de otra conexión X: otra base de identificadores) no cuentan.
    ''' </summary>
    Public Sub Cerrar(ByVal titulo As String)
        Dim id = Ventana(titulo)
        Dim pantalla = XOpenDisplay(IntPtr.Zero)
        Dim mensaje(23) As Long                     ' XClientMessageEvent: tipo, …, ventana, message_type, formato, datos
        mensaje(0) = 33 : mensaje(4) = id : mensaje(5) = XInternAtom(pantalla, "WM_PROTOCOLS", 0)
        mensaje(6) = 32 : mensaje(7) = XInternAtom(pantalla, "WM_DELETE_WINDOW", 0)
        XSendEvent(pantalla, id, 0, 0, mensaje)
        XCloseDisplay(pantalla)
    End Sub

    ''' <summary>La ventana visible de ese título, en cuanto sale (0 si no en esos segundos), sin contar las del proceso de las pruebas.</summary>
    Public Function Ventana(ByVal titulo As String, Optional ByVal segundos As Integer = 30) As Long
        Dim propias = Application.OpenForms.Cast(Of Form).Select(Function(f) f.Handle.ToInt64 And Not &H1FFFFFL).ToList
        Dim limite = Now.AddSeconds(segundos)
        Do
            Dim v = Xdotool("search --onlyvisible --name """ & titulo & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) CLng(x)).FirstOrDefault(Function(x) Not propias.Contains(x And Not &H1FFFFFL))
            If v <> 0 OrElse Now > limite Then Return v
            Threading.Thread.Sleep(300)
        Loop
    End Function

    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal nombre As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XInternAtom(ByVal pantalla As IntPtr, ByVal nombre As String, ByVal soloSiExiste As Integer) As Long
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSendEvent(ByVal pantalla As IntPtr, ByVal ventana As Long, ByVal propagar As Integer, ByVal mascara As Long, ByVal evento() As Long) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal pantalla As IntPtr) As Integer
    End Function
End Class
