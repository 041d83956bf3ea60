''' <summary>
''' Records one dated evolution note with its treatment text for the psychiatric record in
''' Id_psiquiatria, inserting it into the psiquiatria_evolucion table. Callers read the public
''' fields: Presente is True from Load until the form closes, and SeleccionOK tells whether a row
''' was saved. The list and prescription buttons open helper forms and poll their Presente flag with
''' Application.DoEvents until they close. They then append the returned text to the evolution or
''' treatment box.
''' </summary>
Public Class FrmPsiquiatria_Evolucion
    Public Presente As Boolean
    Public SeleccionOK As Boolean
    Public Id_psiquiatria As Long

    Private fRecetas As FrmReceta

    Private Sub FrmPsiquiatria_Evolucion_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Presente = False
    End Sub

    Private Sub FrmPsiquiatriaEvolucion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Presente = True
        SeleccionOK = False

        ' The stored colour is parsed as an integer ARGB value and its alpha is forced to 255; the
        ' default "255" therefore gives opaque pure blue.
        Me.BackColor = Color.FromArgb(255, Color.FromArgb(CInt(pConfiguracion.VerticalClave("COLOR FONDO PSIQUIATRIA", "255"))))

        Me.Text = My.Resources.Idioma.Evolucion
        LabFecha.Text = My.Resources.Idioma.Fecha
        LabEvolucion.Text = My.Resources.Idioma.Evolucion
        LabTratamiento.Text = My.Resources.Idioma.Tratamiento

        DTPfecha.Value = Now
        TexEvolucion.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves both list buttons, and the sender's Name picks which text box receives
    ''' the chosen option.
    ''' </summary>
    Private Sub BtnListaEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaEvolucion.Click, BtnListaTratamiento.Click

        Dim BotonApretado As Button = sender
        Dim TBpasivo As TextBox = Nothing

        Select Case BotonApretado.Name
            Case "BtnListaEvolucion"
                TexEvolucion.Focus()
                TBpasivo = TexEvolucion

            Case "BtnListaTratamiento"
                TexTratamiento.Focus()
                TBpasivo = TexTratamiento
        End Select

        'posicion para listados
        Dim DestinoPantalla As Point = Me.PointToScreen(New Point(TBpasivo.Left, TBpasivo.Top))

        Dim LaForma As New FrmOpciones
        LaForma.Ventana = Me.Name
        ' Dropping the first three characters turns "TexEvolucion" into "Evolucion", the field key
        ' passed to the options form.
        LaForma.Campo = Mid(TBpasivo.Name, 4)
        LaForma.X = DestinoPantalla.X
        LaForma.Y = DestinoPantalla.Y
        LaForma.Titulo = CStr(TBpasivo.Tag)
        LaForma.Show()
        LaForma.BringToFront()

        ' Pumps messages until the options form clears its Presente flag, so this method waits
        ' without blocking the UI.
        Do While LaForma.Presente
            Application.DoEvents()
        Loop

        ' The chosen option is appended rather than replacing existing text, and the caret moves
        ' to the end.
        If LaForma.ValorRetornado <> "" Then
            TBpasivo.Text = TBpasivo.Text + LaForma.ValorRetornado
            TBpasivo.SelectionStart = TBpasivo.Text.Length + 1
        End If
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        ' Swaps straight apostrophes for acute accents because the text is embedded between single
        ' quotes in the INSERT statement.
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim sql As String
        Dim CMD As OleDb.OleDbCommand

        Dim fecha As String = ""

        ' Builds a month-day-year string without zero padding, to sit between the # delimiters of
        ' the date literal.
        fecha = CStr(DTPfecha.Value.Month) & "-" & CStr(DTPfecha.Value.Day) & "-" & CStr(DTPfecha.Value.Year)

        'elimina simbolos prohibidos
        QuitaSimbolosProhibidos(TexEvolucion)
        ' Must run before the SQL string is built, since the statement reads the boxes' current
        ' text.
        QuitaSimbolosProhibidos(TexTratamiento)

        sql = "INSERT INTO psiquiatria_evolucion(id_psiquiatria,fecha, evolucion, tratamiento) " &
            "VALUES(" & Id_psiquiatria.ToString & ",#" & fecha & "#,'" & TexEvolucion.Text & "','" & TexTratamiento.Text & "')"

        CMD = New OleDb.OleDbCommand(sql, pConexion)
        CMD.ExecuteNonQuery()

        ' Receives the same statement only after it has executed without an exception.
        SalvarSQL(sql)

        ' Set only after a successful insert; an exception above leaves it False.
        SeleccionOK = True

        Me.Close()
    End Sub


    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        fRecetas = New FrmReceta
        fRecetas.Nombre = CStr(MDI.mdiPaciente.Nombre)

        ' Disables the main window while the prescription form runs modally over the opaque
        ' overlay, then re-enables it after the loop.
        MDI.Enabled = False
        FrmOpaca.Mostrar(fRecetas)

        Do While fRecetas.Presente
            Application.DoEvents()
        Loop

        FrmOpaca.Close()
        MDI.Enabled = True

        ' A flag of 1 joins the returned medicines into one line with " , ", prefixed by today's
        ' date and the short name from the status bar; any other value appends the text unchanged.
        Dim MedicamentosSeparadosPorComa As Integer = CInt(pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0"))

        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If MedicamentosSeparadosPorComa = 1 Then
                If Len(TexTratamiento.Text) > 2 Then
                    'si hay texto
                    'si el texto termina con enter , no poner otro
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text = TexTratamiento.Text & " " & Now.ToShortDateString() & ": " & _
                           MDI.ToolStripStatusLabelNombreCorto.Text & ": " & _
                           Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        TexTratamiento.Text = TexTratamiento.Text & vbCrLf & Now.ToShortDateString() & ": " & _
                           MDI.ToolStripStatusLabelNombreCorto.Text & ": " & _
                           Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    ' Text of two characters or fewer is replaced rather than appended to.
                    TexTratamiento.Text = Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & _
                        Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(TexTratamiento.Text) > 2 Then
                    'si hay texto
                    'si el texto termina con enter , no poner otro
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text = TexTratamiento.Text & fRecetas.RetortoMedicamentos
                    Else
                        TexTratamiento.Text = TexTratamiento.Text & vbCrLf & fRecetas.RetortoMedicamentos
                    End If
                Else
                    TexTratamiento.Text = fRecetas.RetortoMedicamentos
                End If
            End If
        End If
    End Sub
End Class
