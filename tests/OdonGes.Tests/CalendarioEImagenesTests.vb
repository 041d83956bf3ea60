Imports System.IO
Imports Xunit

''' <summary>Los ajustes de la agenda desde el calendario, la cita por número de historia, las imágenes de los tratamientos.</summary>
Public Class CalendarioEImagenesTests
    Private ReadOnly Dia As New Date(2030, 1, 16)

    ''' <summary>Las palabras (texto, x e y en puntos) de los PDF impresos desde ese momento que traen el texto buscado (pdftotext -bbox).</summary>
    Friend Shared Function PalabrasImpresas(ByVal desde As Date, ByVal buscar As String) As List(Of Tuple(Of String, Single, Single))
        Assert.Contains(buscar, TextoImpreso(desde, buscar))
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= desde).
            Select(Function(f) Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & f & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd).
            Select(Function(xml) Text.RegularExpressions.Regex.Matches(xml, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)""[^>]*>([^<]*)</word>").Cast(Of Text.RegularExpressions.Match).
                Select(Function(m) Tuple.Create(Net.WebUtility.HtmlDecode(m.Groups(3).Value), CSng(Val(m.Groups(1).Value)), CSng(Val(m.Groups(2).Value)))).ToList).
            First(Function(palabras) String.Join(" ", palabras.Select(Function(p) p.Item1)).Contains(buscar))
    End Function

    ' Un clic derecho en la cabecera del calendario abre los ajustes de su agenda; el horario nuevo se ve al volver a abrirlo.
    <Fact>
    Sub AjustesDeLaAgendaDesdeLaCabeceraDelCalendario()
        Preparar()
        Dim id = NuevaCita(Dia, "08:30", "08:45", "PEREZ ANA")
        Dim cal = Calendario(Dia)
        Dialogos.Contestar(Sub(f)
                               Ctl(Of TextBox)(f, "TexHoraC1").Text = "08:00"
                               Ctl(Of Button)(f, "BtnAceptar").PerformClick()
                           End Sub)
        Raton(cal, "MouseUp", 10, 10, MouseButtons.Right)
        Assert.True(cal.IsDisposed)
        Assert.Equal("Configuración de agenda 1-Doctor Uno", Dialogos.Vistos.Single.Split(":"c)(0))
        Assert.Equal("08:00", CStr(Consulta("SELECT HoraC1 FROM Agenda_Setup WHERE C_Medico=1")))
        Using f = Calendario(Dia)
            Assert.Equal(15 + 30 * 3 + 1, Ctl(Of Control)(f, "pic_citaid_" & id).Top)   ' 3 píxeles por minuto desde las 08:00
        End Using
    End Sub

    ' "HC:" y el número de historia en el nombre de la cita trae a ese paciente.
    <Fact>
    Sub PacienteDeLaCitaBuscadoPorSuHistoria()
        Preparar()
        NuevoPaciente("PEREZ ANTONIO")
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("UPDATE paciente SET hc=77 WHERE cp=" & cp)
        Using f = Calendario(Dia)
            Hueco(f, 60)
            Dim nombre = Ctl(Of TextBox)(f, "TexNombre")
            nombre.Text = "HC:77"
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(nombre, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal("PEREZ ANA", nombre.Text)
            Assert.Equal(CStr(cp), Ctl(Of Label)(f, "LabCP").Text)
        End Using
    End Sub

    ' El catálogo guarda el nombre de la imagen en mayúsculas; el panel la muestra igual desde la carpeta del programa.
    <Fact>
    Sub ImagenDelTratamientoGuardadaEnMayusculas()
        Preparar()
        Consulta("UPDATE O_Tratamientos_SubGrupos SET c_imagen='AUSENTE.PNG' WHERE C_SubGrupo='CI01'")
        Using f As New FrmPlantillasTratamientos
            f.Show()
            Esperar()
            Dim tratamientos = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            tratamientos.CurrentCell = tratamientos.Rows.Cast(Of DataGridViewRow).Single(Function(r) "" & r.Cells("c_SubGrupo").Value = "CI01").Cells("SubGrupo")
            Dim imagen = CType(Ctl(Of PictureBox)(f, "PicImagen").Image, Bitmap)
            Assert.NotEqual(Color.Red.ToArgb, imagen.GetPixel(imagen.Width \ 2, imagen.Height - 2).ToArgb)   ' rojo: "NO ENCONTRADO"
        End Using
    End Sub
End Class
