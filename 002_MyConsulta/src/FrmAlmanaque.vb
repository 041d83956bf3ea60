' Shows a month grid of 42 day buttons for one doctor's agenda and lets the user pick a date;
' accepting it opens the agenda form at that date. Each refresh runs in a fixed order.
' ActualizaAlmanaque lays out the month and fills HTdias (button name to day), CalculaOcupacionMes
' turns booked totals from the database into HTocupacion (button name to count), and FestivosMes
' paints holiday buttons pink. The Paint handler then draws each day's free and booked slots
' against TotalHuecos, the daily slot count read once at load. The month list, the year list, the
' step buttons and the Today button all lead to this refresh, and two flags stop the list handlers
' from running during programmatic changes.
Imports System.Data.OleDb

Public Class FrmAlmanaque

    ''' <summary>
    ''' Doctor and agenda codes that filter every query. FormClosed opens the agenda only when both
    ''' are above zero.
    ''' </summary>
    Public C_Medico As UShort = 0
    Public C_Agenda As UShort = 0
    Public Medico As String
    Public Agenda As String
    ''' <summary>
    ''' Works both ways: the caller may preset it, and on close it holds the accepted date, or
    ''' Nothing if cancelled. A year of 1 means Nothing was passed, and Load then uses today.
    ''' </summary>
    Public FechaSel As Date = Nothing 'fecha seleccionada
    ''' <summary>
    ''' Keys are "Button1".."Button42" and values are day numbers. It is rebuilt by
    ''' ActualizaAlmanaque, and CalculaOcupacionMes reads it to turn a date into a button.
    ''' </summary>
    Dim HTdias As Hashtable 'dia del mes correspondiente al indice BUTTON
    ''' <summary>
    ''' Same keys as HTdias, holding the booked total for that day. It stays Nothing until the first
    ''' successful CalculaOcupacionMes, and Paint treats Nothing as no bookings.
    ''' </summary>
    Dim HTocupacion As Hashtable 'dia corresponiente al indice, paramos medico requerido
    Dim HTfestivos As Hashtable
    Dim _fecha As Date = Nothing ' fecha detallada en el control etiqueta en formato largo
    Dim _dia As UShort
    Dim _mes As UShort
    Dim _año As UShort
    ''' <summary>
    ''' Number of bookable slots in one day. The same value is used for every day of the grid.
    ''' </summary>
    Dim TotalHuecos As UShort
    Dim SeleccionOK As Boolean = False
    ''' <summary>
    ''' While True, the list SelectedIndexChanged handlers return at once, so code can set the lists
    ''' without starting a second refresh.
    ''' </summary>
    Dim NoEjecutarLisAño As Boolean = True
    Dim NoEjecutarLisMes As Boolean = True
    ''' <summary>
    ''' Colour the focused day button had before it was turned yellow. BtnFestivo_Click reads it
    ''' because the focused button itself shows yellow.
    ''' </summary>
    Dim AntColor As Color = Color.White

    ''' <summary>
    ''' Reads the agenda's setup row and returns the slots per day: the minutes in each shift
    ''' divided by that shift's interval, minus one slot for each filled excluded-hour column. For
    ''' example, 09:00 to 14:00 every 15 minutes gives 300 / 15 = 20 slots, and two excluded hours
    ''' leave 18. It returns 0 when there is no setup row or the reader fails.
    ''' </summary>
    Private Function CalculaHuecosTotalesYdiasLibres() As UShort

        Dim SqlEnt As String
        Dim ComandoEnt As OleDbCommand
        Dim ConexionEnt As OleDbConnection
        Dim Registro As OleDbDataReader
        Dim TotalHuecos As UShort
        Dim NumHuecos1 As UShort
        Dim NumHuecos2 As UShort
        Dim NumMinutos As UShort

        SqlEnt = "SELECT * FROM Agenda_setup WHERE C_Medico=? AND C_Agenda=?"
        ConexionEnt = New OleDbConnection(pCadenaConexion)
        ComandoEnt = New OleDbCommand
        ComandoEnt.Connection = ConexionEnt
        ComandoEnt.CommandText = SqlEnt
        ComandoEnt.Parameters.Add("@C_Medico", OleDbType.Integer).Value = CInt(C_Medico)
        ComandoEnt.Parameters.Add("@C_Agenda", OleDbType.Integer).Value = CInt(C_Agenda)
        ConexionEnt.Open()

        Try

            Registro = ComandoEnt.ExecuteReader()

        Catch ex As Exception

            SalvarError(ex, "CalculaHuecosTotalesYdiasLibres")
            ConexionEnt.Close()
            Return False

        End Try

        ' Only the first matching setup row is used. With no row the day has 0 slots, and Paint
        ' then draws no booked bar.
        If Not Registro.Read() Then
            Registro.Close()
            ConexionEnt.Close()
            Return 0
        End If

        NumMinutos = DateDiff(DateInterval.Minute, Registro("HoraC1"), Registro("HoraF1"))
        ' The Double quotient is rounded when stored in the UShort, so a shift that is not an
        ' exact multiple of the interval still gives a whole number of slots.
        NumHuecos1 = NumMinutos / Registro("intervalo1")
        NumHuecos2 = 0

        ' A second shift is optional. If its columns are null, the conversion throws and the
        ' afternoon count stays 0.
        Try
            NumMinutos = DateDiff(DateInterval.Minute, Registro("HoraC2"), Registro("HoraF2"))
            NumHuecos2 = NumMinutos / Registro("intervalo2")
        Catch ex As Exception
            NumHuecos2 = 0 ' la agenda solo tiene horario de mañana
        End Try


        TotalHuecos = NumHuecos1 + NumHuecos2

        '' descontamos huecos por hora excluida
        If "" & Registro("HoraExcluida11") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida12") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida13") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida14") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida15") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida21") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida22") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida23") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida24") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If
        If "" & Registro("HoraExcluida25") <> "" Then
            TotalHuecos = TotalHuecos - 1
        End If

        HTfestivos = New Hashtable

        Registro.Close()
        ConexionEnt.Close()
        Return TotalHuecos

    End Function

    ''' <summary>
    ''' Shared handler for the 42 day buttons. It rebuilds _fecha from the clicked button's day and
    ''' the current month and year, and updates the long label, which in turn updates the short one.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button2.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, Button25.Click, Button26.Click, Button27.Click, Button28.Click, Button29.Click, Button3.Click, Button30.Click, Button31.Click, Button32.Click, Button33.Click, Button34.Click, Button35.Click, Button36.Click, Button37.Click, Button38.Click, Button39.Click, Button4.Click, Button40.Click, Button41.Click, Button42.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click

        Static BotonAnterior As System.Windows.Forms.Button
        Dim Boton As Button

        Boton = sender

        _dia = Boton.Text
        ' The date string is built day first, so the implicit conversion relies on a
        ' day/month/year culture. The other date strings in this form rely on it too.
        _fecha = _dia & "/" & _mes & "/" & _año
        LabFechaLarga.Text = Format(_fecha, "dddd") & ", " & Format(_fecha, "dd") & " de " & Format(_fecha, "MMMM") & " de " & _año

        ' A second click on the same button in a row counts as accepting that date. The Static
        ' variable keeps the last clicked button between calls.
        If Not IsNothing(BotonAnterior) AndAlso BotonAnterior.Equals(Boton) Then
            BtnAceptar.PerformClick()
        End If

        BotonAnterior = Boton

    End Sub

    Private Sub Button_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.GotFocus, Button10.GotFocus, Button11.GotFocus, Button12.GotFocus, Button13.GotFocus, Button14.GotFocus, Button15.GotFocus, Button16.GotFocus, Button17.GotFocus, Button18.GotFocus, Button19.GotFocus, Button2.GotFocus, Button20.GotFocus, Button21.GotFocus, Button22.GotFocus, Button23.GotFocus, Button24.GotFocus, Button25.GotFocus, Button26.GotFocus, Button27.GotFocus, Button28.GotFocus, Button29.GotFocus, Button3.GotFocus, Button30.GotFocus, Button31.GotFocus, Button32.GotFocus, Button33.GotFocus, Button34.GotFocus, Button35.GotFocus, Button36.GotFocus, Button37.GotFocus, Button38.GotFocus, Button39.GotFocus, Button4.GotFocus, Button40.GotFocus, Button41.GotFocus, Button42.GotFocus, Button5.GotFocus, Button6.GotFocus, Button7.GotFocus, Button8.GotFocus, Button9.GotFocus

        Dim Boton As Button

        Boton = sender
        ' The original colour is saved before the yellow highlight so that LostFocus can restore
        ' it. LabFechaCorta keeps that colour.
        AntColor = Boton.BackColor
        ' The short label takes the day's own colour (white, or pink for a holiday) before the
        ' yellow highlight is applied.
        LabFechaCorta.BackColor = Boton.BackColor
        Boton.BackColor = Color.Yellow

    End Sub

    Private Sub Button_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.LostFocus, Button10.LostFocus, Button11.LostFocus, Button12.LostFocus, Button13.LostFocus, Button14.LostFocus, Button15.LostFocus, Button16.LostFocus, Button17.LostFocus, Button18.LostFocus, Button19.LostFocus, Button2.LostFocus, Button20.LostFocus, Button21.LostFocus, Button22.LostFocus, Button23.LostFocus, Button24.LostFocus, Button25.LostFocus, Button26.LostFocus, Button27.LostFocus, Button28.LostFocus, Button29.LostFocus, Button3.LostFocus, Button30.LostFocus, Button31.LostFocus, Button32.LostFocus, Button33.LostFocus, Button34.LostFocus, Button35.LostFocus, Button36.LostFocus, Button37.LostFocus, Button38.LostFocus, Button39.LostFocus, Button4.LostFocus, Button40.LostFocus, Button41.LostFocus, Button42.LostFocus, Button5.LostFocus, Button6.LostFocus, Button7.LostFocus, Button8.LostFocus, Button9.LostFocus

        Dim Boton As Button

        Boton = sender
        Boton.BackColor = AntColor

    End Sub

    ''' <summary>
    ''' Draws a thin bar on the right edge of each enabled day button: lime for the full slot range,
    ''' with red rising from the bottom for the booked part. It also prints the booked count at the
    ''' bottom-left and the free count at the top-left.
    ''' </summary>
    Private Sub Button_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button1.Paint, Button10.Paint, Button11.Paint, Button12.Paint, Button13.Paint, Button14.Paint, Button15.Paint, Button16.Paint, Button17.Paint, Button18.Paint, Button19.Paint, Button2.Paint, Button20.Paint, Button21.Paint, Button22.Paint, Button23.Paint, Button24.Paint, Button25.Paint, Button26.Paint, Button27.Paint, Button28.Paint, Button29.Paint, Button3.Paint, Button30.Paint, Button31.Paint, Button32.Paint, Button33.Paint, Button34.Paint, Button35.Paint, Button36.Paint, Button37.Paint, Button38.Paint, Button39.Paint, Button4.Paint, Button40.Paint, Button41.Paint, Button42.Paint, Button5.Paint, Button6.Paint, Button7.Paint, Button8.Paint, Button9.Paint

        Dim Boton As Button
        Dim LienzoWidth As UShort
        Dim PBwidth As Integer ' anchura de la barra de progreso
        Dim Tubo As Rectangle
        Dim TotalHuecosW As Integer
        Dim Altura As Integer

        Boton = sender

        ' Disabled buttons are the empty cells outside the month, so nothing is drawn on them.
        If Boton.Enabled = False Then
            Exit Sub
        End If

        ' Button1's width is used as both the width and the height of the bar area, so the day
        ' buttons are treated as squares of the same size.
        LienzoWidth = Button1.Width

        PBwidth = 6 ' muy estrechito

        ' visualizamos numero total de huecos
        TotalHuecosW = LienzoWidth - 3
        Tubo = New Rectangle(LienzoWidth - PBwidth - 1, 1, PBwidth, TotalHuecosW)
        e.Graphics.FillRectangle(Brushes.Lime, Tubo)

        If IsNothing(HTocupacion) Then
            Altura = TotalHuecosW
        Else
            ' visualizamos numero de huecos ocupados, requerido
            If IsNothing(HTocupacion) Then
                Altura = TotalHuecosW
            Else
                If TotalHuecos = 0 Then
                    Altura = 0
                Else
                    ' Altura is where the red part starts, measured from the top. For example,
                    ' with a width of 40 the bar is 37 high; 5 booked out of 20 gives 37 - 37*5/20
                    ' = 27.75, stored as 28, so 9 pixels are red. A day with no entry in
                    ' HTocupacion counts as 0 booked, so there is no red.
                    Altura = TotalHuecosW - (TotalHuecosW * HTocupacion(Boton.Name)) / TotalHuecos
                End If
                ' Clamped so that a booked count above TotalHuecos cannot give a negative start or
                ' a red part taller than the bar.
                If Altura < 0 Then
                    Altura = 0
                End If
            End If
        End If

        Tubo = New Rectangle(LienzoWidth - PBwidth - 1, Altura + 1, PBwidth, TotalHuecosW - Altura)
        e.Graphics.FillRectangle(Brushes.Red, Tubo)

        Dim _font As Font

        _font = New Font("arial", 8)
        If IsNothing(HTocupacion) Then
            e.Graphics.DrawString("0", _font, Brushes.DarkRed, 1, LienzoWidth - 14)
            e.Graphics.DrawString(TotalHuecos, _font, Brushes.Green, 1, 0)
        Else
            e.Graphics.DrawString(HTocupacion(Boton.Name), _font, Brushes.DarkRed, 1, LienzoWidth - 14)
            e.Graphics.DrawString(TotalHuecos - HTocupacion(Boton.Name), _font, Brushes.Green, 1, 0)
        End If
        _font.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after both Accept and Cancel, but opens a new agenda window as an MDI child only when a
    ''' date was accepted and both codes are set.
    ''' </summary>
    Private Sub FrmAlmanaque_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dim frm As FrmAgenda

        If SeleccionOK AndAlso C_Agenda > 0 And C_Medico > 0 Then

            frm = New FrmAgenda
            frm.C_Medico = C_Medico
            frm.C_Agenda = C_Agenda
            frm.FechaSel = FechaSel
            frm.MdiParent = MDI
            frm.Show()

        End If
    End Sub

    ''' <summary>
    ''' Counts bookings for the month of _fecha, not of _mes. This is why ActualizaAlmanaque, which
    ''' rewrites _fecha, must run first, and why HTdias must already match the month on screen.
    ''' </summary>
    Private Sub CalculaOcupacionMes()
        ' llenara la hastable ocupacion(dia,ocupacion)

        Dim Mi_dia As UShort
        Dim SqlOcup As String
        Dim DInicio As Date
        Dim DFin As Date
        Dim ConexionOc As OleDbConnection
        Dim AdaptadorOc As OleDbDataAdapter
        Dim TablaOc As DataTable
        Dim Contador As Integer
        Dim i As UShort

        ' ambas fechas tienen que pertenecer todo el rato al mismo mes

        DInicio = "01/" & _fecha.Month & "/" & _fecha.Year
        If _fecha.Month = 12 Then
            DFin = "01/01/" & _fecha.Year + 1
        Else
            DFin = "01/" & _fecha.Month + 1 & "/" & _fecha.Year
        End If
        ' The first day of the next month minus one day gives the last day of this month. For
        ' example, February 2024 runs from 01/02/2024 to 29/02/2024, and December moves to January
        ' of the next year.
        DFin = DateAdd(DateInterval.Day, -1, DFin)

        TablaOc = New DataTable
        ConexionOc = New OleDbConnection(pCadenaConexion)
        SqlOcup = "SELECT * FROM V_OCUPACION WHERE C_Medico=? AND C_Agenda=? AND fecha BETWEEN ? AND ?"
        AdaptadorOc = New OleDbDataAdapter(SqlOcup, ConexionOc)
        AdaptadorOc.SelectCommand.Parameters.Add("@C_Medico", OleDbType.Integer).Value = CInt(C_Medico)
        AdaptadorOc.SelectCommand.Parameters.Add("@C_Agenda", OleDbType.Integer).Value = CInt(C_Agenda)
        AdaptadorOc.SelectCommand.Parameters.Add("@DInicio", OleDbType.Date).Value = DInicio
        AdaptadorOc.SelectCommand.Parameters.Add("@DFin", OleDbType.Date).Value = DFin

        Try
            ConexionOc.Open()
        Catch ex As Exception
            ' If the connection cannot open, HTocupacion keeps the previous month's counts.
            Exit Sub
        End Try

        AdaptadorOc.Fill(TablaOc)
        ConexionOc.Close()
        ' A new table every time, because Hashtable.Add throws on a repeated key. This means the
        ' view must return at most one row per date.
        HTocupacion = New Hashtable ' coleccion lista (dia, ocupacion)


        For Contador = 0 To TablaOc.Rows.Count - 1 Step 1

            Mi_dia = CDate(TablaOc.Rows(Contador).Item("fecha")).Day

            ' Searches the 42 buttons for the one showing this day. A day not found in HTdias gets
            ' no entry.
            For i = 0 To 41 Step 1
                If HTdias("Button" & Trim(i + 1)) = Mi_dia Then
                    HTocupacion.Add("Button" & Trim(i + 1), TablaOc.Rows(Contador).Item("total"))
                    Exit For
                End If
            Next

        Next
        ' The "today" label is hidden on every refresh. Load and BtnHoy show it again when the
        ' date shown is today.
        LabHoy.Visible = False

    End Sub

    Private Sub FestivosMes()

        Dim i As Integer
        Dim SqlCit As String
        Dim DInicio As Date
        Dim DFin As Date
        Dim ConexionFe As OleDbConnection
        Dim AdaptadorFe As OleDbDataAdapter
        Dim TablaC As DataTable
        Dim Fecha As Date
        Dim TablaFe As DataTable
        Dim DiaFestivo As String
        Dim Ctrl As Object
        Dim Boton As Button

        ' ambas fechas tienen que pertenecer todo el rato al mismo mes

        DInicio = "01/" & _fecha.Month & "/" & _fecha.Year
        If _fecha.Month = 12 Then
            DFin = "01/01/" & _fecha.Year + 1
        Else
            DFin = "01/" & _fecha.Month + 1 & "/" & _fecha.Year
        End If
        DFin = DateAdd(DateInterval.Day, -1, DFin)

        TablaC = New DataTable
        ConexionFe = New OleDbConnection(pCadenaConexion)
        SqlCit = "SELECT * FROM agenda_festivos WHERE (nombre='[TODOS]' OR nombre=?)  AND fecha BETWEEN ? AND ?"
        AdaptadorFe = New OleDbDataAdapter(SqlCit, ConexionFe)
        AdaptadorFe.SelectCommand.Parameters.Add("@nombre", OleDbType.VarWChar).Value = "" & Medico
        AdaptadorFe.SelectCommand.Parameters.Add("@DInicio", OleDbType.Date).Value = DInicio
        AdaptadorFe.SelectCommand.Parameters.Add("@DFin", OleDbType.Date).Value = DFin
        ConexionFe.Open()
        TablaFe = New DataTable
        AdaptadorFe.Fill(TablaFe)
        ConexionFe.Close()

        For i = 0 To TablaFe.Rows.Count - 1 Step 1
            Fecha = TablaFe.Rows(i).Item("fecha")
            DiaFestivo = Trim(Fecha.Day)
            For Each Ctrl In Me.Controls
                If Mid(Ctrl.Name, 1, 6) = "Button" Then
                    Boton = Ctrl
                    ' Matches the button by the day text it shows. Empty cells have no text, so
                    ' each holiday marks at most one button, and Exit For stops only the inner
                    ' control loop.
                    If Boton.Text = DiaFestivo Then
                        Boton.BackColor = Color.Pink
                        ToolTip1.SetToolTip(Boton, TablaFe.Rows(i).Item("motivo"))
                        Exit For
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Fills the month, weekday and year lists from the language resources, fixes the starting date
    ''' from FechaSel, and runs the first full refresh. The list flags stay True until the end, so
    ''' setting the lists here does not start a refresh too early.
    ''' </summary>
    Private Sub FrmAlmanaque_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtnHoy.Text = My.Resources.Idioma.Hoy

        LisMeses.Items.Add(My.Resources.Idioma.Enero)
        LisMeses.Items.Add(My.Resources.Idioma.Febrero)
        LisMeses.Items.Add(My.Resources.Idioma.Marzo)
        LisMeses.Items.Add(My.Resources.Idioma.Abril)
        LisMeses.Items.Add(My.Resources.Idioma.Mayo)
        LisMeses.Items.Add(My.Resources.Idioma.Junio)
        LisMeses.Items.Add(My.Resources.Idioma.Julio)
        LisMeses.Items.Add(My.Resources.Idioma.Agosto)
        LisMeses.Items.Add(My.Resources.Idioma.Septiembre)
        LisMeses.Items.Add(My.Resources.Idioma.Octubre)
        LisMeses.Items.Add(My.Resources.Idioma.Noviembre)
        LisMeses.Items.Add(My.Resources.Idioma.Diciembre)

        LabLunes.Text = Mid(My.Resources.Idioma.Lunes, 1, 3)
        LabMartes.Text = Mid(My.Resources.Idioma.Martes, 1, 3)
        LabMiercoles.Text = Mid(My.Resources.Idioma.Miercoles, 1, 3)
        LabJueves.Text = Mid(My.Resources.Idioma.Jueves, 1, 3)
        LabViernes.Text = Mid(My.Resources.Idioma.Viernes, 1, 3)
        LabSabado.Text = Mid(My.Resources.Idioma.Sabado, 1, 3)
        LabDomingo.Text = Mid(My.Resources.Idioma.Domingo, 1, 3)

        ' The year list only covers last year, this year and next year, so the year step buttons
        ' stop at those limits.
        LisAños.Items.Add(Now.Year - 1)
        LisAños.Items.Add(Now.Year)
        LisAños.Items.Add(Now.Year + 1)

        If FechaSel.Year = 1 Then
            FechaSel = Now.ToShortDateString 'si no preseleccionan fecha
        End If

        LisAños.Text = FechaSel.Year
        ' This SelectedIndexChanged is ignored because NoEjecutarLisMes is still True.
        LisMeses.SelectedIndex = FechaSel.Month - 1
        _dia = FechaSel.Day
        _mes = FechaSel.Month
        _año = FechaSel.Year

        _fecha = _dia & "/" & _mes & "/" & _año
        LabFechaLarga.Text = Format(_fecha, "dddd") & ", " & Format(_fecha, "dd") & " de " & Format(_fecha, "MMMM") & " de " & _año
        Me.Text = My.Resources.Idioma.Almanaque & Medico & ". " & My.Resources.Idioma.Agenda

        ' Read once per form: the slot count depends only on doctor and agenda, not on the month
        ' shown.
        TotalHuecos = CalculaHuecosTotalesYdiasLibres()

        'llenamos TANTOS los botones como días del mes, con su respectivo numero de día
        'face lo mismo pero en la hastable, para no perajudicar datos de la tabla, coleccion
        ActualizaAlmanaque()

        ' Must follow ActualizaAlmanaque, which sets _fecha and HTdias for this month.
        CalculaOcupacionMes()

        FestivosMes()

        NoEjecutarLisAño = False
        NoEjecutarLisMes = False

        ' si la fecha es hoy,visualizar etiqueta 
        If FechaSel = Now.ToShortDateString Then
            LabHoy.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' A new month always starts at day 1. The year stays as it is.
    ''' </summary>
    Private Sub LisMeses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisMeses.SelectedIndexChanged

        If NoEjecutarLisMes Then
            Exit Sub
        End If

        _mes = LisMeses.SelectedIndex + 1
        _dia = 1
        ActualizaAlmanaque()
        CalculaOcupacionMes()
        FestivosMes()

    End Sub

    ''' <summary>
    ''' Clears all day buttons, then enables and numbers the ones that fall in _mes/_año on a
    ''' Monday-first grid of six rows of seven. It also rebuilds HTdias and _fecha. If the month or
    ''' year is out of range it exits and leaves the grid unchanged; a bad day is reset to 1.
    ''' </summary>
    Private Sub ActualizaAlmanaque()

        If _mes < 1 Or _mes > 12 Then
            Exit Sub
        End If
        If _año < 2008 Or _año > 9999 Then
            Exit Sub
        End If
        If _dia < 1 Or _dia > 31 Then
            _dia = 1
        End If

        Dim Mi_semana As String
        Dim Mi_dia As UShort
        Dim PrimerDiaFila As UShort
        Dim FechaAux As Date
        Dim FechaSiguienteMes As Date
        Dim DiaMesSiguiente As Date
        Dim UltimoDiaMes As UShort
        Dim Indice As UShort
        Dim Mimes As UShort
        Dim Miaño As UShort
        Dim Mi_Ctrl As Object
        Dim Mi_Boton As Button
        Dim M_Ctrl As Object
        Dim M_Boton As Button

        'limpiamos todos los botones
        ' los deshabilitamos
        ' colocamos color de fondo para que no se vean

        For Each Mi_Ctrl In Me.Controls

            ' The "Button" prefix picks out the day buttons, apart from the command buttons whose
            ' names start with "Btn".
            If Mid(Mi_Ctrl.Name, 1, 6) = "Button" Then

                Mi_Boton = Mi_Ctrl

                Mi_Boton.Text = ""
                Mi_Boton.Enabled = False
                Mi_Boton.BackColor = Me.BackColor

            End If

        Next

        ' calculamos que dia de la semana es el 1 de este mes
        ' para asi saber que boton le corresponde, colocar color
        ' habilitarlo

        FechaAux = "01/" & _mes & "/" & _año
        ' DayOfWeek counts from Sunday as 0. The cases turn this into a Monday-first column:
        ' Monday goes to 1, Saturday to 6 and Sunday to 7.
        Mi_semana = FechaAux.DayOfWeek

        ' PrimerDiaFila is the index of the button that holds day 1. The button texts set here are
        ' replaced by the HTdias loop below.
        Select Case Mi_semana

            Case 0 'domingo, le corresponde el ultimo boton de la 1ª fila
                Button7.Text = 1
                PrimerDiaFila = 7
            Case 1 ' lunes,.... pero podia ser el domingo de la 1ª fila
                Button2.Text = 1
                PrimerDiaFila = 1
            Case 2 ' y asi...
                Button3.Text = 1
                PrimerDiaFila = 2
            Case 3
                Button4.Text = 1
                PrimerDiaFila = 3
            Case 4
                Button5.Text = 1
                PrimerDiaFila = 4
            Case 5
                Button6.Text = 1
                PrimerDiaFila = 5
            Case 6
                Button1.Text = 1
                PrimerDiaFila = 6
        End Select

        ' calculamos cuantos dias tiene el mes actual

        HTdias = New Hashtable
        HTdias.Clear()

        If _mes = 12 Then
            Mimes = 1
            Miaño = (_año + 1)
        Else
            Mimes = (_mes + 1)
            Miaño = _año
        End If


        FechaSiguienteMes = "01/" & Mimes & "/" & Miaño
        DiaMesSiguiente = DateAdd("d", -1, FechaSiguienteMes)
        ' For example, a 31-day month that starts on a Wednesday (column 3) fills Button3 to
        ' Button33. The largest index possible is 7 + 31 - 1 = 37, which fits in the 42 buttons.
        UltimoDiaMes = DiaMesSiguiente.Day

        ' En la Hastable
        ' metremos los botones que contendran los dias

        Mi_dia = 1
        For Indice = PrimerDiaFila To PrimerDiaFila + UltimoDiaMes - 1 Step 1
            HTdias.Add("Button" & Trim(Indice), Mi_dia)
            Mi_dia = Mi_dia + 1
        Next

        ' colocamos nombre a los botones para le mes correspondiente
        ' los habilitamos, colocamos su nombre y su color

        For Each M_Ctrl In Me.Controls
            If Mid(M_Ctrl.Name, 1, 6) = "Button" Then
                M_Boton = M_Ctrl

                ' A button whose name is missing from HTdias gets the text Nothing, which shows as
                ' empty, so it stays disabled.
                M_Boton.Text = HTdias("Button" & Mid(M_Ctrl.Name, 7))
                If M_Boton.Text <> "" Then
                    M_Boton.Enabled = True
                    M_Boton.BackColor = System.Drawing.Color.White
                End If
            End If
        Next


        ' Rebuilt from the corrected day so that the labels and CalculaOcupacionMes/FestivosMes
        ' use the month now shown.
        _fecha = _dia & "/" & _mes & "/" & _año
        LabFechaLarga.Text = Format(_fecha, "dddd") & ", " & Format(_fecha, "dd") & " de " & Format(_fecha, "MMMM") & " de " & _año


    End Sub

    ''' <summary>
    ''' A year change always jumps to 1 January. The month list is set to January with its handler
    ''' held off, so the refresh runs only once, below.
    ''' </summary>
    Private Sub LisAños_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisAños.SelectedIndexChanged

        If NoEjecutarLisAño Then
            Exit Sub
        End If

        _año = LisAños.Text
        _mes = 1
        _dia = 1

        NoEjecutarLisMes = True
        LisMeses.SelectedIndex = 0
        NoEjecutarLisMes = False

        ActualizaAlmanaque()
        CalculaOcupacionMes()
        FestivosMes()

    End Sub

    ''' <summary>
    ''' Jumps to today: it sets the date, refreshes, syncs both lists with their handlers held off,
    ''' then focuses today's button so the yellow highlight shows it.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHoy.Click

        Dim CadDia As String
        Dim Ctrl As Object
        Dim Boton As Button

        _año = Now.Year
        _mes = Now.Month
        _dia = Now.Day

        _fecha = _dia & "/" & _mes & "/" & _año

        ActualizaAlmanaque()

        CalculaOcupacionMes()

        FestivosMes()

        LabHoy.Visible = True

        NoEjecutarLisAño = True
        LisAños.Text = _año
        NoEjecutarLisAño = False

        NoEjecutarLisMes = True
        LisMeses.SelectedIndex = _mes - 1
        NoEjecutarLisMes = False

        ' Str puts a leading space before positive numbers, so Trim is needed to match the button
        ' text.
        CadDia = Trim(Str(_dia))

        For Each Ctrl In Me.Controls
            ' buscar el boton que contiene el dia en cuestion
            If Mid(Ctrl.Name, 1, 6) = "Button" Then
                Boton = Ctrl
                If Boton.Text = CadDia Then
                    Boton.Focus()
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the date and closes the form. FormClosed then opens the agenda for that date.
    ''' </summary>
    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        SeleccionOK = True
        FechaSel = _fecha
        Close()

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click

        SeleccionOK = False
        FechaSel = Nothing
        Close()

    End Sub

    ''' <summary>
    ''' Keeps the short date in step with the long label. Every code path sets _fecha before it
    ''' changes the label text.
    ''' </summary>
    Private Sub LabFechaLarga_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabFechaLarga.TextChanged

        LabFechaCorta.Text = _fecha.ToShortDateString

    End Sub

    ''' <summary>
    ''' Opens the holiday editor as a modal dialog for the selected date, over FrmOpaca, and redraws
    ''' the whole month afterwards so changed holidays appear.
    ''' </summary>
    Private Sub BtnFestivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFestivo.Click

        FrmOpaca.Show()
        FrmFestivos = Nothing
        FrmFestivos.Fecha = _fecha

        ' White means the selected day has no holiday, so the holiday form opens a new record.
        ' Otherwise it works on the existing one.
        Dim ColorDia As Color = Color.White
        Dim CtrlDia As Object
        For Each CtrlDia In Me.Controls
            If Mid(CtrlDia.Name, 1, 6) = "Button" AndAlso CtrlDia.Text = Trim(_fecha.Day) Then
                ColorDia = CtrlDia.BackColor
                ' A focused button shows yellow, so its real colour is taken from AntColor.
                If CtrlDia.Focused Then
                    ColorDia = AntColor
                End If
            End If
        Next
        If ColorDia = Color.White Then
            FrmFestivos.NuevoRegistro = True
        Else
            FrmFestivos.NuevoRegistro = False
        End If
        ' This flag stays True while the holiday dialog is open and is cleared when it closes.
        pVentanaEnModal = True
        FrmFestivos.ShowDialog()
        pVentanaEnModal = False
        FrmOpaca.Close()

        ActualizaAlmanaque()
        CalculaOcupacionMes()
        FestivosMes()

    End Sub

    Private Sub FrmAlmanaque_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Changing SelectedIndex fires LisMeses_SelectedIndexChanged, which does the refresh. The
    ''' check stops the month from going past December.
    ''' </summary>
    Private Sub BtnMesMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMesMas.Click

        If LisMeses.SelectedIndex < LisMeses.Items.Count - 1 Then
            LisMeses.SelectedIndex = LisMeses.SelectedIndex + 1
        End If

    End Sub

    Private Sub BtnMesMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMesMenos.Click

        If LisMeses.SelectedIndex > 0 Then
            LisMeses.SelectedIndex = LisMeses.SelectedIndex - 1
        End If

    End Sub

    ''' <summary>
    ''' Moving the year index fires LisAños_SelectedIndexChanged, which resets the view to January
    ''' of that year.
    ''' </summary>
    Private Sub BtnAñoMenos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAñoMenos.Click

        If LisAños.SelectedIndex > 0 Then
            LisAños.SelectedIndex = LisAños.SelectedIndex - 1
        End If

    End Sub

    Private Sub BtnAñoMas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAñoMas.Click

        If LisAños.SelectedIndex < LisAños.Items.Count - 1 Then
            LisAños.SelectedIndex = LisAños.SelectedIndex + 1
        End If

    End Sub

End Class
