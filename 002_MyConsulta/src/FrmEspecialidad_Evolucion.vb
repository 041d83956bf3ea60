' Records one dated evolution and treatment note for a record Id into a table named from
' NombreTabla. Text for the two note boxes can also be pulled in from an options picker or a
' prescription form. The caller sets Id and NombreTabla before showing the form. It can then watch
' Presente, which is True from Load until closing, and read SeleccionOK, which becomes True only
' after the insert runs. Child forms are awaited by pumping Application.DoEvents until their own
' Presente flag drops.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ControlChars
Public Class FrmEspecialidad_Evolucion
    Public Presente As Boolean
    Public SeleccionOK As Boolean
    Public Id As Long
    Public NombreTabla As String

    Private fRecetas As FrmReceta


    Private Sub Frm_Evolucion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Presente = False
    End Sub

    Private Sub FrmEvolucion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.Evolucion

        LabFecha.Text = My.Resources.Idioma.Fecha
        LabEvolucion.Text = My.Resources.Idioma.Evolucion
        LabTratamiento.Text = My.Resources.Idioma.Tratamiento

        ' The configuration key is built from the uppercased NombreTabla, with Beige's ARGB value
        ' passed as the second argument.
        Me.BackColor = System.Drawing.Color.FromArgb(pConfiguracion.VerticalClave("COLOR FONDO " & NombreTabla.ToUpper, (System.Drawing.Color.Beige).ToArgb))

        SeleccionOK = False
        Presente = True

        DTPfecha.Value = Now
        TexEvolucion.Focus()
    End Sub

    Private Sub BtnListaEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaEvolucion.Click, BtnListaTratamiento.Click
        Dim opcion As Button
        Dim Caja As TextBox = Nothing
        opcion = sender

        ' Both list buttons share this handler, and the sender's Name picks the target box.
        Select Case opcion.Name
            Case "BtnListaEvolucion"
                TexEvolucion.Focus()
                Caja = TexEvolucion

            Case "BtnListaTratamiento"
                TexTratamiento.Focus()
                Caja = TexTratamiento
        End Select

        Dim Aux As Point
        Aux = Me.PointToScreen(New Point(Caja.Left, Caja.Top))

        Dim FrmOP As New FrmOpciones

        FrmOP.Ventana = Me.Name
        ' Mid from position 4 drops the first three characters, so "TexEvolucion" is sent as
        ' "Evolucion".
        FrmOP.Campo = Mid(Caja.Name, 4)
        FrmOP.X = Aux.X
        FrmOP.Y = Aux.Y
        FrmOP.Titulo = Caja.Tag
        FrmOP.Show()
        FrmOP.BringToFront()
        ' Blocks here until the picker clears Presente, then appends any returned text and moves
        ' the caret to the end.
        While FrmOP.Presente
            Application.DoEvents()
        End While

        If FrmOP.ValorRetornado <> "" Then
            Caja.Text = Caja.Text & FrmOP.ValorRetornado
            Caja.SelectionStart = Caja.Text.Length + 1
        End If
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim Orden As OleDbCommand
        Dim sSQL As String
        Dim SentenciaWhere As String = ""

        ' Built in month-day-year order because the value goes inside a # date literal in the SQL
        ' text.
        SentenciaWhere = DTPfecha.Value.Month & "-" _
                         & DTPfecha.Value.Day & "-" _
                         & DTPfecha.Value.Year

        ' Single quotes become acute accents so the note text cannot end the quoted SQL string
        ' literals.
        QuitaSimbolosProhibidos(TexEvolucion)
        QuitaSimbolosProhibidos(TexTratamiento)

        ' With NombreTabla "X" the statement targets [EVO_X_evolucion] and its key column [Id_X].
        sSQL = "INSERT INTO [EVO_" & NombreTabla & "_evolucion] ([Id_" & NombreTabla & "],fecha, evolucion, tratamiento) VALUES(" _
               & Id.ToString & ",#" _
               & SentenciaWhere & "#,'" _
               & TexEvolucion.Text & "','" _
               & TexTratamiento.Text & "')"

        Orden = New OleDbCommand(sSQL, pConexion)
        Try
            Orden.ExecuteNonQuery()
        Finally
            Orden.Dispose()
        End Try
        ' If ExecuteNonQuery throws, Finally still disposes the command and the exception leaves
        ' the method, so logging, SeleccionOK and Close are skipped.
        SalvarSQL(sSQL)
        SeleccionOK = True

        Me.Close()

    End Sub

    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click

        fRecetas = New FrmReceta

        fRecetas.Nombre = MDI.mdiPaciente.Nombre

        ' The main window stays disabled while the prescription form is shown over FrmOpaca, and
        ' is re-enabled after the wait loop.
        MDI.Enabled = False
        FrmOpaca.Mostrar(fRecetas)

        While fRecetas.Presente
            Application.DoEvents()
        End While

        FrmOpaca.Close()
        MDI.Enabled = True

        ' Static keeps the first value read for this form instance, so later clicks don't reread
        ' the setting.
        Static Configuracion As Integer = CInt(pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", 0))

        ' With setting 1, medicine lines are joined with " , " and prefixed by the date and the
        ' status-bar short name; otherwise they are inserted raw. Text of two characters or fewer
        ' is replaced.
        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If Configuracion = 1 Then
                If Len(TexTratamiento.Text) > 2 Then
                    ' Mid from Len-1 yields the last two characters, so text already ending in
                    ' CRLF is appended to without adding another line break.
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text &= " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        TexTratamiento.Text &= vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    TexTratamiento.Text = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(TexTratamiento.Text) > 2 Then
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text &= fRecetas.RetortoMedicamentos
                    Else
                        TexTratamiento.Text &= vbCrLf & fRecetas.RetortoMedicamentos
                    End If
                Else
                    TexTratamiento.Text = fRecetas.RetortoMedicamentos
                End If
            End If
        End If
    End Sub
End Class
