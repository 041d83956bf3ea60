' Lets the user compose a two-sided prescription for the current patient: the front text
' (TextBox1) and back text (TextBox2) are typed or filled from a medicine picker, and picker rows
' whose "ro" value is 1 also go into the DGV grid. Front and back are printed on the configured
' prescription printer at millimetre positions read from configuration with built-in defaults.
' Printing the front also stores each non-blank front line in medicamentos_recetados, which
' BtnRecetado later lists. The grid feeds FrmImpRecetaOficial and an XML export file. Each print
' button is enabled only while its text box holds text, and the F3 and F4 keys click a button only
' when it is enabled.
Imports System.Drawing.Printing
Imports System.IO

Public Class FrmReceta
    ''' <summary>
    ''' Set in FormClosing to the trimmed front text, unless the form was closed with the Escape
    ''' key, in which case it keeps its previous value.
    ''' </summary>
    Public RetortoMedicamentos As String = ""
    Public RetornoMedicamentosYposologia As String = ""
    ''' <summary>
    ''' True from Load until FormClosing, so it shows whether this form is currently open.
    ''' </summary>
    Public Presente As Boolean
    Public Nombre As String 'el paciente, cuando lo da quien abre la receta (MyConsulta)
    ''' <summary>
    ''' Replaced by a new document on every front print. ImprimirTextoLargo reads its paper size
    ''' from here, so the preview layout uses whichever document was assigned last.
    ''' </summary>
    Private PD As New PrintDocument
    Private PDvisor As New PrintDocument
    ''' <summary>
    ''' Its PrintPage handler draws a preview, passes this document to FrmVisor and cancels the job,
    ''' so the back preview never reaches a printer.
    ''' </summary>
    Private WithEvents DocumentoVisor As New PrintDocument
    ''' <summary>
    ''' Chooses which text box the preview handlers draw: True draws the back text, False draws the
    ''' front text.
    ''' </summary>
    Private Trasera As Boolean = False
    ''' <summary>
    ''' Set by the Escape key before closing, so FormClosing leaves RetortoMedicamentos unchanged.
    ''' </summary>
    Private Escape As Boolean = False
    Private RecetaYaImpresa As Boolean = False

    ''' <summary>
    ''' Lets the user drag the borderless form. MouseDown stores the grab point in Tag, and
    ''' MouseMove shifts the form by the offset from that point. Example: grab at (10,5), cursor
    ''' moves to (14,5), Left grows by 4, and the grab point is back under the cursor.
    ''' </summary>
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim frm As Form = sender
            frm.Tag = New Point(e.X, e.Y)
            Exit Sub
        End If
    End Sub
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim frm As Form = sender
            Dim posic As Point = frm.Tag
            If e.X <> posic.X Then frm.Left += (e.X - posic.X)
            If e.Y <> posic.Y Then frm.Top += (e.Y - posic.Y)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Restores the default cursor, and on a right click shows the form's context menu when one is
    ''' assigned.
    ''' </summary>
    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        Dim form As Form = DirectCast(sender, Form)

        form.Cursor = Cursors.Default

        If e.Button = MouseButtons.Right AndAlso form.ContextMenuStrip IsNot Nothing Then
            form.ContextMenuStrip.Show()
        End If

    End Sub
    ''' <summary>
    ''' A new PrintDocument is created on every click, so handlers from earlier clicks are never
    ''' attached to it. The printer is chosen by exact name match against the installed printers;
    ''' with no match the system default printer is used.
    ''' </summary>
    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        PD = New PrintDocument
        ' A DBNull setting skips the printer search and leaves the default printer.
        If Not IsDBNull(BasOdonGes.pConfiguracion.Horizontal("ImpresoraRecetas")) Then
            For i As Integer = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
                If Printing.PrinterSettings.InstalledPrinters.Item(i).ToString = BasOdonGes.pConfiguracion.Horizontal("ImpresoraRecetas") Then
                    PD.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                    Exit For
                End If

            Next
        End If

        AddHandler PD.PrintPage, AddressOf Me.pd_PrintPage_Evento_RecetaDelantera

        ' A print failure only shows a message. The button is still disabled and the lines are
        ' still stored afterwards.
        Try
            PD.Print()
        Catch ex As Exception
            MsgBox(ex.Message & ": FrmReceta_BtnImprimir_Click")
        End Try


        ' Stays disabled until the front text changes again, because only TextBox1_TextChanged_1
        ' turns it back on.
        BtnImprimir.Enabled = False


        '
        'Inserción del medicamento en la base de datos para la historia clínica
        '
        Dim stringSeparators() As Char = {ChrW(13)}
        Dim mensaje As String = TextBox1.Text
        ' The text is split on CR only, so each later piece starts with the LF. Example:
        ' "Ibuprofeno\r\n\r\n", as BtnRecetas appends it, gives "Ibuprofeno", "\n" and "\n". Only
        ' the first piece is non-blank after Trim, so only it is inserted, untrimmed.
        Dim registro As String() = mensaje.Split(stringSeparators)
        For n As Integer = 0 To registro.Length - 1
            If registro(n).Trim <> "" Then
                ' OleDb placeholders are positional, so the two AddWithValue calls must stay in
                ' the same order as the ? marks; the parameter names are ignored. The date goes in
                ' as today's short-date text. The shared connection must already be open.
                Dim cmdInsertarMedicamento As New OleDb.OleDbCommand("INSERT INTO medicamentos_recetados (cp,fecha,medicamento) VALUES (?,'" & Now.ToShortDateString & "',?)", BasOdonGes.pConexion)
                cmdInsertarMedicamento.Parameters.AddWithValue("@cp", BasOdonGes.pPaciente.CP)
                cmdInsertarMedicamento.Parameters.AddWithValue("@medicamento", registro(n))
                cmdInsertarMedicamento.ExecuteNonQuery()
            End If
        Next
        '
        ' Fin Inserción Historia Clínica
        '

    End Sub
    ''' <summary>
    ''' Writes traspaso_recetator.xml in the startup folder with the patient's data and one
    ''' medicamento element per grid row that has a medicine name, then starts recetatorXML.exe from
    ''' the same folder. Text values pass through SecurityElement.Escape. Several elements are
    ''' always written empty, the dispensing order is always 1, and both dates are today.
    ''' </summary>
    Private Sub ImprimirRecetatorXML()
        Dim TraspasoxmlWriter As New StreamWriter(Application.StartupPath & "\traspaso_recetator.xml")
        TraspasoxmlWriter.WriteLine("<?xml version=""1.0""?>")
        TraspasoxmlWriter.WriteLine("<documento>")
        TraspasoxmlWriter.WriteLine("<paciente>")
        TraspasoxmlWriter.WriteLine("<nombrepaciente>" & System.Security.SecurityElement.Escape(BasOdonGes.pPaciente.Nombre) & "</nombrepaciente>")
        TraspasoxmlWriter.WriteLine("<nacimiento>" & BasOdonGes.pPaciente.AñoNacimiento & "</nacimiento>")
        TraspasoxmlWriter.WriteLine("<nifpaciente>" & System.Security.SecurityElement.Escape(BasOdonGes.pPaciente.DNI) & "</nifpaciente>")
        TraspasoxmlWriter.WriteLine("</paciente>")
        For Each row As DataGridViewRow In DGV.Rows
            ' Concatenating with "" turns a Nothing cell into "", so rows without a medicine name
            ' are skipped.
            If "" & row.Cells("medicamento").Value <> "" Then
                TraspasoxmlWriter.WriteLine("<medicamento>")
                TraspasoxmlWriter.WriteLine("<nombremedicamento>" & System.Security.SecurityElement.Escape("" & row.Cells("medicamento").Value) & "</nombremedicamento>")
                TraspasoxmlWriter.WriteLine("<numeroenvases>" & System.Security.SecurityElement.Escape("" & row.Cells("numEnvases").Value) & "</numeroenvases>")
                TraspasoxmlWriter.WriteLine("<duraciontratamiento></duraciontratamiento>")
                TraspasoxmlWriter.WriteLine("<psologia></psologia>")
                TraspasoxmlWriter.WriteLine("<unidades></unidades>")
                TraspasoxmlWriter.WriteLine("<pauta></pauta>")
                TraspasoxmlWriter.WriteLine("<fechaprescripcion>" & Now.ToShortDateString & "</fechaprescripcion>")
                TraspasoxmlWriter.WriteLine("<numerodeordendedispensacion>1</numerodeordendedispensacion>")
                TraspasoxmlWriter.WriteLine("<fechaprevistadispensacion>" & Now.ToShortDateString & "</fechaprevistadispensacion>")
                TraspasoxmlWriter.WriteLine("<informacionalfarmaceutico>" & System.Security.SecurityElement.Escape("" & row.Cells("informacionalfarmaceutico").Value) & "</informacionalfarmaceutico>")
                TraspasoxmlWriter.WriteLine("<instruccionesalpaciente>" & System.Security.SecurityElement.Escape("" & row.Cells("instruccionesPaciente").Value) & "</instruccionesalpaciente>")
                TraspasoxmlWriter.WriteLine("<diagnostico></diagnostico>")
                TraspasoxmlWriter.WriteLine("</medicamento>")


            End If
        Next
        TraspasoxmlWriter.WriteLine("</documento>")
        ' The writer is closed before the program is started, so the file is complete when the
        ' program reads it.
        TraspasoxmlWriter.Close()
        Try
            Process.Start(Application.StartupPath & "\recetatorXML.exe")
            ' Blocks the UI thread for two seconds after a successful start.
            System.Threading.Thread.Sleep(2000)

        Catch ex As Exception
            MsgBox(ex.Message & ": recetatorXML.exe")
        End Try
    End Sub
    ''' <summary>
    ''' Draws the front side. Each coordinate is a millimetre value from VerticalClave with a string
    ''' default, held in an untyped variable and converted when compared or used. An X of -1 or less
    ''' disables its block. Example: with the defaults, the patient name is drawn 35 mm from the
    ''' left and 120 mm from the top.
    ''' </summary>
    Private Sub pd_PrintPage_Evento_RecetaDelantera(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim X_Nombre = BasOdonGes.pConfiguracion.VerticalClave("mmX NOMBRE IMPRESORA RECETAS", "35")
        Dim Y_Nombre = BasOdonGes.pConfiguracion.VerticalClave("mmY NOMBRE IMPRESORA RECETAS", "120")
        Dim X_Dia = BasOdonGes.pConfiguracion.VerticalClave("mmX DIA IMPRESORA RECETAS", "150")
        Dim Y_Dia = BasOdonGes.pConfiguracion.VerticalClave("mmY DIA IMPRESORA RECETAS", "24")
        Dim X_Mes = BasOdonGes.pConfiguracion.VerticalClave("mmX MES IMPRESORA RECETAS", "170")
        Dim Y_Mes = BasOdonGes.pConfiguracion.VerticalClave("mmY MES IMPRESORA RECETAS", "24")
        Dim X_Año = BasOdonGes.pConfiguracion.VerticalClave("mmX AÑO IMPRESORA RECETAS", "192")
        Dim Y_Año = BasOdonGes.pConfiguracion.VerticalClave("mmY AÑO IMPRESORA RECETAS", "24")

        Dim X = BasOdonGes.pConfiguracion.VerticalClave("mmX MEDICAMENTOS IMPRESORA RECETAS", "35")
        Dim Y = BasOdonGes.pConfiguracion.VerticalClave("mmY MEDICAMENTOS IMPRESORA RECETAS", "60")
        Dim W = BasOdonGes.pConfiguracion.VerticalClave("mmW MEDICAMENTOS IMPRESORA RECETAS", "160")
        Dim H = BasOdonGes.pConfiguracion.VerticalClave("mmH MEDICAMENTOS IMPRESORA RECETAS", "70")

        ' Copies the editor's font name and size, so the printout uses the same typeface as
        ' TextBox1.
        Dim Letra As New Font(TextBox1.Font.Name, TextBox1.Font.Size)
        Dim Lienzo As ClaseLienzo = e.Graphics
        ' The page unit is saved here and restored before returning, so the switch to millimetres
        ' applies only to this drawing.
        Dim OldPageUnit As Integer = Lienzo.PageUnit
        Lienzo.PageUnit = GraphicsUnit.Millimeter


        If X_Nombre > -1 Then Lienzo.DrawString(BasOdonGes.pPaciente.Nombre, Letra, Brushes.Black, X_Nombre, Y_Nombre)

        ' Only the day's X value gates all three date parts, and the date comes from
        ' DateTimePicker1, not from today's date.
        If X_Dia > -1 Then
            Lienzo.DrawString(DateTimePicker1.Value.Day.ToString, Letra, Brushes.Black, X_Dia, Y_Dia)
            Lienzo.DrawString(DateTimePicker1.Value.Month.ToString, Letra, Brushes.Black, X_Mes, Y_Mes)
            Lienzo.DrawString(DateTimePicker1.Value.Year.ToString, Letra, Brushes.Black, X_Año, Y_Año)
        End If

        If X > -1 Then
            ' The Rectangle takes integers, so configured millimetres are converted to whole
            ' numbers. The text wraps inside the W by H area.
            Dim rctComentario As New Rectangle(X, Y, W, H)
            ' NoClip: under Mono a layout rectangle in millimetres clips all the text away.
            Lienzo.DrawString(TextBox1.Text, Letra, Brushes.Black, rctComentario, New StringFormat(StringFormatFlags.NoClip))

        End If

        Lienzo.PageUnit = OldPageUnit
        RecetaYaImpresa = True 'Ya he imprimido la receta delantera  para este paciente
        ' Lets pending messages run and then raises this form above other windows again after
        ' printing.
        Application.DoEvents()
        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' Draws the back side with its own configuration keys and defaults, using only TextBox2's text
    ''' and font, with no name or date.
    ''' </summary>
    Private Sub pd_PrintPage_Evento_RecetaTrasera(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim X = BasOdonGes.pConfiguracion.VerticalClave("mmX MEDICAMENTOS IMPRESORA RECETAS TRASERA", "20")
        Dim Y = BasOdonGes.pConfiguracion.VerticalClave("mmY MEDICAMENTOS IMPRESORA RECETAS TRASERA", "20")
        Dim W = BasOdonGes.pConfiguracion.VerticalClave("mmW MEDICAMENTOS IMPRESORA RECETAS TRASERA", "170")
        Dim H = BasOdonGes.pConfiguracion.VerticalClave("mmH MEDICAMENTOS IMPRESORA RECETAS TRASERA", "120")


        Dim Letra As New Font(TextBox2.Font.Name, TextBox2.Font.Size)
        Dim Lienzo As ClaseLienzo = e.Graphics
        Dim OldPageUnit As Integer = Lienzo.PageUnit
        Lienzo.PageUnit = GraphicsUnit.Millimeter

        If X > -1 Then

            Dim rctComentario As New Rectangle(X, Y, W, H)

            Lienzo.DrawString(TextBox2.Text, Letra, Brushes.Black, rctComentario, New StringFormat(StringFormatFlags.NoClip))

        End If

        Lienzo.PageUnit = OldPageUnit
        Application.DoEvents()
        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' Wraps text by hand for the preview. The ratio between the width of "A" in the current unit
    ''' and in millimetres converts the configured Xrecetas and Yrecetas millimetres into the
    ''' current unit. Example: "A" measures 2.5 mm and 10 units, so the ratio is 4 and 20 mm becomes
    ''' 80. Each row is placed one "A" height below the previous row.
    ''' </summary>
    Private Sub ImprimirTextoLargo(ByVal Texto As String, ByVal lienzo As Graphics, ByVal Letra As Font)

        Dim AnchoPagina As Single = PD.PrinterSettings.DefaultPageSettings.PaperSize.Width
        Dim AltoPagina As Single = PD.PrinterSettings.DefaultPageSettings.PaperSize.Height

        Dim X_Medicamentos As Single = BasOdonGes.pConfiguracion.Horizontal("Xrecetas")
        Dim Y_Medicamentos As Single = BasOdonGes.pConfiguracion.Horizontal("Yrecetas")

        Dim OldPageUnit As Integer = lienzo.PageUnit
        lienzo.PageUnit = GraphicsUnit.Millimeter
        Dim AnchoEn_mm As Single
        ' Measured in millimetres; the page unit is restored before the second measure, so the two
        ' widths differ only by unit.
        AnchoEn_mm = lienzo.MeasureString("A", Letra).Width
        lienzo.PageUnit = OldPageUnit
        Dim AnchoEn_px As Single
        AnchoEn_px = lienzo.MeasureString("A", Letra).Width
        Dim ampliación As Single
        ampliación = AnchoEn_px / AnchoEn_mm

        X_Medicamentos *= ampliación
        Y_Medicamentos *= ampliación

        Dim AltoLetra As Single = lienzo.MeasureString("A", Letra).Height

        Dim corrimiento As Integer = 0 'para espaciar renglón
        ' Splitting on CRLF gives every source line at least one drawn row, so blank lines keep
        ' their vertical space.
        Dim aLineas() As String = Split(Texto, vbCrLf)
        Dim LineaActual As String
        For i As Integer = 0 To aLineas.Length - 1
            Dim aPalabras() As String = Split(aLineas(i), " ")
            LineaActual = ""
            For j As Integer = 0 To aPalabras.Length - 1
                Dim Palabra As String = aPalabras(j)
                ' The right margin equals the left offset. The paper width comes from PaperSize,
                ' which is in hundredths of an inch. If the first word is already too wide, an
                ' empty row is drawn before it.
                If X_Medicamentos + lienzo.MeasureString(LineaActual & Palabra, Letra).Width > AnchoPagina - X_Medicamentos Then 'Necesita salto de línea 
                    lienzo.DrawString(LineaActual, Letra, Brushes.Black, X_Medicamentos, Y_Medicamentos + corrimiento * AltoLetra)
                    corrimiento += 1
                    LineaActual = Palabra & " "
                Else
                    LineaActual = LineaActual & Palabra & " "

                End If
            Next
            'Imprimir la última línea
            lienzo.DrawString(LineaActual, Letra, Brushes.Black, X_Medicamentos, Y_Medicamentos + corrimiento * AltoLetra)
            corrimiento += 1
        Next

    End Sub
    Private Sub FrmReceta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Presente = False
        If Not Escape Then RetortoMedicamentos = TextBox1.Text.Trim
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Escape closes without returning the text, F1 opens the medicine picker,
    ''' and F3 and F4 print the front or back side only if that button is enabled, otherwise they
    ''' explain why not.
    ''' </summary>
    Private Sub FrmReceta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Escape = True

                Me.Close()
            Case Keys.F1
                BtnRecetas.PerformClick()
            Case Keys.F3
                If BtnImprimir.Enabled Then
                    BtnImprimir.PerformClick()
                Else
                    MsgBox("Primero hay que escribir algo en la parte delantera de la receta.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Atención")
                End If
            Case Keys.F4, Keys.F4 Or Keys.Control
                If BtnImprimirTrasera.Enabled Then
                    BtnImprimirTrasera.PerformClick()
                Else
                    MsgBox("Primero hay que escribir algo en la parte trasera de la receta.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Atención")
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Centres the form in the main window's client area, leaving out the left panel. Example:
    ''' client width 1200, panel 200 and form 600 give x = (1200 - 200 - 600) / 2 = 200. It also
    ''' creates the grid columns whose names BtnRecetas and the XML export use.
    ''' </summary>
    Private Sub FrmReceta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Presente = True
        Me.Location = New Point((MDI.ClientRectangle.Width - MDI.PanLeft.Width - Me.Width) / 2, (MDI.ClientRectangle.Height - Me.Height) / 2)
        TextBox1.Text = ""
        TextBox2.Text = ""
        DGV.Columns.Add("medicamento", "Medicamento")
        DGV.Columns.Add("numEnvases", "Nº envases")
        DGV.Columns.Add("duraciontratamiento", "Duración Tratamiento")
        DGV.Columns.Add("psologia", "Psología")
        DGV.Columns.Add("unidades", "Unidades")
        DGV.Columns.Add("pauta", "Pauta")
        DGV.Columns.Add("fechaprescripcion", "Fecha prescripción")
        DGV.Columns.Add("numerodeordendedispensacion", "Orden dispensación")
        DGV.Columns.Add("fechaprevistadispensacion", "Fecha prevista dispensación")
        DGV.Columns.Add("informacionalfarmaceutico", "Informacion al farmaceutico")
        DGV.Columns.Add("instruccionesPaciente", "Instrucciones al paciente")
        DGV.Columns.Add("diagnostico", "Diagnóstico")
    End Sub


    ''' <summary>
    ''' Opens the medicine picker and waits for it in a DoEvents loop, so this handler resumes only
    ''' after the picker is hidden or closed while the UI keeps responding.
    ''' </summary>
    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        Dim Medicamentos As FrmMedicamentos = New FrmMedicamentos
        ' A prescription that is no MDI child (MyConsulta shows it over FrmOpaca, an evolution with
        ' the main window disabled) owns the picker: it opens above the overlay, and it loads, which
        ' a child of a disabled main window does not (its Load's PerformClick does nothing then).
        If Me.IsMdiChild Then Medicamentos.MdiParent = MDI Else Medicamentos.Owner = Me
        Medicamentos.DobleClickRetornaFila = True
        Medicamentos.Show()
        While Medicamentos.Visible
            Application.DoEvents()
        End While
        ' filaRetornada is Nothing when the picker closes without a choice, and then nothing is
        ' appended.
        If Not IsNothing(Medicamentos.filaRetornada) Then
            TextBox1.Text = TextBox1.Text & Medicamentos.filaRetornada("medicamento") & vbCrLf & vbCrLf
            ' Example: medicine X, psologia "1", unidades "comp", pauta "cada 8 h" append "X: ", a
            ' line break, "1  comp  cada 8 h. ", any patient instructions and then a blank line.
            TextBox2.Text = TextBox2.Text & Medicamentos.filaRetornada("medicamento") & ": " & vbCrLf _
                & Medicamentos.filaRetornada("psologia") & "  " _
                & Medicamentos.filaRetornada("unidades") & "  " _
                & Medicamentos.filaRetornada("pauta") & ". "
            If "" & Medicamentos.filaRetornada("instruccionesPaciente") <> "" Then
                TextBox2.Text &= Medicamentos.filaRetornada("instruccionesPaciente")
            End If
            TextBox2.Text &= vbCrLf & vbCrLf
            ' Only picker rows whose "ro" value equals 1 are also added to the grid. Prescription
            ' date and expected dispensing date are set to today, and the dispensing order to 1.
            If Medicamentos.filaRetornada("ro") = 1 Then
                Dim NumFila As Integer
                DGV.Rows.Add()
                NumFila = DGV.Rows.Count - 1
                DGV.Rows(NumFila).Cells("medicamento").Value = Medicamentos.filaRetornada("medicamento")
                DGV.Rows(NumFila).Cells("NumEnvases").Value = Medicamentos.filaRetornada("NumEnvases")
                DGV.Rows(NumFila).Cells("Duraciontratamiento").Value = Medicamentos.filaRetornada("Duraciontratamiento")
                DGV.Rows(NumFila).Cells("psologia").Value = Medicamentos.filaRetornada("psologia")
                DGV.Rows(NumFila).Cells("unidades").Value = Medicamentos.filaRetornada("unidades")
                DGV.Rows(NumFila).Cells("pauta").Value = Medicamentos.filaRetornada("pauta")

                DGV.Rows(NumFila).Cells("fechaprescripcion").Value = Now.ToShortDateString
                DGV.Rows(NumFila).Cells("numerodeordendedispensacion").Value = 1
                DGV.Rows(NumFila).Cells("fechaprevistadispensacion").Value = Now.ToShortDateString
                DGV.Rows(NumFila).Cells("informacionalfarmaceutico").Value = Medicamentos.filaRetornada("informacionalfarmaceutico")
                DGV.Rows(NumFila).Cells("instruccionesPaciente").Value = Medicamentos.filaRetornada("instruccionesPaciente")
                DGV.Rows(NumFila).Cells("diagnostico").Value = Medicamentos.filaRetornada("diagnostico")


            End If
            ' BtnImprimirRO's state is refreshed here after each pick, following whether the grid
            ' has rows.
            If DGV.Rows.Count = 0 Then
                BtnImprimirRO.Enabled = False
            Else
                BtnImprimirRO.Enabled = True
            End If
        End If


    End Sub


    ''' <summary>
    ''' Prints the back side on a new document each click. Concatenating the printer setting with ""
    ''' turns DBNull into "", which matches no installed printer, so the default printer is used.
    ''' After printing, the button is disabled and the main window's left panel is enabled again.
    ''' </summary>
    Private Sub BtnImprimirTrasera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirTrasera.Click
        Dim pd As New PrintDocument

        For i As Integer = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
            If Printing.PrinterSettings.InstalledPrinters.Item(i).ToString = "" & BasOdonGes.pConfiguracion.Horizontal("ImpresoraRecetas") Then
                pd.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                Exit For
            End If

        Next

        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage_Evento_RecetaTrasera
        pd.Print()
        BtnImprimirTrasera.Enabled = False
        MDI.PanLeft.Enabled = True
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Draws either side with Arial 11 through ImprimirTextoLargo, chosen by Trasera.
    ''' </summary>
    Private Sub pd_PrintPage_Evento_Visor(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Letra As New Font("Arial", 11)
        Dim Lienzo As Graphics = e.Graphics
        If Trasera Then
            ImprimirTextoLargo(TextBox2.Text, Lienzo, Letra)
        Else
            ImprimirTextoLargo(TextBox1.Text, Lienzo, Letra)
        End If

    End Sub
    Private Sub BtnVistaPrvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Trasera = False
        VistaPrevia()

    End Sub
    ''' <summary>
    ''' Draws the preview (Arial 10 for the back, 11 for the front), gives the document to FrmVisor,
    ''' and cancels the job so no page is sent to a printer.
    ''' </summary>
    Private Sub DocumentoVisor_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles DocumentoVisor.PrintPage
        Dim Letra As Font
        Dim Lienzo As Graphics = e.Graphics
        If Trasera Then
            Letra = New Font("Arial", 10)
            ImprimirTextoLargo(TextBox2.Text, Lienzo, Letra)
        Else
            Letra = New Font("Arial", 11)
            ImprimirTextoLargo(TextBox1.Text, Lienzo, Letra)
        End If
        FrmVisor.PD = DocumentoVisor
        FrmVisor.Show()
        FrmVisor.BringToFront()
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Builds a half-height page: the width is the default paper width and the height is half the
    ''' default height. Example: 827 by 1169 hundredths of an inch gives 827 by 584, because 584.5
    ''' converts to Int16 by rounding to even. If this step fails, the message is shown and printing
    ''' goes on with the default size.
    ''' </summary>
    Sub VistaPrevia()
        PDvisor = New PrintDocument
        Try

            Dim altoRecetaApaisada As Int16 = PDvisor.PrinterSettings.DefaultPageSettings.PaperSize.Width
            Dim anchoRecetaApaisada As Int16 = PDvisor.PrinterSettings.DefaultPageSettings.PaperSize.Height / 2
            Dim TamañoApaisado As New PaperSize("RecetaApaisada", altoRecetaApaisada, anchoRecetaApaisada)
            PDvisor.DefaultPageSettings.PaperSize = TamañoApaisado


        Catch ex As Exception

            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK)

        End Try
        AddHandler PDvisor.PrintPage, AddressOf Me.pd_PrintPage_Evento_Visor


        PDvisor.Print()
    End Sub

    ''' <summary>
    ''' Trasera must be set before Print, because DocumentoVisor's handler reads it to pick the back
    ''' text.
    ''' </summary>
    Private Sub BtnVistaPreviaTrasera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVistaPreviaTrasera.Click

        Trasera = True

        DocumentoVisor.Print()


    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Puts the caret at the end, so typing continues after the text the picker appended.
        TextBox1.SelectionStart = TextBox1.Text.Length + 1
    End Sub

    ''' <summary>
    ''' The only place that re-enables the front print button after BtnImprimir disables it.
    ''' </summary>
    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.TextLength > 0 Then
            BtnImprimir.Enabled = True
        Else
            BtnImprimir.Enabled = False

        End If
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.SelectionStart = TextBox2.Text.Length + 1
    End Sub

    ''' <summary>
    ''' Same rule for the back side: BtnImprimirTrasera is enabled exactly while TextBox2 holds
    ''' text.
    ''' </summary>
    Private Sub TextBox2_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.TextLength > 0 Then
            BtnImprimirTrasera.Enabled = True
        Else
            BtnImprimirTrasera.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up one medicine on its own connection and appends its name to the front text, and its
    ''' name with its instructions to the back text. A reader failure is logged through SalvarError
    ''' and ends the method. Reader field names are matched case-insensitively, so "Nombre
    ''' Comercial" finds [nombre comercial].
    ''' </summary>
    Private Sub MedicamentoPorID(ByVal ID As Long)
        Dim cn As New OleDb.OleDbConnection(BasOdonGes.pCadenaConexion)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = cn
        cmd.CommandText = "SELECT [nombre comercial],[modo de empleo] FROM medicamentos WHERE Id_Medicamento=?"
        cmd.Parameters.AddWithValue("@id", ID)
        cn.Open()
        Dim Reader As OleDb.OleDbDataReader
        Try
            Reader = cmd.ExecuteReader()
        Catch ex As Exception
            SalvarError(ex, "MedicamentoPorID")
            Exit Sub
        End Try

        If Reader.HasRows Then
            Reader.Read()
            TextBox1.Text &= Reader.Item("Nombre Comercial") & vbCrLf & vbCrLf
            TextBox2.Text &= Reader.Item("Nombre Comercial") & ":" & vbCrLf & Reader.Item("Modo de empleo") & vbCrLf & vbCrLf
        Else
        End If
        cn.Close()
    End Sub
    Private Sub TexBusquedaPorID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub FrmReceta_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Lienzo As Graphics = e.Graphics
        ' If() falls back to the current patient's name only when Nombre is Nothing; an empty
        ' Nombre is shown as it is.
        Dim Texto As String = "Recetas " & If(Nombre, BasOdonGes.pPaciente.Nombre)
        Dim Fuente As New Font(Me.Font.Name, 18, FontStyle.Bold)
        Dim Pincel As Brush = Brushes.White
        Dim Posicion As New Point(8, 8)
        Lienzo.DrawString(Texto, Fuente, Pincel, Posicion)

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands FrmImpRecetaOficial this grid object itself and the patient's cp value, then waits in
    ''' a DoEvents loop until that form is hidden.
    ''' </summary>
    Private Sub BtnImprimirRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirRO.Click
        If DGV.Rows.Count > 0 Then
            Dim RO As New FrmImpRecetaOficial
            RO.MdiParent = MDI
            RO.DGVmedicamentos = DGV
            RO.cp = BasOdonGes.pPaciente.CP
            RO.Show()
            RO.BringToFront()
            While RO.Visible
                Application.DoEvents()

            End While
        End If

    End Sub


    ''' <summary>
    ''' Opens a read-only history of medicamentos_recetados rows for the current patient, newest
    ''' first. The id and cp columns are hidden, and the medicamento column is 500 wide. The
    ''' patient's cp value is written directly into the SQL text.
    ''' </summary>
    Private Sub BtnRecetado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetado.Click
        Dim Historial As New FrmVistaH
        Historial.Titulo = "Recetado " & BasOdonGes.pPaciente.Nombre
        Historial.SqlString = "SELECT * FROM medicamentos_recetados WHERE cp=" & BasOdonGes.pPaciente.CP & " ORDER BY fecha DESC"
        Historial.NombreTabla = "medicamentos_recetados"
        Historial.CampoClave = "id"
        Historial.ColorFondo = Drawing.Color.OliveDrab
        Dim anchos As New Hashtable
        anchos.Add("medicamento", 500)
        Historial.AnchosColumnas = anchos
        Historial.CamposOcultos = "id cp"
        Historial.PermitirAñadir = False
        Historial.PermitirModificar = False
        Historial.MdiParent = MDI
        Historial.TextoAbuscar = ""
        Historial.AlineacionBotonesDerecha = True
        Historial.Show()
    End Sub


End Class
