' Prints the calendar image, saves the note on close, and lets the left mouse button drag the form
' around the screen. MouseDown stores the grab point in the form's Tag, and MouseMove reads it to
' shift the form. MouseUp either snaps the form against the MDI side panel edges or, on a right
' click over the top strip, closes the form and opens the setup dialog for this doctor. The
' appointment panel is dragged vertically using the offset held in PanCitarPoint.
Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocumento_PFontrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        Dim Fuente As New Font("arial", 14, FontStyle.Bold)
        Dim TxtSeleccionMes As String = "PACIENTES " & NombreMedico & " " & MonthCalendar1.SelectionStart.ToShortDateString
        ' Week mode shows a five-day range: the start date plus 4 days, so a Monday start ends on
        ' Friday.
        If rbSemana.Checked Then TxtSeleccionMes &= " - " & DateAdd(DateInterval.Day, 4, MonthCalendar1.SelectionStart).ToShortDateString
        e.Graphics.DrawString(TxtSeleccionMes, Fuente, Brushes.Black, 100, 0)
        Dim txt_pageheight As Integer = e.Graphics.MeasureString("A", Fuente).Height
        Dim ratio As Single = PD.DefaultPageSettings.Bounds.Height / PD.DefaultPageSettings.Bounds.Width
        ' The width is the page width divided by the height/width ratio, minus 200. For example,
        ' an 850x1100 page gives a ratio of about 1.294, so the width is about 657 - 200 = 457.
        ' The height fills the page below the header line, minus 20.
        Dim dest As Rectangle = New Rectangle(100, txt_pageheight, PD.DefaultPageSettings.Bounds.Width / ratio - 200, PD.DefaultPageSettings.Bounds.Height - txt_pageheight - 20)
        e.Graphics.DrawImage(nuevaResolucion(pBM, 300), dest)
    End Sub

    Private Sub FrmCalendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unsaved note changes are written before the form closes.
        If HayCambiosNota Then SalvarNota()
    End Sub

    '----------Mover el Form por la pantalla---------
    Private Sub Formulario_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim Formulario As Form = CType(sender, Form)
            Dim Pointer As New Point(e.X, e.Y)
            ' The grab offset is in client coordinates so MouseMove can keep the same spot under
            ' the cursor.
            Formulario.Tag = Pointer
        End If
    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim Formulario As Form = CType(sender, Form)
            Dim Puntero As Point = Formulario.Tag
            ' For example, a grab at X 10 with the mouse now at X 14 moves the form 4 pixels
            ' right, which restores the offset.
            If Not (e.X = Puntero.X) Then Formulario.Left += e.X - Puntero.X
            If Not (e.Y = Puntero.Y) Then Formulario.Top += e.Y - Puntero.Y
        Else
            ' Moving without the left button hides the hour label.
            If LabHora.Visible Then LabHora.Visible = False
        End If
    End Sub

    Private Sub Formulario_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim Formulario As Form = CType(sender, Form)
        Formulario.Cursor = Cursors.Default
        If e.Button.Equals(Windows.Forms.MouseButtons.Right) Then
            ' The top 32 pixels, within PanContenedor's width, act as the title strip.
            If e.X < PanContenedor.Width And e.Y < 32 Then
                Me.Close()
                FrmAgendaSetup.Dispose()
                With FrmAgendaSetup
                    .Medico = NombreMedico
                    .Id_Agenda_Setup = CLng(drSetup("Id_Agenda_Setup"))
                    .ShowDialog()
                End With
            End If
        Else
            ' A form overlapping the left panel snaps to that edge; one passing the right side
            ' snaps inside it, leaving a 4-pixel gap.
            If Formulario.Left < MDI.PanLeft.Width Then
                Formulario.Left = MDI.PanLeft.Left
                Formulario.Top = 0
            ElseIf Formulario.Left + Formulario.Width > MDI.ClientRectangle.Width - MDI.PanLeft.Width Then
                Formulario.Left = MDI.ClientRectangle.Width - MDI.PanLeft.Width - Formulario.Width - 4
                Formulario.Top = 0
            End If
        End If
    End Sub

    '--------Citas----------
    Private Sub PanCitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanCitar.Click
        LisGrupos.Visible = False
    End Sub
    Private Sub Panel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanCitar.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim w_Panel As Panel = CType(sender, Panel)
            If Not (e.Y = PanCitarPoint.Y) Then w_Panel.Top += e.Y - PanCitarPoint.Y
        End If
    End Sub

    Private Sub Evento_PicX_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim w_PicBox As PictureBox = CType(sender, PictureBox)
            ' The tooltip text comes from the picture box's Tag, and any failure is ignored.
            ToolTip1.SetToolTip(w_PicBox, w_PicBox.Tag)
        Catch ex As Exception
        End Try
    End Sub
End Class
