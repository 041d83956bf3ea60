Imports System.IO

''' <summary>Ayudas de las pruebas de los tres programas para sus formularios y la impresora PDF.</summary>
Public Module Ventanas
    ''' <summary>La instancia predeterminada del formulario (My.Forms del programa: MDI, FrmListaV…).</summary>
    Public Function Predeterminado(Of T As Form)() As T
        Dim forms = GetType(T).Assembly.GetType(GetType(T).Namespace & ".My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>El control de ese nombre dentro del formulario (los de los diseñadores son Friend).</summary>
    Public Function Ctl(Of T As Control)(ByVal padre As Control, ByVal nombre As String) As T
        Return CType(padre.Controls.Find(nombre, True).First, T)
    End Function

    Public Sub Esperar(Optional ByVal ms As Integer = 300)
        Dim fin = Now.AddMilliseconds(ms)
        Do While Now < fin : Application.DoEvents() : Threading.Thread.Sleep(20) : Loop
    End Sub

    ''' <summary>Espera, con la interfaz en marcha, a que se cumpla la condición, 10 s a lo sumo: en una máquina cargada las teclas de xdotool llegan tarde.</summary>
    Public Sub EsperarA(ByVal condicion As Func(Of Boolean))
        Dim limite = Now.AddSeconds(10)
        Do Until condicion() OrElse Now > limite : Esperar(100) : Loop
    End Sub

    ''' <summary>
    ''' Para un hilo aparte que hace de usuario mientras el programa espera en sus bucles (ShowDialog, DoEvents): f en el
    ''' hilo de la interfaz de esa ventana.
    ''' </summary>
    Public Function EnUI(Of T)(ByVal ventana As Control, ByVal f As Func(Of T)) As T
        Return CType(ventana.Invoke(f), T)
    End Function

    ''' <summary>Desde ese hilo, un clic de verdad (xdotool) en ese punto del control.</summary>
    Public Sub ClicDesdeHilo(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim p = EnUI(c, Function() c.PointToScreen(New Point(x, y)))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>Desde ese hilo, la ventana de ese tipo ya visible; Nothing a los 20 s.</summary>
    Public Function AbiertaDesdeHilo(Of T As Form)(ByVal ventana As Control) As T
        Dim limite = Now.AddSeconds(20), f As T = Nothing
        Do Until f IsNot Nothing OrElse Now > limite
            Threading.Thread.Sleep(200)
            f = EnUI(ventana, Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(v) v.Visible))
        Loop
        Return f
    End Function

    ''' <summary>
    ''' Un clic de verdad (xdotool) en ese punto del control, otra vez hasta que le llega (su MouseDown), 20 s a lo sumo: un
    ''' diálogo recién abierto puede no estar aún en pantalla.
    ''' </summary>
    Public Sub ClicQueLlegue(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim llego = False, limite = Now.AddSeconds(20)
        Dim marcar As MouseEventHandler = Sub(s, e) llego = True
        AddHandler c.MouseDown, marcar
        Do
            Dim p = c.PointToScreen(New Point(x, y))
            Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
            Esperar()
        Loop Until llego OrElse Now > limite
        RemoveHandler c.MouseDown, marcar
    End Sub

    ''' <summary>
    ''' El texto (pdftotext, de poppler-utils) de los PDF que la impresora PDF (stubs/impresora-pdf.sh) deja en ~/PDF
    ''' desde ese momento; espera a que aparezca alguno con el texto buscado (un PDF tardío de otra prueba no basta).
    ''' </summary>
    Public Function TextoImpreso(ByVal desde As Date, Optional ByVal buscar As String = "", Optional ByVal segundos As Integer = 30) As String
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim limite = Now.AddSeconds(segundos)
        Do
            Dim nuevos = If(Directory.Exists(carpeta), Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= desde).ToList, New List(Of String))
            If nuevos.Count > 0 Then
                Threading.Thread.Sleep(1000)       ' que cups-pdf acabe de escribirlo
                Dim texto = String.Join(vbLf, nuevos.Select(Function(f) Process.Start(New ProcessStartInfo("pdftotext", """" & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd))
                If texto.Contains(buscar) Then Return texto
            End If
            Threading.Thread.Sleep(500)
        Loop While Now < limite
        Return ""
    End Function
End Module
