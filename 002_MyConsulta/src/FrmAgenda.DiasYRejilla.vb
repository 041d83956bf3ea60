Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

    ''' <summary>The day shown, as text (FrmAgendaNotas.Fecha; the UDP refresh order compares it).</summary>
    Public ReadOnly Property FechaSeleccionada() As String
        Get
            Return _vFechaSel.ToShortDateString
        End Get
    End Property

    ''' <summary>
    ''' Loads the Agenda_Setup row of C_Agenda (filled in Load) into the hours, intervals,
    ''' excluded hours, bands and days to skip. False when the agenda has no row.
    ''' </summary>
    Private Function CargarSetupAgenda() As Boolean
        Dim Filas() As DataRow = tAgenda_Setup.Select("C_Agenda=" & C_Agenda)
        If Filas.Length = 0 Then Return False
        Dim r As DataRow = Filas(0)
        HoraC1 = Hora(r("HoraC1")) : HoraF1 = Hora(r("HoraF1")) : Intervalo1 = CByte(Val("" & r("Intervalo1")))
        HoraC2 = Hora(r("HoraC2")) : HoraF2 = Hora(r("HoraF2")) : Intervalo2 = CByte(Val("" & r("Intervalo2")))
        If HoraC1 = "" Or HoraF1 = "" Or Intervalo1 = 0 Then Return False
        If HoraF2 = "" Or Intervalo2 = 0 Then HoraC2 = ""
        HorasExcluidas1.Clear() : HorasExcluidas2.Clear()
        For i As Integer = 1 To 5
            If Hora(r("HoraExcluida1" & i)) <> "" Then HorasExcluidas1.Add(Hora(r("HoraExcluida1" & i)))
            If Hora(r("HoraExcluida2" & i)) <> "" Then HorasExcluidas2.Add(Hora(r("HoraExcluida2" & i)))
        Next
        Franja1 = Hora(r("Franja1")) : FRanja2 = Hora(r("Franja2")) : FRanja3 = Hora(r("Franja3"))
        SaltarLunes = Marcado(r("SaltarLunes")) : SaltarMartes = Marcado(r("SaltarMartes")) : SaltarMiercoles = Marcado(r("SaltarMiercoles"))
        SaltarJueves = Marcado(r("SaltarJueves")) : SaltarViernes = Marcado(r("SaltarViernes"))
        SaltarSabados = Marcado(r("SaltarSabados")) : SaltarDomingos = Marcado(r("SaltarDomingos"))
        Return True
    End Function

    ' An hour of the setup as the grid writes it ("HH:mm"); "" when empty.
    Private Function Hora(ByVal Valor As Object) As String
        If IsDBNull(Valor) OrElse Trim("" & Valor) = "" Then Return ""
        Return Format(CDate(Valor), "HH:mm")
    End Function

    Private Function Marcado(ByVal Valor As Object) As Boolean
        Return Not IsDBNull(Valor) AndAlso CBool(Valor)
    End Function

    Private Function DiaSaltado(ByVal Dia As Date) As Boolean
        Select Case Dia.DayOfWeek
            Case DayOfWeek.Monday : Return SaltarLunes
            Case DayOfWeek.Tuesday : Return SaltarMartes
            Case DayOfWeek.Wednesday : Return SaltarMiercoles
            Case DayOfWeek.Thursday : Return SaltarJueves
            Case DayOfWeek.Friday : Return SaltarViernes
            Case DayOfWeek.Saturday : Return SaltarSabados
            Case Else : Return SaltarDomingos
        End Select
    End Function

    ' Moves a day forward or back, past the days the setup skips, and loads it.
    Private Sub CambiarDia(ByVal Paso As Integer)
        Dim Dia As Date = _vFechaSel
        For i As Integer = 1 To 7
            Dia = Dia.AddDays(Paso)
            If Not DiaSaltado(Dia) Then Exit For
        Next
        _vFechaSel = Dia
        CargarCitas(_vFechaSel, C_Medico, C_Agenda)
    End Sub

    Private Sub BtnDiaMas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDiaMas.Click
        CambiarDia(1)
    End Sub

    Private Sub BtnDiaMenos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDiaMenos.Click
        CambiarDia(-1)
    End Sub

    Private Sub BtnDiaHoy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDiaHoy.Click
        _vFechaSel = Today
        CargarCitas(_vFechaSel, C_Medico, C_Agenda)
    End Sub

    Private Sub DGV_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEnter
        If DGV.CurrentRow Is Nothing Then Exit Sub
        MostrarDatosPaciente()
        DGV.Invalidate()
    End Sub

    ''' <summary>
    ''' Right button: the menu for the rows under the mouse. Several rows selected: book / delete /
    ''' mark the range (MenCitarMulti gets "Citar: HH:mm - HH:mm" and the range's hours in Tag);
    ''' a booked row: ContextMenuYaCitado; a free slot: ContextMenuCitarUno.
    ''' </summary>
    Private Sub DGV_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim Fila As Integer = DGV.HitTest(e.X, e.Y).RowIndex
        If Fila < 0 OrElse DGV.Rows(Fila).ReadOnly Then Exit Sub
        Dim linInicio As Integer = 1000, linFin As Integer = -1
        For Each c As DataGridViewCell In DGV.SelectedCells
            If c.RowIndex > linFin Then linFin = c.RowIndex
            If c.RowIndex < linInicio Then linInicio = c.RowIndex
        Next
        If Fila < linInicio Or Fila > linFin Then
            DGV.CurrentCell = DGV.Rows(Fila).Cells("paciente")
            linInicio = Fila : linFin = Fila
        End If
        If linFin > linInicio Then
            Dim Horas As New List(Of String)
            For i As Integer = linInicio To linFin
                If "" & DGV.Rows(i).Cells("hora").Value <> "" Then Horas.Add(CStr(DGV.Rows(i).Cells("hora").Value))
            Next
            MenCitarMulti.Text = My.Resources.Idioma.Citar & ": " & Horas(0) & " - " & Horas(Horas.Count - 1)
            MenCitarMulti.Tag = String.Join(" ", Horas)
            ContextMenuCitarMulti.Show(DGV, e.Location)
        ElseIf Trim("" & DGV.Rows(Fila).Cells("paciente").Value) <> "" Then
            ContextMenuYaCitado.Show(DGV, e.Location)
        Else
            ContextMenuCitarUno.Show(DGV, e.Location)
        End If
    End Sub
    ' El DataGridView de Mono empieza a editar la celda actual pulsada con cualquier botón: con el
    ' derecho solo se abre el menú, sin dejar una edición que CellEndEdit guardaría después.
    Private Sub DGV_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGV.CellBeginEdit
        If Control.MouseButtons = MouseButtons.Right Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Frames the current row over its written columns and the state icons (up to xLLego), with
    ''' a line where the icons start (xBorra).
    ''' </summary>
    Private Sub DGV_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DGV.Paint
        If DGV.CurrentRow Is Nothing Then Exit Sub
        rr = DGV.GetRowDisplayRectangle(DGV.CurrentRow.Index, True)
        If rr.Height = 0 Then Exit Sub
        rr.Width = Math.Min(CInt(xLLego), rr.Width) - 1
        rr.Height -= 1
        e.Graphics.DrawRectangle(Pens.Blue, rr)
        e.Graphics.DrawLine(Pens.Blue, CInt(xBorra), rr.Top, CInt(xBorra), rr.Bottom)
    End Sub

    ' The state columns get icons (My.Resources) as well as images (ImageList1): Mono's image
    ' cell draws only images, so an icon is handed over as a bitmap.
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If TypeOf e.Value Is Icon Then
            e.Value = DirectCast(e.Value, Icon).ToBitmap
            e.FormattingApplied = True
        End If
    End Sub

End Class
