' Inserts new appointments, looks up patients and does screen and image helpers for the
' appointment panel of the calendar form. A new appointment goes to the database as SQL text, gets
' back the key the engine generated, and is then added to the in-memory table dtCitas and written
' to the log through SalvarCitasSQLTXT. Pressing Enter in the name box runs BuscarPaciente, which
' fills the name, phone and patient code fields from one match or from the FrmBuscarPacientes
' dialog. The panel and group list are placed from the mouse points that other handlers record.
Imports System.Data.OleDb

Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form


#Region "Inserccion y modificacion de datos"

    ''' <summary>
    ''' Inserta una nueva cita en la BD y devuelve el valor que genera el motor de la base de datos
    ''' </summary>
    ''' <returns>Valor del identificador de la cita generado por el MOTOR de BD</returns>
    Private Function _InsertarCita(ByVal colorled As Integer) As Long
        Dim Consulta As String
        Dim RowsAfected As Integer
        Dim idcita As Long
        ' Each text field has its single quotes doubled so it stays one SQL literal, while the
        ' code, doctor, agenda, arrival and colour values go in unquoted as numbers.
        Consulta = "INSERT INTO Agenda_citacion(fecha,horaI,HoraF,cp,C_Medico,C_Agenda,llego,Nombre,ColorLed,Movil,Telefono,MotivoC,Notas) " & _
            "VALUES ('" & LabFechaCita.Tag & "'," & _
            "'" & LabHoraI.Text & "'," & _
            "'" & LabHoraF.Text & "'," & _
            " " & LabCP.Text & "," & _
            "" & C_Medico & "," & _
            "" & C_Agenda & "," & _
            "" & LabLLego.Tag & "," & _
            "'" & Replace(TexNombre.Text, "'", "''") & "'," & _
            "" & colorled & "," & _
            "'" & Replace(TexMovil.Text, "'", "''") & "'," & _
            "'" & Replace(Mid(TexTelefono.Text, 1, 50), "'", "''") & "'," & _
            "'" & Replace(TexMotivoC.Text, "'", "''") & "'," & _
            "'" & Replace(TexNotas.Text, "'", "''") & "')"
        Dim CMD As New OleDbCommand(Consulta, pConexion)
        CMD.ExecuteNonQuery()

        ' @@IDENTITY is read on the same connection straight after the insert, so it returns the
        ' key generated by that insert.
        CMD = New OleDbCommand("SELECT @@IDENTITY", pConexion)
        idcita = CLng(CMD.ExecuteScalar)
        ' The new row copies the values just inserted so dtCitas matches the database without a
        ' reload; only the database copy of the telephone is cut to 50 characters.
        dtCitas.Rows.Add()
        RowsAfected = dtCitas.Rows.Count - 1
        dtCitas.Rows(RowsAfected).Item("idCita") = idcita

        dtCitas.Rows(RowsAfected).Item("fecha") = LabFechaCita.Tag
        dtCitas.Rows(RowsAfected).Item("horaI") = LabHoraI.Text
        dtCitas.Rows(RowsAfected).Item("horaF") = LabHoraF.Text
        dtCitas.Rows(RowsAfected).Item("cp") = LabCP.Text
        dtCitas.Rows(RowsAfected).Item("C_Medico") = C_Medico
        dtCitas.Rows(RowsAfected).Item("C_Agenda") = C_Agenda
        dtCitas.Rows(RowsAfected).Item("Nombre") = TexNombre.Text
        dtCitas.Rows(RowsAfected).Item("colorled") = colorled
        dtCitas.Rows(RowsAfected).Item("telefono") = TexTelefono.Text
        dtCitas.Rows(RowsAfected).Item("movil") = TexMovil.Text
        dtCitas.Rows(RowsAfected).Item("MotivoC") = TexMotivoC.Text
        dtCitas.Rows(RowsAfected).Item("notas") = TexNotas.Text
        dtCitas.Rows(RowsAfected).Item("llego") = LabLLego.Tag


        Dim textoLogs As String
        ' The log line starts with "+" and joins the doctor, date, times, patient code, name,
        ' phones and reason with tabs.
        textoLogs = "+ " & CStr(vbTab) & C_Medico.ToString & vbTab & LabFechaCita.Tag & vbTab _
            & LabHoraI.Text & vbTab & LabHoraF.Text & vbTab & LabCP.Text & vbTab & TexNombre.Text _
            & vbTab & TexMovil.Text & vbTab & TexTelefono.Text & vbTab & TexMotivoC.Text
        SalvarCitasSQLTXT(Consulta, textoLogs)

        Return idcita

    End Function


    Private Sub TexNombre_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TexNombre.KeyDown
        Dim valores() As String

        If e.KeyCode = Keys.Enter Then
            e.Handled = True

            ' Even empty text gives a one-element array here, so the search runs for any Enter.
            valores = Split(TexNombre.Text, " ")
            If valores.Length > 0 Then
                ' After a match, focus goes to the first empty field among mobile and telephone,
                ' and to the reason box once both are filled; without a match it goes to the
                ' mobile box.
                If BuscarPaciente(TexNombre.Text) Then
                    If TexMovil.Text.Trim = "" Then
                        TexMovil.Focus()
                    ElseIf TexTelefono.Text.Trim = "" Then
                        TexTelefono.Focus()
                    Else
                        TexMotivoC.Focus()
                    End If
                Else
                    TexMovil.Focus()
                End If
                ' Handled is cleared again after the search and focus change.
                e.Handled = False
            End If
        End If
    End Sub

    Private Function BuscarPaciente(ByVal texto As String) As Boolean
        Dim Consulta As String
        Dim SQLcmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim t As Object
        Dim aux As String
        Dim aux2 As String
        Dim parametroNombre As String = Nothing
        Dim parametroHC As Object = Nothing

        ' With empty text no WHERE is added, so every patient is returned.
        Consulta = "SELECT cp,Nombre,FechaN,Telefono,Movil, Direccion FROM paciente "

        aux = Mid(texto, 1, 3).ToUpper
        ' "HC:15" searches hc = 15; the number after the prefix is read with Val.
        If aux = "HC:" Then
            Consulta = Consulta + " WHERE hc=?"
            parametroHC = Val(Mid(texto, 4))
        ElseIf (texto <> "") Then
            ' A leading "%" turns the prefix search into a contains search, so "%garc" matches
            ' names with "garc" anywhere.
            If Mid(texto, 1, 1) = "%" Then
                aux = "%"
                aux2 = Mid(texto, 2)
            Else
                aux = ""
                aux2 = texto
            End If
            Dim codigo As Integer
            If IsNumeric(aux2) Then
                ' "1234" is under 9 characters and parses, so it matches the patient code exactly;
                ' "600123456" has 9, so it is matched as the start of the telephone or mobile.
                If aux2.Length < 9 AndAlso Integer.TryParse(aux2, codigo) Then
                    Consulta = Consulta + " WHERE cp=" & codigo
                Else
                    Consulta = Consulta + " WHERE telefono LIKE '" & aux & aux2 & "%' OR movil LIKE '" & aux & aux2 & "%'"
                End If
            Else
                Consulta = Consulta + " WHERE nombre LIKE ?"
                parametroNombre = aux & aux2 & "%"
            End If
        End If

        Consulta = Consulta + " ORDER BY nombre"

        SQLcmd = New OleDbCommand(Consulta, pConexion)
        ' Only one of the two parameters is ever set, so the positional "?" in the query always
        ' gets the right value.
        If parametroNombre IsNot Nothing Then
            SQLcmd.Parameters.AddWithValue("@nombre", parametroNombre)
        End If
        If parametroHC IsNot Nothing Then SQLcmd.Parameters.AddWithValue("@hc", parametroHC)
        da = New OleDbDataAdapter(SQLcmd)
        t = New DataTable
        da.Fill(t)

        Select Case t.rows.count
            ' No match sets the patient code to 0 and returns False.
            Case 0
                MsgBox("Paciente no encontrado")
                LabCP.Text = CStr(0)
                Return False
            Case 1
                TexNombre.text = t.rows(0).item("nombre")
                TexMovil.text = "" & t.rows(0).item("movil")
                TexTelefono.text = "" & t.rows(0).item("telefono")
                LabCP.Text = t.rows(0).item("cp")
                Return True
            ' With several matches the search text is passed to FrmBuscarPacientes so it opens
            ' with the same search, and a closed dialog without a chosen row returns False.
            Case Else
                FrmBuscarPacientes.CadenaBusquedaPrevia = texto
                FrmBuscarPacientes.ShowDialog()
                If Not IsNothing(FrmBuscarPacientes.filaRetornada) Then
                    LabCP.Text = CStr(FrmBuscarPacientes.filaRetornada.Item("cp"))
                    TexNombre.text = CStr(FrmBuscarPacientes.filaRetornada.Item("nombre"))
                    TexMovil.text = "" & FrmBuscarPacientes.filaRetornada.Item("movil")
                    TexTelefono.text = "" & FrmBuscarPacientes.filaRetornada.Item("telefono")
                    Return True
                Else
                    Return False
                End If

        End Select

    End Function
#End Region

    Private Sub TexMotivoC_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TexMotivoC.DoubleClick
        MostrarListaGrupos()
    End Sub

    Private Sub MostrarListaGrupos()
        ' The list is placed at the name box's left and the reason box's top, with nothing
        ' selected so any choice counts as new.
        LisGrupos.Left = TexNombre.Left
        LisGrupos.Top = TexMotivoC.Top
        LisGrupos.SelectedIndex = -1
        LisGrupos.Visible = True
        LisGrupos.BringToFront()
        LisGrupos.Focus()
        LisGrupos.Select()
    End Sub

    Private Sub TexTelefono_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TexTelefono.KeyDown
        If e.KeyCode = Keys.Enter Then
            TexMotivoC.Focus()
        End If
    End Sub

    Private Sub TexTelefono_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TexNombre.KeyPress, TexMotivoC.KeyPress, TexTelefono.KeyPress, TexMovil.KeyPress
        ' Enter (character 13) is swallowed in all four boxes; the KeyDown handlers move the
        ' focus.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

    Private Sub PanContenedor_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PanContenedor.DoubleClick

        ' In the people view no appointment can be opened here, so the double-click only beeps.
        If rbPersonas.Checked Then
            Beep()
        Else
            ' p1 is the point recorded by PanContenedor_MouseMove, so the panel opens where the
            ' cursor was.
            CentrarPanCitar(p1.X, p1.Y)
            LisGrupos.SelectedIndex = -1
            PonerColorGrupo()
            PanCitar.Show()
            ' The button shows in brackets the SMS count for the appointment whose id is in the
            ' panel's Tag.
            BtnSMS.Text = "(" & ObtenerNumeroSMSenviados(CLng(PanCitar.Tag)) & ")"
            ToolTip1.Hide(Me)
            PanCitar.BringToFront()
            PonerColorGrupo()
            TexNombre.Focus()
            ' A start past the text's end puts the caret after the last character.
            TexNombre.SelectionStart = TexNombre.Text.Length + 1
        End If

    End Sub

    Private Sub PanContenedor_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanContenedor.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The press point is kept in Tag for later mouse handling on the container.
            PanContenedor.Tag = New Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Accede con las funciones de windows al color del punto donde está posicionado el cursor del raton
    ''' </summary>
    ''' <returns>Codido Color</returns>
    ''' <remarks>Accede al cursor actual con las funciones de System.windows.forms y tiene inscrustado un metodo
    ''' de copiado de pantalla en bitmap</remarks>
    Public Function PICKCOLOR() As Color
        ' Only pixel 0,0 is read, so it takes the screen colour exactly under the cursor's
        ' position.
        Dim region As Rectangle = New Rectangle(0, 0, 100, 100)
        Using captura As Bitmap = New Bitmap(region.Width, _
                                            region.Height, _
                                            System.Drawing.Imaging.PixelFormat.Format64bppPArgb)
        Using superficie As System.Drawing.Graphics = _
                            System.Drawing.Graphics.FromImage(captura)

        superficie.CopyFromScreen(Cursor.Position, _
                                  Point.Empty, _
                                  region.Size)
        'Retorno el color del pixel 0, 0 de la 
        'captura realizada
        Return captura.GetPixel(0, 0)
        End Using
        End Using
    End Function

    ''' <summary>
    ''' Obtiene el color del punto de la pantalla indicado.
    ''' </summary>
    ''' <param name="x">Coordenada X en pantalla</param>
    ''' <param name="y">Coordenada Y en pantalla</param>
    ''' <returns>Color del punto</returns>
    Public Function PICKCOLOR(ByVal x As Integer, ByVal y As Integer) As Color
        ' Same capture as the version without arguments, but the source is the given screen point.
        Dim region As Rectangle = New Rectangle(0, 0, 200, 200)
        Using captura As Bitmap = New Bitmap(region.Width,
                                            region.Height,
                                            System.Drawing.Imaging.PixelFormat.Format64bppPArgb)
        Using superficie As System.Drawing.Graphics =
                            System.Drawing.Graphics.FromImage(captura)
        Dim pu As Point = New Point(x, y)

        superficie.CopyFromScreen(pu,
                                  Point.Empty,
                                  region.Size)
        'Retorno el color del pixel 0, 0 de la 
        'captura realizada
        Return captura.GetPixel(0, 0)
        End Using
        End Using
    End Function

    ''' <summary>
    ''' Remueve el panel de citar dentro del contenedor de la agenda
    ''' </summary>
    Private Sub CentrarPanCitar(ByVal x As Integer, ByVal y As Integer)

        ' A panel that would run past the right edge is centred instead; for client width 800,
        ' panel 300 and x 600, 900 > 800 gives Left = 250.
        If x + PanCitar.Width > Me.ClientRectangle.Width Then
            PanCitar.Left = CInt((Me.ClientRectangle.Width - PanCitar.Width) / 2)
        Else
            PanCitar.Left = x
        End If

        ' A panel that would run past the bottom is aligned to the bottom edge instead.
        If y + PanCitar.Height > Me.ClientRectangle.Height Then
            PanCitar.Top = Me.ClientRectangle.Height() - PanCitar.Height
        Else
            PanCitar.Top = y
        End If


    End Sub

    Public Function nuevaResolucion(ByVal Imagen As System.Drawing.Image, _
    ByVal resolucion As Integer) As System.Drawing.Image

        ' The scale factor is the target resolution over the image's own; a 96 dpi image at 300
        ' gives 3.125, so 800 x 600 pixels become 2500 x 1875.
        Dim Rx As Double = resolucion / CInt(Imagen.HorizontalResolution)

        ' img is only drawn into and disposed at the end; the returned image is the resized copy
        ' img2, and the caller owns it.
        Using img As New Bitmap(Imagen.Width, _
            Imagen.Height, Imagen.PixelFormat)
            img.SetResolution(resolucion, resolucion)
            Dim img2 As New Bitmap(Imagen, _
            CInt(Imagen.Width * Rx), CInt(Imagen.Height * Rx))
            Using g As Graphics = Graphics.FromImage(img)
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(img2, 0, 0)
            End Using
            ' The resolution set on the copy keeps its physical size equal to the source's when
            ' drawn in units such as inches.
            img2.SetResolution(resolucion, resolucion)
            Return img2
        End Using
    End Function

End Class
