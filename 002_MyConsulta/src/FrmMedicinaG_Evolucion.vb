''' <summary>
''' Collects a dated evolution note and its treatment text for the record in Id_MedicinaG, and
''' inserts them as one row. The caller sets Id_MedicinaG, then polls Presente (set true on Load,
''' false on FormClosing). Afterwards it reads SeleccionOK, which becomes true only when Accept
''' completes. The list buttons and the prescriptions button open helper forms and spin on their
''' Presente flags with DoEvents. Whatever those forms return is then appended to the matching text
''' box.
''' </summary>
Public Class FrmMedicinaG_Evolucion
    Public Presente As Boolean
    Public SeleccionOK As Boolean
    Public Id_MedicinaG As Long
    Dim fRecetas As FrmReceta

    Private Sub FrmMedicinaG_Evolucion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Presente = False
    End Sub

    Private Sub FrmmedicinaGEvolucion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Resources.Idioma.Evolucion
        LabFecha.Text = My.Resources.Idioma.Fecha
        LabEvolucion.Text = My.Resources.Idioma.Evolucion
        LabTratamiento.Text = My.Resources.Idioma.Tratamiento

        SeleccionOK = False
        Presente = True
        DTPfecha.Value = Now
        TexEvolucion.Focus()
    End Sub

    ''' <summary>
    ''' Both list buttons share this handler, and the sender's Name picks the target box, so a
    ''' renamed button would leave elTexto Nothing when PointToScreen runs.
    ''' </summary>
    Private Sub BtnListaEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaEvolucion.Click, BtnListaTratamiento.Click
        Dim boton As Button = CType(sender, Button)
        Dim elTexto As TextBox = Nothing
        Select Case boton.Name
            Case "BtnListaEvolucion"
                TexEvolucion.Focus()
                elTexto = TexEvolucion
            Case "BtnListaTratamiento"
                TexTratamiento.Focus()
                elTexto = TexTratamiento
        End Select

        ' Converts the box's client position to screen coordinates so the options popup opens over
        ' that field.
        Dim puntoPantalla As Point = Me.PointToScreen(New Point(elTexto.Left, elTexto.Top))
        Dim Opciones As FrmOpciones = New FrmOpciones
        With Opciones
            .Ventana = Me.Name
            ' Drops the first three characters of the box name, so TexTratamiento gives
            ' Tratamiento.
            .Campo = Mid(elTexto.Name, 4)  'En este caso como todos los cuadros estan relacionado no lo necesita
            .X = puntoPantalla.X
            .Y = puntoPantalla.Y
            .Titulo = elTexto.Tag
            .Show()
            .BringToFront()
            ' Keeps messages pumping until the popup clears its own Presente flag, which makes a
            ' modeless Show act like a modal wait.
            Do While .Presente
                Application.DoEvents()
            Loop
            ' Returned text is added after whatever is already typed and never replaces it.
            If .ValorRetornado <> "" Then
                elTexto.Text = elTexto.Text & .ValorRetornado
                elTexto.SelectionStart = elTexto.Text.Length + 1
            End If
        End With
    End Sub

    Private Sub BtnCancelar_Click(ByVal i_sender As Object, ByVal i_e As EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub
    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")   'Cambia posibles  ' para que no produzca error en la sql
    End Sub
    Private Sub BtnAceptar_Click(ByVal i_sender As Object, ByVal i_e As EventArgs) Handles BtnAceptar.Click
        Dim comando As OleDb.OleDbCommand
        Dim lafecha As String = ""
        Dim consulta As String
        ' Builds a month-day-year string for the #...# date literal, so only the date part of the
        ' picker is stored.
        lafecha = DTPfecha.Value.Month & "-" & DTPfecha.Value.Day & "-" & DTPfecha.Value.Year
        QuitaSimbolosProhibidos(TexEvolucion)
        QuitaSimbolosProhibidos(TexTratamiento)

        ' The id goes in unquoted, while both texts sit inside single quotes, which is why
        ' apostrophes were swapped just before this.
        consulta = "INSERT INTO medicinaG_evolucion(Id_MedicinaG,fecha, evolucion, tratamiento) VALUES(" & Id_MedicinaG.ToString & ",#" & lafecha & "#,'" & TexEvolucion.Text & "','" & TexTratamiento.Text & "')"
        comando = New OleDb.OleDbCommand(consulta, pConexion)
        comando.ExecuteNonQuery()
        ' Runs only after ExecuteNonQuery returns and receives the same statement text.
        SalvarSQL(consulta)
        SeleccionOK = True
        Me.Close()

    End Sub
    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        fRecetas = New FrmReceta
        fRecetas.Nombre = MDI.mdiPaciente.Nombre
        ' The main window stays disabled while the prescription form is open and is re-enabled
        ' once that form's Presente goes false.
        MDI.Enabled = False
        FrmOpaca.Mostrar(fRecetas)
        Do While fRecetas.Presente
            Application.DoEvents()
        Loop
        FrmOpaca.Close()
        MDI.Enabled = True
        ' A value of 1 puts the returned medicines on one line with line breaks replaced by " , ",
        ' prefixed with the short date and the status label text; the default "0" appends them
        ' exactly as returned.
        Dim Separado As Integer = pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0")

        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If Separado = 1 Then
                ' Text of two characters or fewer is replaced outright; longer text gets a new
                ' line first unless its last two characters are already vbCrLf.
                If Len(TexTratamiento.Text) > 2 Then
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text = TexTratamiento.Text & " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        TexTratamiento.Text = TexTratamiento.Text & vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    TexTratamiento.Text = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(TexTratamiento.Text) > 2 Then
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
