' Runs the main MDI window's specialty toolbar buttons, its maintenance menu items and the license
' check done when the window first appears. Most specialty buttons follow one pattern: when
' mdiPaciente.CP evaluates to 0 they store a tag in VentanaLLamante and click the search button,
' and otherwise they open that specialty's window for the current CP. RepararRegistro cleans one
' patient's antecedentes text and writes it back in timed steps paced by retardo. MDI_Shown
' chooses between trial countdown and registered status, and the specialty generator creates a
' pair of tables for each new specialty.
Imports System.IO
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the patient's antecedentes, drops disallowed characters, collapses runs of spaces,
    ''' then blanks the field, writes the cleaned text back and logs the patient number. For example
    ''' "O'Brien [x]" becomes "OBrien x", with three beeps for the apostrophe and both brackets.
    ''' </summary>
    Private Sub RepararRegistro()
        Dim Indice As String
        Indice = InputBox("Introduzca el Nº de paciente:")
        ' Cancel or empty input stops here, and non-numeric text stops silently, so the CDbl calls
        ' below only ever see numeric text.
        If Indice = "" Then Exit Sub
        If Not (IsNumeric(Indice)) Then Exit Sub

        Dim NoPretendida As String = ""
        Dim VietnamVeterano As String

        ' The nine seconds match the three retardo(3000) pauses further down.
        MsgBox("Este proceso va a tardar 9 segundos. Pulse Aceptar", MsgBoxStyle.OkOnly)

        Dim CONEXION1 As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim COMANDO1 As New System.Data.OleDb.OleDbCommand
        COMANDO1.Connection = CONEXION1
        ' OleDb matches ? placeholders by position, not by name, so "@CP" is only a label and
        ' parameter order is what counts.
        COMANDO1.CommandText = "SELECT * FROM paciente WHERE  CP = ?;"
        COMANDO1.Parameters.AddWithValue("@CP", CDbl(Indice))

        Dim DataReader1 As OleDbDataReader = Nothing
        Try
        CONEXION1.Open()
        DataReader1 = COMANDO1.ExecuteReader
        ' Closes and reports when no row matches, and the Finally block below closes again.
        If Not DataReader1.HasRows Then
            DataReader1.Close()
            CONEXION1.Close()
            MsgBox("No se encuentra")
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Only the first matching row's text is cleaned, but the later UPDATEs write to every
            ' row with this CP.
            DataReader1.Read()
            ' Concatenating with "" turns a DBNull memo into an empty string, so the loop then
            ' runs zero times.
            VietnamVeterano = "" & DataReader1("antecedentes")
            NoPretendida = ""
            ' Mid is 1-based while Char.IsLetter takes a 0-based index, which is why the check
            ' below uses i - 1.
            For i As Integer = 1 To VietnamVeterano.Length
                Dim Codigo As Int32 = Asc(Mid(VietnamVeterano, i, 1))

                ' Kept outright: tab, LF, CR, space, codes 33 to 38 and 40 to 46. Code 39 and 47
                ' fall to the next branch and are dropped.
                If Codigo = 9 _
                    Or Codigo = 10 _
                    Or Codigo = 13 _
                    Or Codigo = 32 _
                    Or (Codigo >= 33 And Codigo <= 38) _
                    Or (Codigo >= 40 And Codigo <= 46) Then
                    NoPretendida = NoPretendida & Mid(VietnamVeterano, i, 1)
                ElseIf Codigo < 48 Then 'signos
                    Beep()
                ElseIf Codigo > 122 And Not Char.IsLetter(VietnamVeterano, i - 1) Then
                    Beep()
                ElseIf Codigo = 91 Then
                    Beep()
                ElseIf Codigo = 92 Then
                    Beep()
                ElseIf Codigo = 93 Then
                    Beep()
                ElseIf Codigo = 94 Then
                    Beep()
                ElseIf Codigo = 95 Then
                    Beep()
                ElseIf Codigo = 96 Then
                    Beep()
                Else
                    NoPretendida = NoPretendida & Mid(VietnamVeterano, i, 1)
                End If
            Next
            ' Each pass turns a run of n spaces into ceil(n/2), so six passes reduce any run of up
            ' to 64 spaces to one. For example, 5 spaces become 3, then 2, then 1. Tabs are not
            ' touched.
            NoPretendida = NoPretendida.Replace("  ", " ")
            NoPretendida = NoPretendida.Replace("  ", " ")
            NoPretendida = NoPretendida.Replace("  ", " ")
            NoPretendida = NoPretendida.Replace("  ", " ")
            NoPretendida = NoPretendida.Replace("  ", " ")
            NoPretendida = NoPretendida.Replace("  ", " ")
            ' Reader and connection are closed so the same connection object can be reopened for
            ' each UPDATE.
            DataReader1.Close()
            CONEXION1.Close()
            retardo(3000)

            ' This command still carries the single CP parameter added earlier, which fills its
            ' only placeholder.
            COMANDO1.CommandText = "UPDATE paciente SET antecedentes='' WHERE CP = ?;"
            CONEXION1.Open()
            COMANDO1.ExecuteNonQuery()
            CONEXION1.Close()
            retardo(3000)
            COMANDO1.CommandText = "UPDATE paciente SET antecedentes=? WHERE CP = ?;"
            ' Clear is needed because the new statement has two placeholders. The text must be
            ' added before CP to match their order.
            COMANDO1.Parameters.Clear()
            ' LongVarWChar passes the cleaned text as a long Unicode value for the memo column.
            COMANDO1.Parameters.Add("@antecedentes", OleDbType.LongVarWChar).Value = NoPretendida
            COMANDO1.Parameters.AddWithValue("@CP", CDbl(Indice))
            CONEXION1.Open()
            COMANDO1.ExecuteNonQuery()
            CONEXION1.Close()
            retardo(3000)

            Try
                Dim RUTA1 As String
                ' Without a configured server path the log goes beside the executable. A
                ' configured path is concatenated as is, so it needs its own trailing separator.
                If pRutaServidor = "" Then
                    RUTA1 = Application.StartupPath.ToString + "\"
                Else
                    RUTA1 = pRutaServidor
                End If

                Dim objsw As System.IO.StreamWriter
                ' True opens in append mode, so each repair adds a line instead of overwriting the
                ' log.
                objsw = New System.IO.StreamWriter(RUTA1 + "Reparados.txt", True)
                objsw.WriteLine(Now.ToShortDateString & ": " & Indice.ToString)
                objsw.Close()
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            End Try

            Me.Cursor = Cursors.Default
            MsgBox("Corregido OK")
        End If
        Finally
            ' Runs on every exit path. Closing an OleDbConnection that is already closed does not
            ' raise an error.
            If DataReader1 IsNot Nothing AndAlso Not DataReader1.IsClosed Then DataReader1.Close()
            CONEXION1.Close()
        End Try
    End Sub
    Private Sub RepararRegistroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RepararRegistro()
    End Sub

    ''' <summary>
    ''' Busy-waits until Now passes a deadline, calling DoEvents so the window keeps repainting and
    ''' can still handle events, including other clicks, during the pause. Always returns True.
    ''' </summary>
    Private Function retardo(ByVal milisegundos As Long) As Boolean
        Dim size As New TimeSpan(0, 0, 0, 0, milisegundos)
        Dim mm As DateTime
        mm = Now
        mm = mm.Add(size)
        While Now < mm
            Application.DoEvents()
        End While
        Return True
    End Function

    ''' <summary>
    ''' Restores and raises the messaging window's default instance; any exception is ignored.
    ''' </summary>
    Private Sub MenMensajeria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenMensajeria.Click
        Try
            FrmUDP.WindowState = FormWindowState.Normal
            FrmUDP.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Without a patient, the images window is recorded as the caller and a search starts. With a
    ''' patient, the default FrmImagenes instance is shown once with side "" and every table.
    ''' </summary>
    Private Sub ToolStripButtonImagenes1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            VentanaLLamante = "FrmImagenes"
            ToolStripButtonBuscar.PerformClick()
            Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)

        FrmImagenesI = Nothing
        FrmImagenesI = FrmImagenes
        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = mdiPaciente.CP
        FrmImagenesI.NombrPaciente = mdiPaciente.Nombre
        FrmImagenesI.TABLA = "TODAS"
        FrmImagenesI.TablaDescripcion = "TODAS"
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()

        MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Opens two separate new image windows for the same patient, one with Lado "I" and one with
    ''' Lado "D". Each is configured independently.
    ''' </summary>
    Private Sub ToolStripButtonFotosDos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            VentanaLLamante = "FrmPaciente"
            ToolStripButtonBuscar.PerformClick()
            Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)

        FrmImagenesI = Nothing
        FrmImagenesI = New FrmImagenes
        FrmImagenesI.Lado = "I"
        FrmImagenesI.CP = mdiPaciente.CP
        FrmImagenesI.TABLA = "TODAS"
        FrmImagenesI.NombrPaciente = mdiPaciente.Nombre
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()

        FrmImagenesD = Nothing
        FrmImagenesD = New FrmImagenes
        FrmImagenesD.Lado = "D"
        FrmImagenesD.CP = mdiPaciente.CP
        FrmImagenesD.TABLA = "TODAS"
        FrmImagenesD.NombrPaciente = mdiPaciente.Nombre
        FrmImagenesD.Show()
        FrmImagenesD.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Lists every drive's name and numeric DriveType. Label, format and sizes are added only for
    ''' ready drives, and only those end with a line break.
    ''' </summary>
    Private Sub PpppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim di As System.IO.DriveInfo()

        di = System.IO.DriveInfo.GetDrives()
        Dim d As System.IO.DriveInfo
        Dim Salida As String = ""
        For Each d In di
            Salida = Salida & " / " & d.Name
            Salida = Salida & " / " & CInt(d.DriveType)
            If d.IsReady Then
                Salida = Salida & " / " & d.VolumeLabel
                Salida = Salida & " / " & d.DriveFormat
                Salida = Salida & " / " & d.AvailableFreeSpace
                Salida = Salida & " / " & d.TotalFreeSpace
                Salida = Salida & " / " & d.TotalSize

                Salida = Salida & vbNewLine
            End If
        Next d

        MsgBox(Salida)
    End Sub

    Private Sub CodigoUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(pConfiguracion.CodigoOperario)
    End Sub

    Private Sub BorrarCitasAgendaAntiguasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarCitasAgendaAntiguasToolStripMenuItem.Click
        FrmAgendaBorrar.ShowDialog()
    End Sub

    Private Sub BorrarBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarBaseDeDatosToolStripMenuItem.Click
        FrmBorradoBD.Show()
    End Sub


    ''' <summary>
    ''' Disposing the default instance and then using it again makes VB create a fresh form, so the
    ''' list is rebuilt for the current CP. DoEvents lets the disposal's pending messages run first.
    ''' </summary>
    Private Sub ToolStripButtonPsiquiatria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPsiquiatria.Click
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            VentanaLLamante = "psiquiatria"
            ToolStripButtonBuscar.PerformClick()
        Else
            FrmPsiquiatria_ListaConsultas.Dispose()
            Application.DoEvents()
            FrmPsiquiatria_ListaConsultas.MdiParent = Me
            FrmPsiquiatria_ListaConsultas.CP = mdiPaciente.CP
            FrmPsiquiatria_ListaConsultas.Show()
            FrmPsiquiatria_ListaConsultas.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same dispose-and-recreate pattern as the psychiatry button, with the tag "ecografia".
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonEcografia.Click
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            VentanaLLamante = "ecografia"
            ToolStripButtonBuscar.PerformClick()
        Else
            FrmEcografia_ListaConsultas.Dispose()
            Application.DoEvents()
            FrmEcografia_ListaConsultas.MdiParent = Me
            FrmEcografia_ListaConsultas.CP = mdiPaciente.CP
            FrmEcografia_ListaConsultas.Show()
            FrmEcografia_ListaConsultas.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern again, with the tag "radiologia".
    ''' </summary>
    Private Sub ToolStripButtonRadigografia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRadiografia.Click
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            VentanaLLamante = "radiologia"
            ToolStripButtonBuscar.PerformClick()
        Else
            FrmRadilogia_ListaConsultas.Dispose()
            Application.DoEvents()
            FrmRadilogia_ListaConsultas.MdiParent = Me
            FrmRadilogia_ListaConsultas.CP = mdiPaciente.CP
            FrmRadilogia_ListaConsultas.Show()
            FrmRadilogia_ListaConsultas.BringToFront()
        End If
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmAsociados.Show()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        FrmWebBrowser.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other specialty buttons, this sets the window title to "Asociados" before
    ''' searching, and opens its form modally, so the cursor is reset only after the dialog closes.
    ''' </summary>
    Private Sub ToolStripButtonAsociados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAsociados.Click
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "Asociados"
            VentanaLLamante = "Asociados"
            ToolStripButtonBuscar.PerformClick()
        Else
            MVcursor(Me, Cursors.WaitCursor)
            FrmAsociados.Dispose()
            FrmAsociados.cp = mdiPaciente.CP
            FrmAsociados.ID = 0
            FrmAsociados.Tabla = ""
            FrmAsociados.ShowDialog()
            MVcursor(Me, Cursors.Default)
        End If
    End Sub

    ''' <summary>
    ''' Read-only patient grid: adding and editing are off and cp is locked. Width keys are
    ''' lower-case column names.
    ''' </summary>
    Private Sub PacientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PacientesToolStripMenuItem.Click
        Dim Anchos As Hashtable
        Dim MiVista As New FrmVistaH
        MiVista.Titulo = "Pacientes"
        MiVista.SqlString = "SELECT cp, Nombre, Telefono, FechaN, Direccion, Cpostal, Localidad, Provincia, Aseguradora FROM paciente"
        MiVista.NombreTabla = "paciente"
        MiVista.CampoClave = "cp"
        MiVista.CamposOcultos = ""
        Anchos = New Hashtable
        Anchos.Add("nombre", 300)
        Anchos.Add("cp", 50)
        MiVista.AnchosColumnas = Anchos
        MiVista.CamposOcultos = ""
        MiVista.CamposBloqueados = "cp"
        MiVista.PermitirAñadir = False
        MiVista.PermitirModificar = False
        MiVista.MdiParent = Me
        MiVista.TextoAbuscar = ""
        MiVista.Show()
    End Sub

    ''' <summary>
    ''' Lists appointments, leaving out rows whose nombre is '~~' and hiding idcita. The date panel
    ''' filters on fecha from one month before today up to today.
    ''' </summary>
    Private Sub AgendaCitasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgendaCitasToolStripMenuItem.Click
        Dim Anchos As Hashtable
        Dim MiVista As New FrmVistaH
        MiVista.Titulo = "Citas"
        MiVista.SqlString = "SELECT idcita, Fecha, Hora, Nombre,MotivoC,Aseguradora FROM agenda_citacion WHERE nombre <> '~~' "
        MiVista.NombreTabla = "agenda_citacion"
        MiVista.CampoClave = "idcita"
        MiVista.CamposOcultos = ""
        Anchos = New Hashtable
        Anchos.Add("nombre", 300)
        Anchos.Add("motivoc", 200)
        Anchos.Add("hora", 50)
        MiVista.AnchosColumnas = Anchos
        MiVista.CamposOcultos = "idcita"
        MiVista.CamposBloqueados = ""
        MiVista.PanelFechasVisibles = True
        MiVista.CampoFecha = "fecha"
        MiVista.FechaDesde = DateAdd(DateInterval.Month, -1, Now).ToShortDateString
        MiVista.FechaHasta = Now.ToShortDateString
        MiVista.PermitirAñadir = False
        MiVista.PermitirModificar = False
        MiVista.MdiParent = Me
        MiVista.TextoAbuscar = ""
        MiVista.Show()
    End Sub

    ''' <summary>
    ''' Opens the PDF manual through its file association. If that fails, the error is shown,
    ''' followed by a hint about the About window.
    ''' </summary>
    Private Sub ManualUsuarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualUsuarioToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\MyConsulta.pdf")
        Catch exc As Exception
            MsgBox(exc.Message)
            MsgBox("Busca el manual a travez de la ventana Acerca de...", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub ToolStripButtonMedicinaGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMedicinaGeneral.Click
    End Sub

    ''' <summary>
    ''' First applies any custom name stored for the general medicine button. Then it checks the
    ''' license: a 40-day trial with warnings after day 30, unless the decrypted secondary key
    ''' equals the stored CIF.
    ''' </summary>
    Private Sub MDI_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not pConfiguracion.VerticalClave("NOMBRE DADO BOTON MEDICINA GENERAL", "") = "" Then
            ToolStripButtonMedicinaGeneral.Text = pConfiguracion.VerticalClave("NOMBRE DADO BOTON MEDICINA GENERAL", "?")
            ToolStripButtonMedicinaGeneral.ToolTipText = ToolStripButtonMedicinaGeneral.Text
        End If

        Dim r As New claseRegistro
        r.DiasCaducidad = 40
        r.DiasAviso = 30

        Dim CIF As String
        Dim Indice As String
        Dim Juan As String
        Dim Caducidad As Long
        CIF = pConfiguracion.VerticalClave("CIF", "")
        Indice = pConfiguracion.VerticalClave("CLAVE PRIMARIA", "?")
        ' No usable primary key. Without a CIF the initial-data dialog must succeed or the program
        ' ends.
        If Indice = "" Or Indice = "?" Then
            If (CIF.Trim = "") Then
Repite:         FrmDatosIniciales.ShowDialog()
                If FrmDatosIniciales.SelecionOK Then
                    ' The start stamp is yesterday's date and time as ddMMyyyyHHmmss, encrypted
                    ' and saved hidden as CLAVE PRIMARIA.
                    Dim FECHAI As String = Format(DateAdd(DateInterval.Day, -1, Now), "ddMMyyyyHHmmss")
                    Dim CADENA As String
                    CADENA = r.Encriptar(FECHAI)
                    pConfiguracion.VerticalSet("CLAVE PRIMARIA", "_OCULTO") = CADENA
                    Indice = CADENA
                    ' The configuration is reloaded so the CIF entered in the dialog is read back.
                    pConfiguracion = New ClaseSetup
                    CIF = pConfiguracion.VerticalClave("CIF", "") ' el CIF recién dado, contra el que se comprueba la licencia
                Else
                    MsgBox(My.Resources.Idioma.NoPuedeContinuarSinDatosTitular, MsgBoxStyle.Critical)
                    End
                End If
            Else
                ' A CIF exists but there is no primary key. Unless CLAVE INICIAL reads as empty,
                ' that row is deleted and the dialog is shown again through Repite. Only an empty
                ' value reaches the license error and exit.
                If Not pConfiguracion.VerticalClave("CLAVE INICIAL", "?") = "" Then
                    Dim cmd100 As New OleDbCommand("DELETE FROM confi_vertical WHERE clave='CLAVE INICIAL';", pConexion)
                    ' This relies on pConexion already being open, since ExecuteNonQuery needs an
                    ' open connection.
                    cmd100.ExecuteNonQuery()
                    GoTo Repite
                End If


                MsgBox(My.Resources.Idioma.ErrorLicenciaUso, MsgBoxStyle.Critical)
                End
            End If
        End If
        Juan = pConfiguracion.VerticalClave("CLAVE SECUNDARIA", "?")
        Juan = r.Desencriptar(Juan)
        ' A secondary key that decrypts to the CIF marks the copy as registered. Otherwise the
        ' days elapsed since the decrypted start stamp drive the trial.
        If Not Juan = CIF Then 'Casual
            Indice = r.Desencriptar(Indice)
            Caducidad = r.DiasTrascurridosDesdeFecha(Indice)
            RegistradoOK = False
            ' With 30 and 40, 35 days shows "5 days left", 40 or more ends the program after the
            ' registration dialog, and 30 or fewer shows nothing.
            If Caducidad > r.DiasAviso Then
                If Caducidad >= r.DiasCaducidad Then

                    MsgBox(My.Resources.Idioma.PeriodoPruebasFinalizadoDebeAdquirir, MsgBoxStyle.Critical)

                    FrmRegistro.valorAcodificar = CIF
                    FrmRegistro.ShowDialog()
                    End
                Else
                    MsgBox(My.Resources.Idioma.Quedan & " " & r.DiasCaducidad - Caducidad & " " & My.Resources.Idioma.DiasFinalicePeriodoPruebas & ".", MsgBoxStyle.Information)
                End If
            End If
        Else
            RegistradoOK = True
        End If
        ' The status label shows "OK" when registered, or else the elapsed day count.
        If RegistradoOK Then
            ToolStripStatusLabDias.Text = "OK"
        Else
            ToolStripStatusLabDias.Text = Caducidad
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen colour as its ARGB integer in decimal text, whatever the dialog result.
    ''' Clipboard errors are ignored.
    ''' </summary>
    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        ColorDialog1.ShowDialog()
        Try
            Clipboard.Clear()
            Clipboard.SetText(ColorDialog1.Color.ToArgb.ToString)
            MsgBox("color el en portapapeles en formato numerico")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recreates the registration form and gives it the CIF as the value to encode, shown
    ''' modelessly.
    ''' </summary>
    Private Sub ActivaciónDelProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivaciónDelProgramaToolStripMenuItem.Click
        FrmRegistro.Dispose()
        FrmRegistro.valorAcodificar = pConfiguracion.VerticalClave("CIF", "?")
        FrmRegistro.Show()
    End Sub

    Private Sub ConfiguraciónLocalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionLocalToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Opens only with Shift held and when the InputBox answer equals the fixed text. The panel
    ''' gets the CIF prefilled.
    ''' </summary>
    Private Sub PanelTécnicoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelTécnicoToolStripMenuItem.Click
        If My.Computer.Keyboard.ShiftKeyDown Then

            If InputBox("boniato%") = "CLAVE_TECNICO" Then
                FrmPanelTecnico.Show()
                FrmPanelTecnico.TexAencriptar.Text = pConfiguracion.VerticalClave("CIF", "?")
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmDatosIniciales.Show()
    End Sub

    ''' <summary>
    ''' Records when the press started and which button was pressed, so MouseUp can measure how long
    ''' it was held.
    ''' </summary>
    Private Sub ToolStripButtonMedicinaGeneral_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButtonMedicinaGeneral.MouseDown
        start_time = Now()
        ElBoton1Sg = CType(sender, ToolStripButton)
    End Sub
    ''' <summary>
    ''' Same dispose-and-recreate pattern as the other specialty lists.
    ''' </summary>
    Public Sub CargarVentanaMedicinaGeneral()
        FrmMedicinaG_ListaConsulta.Dispose()
        Application.DoEvents()
        FrmMedicinaG_ListaConsulta.MdiParent = Me
        FrmMedicinaG_ListaConsulta.CP = mdiPaciente.CP
        FrmMedicinaG_ListaConsulta.Show()
        FrmMedicinaG_ListaConsulta.BringToFront()
    End Sub
    Private Sub ToolStripButtonMedicinaGeneral_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButtonMedicinaGeneral.MouseUp
        ' A MouseUp with no recorded MouseDown is ignored.
        If IsNothing(ElBoton1Sg) Then Exit Sub

        stop_time = Now()
        ElBoton1Sg = Nothing
        elapsed_time = stop_time.Subtract(start_time)
        ' Held more than one second (e.g. 1.2 s), it hides the list and search windows and asks
        ' for a new button name. A non-empty answer is saved to the configuration and shown on the
        ' button.
        If elapsed_time.TotalMilliseconds > 1000 Then
            FrmMedicinaG_ListaConsulta.Visible = False
            FrmBuscarPacientes.Visible = False
            Dim miNombre As String = ""
            miNombre = InputBox(My.Resources.Idioma.QueNombreDeseaDarEspecialidad)
            If Not miNombre = "" Then
                pConfiguracion.VerticalSet("NOMBRE DADO BOTON MEDICINA GENERAL", "") = miNombre
                ToolStripButtonMedicinaGeneral.Text = miNombre
            End If
        Else
            If Val(mdiPaciente.CP) = 0 Then
                Text = "MyConsulta"
                VentanaLLamante = "medicinag"
                ToolStripButtonBuscar.PerformClick()
            Else
                CargarVentanaMedicinaGeneral()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a non-empty name, creates ESP_&lt;name&gt; and EVO_&lt;name&gt;_EVOLUCION, linked by
    ''' Id_&lt;name&gt;, and stores the colour under "COLOR FONDO " plus the upper-case name. For
    ''' example, "Piel" gives ESP_Piel, EVO_Piel_EVOLUCION and COLOR FONDO PIEL.
    ''' </summary>
    Private Sub GeneradorDeEspecialidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneradorDeEspecialidadesToolStripMenuItem.Click
        FrmEspecialidadNueva.Dispose()
        FrmEspecialidadNueva.ShowDialog()
        Dim cmdW As OleDbCommand
        Dim SQLstring1 As String
        If Not FrmEspecialidadNueva.Especialidad = "" Then
            Dim miNombre As String = FrmEspecialidadNueva.Especialidad
            Dim miColor As Color = FrmEspecialidadNueva.ColorFondo

            ' Brackets would end the quoted table and column identifiers built below, so such
            ' names are refused.
            If miNombre.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
                MsgBox("El nombre de la especialidad no puede contener corchetes.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            cmdW = New OleDbCommand
            'CREACION DE TABLAS
            SQLstring1 = "CREATE TABLE [ESP_" & miNombre & "]"
            SQLstring1 = SQLstring1 & " ("
            SQLstring1 = SQLstring1 & " [Id_" & miNombre & "]  AUTOINCREMENT "
            SQLstring1 = SQLstring1 & ", [CP]  LONG"
            SQLstring1 = SQLstring1 & ", [Fecha]  DATETIME"
            SQLstring1 = SQLstring1 & ", [Motivo_Consulta]  MEMO"
            SQLstring1 = SQLstring1 & ", [Exploracion]  MEMO"
            SQLstring1 = SQLstring1 & ", [Pruebas_Complementarias]  MEMO"
            SQLstring1 = SQLstring1 & ", [Diagnostico]  MEMO"
            SQLstring1 = SQLstring1 & ", [Tratamiento]  MEMO"
            SQLstring1 = SQLstring1 & " )"
            cmdW = New OleDbCommand(SQLstring1, pConexion)
            ' There is no error handling here. If this CREATE fails, for example because the table
            ' already exists, the second table and the colour are not created.
            cmdW.ExecuteNonQuery()

            SQLstring1 = "CREATE TABLE [EVO_" & miNombre & "_EVOLUCION]"
            SQLstring1 = SQLstring1 & " ("
            SQLstring1 = SQLstring1 & " [id_evolucion] AUTOINCREMENT "
            SQLstring1 = SQLstring1 & ", [Id_" & miNombre & "]  LONG"
            SQLstring1 = SQLstring1 & ", [fecha]  DATETIME"
            SQLstring1 = SQLstring1 & ", [evolucion]  MEMO"
            SQLstring1 = SQLstring1 & ", [tratamiento]  MEMO"
            SQLstring1 = SQLstring1 & " )"
            cmdW = New OleDbCommand(SQLstring1, pConexion)
            cmdW.ExecuteNonQuery()

            ' The colour is stored as ARGB decimal text, the same format the colour menu copies.
            pConfiguracion.VerticalSet("COLOR FONDO " & miNombre.ToUpper, "") = miColor.ToArgb.ToString
        End If
    End Sub

    Private Sub PepeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same action as Button1: shows the initial-data form modelessly.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmDatosIniciales.Show()
    End Sub
End Class
