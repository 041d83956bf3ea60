' Loads, changes and saves appointments in the Agenda_citacion table through OleDb and mirrors
' them in the form's DGV grid, where each row stands for one hour. CargarCitas clears the editable
' rows and then places one day's records for a doctor and agenda into the rows that HThoras maps
' their hours to. PasarAestadoNumero and PasarSiguienteEstadoYSalvarEstado change a row's state
' icon and write EstadoFinal back by IDcita. _SalvarCitaBaseDatos updates the record at a date and
' hour, or inserts one and stores the new identity in the grid. Successful writes call
' CalculaOcupacionYcoloreaCeldas, and loading and saving also call CalculaOcupacion20dias;
' apostrophes in names are stored as "~" and turned back on load.
#Region " Imports Statements "
Imports System.Data.OleDb
#End Region

Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

#Region " Variables Miembro "

#End Region

#Region " Funciones y SUBs Públicas "
    ''' <summary>
    ''' Returns False when the grid has no rows or the query fails, and True otherwise; rows must
    ''' already exist for every hour, because this only fills them.
    ''' </summary>
    Public Function CargarCitas(ByVal fechaDate As DateTime, ByVal C_Medico As UInt16, ByVal C_Agenda As UInt16) As Boolean

        If DGV.Rows.Count = 0 Then Return False

        Dim r, i As UInt16
        Dim sql As String
        Dim Conex As OleDbConnection
        Dim cmd As OleDbCommand
        Dim Resul As OleDbDataReader
        Dim dia_semana As String

        ' The weekday name comes from the current culture and gets its first letter capitalised,
        ' e.g. "lunes" becomes "Lunes".
        dia_semana = Format(fechaDate, "dddd")
        dia_semana = UCase(Mid$(dia_semana, 1, 1)) & Mid$(dia_semana, 2)

        'Nombre médico
        LabFecha.Text = NombreMedico & ". " & dia_semana _
                         & ", " & fechaDate.Day _
                         & " de " & Format(fechaDate, "MMMM") _
                         & " de " & fechaDate.Year
        sql = ""
        ' Builds month-day-year for the #...# date literal in the query, e.g. 5 March 2024 gives
        ' "3-5-2024".
        sql = fechaDate.Month & "-" & fechaDate.Day & "-" & fechaDate.Year

        'Limpiar datagrid antes de cargar la agenda
        For r = 0 To DGV.Rows.Count - 1
            ' Read-only rows keep whatever they show; only editable rows are wiped.
            If DGV.Rows(r).ReadOnly = False Then
                For i = 1 To DGV.Columns.Count - 1
                    ' Cells whose EditType is Nothing, such as image cells, are skipped here; the
                    ' three image columns get a transparent icon just below instead.
                    If DGV.Rows(r).Cells(i).EditType Is Nothing Then
                    Else
                        DGV.Rows(r).Cells(i).Value = ""
                        DGV.Rows(r).Cells(i).Style.BackColor() = Color.White
                    End If
                Next
                'Coloreamos los no picables como write-only y ponemos lo demas.
                DGV.Rows(r).Cells("borrar").Value = My.Resources.Transparente16x16
                DGV.Rows(r).Cells("llego").Value = My.Resources.Transparente16x16
                DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
            End If
        Next

        ' Doctor and agenda are unsigned numbers, so they are joined straight into the text; only
        ' the date needs the # delimiters.
        sql = "SELECT * FROM Agenda_citacion WHERE fecha=#" & sql & "# AND C_Medico=" & C_Medico & " AND C_Agenda=" & C_Agenda

        'Rellenamos datagrid
        Conex = New OleDbConnection(pCadenaConexion)
        cmd = New OleDbCommand : cmd.Connection = Conex
        cmd.CommandText = sql
        Conex.Open()

        Try
            ' If the query fails, the grid stays cleared and the connection is closed before the
            ' error is logged.
            Resul = cmd.ExecuteReader
        Catch ex As Exception
            Conex.Close()
            SalvarError(ex, "cargarcitas")
            Return False
        End Try

        Try
        Do While Resul.Read
            'Colocamos los datos de fila por fila

            r = CUShort(HThoras(Resul.Item("hora")))

            DGV.Rows(r).Cells("paciente").Value = Replace$(CStr(Resul.Item("nombre")), "~", "'")
            DGV.Rows(r).Cells("motivoC").Value = "" & Resul.Item("motivoC")
            DGV.Rows(r).Cells("cp").Value = "" & Resul.Item("cp")

            ' Records named "~~" get no delete icon, state or LED, so they keep the transparent
            ' icons set while clearing.
            If Not Resul.Item("nombre") = "~~" Then
                DGV.Rows(r).Cells("borrar").Value = My.Resources.BorrarRojo

                ' An empty or unknown EstadoFinal gets icon 0 and Tag "0"; "NOTA" gets a
                ' transparent icon. The Tag is what PasarSiguienteEstadoYSalvarEstado reads to
                ' pick the next state.
                Select Case "" & Resul.Item("EstadoFinal")
                    Case "1"
                        'Obtenemos el estado FINAL si no hay nada es Normal
                        DGV.Rows(r).Cells("llego").Value = ImageList1.Images(1)
                        DGV.Rows(r).Cells("llego").Tag = "1"
                    Case "2"
                        DGV.Rows(r).Cells("llego").Value = ImageList1.Images(2)
                        DGV.Rows(r).Cells("llego").Tag = "2"
                    Case "3"
                        DGV.Rows(r).Cells("llego").Value = ImageList1.Images(3)
                        DGV.Rows(r).Cells("llego").Tag = "3"
                    Case "4"
                        DGV.Rows(r).Cells("llego").Value = ImageList1.Images(4)
                        DGV.Rows(r).Cells("llego").Tag = "4"
                    Case "NOTA"
                        DGV.Rows(r).Cells("llego").Tag = "NOTA"
                        DGV.Rows(r).Cells("llego").Value = My.Resources.Transparente16x16
                    Case Else
                        DGV.Rows(r).Cells("llego").Value = ImageList1.Images(0)
                        DGV.Rows(r).Cells("llego").Tag = "0"
                End Select

                ' A null ColorLed shows pink with Tag 0; values 1 to 8 pick a colour, and any
                ' other value shows transparent for "NOTA" records or pink otherwise.
                If IsDBNull(Resul.Item("ColorLed")) Then
                    DGV.Rows(r).Cells("ColorLedBtn").Tag = 0
                    DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16rosa
                Else
                    DGV.Rows(r).Cells("ColorLedBtn").Tag = Resul.Item("ColorLed")
                    Select Case Resul.Item("ColorLed")
                        Case 1 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16amarillo
                        Case 2 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16azul
                        Case 3 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16azulFuerte
                        Case 4 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16gris
                        Case 5 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16naranja
                        Case 6 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16rojo
                        Case 7 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16verde
                        Case 8 : DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16violeta
                        Case Else
                            If "" & Resul.Item("EstadoFinal") = "NOTA" Then
                                DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
                            Else
                                DGV.Rows(r).Cells("ColorLedBtn").Value = My.Resources.Led16rosa
                            End If
                    End Select
                End If
            End If
            DGV.Rows(r).Cells("idcita").Value = Resul.Item("IDcita")
            DGV.Rows(r).Cells("telefono").Value = "" & Resul.Item("telefono")
            DGV.Rows(r).Cells("movil").Value = "" & Resul.Item("movil")
            DGV.Rows(r).Cells("estadoFinal").Value = "" & Resul.Item("estadoFinal")
            DGV.Rows(r).Cells("tipoConsulta").Value = "" & Resul.Item("tipoConsulta")
            DGV.Rows(r).Cells("aseguradora").Value = "" & Resul.Item("aseguradora")
            DGV.Rows(r).Cells("notas").Value = "" & Resul.Item("notas")
            DGV.Rows(r).Cells("id_documento").Value = "" & Resul.Item("id_documento")

            'Mira si es una columna extra
            If Not Mid$(CStr(DGV.Rows(r).Cells("hora").Value), 1, 1) = "U" Then
                If ("" & Resul.Item("notas")) <> "" Then
                    DGV.Rows(r).Cells(0).Style.BackColor() = Color.Red
                Else
                    DGV.Rows(r).Cells(0).Style.BackColor() = Color.LightBlue
                End If
            Else
                If ("" & Resul.Item("notas")) <> "" Then
                    DGV.Rows(r).Cells(0).Style.BackColor() = Color.Red
                Else
                    DGV.Rows(r).Cells(0).Style.BackColor() = Color.Yellow
                End If
            End If
        Loop
        Finally
        ' Runs even when a row index from HThoras is out of range, so the reader and the
        ' connection are released.
        Resul.Close()
        Conex.Close()
        End Try

        ' Occupancy is recomputed only after every record has been placed.
        CalculaOcupacionYcoloreaCeldas() : CalculaOcupacion20dias()

        Return True
    End Function

    ''' <summary>
    ''' A numeric state sets the icon from ImageList1 by that index, so it must lie within that
    ''' list; a non-numeric state such as "NOTA" leaves the icon as it is but is still saved.
    ''' Returns True only when exactly one record changed.
    ''' </summary>
    Public Function PasarAestadoNumero(ByVal numero As String, ByVal CeldaImg As DataGridViewImageCell, ByVal IDcita As Long)
        MVcursor(Me, Cursors.WaitCursor)

        If IsNumeric(numero) Then
            Dim n As Integer = CInt(numero)
            CeldaImg.Value = ImageList1.Images(n)
            CeldaImg.Tag = n
        End If

        'Coloca el estado en la rejilla en los datos ocultos
        DGV.Rows(CeldaImg.RowIndex).Cells("EstadoFinal").Value = numero

        'Salva el estado
        Dim sql As String
        ' The state goes in as a parameter; IDcita is a Long and is joined into the text.
        sql = "UPDATE Agenda_citacion SET EstadoFinal=? WHERE IDcita=" & IDcita


        Dim Conex As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand : cmd.Connection = Conex
        Dim n2 As Integer = 0

        cmd.CommandText = sql : cmd.Parameters.AddWithValue("@EstadoFinal", numero.ToString) : Conex.Open()
        Try
            ' If execution throws, n2 stays 0, so the method falls through to False; the wait
            ' cursor is restored on both paths.
            n2 = CInt(cmd.ExecuteNonQuery()) : Conex.Close()
        Catch ex As Exception
            Conex.Close()
            SalvarError(ex, "PasaAestadoNumero")
        End Try


        If n2 = 1 Then
            CalculaOcupacionYcoloreaCeldas()

            MVcursor(Me, Cursors.Default)
            Return True

        End If

        MVcursor(Me, Cursors.Default)
        Return False
    End Function

    ''' <summary>
    ''' Cycles 0→1→2→3→4→0. A Tag of "NOTA" or text gives Val 0, so it moves to 1.
    ''' </summary>
    Public Function PasarSiguienteEstadoYSalvarEstado(ByVal CeldaImg As DataGridViewImageCell, ByVal IDcita As Long) As Boolean

        Select Case Val(CeldaImg.Tag)
            Case 0 : CeldaImg.Value = ImageList1.Images(1) : CeldaImg.Tag = "1"
            Case 1 : CeldaImg.Value = ImageList1.Images(2) : CeldaImg.Tag = "2"
            Case 2 : CeldaImg.Value = ImageList1.Images(3) : CeldaImg.Tag = "3"
            Case 3 : CeldaImg.Value = ImageList1.Images(4) : CeldaImg.Tag = "4"
            Case Else : CeldaImg.Value = ImageList1.Images(0) : CeldaImg.Tag = "0"
        End Select

        'Coloca el estado en la rejilla en los datos ocultos
        DGV.Rows(CeldaImg.RowIndex).Cells("EstadoFinal").Value = CeldaImg.Tag


        'Salva el estado
        Dim sql As String
        ' Here the Tag is always one of "0" to "4", so the quoted literal only ever holds a single
        ' digit.
        sql = "UPDATE Agenda_citacion SET EstadoFinal='" & CeldaImg.Tag & "' WHERE IDcita=" & IDcita


        Dim Conex As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand : cmd.Connection = Conex
        Dim n As Integer = 0

        cmd.CommandText = sql : Conex.Open()
        Try
            n = CInt(cmd.ExecuteNonQuery()) : Conex.Close()
        Catch ex As Exception
            Conex.Close()
            SalvarError(ex, "PasarSiguienteEstado")
            Return False
        End Try


        ' True only when exactly one record was updated; no record with this IDcita gives 0 and
        ' False, while the grid keeps the new icon.
        If n = 1 Then
            CalculaOcupacionYcoloreaCeldas()

            Return True
        End If

        Return False

    End Function
#End Region

#Region " Funciones y SUBs Privadas "
    '--------------------------
    Private Sub SetProximoPaciente(ByVal cp As String)

        ' Writes cp to Agenda_setup for the form's own C_Medico and C_Agenda, not for values
        ' passed in.
        Dim sql As String
        sql = "UPDATE Agenda_setup SET cp=? WHERE c_medico=" & C_Medico & " AND c_agenda=" & C_Agenda

        Dim conex As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand : cmd.Connection = conex

        cmd.CommandText = sql : cmd.Parameters.AddWithValue("@cp", cp) : conex.Open()
        Dim n As Integer = 0
        Try
            n = CInt(cmd.ExecuteNonQuery()) : conex.Close()
        Catch ex As Exception
            conex.Close()
            SalvarError(ex, "SetProximoPaciente")
            Exit Sub
        End Try


        ' Any count other than one, such as no setup record for this doctor and agenda, shows a
        ' message; a failed query was already logged above.
        If n <> 1 Then
            MsgBox("Error Proximo Paciente")
        End If
    End Sub

    ' Salve en la basedatos
    Public Function _SalvarCitaBaseDatos( _
        ByVal fechaDate As DateTime, _
        ByVal hora As String, _
        ByVal cp As Long, _
        ByVal id_documento As Long, _
        ByVal C_Medico As UInt16, _
        ByVal C_Agenda As UInt16, _
        ByVal Nombre As String, _
        ByVal MotivoC As String, _
        ByVal EstadoFinal As String, _
        ByVal ColorLed As Integer, _
        ByVal telefono As String, _
        ByVal movil As String, _
        ByVal TipoConsulta As String, _
        ByVal Aseguradora As String, _
        ByVal Notas As String _
      ) As Boolean


        ' Lengths are checked against the column limits (50 for Nombre, 25 for MotivoC) before
        ' anything is changed or opened.
        If Nombre.Length > 50 Then 'Longitud legal del Campo Nombre
            Beep()
            MsgBox(My.Resources.Idioma.LongitudPaciente, MsgBoxStyle.Critical)
            Return False
        End If

        If MotivoC.Length > 25 Then
            Beep()
            MsgBox(My.Resources.Idioma.LongitudMotivo, MsgBoxStyle.Critical)
            Return False
        End If


        ' Names of one or two characters keep their apostrophes here, and these become "~" further
        ' down; e.g. "O'" is stored as "O~" while "Sr'a" becomes "Sr a".
        If Nombre.Length > 2 Then
            'Soporte para nombres del tipo "Sr'a"
            Nombre = Nombre.Replace("'", " ")
        End If

        MotivoC = MotivoC.Replace("'", " ")


        Dim sql As String = "", r As Integer

        '//Comprobamos si existe en la base de datos

        sql = fechaDate.Month & "-" & fechaDate.Day & "-" & fechaDate.Year
        ' Finds any existing appointment at this date and hour for this doctor and agenda; the
        ' hour is passed as a parameter.
        sql = "SELECT * FROM Agenda_citacion WHERE fecha=#" _
               & sql & "# AND hora=?" _
               & " AND C_Medico=" & C_Medico & " AND C_Agenda=" & C_Agenda


        Dim Conex As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand : cmd.Connection = Conex
        Dim Resul As OleDbDataReader

        cmd.CommandText = sql : cmd.Parameters.AddWithValue("@hora", "" & hora) : Conex.Open()

        Try
            Resul = cmd.ExecuteReader()
        Catch ex As Exception
            Conex.Close()
            SalvarError(ex, "_SalvarCitaBaseDatos1")
            Return False
        End Try

        'Graba para futuro uso y luego lo reemplazamos con ata para grabarlo datos utiles
        Nombre = Replace$(Trim$(Nombre), "'", "~")

        Dim ID_CITA As Long, n As UInt16

        ' Only the first matching record is used; its IDcita drives the update, and if nothing
        ' matches a new record is inserted.
        If Resul.HasRows Then
            'Si existe hacemos un update
            Resul.Read() : ID_CITA = CLng(Resul.Item("IDcita")) : Resul.Close()

            ' OleDb parameters are positional, so they must be added in the order of the ? marks:
            ' hora, Nombre, MotivoC, telefono, movil, EstadoFinal, tipoConsulta, Aseguradora,
            ' notas.
            sql = "UPDATE Agenda_citacion SET fecha= #" & fechaDate.Month & "-" & fechaDate.Day & "-" & fechaDate.Year & _
                  "#,hora=?,cp=" & cp & ",id_documento=" & id_documento & ",C_Medico=" & C_Medico & _
                  ",C_Agenda=" & C_Agenda & _
                  ",Nombre=?,MotivoC=?, colorLed=" & ColorLed & _
                  ", telefono=?, movil=?, EstadoFinal=?" & _
                  ", tipoConsulta=?, Aseguradora=?" & _
                  ", notas=?  WHERE IdCita=" & ID_CITA

            ' Reuses the open connection; the reader was closed just above so that this command
            ' can run on it.
            cmd = New OleDbCommand(sql, Conex)
            cmd.Parameters.AddWithValue("@hora", "" & hora)
            cmd.Parameters.AddWithValue("@Nombre", Nombre)
            cmd.Parameters.AddWithValue("@MotivoC", Trim(MotivoC))
            cmd.Parameters.AddWithValue("@telefono", Trim$(telefono))
            cmd.Parameters.AddWithValue("@movil", Trim$(movil))
            cmd.Parameters.AddWithValue("@EstadoFinal", "" & EstadoFinal)
            cmd.Parameters.AddWithValue("@tipoConsulta", Trim(TipoConsulta))
            cmd.Parameters.AddWithValue("@Aseguradora", Trim$(Aseguradora))
            cmd.Parameters.AddWithValue("@notas", Trim$(Notas))
            Try
                n = CUShort(cmd.ExecuteNonQuery()) : Conex.Close()
            Catch ex As Exception
                Conex.Close()
                SalvarError(ex, "_SalvarCitaBaseDatos2: " & sql)
                Return False
            End Try

        Else
            'En caso de que no exista hacemos un insert
            Resul.Close()

            'Le damos el color por defecto
            If IsNothing(ColorLed) Then ColorLed = 0

            ' New records get final set to 0. The ? marks take hora, Nombre, EstadoFinal,
            ' Telefono, movil, MotivoC, TipoConsulta, Aseguradora and Notas, in the order the
            ' parameters are added below.
            sql = "INSERT INTO Agenda_citacion(fecha,hora,cp,Id_documento,C_Medico,C_Agenda,Nombre,EstadoFinal,final,ColorLed,Telefono,movil," & _
                  "MotivoC,TipoConsulta,Aseguradora,Notas) VALUES (#" & _
                    fechaDate.Month & "-" & fechaDate.Day & "-" & fechaDate.Year & "#,?," & cp & "," & id_documento & "," & _
                    C_Medico & "," & C_Agenda & ",?,?,0," & ColorLed & ",?,?,?,?,?,?);"

            sql = Replace$(sql, vbCrLf, " ")

            cmd = New OleDbCommand(sql, Conex)
            cmd.Parameters.AddWithValue("@hora", "" & hora)
            cmd.Parameters.AddWithValue("@Nombre", Nombre)
            cmd.Parameters.AddWithValue("@EstadoFinal", "" & EstadoFinal)
            cmd.Parameters.AddWithValue("@Telefono", "" & telefono)
            cmd.Parameters.AddWithValue("@movil", "" & movil)
            cmd.Parameters.AddWithValue("@MotivoC", Trim(MotivoC))
            cmd.Parameters.AddWithValue("@TipoConsulta", "" & TipoConsulta)
            cmd.Parameters.AddWithValue("@Aseguradora", "" & Aseguradora)
            cmd.Parameters.AddWithValue("@Notas", "" & Notas)
            ' On insert only, each parameter is turned into a string with CRLF replaced by a
            ' space, e.g. notes "a" CRLF "b" become "a b"; the update path keeps line breaks.
            For Each param As OleDbParameter In cmd.Parameters
                param.Value = CStr(param.Value).Replace(vbCrLf, " ")
            Next
            Try
                n = CUShort(cmd.ExecuteNonQuery())
            Catch ex As Exception
                Conex.Close()
                MsgBox(ex.Message)
                SalvarError(ex, "_SalvarCitaBaseDatos3: " & sql)
                Return False
            End Try

            Dim NewID As Long = 0
            If n = 1 Then
                ' @@IDENTITY runs on the same open connection as the insert, so it returns the
                ' autonumber just created.
                cmd = New OleDbCommand("SELECT @@IDENTITY;", Conex)
                Try
                    NewID = CLng(cmd.ExecuteScalar) : Conex.Close()
                Catch ex As Exception
                    Conex.Close() : MsgBox(ex.Message)
                    SalvarError(ex, "SELECT @@IDENTITY")
                    Return False
                End Try
            End If

            'Salva el IDcita por si queremos modificar los datos de la cita
            If NewID > 0 Then
                ' Looks for the grid row whose hora equals the saved hour and stores the new ID
                ' there, so a later save of that row can find the record by IDcita; if no row
                ' matches, the ID goes into a new row that is not in the grid.
                Dim dgvR As New DataGridViewRow
                For r = 0 To DGV.Rows.Count - 1
                    If DGV.Rows(r).Cells("hora").Value = hora Then
                        dgvR = DGV.Rows(r) : Exit For
                    End If
                Next
                dgvR.Cells("idCita").Value = NewID
            End If
        End If

        ' Reached after both an update and an insert, so occupancy reflects the saved appointment.
        CalculaOcupacionYcoloreaCeldas() : CalculaOcupacion20dias()
        Return True
    End Function

#End Region

End Class
