Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

#Region "Rejilla de horas, selección de hueco y arrastre de citas"

    ''' <summary>
    ''' Hora y franja (1 mañana, 2 tarde; 0 fuera de ellas) del píxel Y de PanContenedor: 3 píxeles
    ''' por minuto desde y0 para la franja 1 y desde y0 + PrincipioZona2Pixeles para la 2.
    ''' </summary>
    Private Function HoraDelPixel(ByVal Y As Integer, ByRef Franja As Integer) As Date
        Dim minutos As Integer = Math.Floor((Y - y0) / 3)
        Franja = 0
        If minutos >= 0 And minutos < DateDiff(DateInterval.Minute, CDate(drSetup("HoraC1")), CDate(drSetup("HoraF1"))) Then
            Franja = 1
            Return DateAdd(DateInterval.Minute, minutos, CDate(drSetup("HoraC1")))
        End If
        If "" & drSetup("HoraC2") = "" Then Return Nothing
        minutos = Math.Floor((Y - y0 - PrincipioZona2Pixeles) / 3)
        If minutos >= 0 And minutos < DateDiff(DateInterval.Minute, CDate(drSetup("HoraC2")), CDate(drSetup("HoraF2"))) Then
            Franja = 2
            Return DateAdd(DateInterval.Minute, minutos, CDate(drSetup("HoraC2")))
        End If
        Return Nothing
    End Function

    Private Sub PanContenedor_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PanContenedor.Paint
        If IsNothing(drSetup) Or NoEjecutar Then Exit Sub
        If pBM IsNot Nothing Then pG.Dispose() : pBM.Dispose()
        pBM = New Bitmap(PanContenedor.Width, PanContenedor.Height)
        pG = Graphics.FromImage(pBM)
        pG.Clear(Color.White)
        Dim fuente As New Font("arial", 8)
        Dim x0 As Integer = anchoHoras + If(rbSemana.Checked, 0, anchoSubHoras)

        ' Festivos: la columna del día en rosa con su nombre.
        If Not IsNothing(dtFestivos) And Not rbPersonas.Checked Then
            For Each fila As DataRow In dtFestivos.Rows
                Dim x As Integer = x0
                If rbSemana.Checked Then x = anchoHoras + (CDate(fila("fecha")).DayOfWeek + 6) Mod 7 * anchoDia
                pG.FillRectangle(Brushes.MistyRose, x, 0, anchoDia, pBM.Height)
                pG.DrawString("FESTIVO " & fila("nombre") & " " & fila("motivo"), fuente, Brushes.DarkRed, x + 4, 2)
            Next
        End If

        ' Las dos franjas: una línea por intervalo y su hora a la izquierda.
        For franja As Integer = 1 To 2
            If franja = 2 And "" & drSetup("HoraC2") = "" Then Exit For
            Dim inicio As Date = CDate(drSetup("HoraC" & franja))
            Dim minutosFranja As Integer = DateDiff(DateInterval.Minute, inicio, CDate(drSetup("HoraF" & franja)))
            Dim intervalo As Integer = drSetup("Intervalo" & franja)
            Dim yFranja As Integer = y0 + If(franja = 1, 0, PrincipioZona2Pixeles)
            If intervalo <= 0 Then intervalo = 15
            For m As Integer = 0 To minutosFranja Step intervalo
                Dim y As Integer = yFranja + m * 3
                Dim hora As Date = DateAdd(DateInterval.Minute, m, inicio)
                pG.DrawLine(If(hora.Minute = 0, Pens.DarkGray, Pens.Gainsboro), anchoHoras, y, pBM.Width, y)
                pG.DrawString(Format(hora, "HH:mm"), fuente, Brushes.Black, 2, y - 6)
            Next
            If franja = 1 Then pG.FillRectangle(Brushes.Gainsboro, 0, y0 + minutosFranja * 3 + 1, pBM.Width, PrincipioZona2Pixeles - minutosFranja * 3 - 1)
        Next

        pG.DrawLine(Pens.Gray, anchoHoras, 0, anchoHoras, pBM.Height)
        If rbSemana.Checked Then
            For dia As Integer = 1 To 5
                pG.DrawLine(Pens.Gray, anchoHoras + dia * anchoDia, 0, anchoHoras + dia * anchoDia, pBM.Height)
            Next
        Else
            pG.DrawLine(Pens.Gray, x0, 0, x0, pBM.Height)
        End If
        e.Graphics.DrawImage(pBM, 0, 0)
        fuente.Dispose()
    End Sub

    Private Sub PanContenedor_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanContenedor.MouseMove
        If IsNothing(drSetup) Or rbPersonas.Checked Then Exit Sub
        ' p1 (coordenadas del formulario) es donde el doble clic abre el panel de citar.
        p1 = New Point(PanContenedor.Left + e.X, PanContenedor.Top + e.Y)
        Dim franja As Integer
        Dim hora As Date = HoraDelPixel(e.Y, franja)
        If franja = 0 Then
            LabHora.Visible = False
        Else
            LabHora.Text = Format(hora, "HH:mm")
            LabHora.Location = New Point(p1.X + 14, p1.Y - LabHora.Height)
            LabHora.Visible = True
            LabHora.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Un clic en un hueco prepara una cita nueva en el panel: fecha (el día, o la columna en la
    ''' semana), hora inicial y final del intervalo de la franja y la franja. Con una cita cortada o
    ''' copiada esperando, se muestra Pegar en lugar de Aceptar.
    ''' </summary>
    Private Sub PanContenedor_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanContenedor.MouseUp
        If e.Button <> MouseButtons.Left Or IsNothing(drSetup) Or rbPersonas.Checked Then Exit Sub
        Dim franja As Integer
        Dim hora As Date = HoraDelPixel(e.Y, franja)
        If franja = 0 Then Exit Sub
        Dim fecha As Date = MonthCalendar1.SelectionStart.Date
        If rbSemana.Checked Then
            If e.X < anchoHoras Or anchoDia <= 0 Then Exit Sub
            fecha = DateAdd(DateInterval.Day, Math.Min(4, (e.X - anchoHoras) \ anchoDia), _vFechaLunes.Date)
        End If
        Dim intervalo As Integer = drSetup("Intervalo" & franja)
        If intervalo <= 0 Then intervalo = 15
        hora = DateAdd(DateInterval.Minute, -(DateDiff(DateInterval.Minute, CDate(drSetup("HoraC" & franja)), hora) Mod intervalo), hora)

        _vFechaSel = fecha
        FranjaSeleccionada = franja
        LabFechaCita.Text = FormateaFecha(fecha)
        LabFechaCita.Tag = fecha
        LabHoraI.Text = Format(hora, "HH:mm")
        LabHoraF.Text = Format(DateAdd(DateInterval.Minute, intervalo, hora), "HH:mm")
        PanCitar.Tag = 0
        TexNombre.Text = ""
        LabCP.Text = "0"
        TexMovil.Text = ""
        TexTelefono.Text = ""
        TexMotivoC.Text = ""
        TexNotas.Text = ""
        Dim estado As New ClaseEstadoDeCita(0)
        LabLLego.Tag = estado.YaLlegoValor
        LabLLego.BackColor = estado.YaLlegoColor()
        LabLLego.Text = estado.YaLlegoFrase()
        BtnBorrarCita.Visible = False
        BtnCortar.Visible = False
        BtnCopiar.Visible = False
        BtnPaciente.Visible = True
        BtnVisitas.Visible = False
        BtnOdontograma.Visible = False
        BtnPegar.Visible = pIdCitaCortar > 0 Or pIidCitaCopiar > 0
        BtnAceptarPanelCitar.Visible = Not BtnPegar.Visible
    End Sub

    Private Sub PanCitar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanCitar.MouseDown
        If e.Button = MouseButtons.Left Then PanCitarPoint = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Selecciona la cita y guarda su posición (puntoIni). Con el botón izquierdo, en la vista de
    ''' día o semana, la cita puede arrastrarse en vertical; al soltarla en otra hora se guarda allí.
    ''' </summary>
    Private Sub Evento_MouseDown_PicCita(ByVal sender As Object, ByVal e As MouseEventArgs)
        PicCitaSel = CType(sender, PictureBox)
        puntoIni = New Point(PicCitaSel.Left, PicCitaSel.Top)
        p2 = New Point(e.X, e.Y)
        Rectangulo = Rectangle.Empty
        If e.Button <> MouseButtons.Left Or rbPersonas.Checked Or TexBuscarCitas.Tag = "buscando" Then Exit Sub
        PicCitaSel.Cursor = Cursors.SizeNS
        RemoveHandler PicCitaSel.MouseMove, AddressOf ArrastrarCita
        AddHandler PicCitaSel.MouseMove, AddressOf ArrastrarCita
        RemoveHandler PicCitaSel.MouseUp, AddressOf SoltarCita
        AddHandler PicCitaSel.MouseUp, AddressOf SoltarCita
    End Sub

    Private Sub ArrastrarCita(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Or Not sender Is PicCitaSel Then Exit Sub
        Dim nuevoTop As Integer = PicCitaSel.Top + e.Y - p2.Y
        ' Un temblor de menos de 3 píxeles sigue siendo un clic.
        If PicCitaSel.Top = puntoIni.Y And Math.Abs(nuevoTop - puntoIni.Y) < 3 Then Exit Sub
        PicCitaSel.Top = nuevoTop
        Rectangulo = PicCitaSel.Bounds
    End Sub

    ''' <summary>
    ''' Tras el MouseUp de la cita (que la devuelve a su sitio y rellena el panel con sus datos),
    ''' guarda la cita con la hora donde se soltó, redondeada a 5 minutos y con la misma duración.
    ''' </summary>
    Private Sub SoltarCita(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pic As PictureBox = CType(sender, PictureBox)
        RemoveHandler pic.MouseMove, AddressOf ArrastrarCita
        RemoveHandler pic.MouseUp, AddressOf SoltarCita
        If Rectangulo.IsEmpty OrElse Rectangulo.Top = puntoIni.Y OrElse pIdCitaCortar > 0 Then Exit Sub
        Dim franja As Integer
        Dim hora As Date = HoraDelPixel(Rectangulo.Top - 1, franja)
        Rectangulo = Rectangle.Empty
        hora = DateAdd(DateInterval.Minute, -(hora.Minute Mod 5), hora)
        Dim duracion As Integer = DateDiff(DateInterval.Minute, CDate(LabHoraI.Text), CDate(LabHoraF.Text))
        Dim fin As Date = DateAdd(DateInterval.Minute, duracion, hora)
        If franja = 0 OrElse fin > CDate(drSetup("HoraF" & franja)) Then
            Beep()
            Exit Sub
        End If
        FranjaSeleccionada = franja
        LabHoraI.Text = Format(hora, "HH:mm")
        LabHoraF.Text = Format(fin, "HH:mm")
        PanCitar.Tag = CLng(Mid(pic.Name, Len("pic_citaid_") + 1))
        BtnAceptarPanelCitar_Click(BtnAceptarPanelCitar, EventArgs.Empty)
    End Sub

#End Region

End Class
