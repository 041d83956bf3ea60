' Main MDI window of the dental practice program. On load it reads the workstation setup and opens
' the database; on an empty install it first creates the users and their default agendas, then
' asks for the password and builds the left button panel. On first show it checks the trial and
' registration keys and opens the secondary invoicing database. The left-panel buttons open child
' forms for the patient held in the shared pPaciente, or bring them forward; with no patient
' loaded they run the patient search first, which then clicks the same button again. pMedicos and
' pConfiguracion are created in Load and pConexionBrinoLix is opened in Shown, and later handlers
' depend on all three.
Imports System.Data.Common
Imports OdonGes.BasOdonGes
Partial Public Class MDI

   ''' <summary>
   ''' Set to True in MDI_Shown only when the decrypted secondary key equals the stored CIF. The
   ''' close handler and the about box read it to tell a registered install from a trial one.
   ''' </summary>
   Public RegistradoOK As Boolean = False
   ''' <summary>
   ''' Days of trial left: the 33-day expiry minus the days elapsed since the encrypted start date.
   ''' It is shown in the title bar and passed to the about box.
   ''' </summary>
   Dim DiasQueda As Short

   Public Sub New()
      InitializeComponent()
      ' The Paint handler for the patients button is attached here instead of with a Handles
      ' clause. It draws the blinking alert badge driven by TimerAlertas.
      AddHandler BtnPacientes.Paint, AddressOf BtnPacientes_Paint
   End Sub

   Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' Hides the "one moment" label that BtnCerrar_Click shows, so it is not left on screen if
      ' the user cancels the close.
      LabUnMomento.Visible = False
      If MsgBox("¿Salir del programa?", vbYesNo + vbQuestion, "Confirmar") = vbNo Then
         e.Cancel = True
      Else
         ' Unregistered installs build a random query string of four key=value pairs, each side
         ' nine letters long. With the "?", three "=" signs and three "&" signs, the string is
         ' always 80 characters.
         If RegistradoOK = False Then
            Dim url As String
            Dim i As Integer

            Randomize()
            url = "?"
            For i = 1 To 9
               ' Rnd() is in [0,1), so Rnd()*25+97 is converted to an integer from 97 to 122,
               ' giving a lowercase letter from "a" to "z".
               url &= Chr(Rnd() * 25 + 97)
            Next i
            url &= "="
            For i = 1 To 9
               ' Rnd()*10+97 gives codes 97 to 107, so each value character is a letter from "a"
               ' to "k".
               url &= Chr(Rnd() * 10 + 97)
            Next i
            url &= "&"
            For i = 1 To 9
               url &= Chr(Rnd() * 25 + 97)
            Next i
            url &= "="
            For i = 1 To 9
               url &= Chr(Rnd() * 10 + 97)
            Next i
            url &= "&"
            For i = 1 To 9
               url &= Chr(Rnd() * 25 + 97)
            Next i
            url &= "="
            For i = 1 To 9
               url &= Chr(Rnd() * 10 + 97)
            Next i
            url &= "&"
            For i = 1 To 9
               url &= Chr(Rnd() * 25 + 97)
            Next i
            url &= "="
            For i = 1 To 9
               url &= Chr(Rnd() * 10 + 97)
            Next i
            ' pPeriodoPruebasFinalizado is set in MDI_Shown when the trial has expired. In that
            ' case the random query is replaced by the fixed one.
            If pPeriodoPruebasFinalizado = True Then
               url = "?ppf"
            End If
            ' The page is opened only on the 5th, 10th, 15th, 20th, 25th and 30th of the month.
            ' Any failure to start the browser is swallowed so the exit still goes ahead.
            If Now.Day() = 5 Or Now.Day() = 10 Or Now.Day() = 15 Or Now.Day() = 20 Or Now.Day() = 25 Or Now.Day() = 30 Then
               Try
                  System.Diagnostics.Process.Start("http://www.licencias.example/proyectos/odonges/Default.aspx" & url)
               Catch ex As Exception
               End Try

            End If
         End If

      End If

   End Sub

   Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
      If e.Button = System.Windows.Forms.MouseButtons.Left Then
         ' The form stores the cursor position of the left-button press in its Tag.
         ' Formulario_MouseMove reads it back to drag the window.
         Dim ventana As System.Windows.Forms.Form = CType(sender, System.Windows.Forms.Form)
         Dim puntoInicio As Point = New Point(e.X, e.Y)
         ventana.Tag = puntoInicio
      End If
   End Sub

   Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
      If e.Button = System.Windows.Forms.MouseButtons.Left Then
         Dim ventana As System.Windows.Forms.Form = CType(sender, System.Windows.Forms.Form)
         ' The cast assumes MouseDown has already stored a Point in Tag. Each move shifts the
         ' window by the offset from that stored point, e.g. a press at (100,50) and a move to
         ' (110,45) moves the window 10 right and 5 up.
         Dim puntoAnterior As Drawing.Point = CType(ventana.Tag, Drawing.Point)
         If e.X <> puntoAnterior.X Then
            ventana.Left = ventana.Left + (e.X - puntoAnterior.X)
         End If
         If e.Y <> puntoAnterior.Y Then
            ventana.Top = ventana.Top + (e.Y - puntoAnterior.Y)
         End If
      End If
   End Sub

   Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
      Dim ventana As System.Windows.Forms.Form = CType(sender, System.Windows.Forms.Form)
      ventana.Cursor = Cursors.Default
      If e.Button = System.Windows.Forms.MouseButtons.Right Then
         ' A right-button release opens the form's ContextMenuStrip.
         ventana.ContextMenuStrip.Show()
      End If
   End Sub
   ''' <summary>
   ''' Lets other forms start or stop the alert blink on the patients button.
   ''' </summary>
   Public Sub ActivarTemporizadorAlertas(ByVal valor As Boolean)
      TimerAlertas.Enabled = valor
   End Sub

   Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.WindowState = FormWindowState.Maximized

      ' Unhandled exceptions on the UI thread are routed to Application_ThreadException from here
      ' on.
      AddHandler Application.ThreadException, AddressOf Application_ThreadException
      Try
         Dim ultimoCliente As Integer

         ' The workstation setup must be loaded first, because it provides pProveedorDatosSQL and
         ' pCadenaConexion, which the next lines use.
         CargarSetUpPuestoXml()

         pFabrica = DbProviderFactories.GetFactory(pProveedorDatosSQL)

         pMedicos = New ClaseMedicos
         ' Starts with the program's default user selected; FrmClave later decides the real user.
         pMedicos.EstablecerMedicoSeleccionado = pC_UsuarioPorDefectoPrograma

         Dim comando As New OleDb.OleDbCommand
         Dim conexion As New OleDb.OleDbConnection(pCadenaConexion)
         comando.Connection = conexion
         Try
            ' A failed open ends the program in every branch. When the message mentions ACE.OLEDB
            ' the user is offered the download page for the missing engine, and the program ends
            ' whether or not they accept. Other errors show their message and then the closing
            ' notice.
            conexion.Open()
         Catch ex As Exception
            If InStr(ex.Message.ToUpper, "ACE.OLEDB") > 0 Then
               If MsgBox("Su ordenador necesita actualizar un componente de Microsoft. ¿Quiere descargar AccessDatabaseEngine desde Microsoft?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Descarga segura desde Microsoft") = vbYes Then
                  MsgBox("Encontraras 2 posibles descargas. Descarga AccessDatabaseEngine SIN 64", MsgBoxStyle.Information)
                  Try
                     Process.Start("http://www.microsoft.com/es-ES/download/details.aspx?id=13255")
                  Catch ex2 As Exception
                     MsgBox(ex2.Message, MsgBoxStyle.Critical)
                  End Try
               End If
               End
            Else
               MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If

            MsgBox("El programa sin este componente no funciona. Pulse Aceptar para cerrar el programa", MsgBoxStyle.Information)
            End
         End Try

         pConfiguracion = New ClaseSetup

         ' Empty users table: this is a first run. The loop creates the administrator, then any
         ' extra users, and always finishes by ending the program so it restarts with the new
         ' data.
         If pMedicos.Todos.Rows.Count = 0 Then
            Dim s As String
            Dim nombre As String
            ' s is "1" only for the first pass and is written into Permitirmantenimiento. Only the
            ' administrator created here gets maintenance rights, which BtnConfiguracion_Click
            ' requires.
            s = "1"
            While True
               If s = "1" Then
                  nombre = InputBox("Introducir el nombre completo del médico administrador del programa.", "")
               Else
                  nombre = InputBox("Introducir el nombre completo del nuevo usuario del programa.", "")
               End If
               ' A blank administrator name ends the program. A blank name for a later user skips
               ' the inserts and jumps straight to the "add another?" question.
               If nombre.Trim = "" Then
                  If s = "1" Then
                     MsgBox("No se puede seguir sin nombre. El programa se cerrará.", MsgBoxStyle.Critical)
                     End
                  Else
                     MsgBox("Hay que indicar un nombre de usuario válido", MsgBoxStyle.Critical)
                     GoTo PreguntarOtroUsuario
                  End If
               End If

               ' The name goes in as a positional OLE DB parameter. SoloFiliacion is 0,
               ' ControlUsuario, AgendaCitas and Recetas are 1, the first table is VISITASG, and
               ' tanto is 100.
               comando = New OleDb.OleDbCommand("INSERT INTO Agenda_Usuarios (Nombre,SoloFiliacion,Permitirmantenimiento,ControlUsuario,AgendaCitas,Recetas,PrimeraTabla,tanto) VALUES (?, 0, " & s & ", 1,1,1,'VISITASG',100)", conexion)
               comando.Parameters.AddWithValue("@Nombre", nombre)
               comando.ExecuteNonQuery()
               comando = New OleDb.OleDbCommand("SELECT MAX (C_Medico) AS ultimo FROM Agenda_Usuarios", conexion)
               ' Takes the highest C_Medico as the code of the user just inserted and links the
               ' new agenda row to it.
               ultimoCliente = CInt(comando.ExecuteScalar())
               ' Default agenda 1 "PRINCIPAL": 09:00 to 13:00 and 16:00 to 21:00 in 15-minute
               ' slots, skipping Sundays and Saturdays.
               comando = New OleDb.OleDbCommand("INSERT INTO Agenda_Setup (C_Medico,C_Agenda,Agenda,HoraC1,HoraF1,Intervalo1,HoraC2,HoraF2,Intervalo2,SaltarDomingos,SaltarSabados) VALUES (" & ultimoCliente & ", 1,'PRINCIPAL','09:00','13:00',15,'16:00','21:00',15,1,1)", conexion)
               comando.ExecuteNonQuery()

PreguntarOtroUsuario:
               ' Answering No ends the process, so the new users are only picked up on the next
               ' start. Answering Yes switches s to "0" for the following users.
               If MsgBox("¿Quiere añadir otro usuario al programa?", vbQuestion + vbYesNo) = vbNo Then
                  MsgBox("Ahora se va a cerrar el programa para salvar los cambios. A continuación vuelva a ejecutarlo de nuevo.", MsgBoxStyle.Information)
                  End
                  Exit While
               End If
               s = "0"
            End While
         End If
         ' Reached only when users already existed, since the creation loop always ends the
         ' program.
         conexion.Close()

         ' Password and user selection dialog. It runs before the buttons are built, because the
         ' visibility of BtnMedicamentos depends on the selected user.
         FrmClave.ShowDialog()

         BtnConfiguracion.Visible = True
         If pMedicos.Seleccionado_SoloFiliacion = True Then
            BtnMedicamentos.Visible = False
         Else
            BtnMedicamentos.Visible = True
         End If
         Dim BtnAgendaN As Integer = 0
         ' Hay que poner un boton por agenda
         Dim renglon As DataRow
         ' One button per user with an agenda. Each is named BtnAgenda1 to BtnAgendaN so the
         ' layout loop below can find it by name. Its Tag holds c_medico, which Click_Boton_Agenda
         ' uses to find or open that user's calendar.
         For Each renglon In pMedicos.ConAgenda.Rows
            Dim nuevoBoton As New Button
            nuevoBoton.Name = "BtnAgenda" & (BtnAgendaN + 1).ToString
            nuevoBoton.Anchor = BtnPacientes.Anchor
            nuevoBoton.Image = BtnListaEspera.Image
            nuevoBoton.ImageAlign = ContentAlignment.TopRight
            nuevoBoton.FlatStyle = FlatStyle.Flat
            nuevoBoton.FlatAppearance.BorderSize = 0
            nuevoBoton.TextAlign = ContentAlignment.BottomLeft
            nuevoBoton.BackColor = FrmCalendar.BackColor
            nuevoBoton.Width = BtnPacientes.Width
            nuevoBoton.Height = BtnPacientes.Height
            nuevoBoton.Left = BtnPacientes.Left
            nuevoBoton.Text = renglon("c_medico") & "-" & renglon("nombre")
            nuevoBoton.Tag = renglon("c_medico")
            ' This Top is temporary; the stacking code below assigns the final Location.
            nuevoBoton.Top = BtnPacientes.Top + (BtnAgendaN + 1) * BtnPacientes.Height
            AddHandler nuevoBoton.Click, AddressOf Click_Boton_Agenda
            PanLeft.Controls.Add(nuevoBoton)
            BtnAgendaN += 1
         Next

         ' Visible buttons are stacked from just below the logo at x=4 with a 4-pixel gap. For
         ' example, logo Top 10 and Height 80 give a first button at y=100; with 40-pixel buttons
         ' the next goes at y=144. Hidden buttons take no slot.
         Dim nuevaLocalizacion As New Point(4, PicLogo.Height + PicLogo.Top * 2)
         Dim btn As Button

         btn = BtnPacientes
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnVisitas
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnOdontograma
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If
         Dim BtnContador As Integer
         For BtnContador = 1 To BtnAgendaN
            Dim nombrebtn As String = "BtnAgenda" & BtnContador.ToString
            ' Find with False searches only PanLeft's direct children. A name that is not found is
            ' skipped without taking a slot.
            Dim misBotones() = PanLeft.Controls.Find(nombrebtn, False)
            If misBotones.Length = 1 Then
               btn = misBotones(0)
               btn.Location = nuevaLocalizacion
               nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
            End If
         Next

         btn = BtnListados
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnListaEspera
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnMensajeria
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnBrinolix
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         btn = BtnConfiguracion
         If btn.Visible = True Then
            btn.Location = nuevaLocalizacion
            nuevaLocalizacion = New Point(4, nuevaLocalizacion.Y + btn.Height + 4)
         End If

         CargarRutaImagenesOdontograma()


         'Grupos de tratamientos para el odontograma. 
         Dim ordenSQL As String = "SELECT * FROM o_tratamientos_grupos ORDER BY C_Grupo"
         Dim adaptadorGrupos As OleDb.OleDbDataAdapter

         ' Uses the global pConexion rather than the local connection closed above. The table of
         ' odontogram treatment groups is kept in pDtGruposTratamientosOdon for later use.
         adaptadorGrupos = New OleDb.OleDbDataAdapter(ordenSQL, pConexion)
         pDtGruposTratamientosOdon = New DataTable
         adaptadorGrupos.Fill(pDtGruposTratamientosOdon)

      Catch ex As Exception
         ' Any other startup failure inside the block is only reported; loading continues with
         ' whatever was set up.
         MsgBox("Error inicial: " & ex.Message, MsgBoxStyle.OkOnly)
      End Try

      CargarSetupOdonGesXml()

      Dim escritorio As Rectangle
      escritorio = Screen.PrimaryScreen.WorkingArea


      ' Below 1200 pixels of working width the left panel is halved. The division gives a Double
      ' that is rounded back to an integer, e.g. 185 becomes 92.
      If escritorio.Width < 1200 Then
         MsgBox("El programa debe trabajar con una resolución mínima de 1280 X 720", MsgBoxStyle.Information)
         PanLeft.Width = PanLeft.Width / 2
      End If

      Dim localizacionteporal As String = System.IO.Path.GetTempPath()
      Dim nombre_plantilla As String = "odonges_tmp_"
      Try
         ' Dir returns an empty string when no temp file with the program's prefix exists. Kill
         ' deletes the matching files, and errors such as files still in use are ignored.
         If Dir(localizacionteporal & nombre_plantilla & "*.*") <> "" Then
            Kill(localizacionteporal & nombre_plantilla & "*.*")
         End If
      Catch ex As Exception
      End Try


      ' Centres the wait label in the client area, leaving out the width of the left panel.
      LabUnMomento.Left = (Me.ClientRectangle.Width - LabUnMomento.Width - PanLeft.Width) / 2
      LabUnMomento.Top = (Me.ClientRectangle.Height - LabUnMomento.Height) / 2
   End Sub

   ''' <summary>
   ''' Opens the calendar of the user whose c_medico is in the button's Tag, or brings it forward if
   ''' it is already open.
   ''' </summary>
   Private Sub Click_Boton_Agenda(ByVal sender As Object, ByVal e As EventArgs)
      Dim botonPulsado As Button
      Dim Ocurrencias As Integer = 0

      botonPulsado = CType(sender, Button)

      For Each frm As Form In Me.MdiChildren
         If TypeOf (frm) Is FrmCalendar Then
            ' Counts the calendar children seen before a match. When none matches, the count
            ' equals all open calendars and is used to cascade the new one.
            Ocurrencias += 1
            Dim Existe As FrmCalendar
            Existe = CType(frm, FrmCalendar)
            If Existe.C_Medico = botonPulsado.Tag Then
               Existe.BringToFront()
               Exit Sub
            End If
         End If
      Next
      Dim NUevaAgenda As New FrmCalendar
      NUevaAgenda.C_Medico = botonPulsado.Tag
      ' New calendars always open agenda 1 on today's date.
      NUevaAgenda.C_Agenda = 1
      NUevaAgenda.NombreMedico = botonPulsado.Text
      NUevaAgenda.FechaSel = Now.ToShortDateString
      NUevaAgenda.MdiParent = Me

      NUevaAgenda.Show()
      ' Offset set after Show: with two calendars already open the new one sits at Left = 64.
      NUevaAgenda.Left = Ocurrencias * 32
   End Sub

   ''' <summary>
   ''' Makes cp the current patient and updates the title bar. A cp of 0 clears the title.
   ''' </summary>
   Public Sub PacienteEnPantalla(ByVal cp As Long, ByVal TituloExtra As String)

      ' Starts the badge blink when the patient has alerts and stops it otherwise.
      If verSiHayAlertas(cp) = True Then
         TimerAlertas.Enabled = True
      Else
         TimerAlertas.Enabled = False
      End If
      ' CP is assigned only when it changes, so showing the same patient again does not set it a
      ' second time.
      If pPaciente.CP <> cp Then
         pPaciente.CP = cp
      End If
      If pPaciente.CP = 0 Then
         Me.Text = ""
      Else
         Me.Text = pPaciente.Nombre & ".  Edad: " & pPaciente.Edad & " " & TituloExtra
      End If
   End Sub

   ''' <summary>
   ''' Trial and registration check, done once the window is visible, followed by the optional
   ''' startup lists and the opening of the invoicing database.
   ''' </summary>
   Private Sub MDI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      Dim clase As New claseRegistro
      ' The trial lasts 33 days, with warnings from day 21 onwards.
      clase.DiasCaducidad = 33
      clase.DiasAviso = 20
      Dim CIF As String = CType(pConfiguracion.VerticalClave("CIF", ""), String)

      Dim clave As String = CType(pConfiguracion.VerticalClave("CLAVE INICIAL", "?"), String)

      ' No start key yet. With no CIF either, this is a new install: the initial data form is
      ' shown and, on success, the start key is created. A CIF without a start key is treated as a
      ' broken licence and ends the program.
      If clave = "" Or clave = "?" Then
         If CIF.Trim = "" Then
            FrmDatosIniciales.ShowDialog()
            If FrmDatosIniciales.SelecionOK = True Then
               ' The start key is today's date as ddMMyyyy, encrypted and stored in the "_OCULTO"
               ' group. It is the date from which the trial days are counted.
               Dim frase As String = Format(Now(), "ddMMyyyy")
               Dim datosEncriptados As Object
               datosEncriptados = clase.Encriptar(frase)
               pConfiguracion.VerticalSet("CLAVE INICIAL", "_OCULTO") = datosEncriptados
               clave = datosEncriptados
               MsgBox("Ahora se va a cerrar el programa para salvar los cambios. A continuación vuelva a ejecutarlo de nuevo.", MsgBoxStyle.Information)
               Me.Cursor = Cursors.WaitCursor
               End
            Else
               MsgBox("No se puede continuar si no se facilita el los datos de la consulta o titular", MsgBoxStyle.Critical)
               Me.Cursor = Cursors.WaitCursor
               End
            End If
         Else
            MsgBox("Ha habido un problema con la licencia de uso de esta aplicación. No se puede usar en este estado.", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.WaitCursor
            End
         End If
      End If


      pPeriodoPruebasFinalizado = False

      ' Registered installs keep an encrypted copy of their CIF as the secondary key. Only when it
      ' decrypts to the stored CIF is RegistradoOK set and the trial check skipped.
      Dim CIF2 = CType(pConfiguracion.VerticalClave("CLAVE SECUNDARIA", "?"), String)
      CIF2 = clase.Desencriptar(CIF2)
      If CIF2 <> CIF Then
         clave = clase.Desencriptar(CType(clave, String))

         Dim dias As Long
         dias = clase.DiasTrascurridosDesdeFecha(clave)
         ' For example, 25 days since the start date gives DiasQueda = 33 - 25 = 8, which is over
         ' the 20-day warning so the user is warned. At 33 or more days the registration form
         ' opens and the trial-ended flag is set for the close handler.
         DiasQueda = clase.DiasCaducidad - dias
         Me.Text = "OdonGes Lite   " & DiasQueda
         If dias > clase.DiasAviso Then
            If dias >= clase.DiasCaducidad Then
               MsgBox("El perido de pruebas ha finalizdo. Si desea continuar usando esta aplicación, debe adquirir una licencia.", MsgBoxStyle.Critical)
               FrmRegistro.valorAcodificar = CIF
               FrmRegistro.ShowDialog()
               pPeriodoPruebasFinalizado = True
            Else
               MsgBox("Quedan " & DiasQueda & " dias para que finalice el periodo de pruebas." & vbCrLf & "Si esta aplicación es de su agarado, se recomienda que adquiera un número de licencia.", MsgBoxStyle.Information)
               If MsgBox("¿Desea adquirir la licencia ahora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                  Dim url As String = CType("http://www.licencias.example/proyectos/odonges/Default.aspx", String)
                  ' The purchase address can be overridden by the "URL ADQUISICION DE LICENCIA"
                  ' setting. Otherwise the default page is used with the CIF appended.
                  Process.Start(pConfiguracion.VerticalClave("URL ADQUISICION DE LICENCIA", url & "?CIF=" & CIF))
               End If
            End If
         End If
      Else
         RegistradoOK = True
      End If
      ' Optional list of absent patients at startup, switched on by a vertical setting that
      ' defaults to "0".
      If CType(pConfiguracion.VerticalClave("MOSTRAR LISTA DE AUSENTES AL COMIENZO", "0"), Boolean) = True Then
         Dim FrmAcaAsa As New FrmAcaAsa
         FrmAcaAsa.MdiParent = Me
         FrmAcaAsa.Show()
      End If
      Try
         ' The "supernotas" text, when present, is shown in a modal note. Errors reading it are
         ' ignored.
         If pConfiguracion.Horizontal("supernotas") <> "" Then
            FrmNota.Nota = pConfiguracion.Horizontal("supernotas")
            FrmNota.ShowDialog()
         End If
      Catch ex As Exception
      End Try


      'Preparación para exportar a BrinoLix y gestión de facturas. 
      CargarSetUpBrinoLixXml()

      ' The invoicing connection stays open in pConexionBrinoLix for the rest of the session.
      ' BtnUsuarios_Click writes through it.
      pFabricaBrinoLix = DbProviderFactories.GetFactory("System.Data.OleDb")
      pConexionBrinoLix = pFabricaBrinoLix.CreateConnection
      pConexionBrinoLix.ConnectionString = pCadenaConexionBrinoLix
      Try
         pConexionBrinoLix.Open()

      Catch ex As Exception
         ' Same handling as the main database: if it cannot be opened the program always ends,
         ' offering the engine download when the ACE.OLEDB provider is named in the message.
         If InStr(ex.Message.ToUpper, "ACE.OLEDB") > 0 Then
            If MsgBox("Su ordenador necesita actualizar un componente de Microsoft. ¿Quiere descargar AccessDatabaseEngine desde Microsoft?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Descarga segura desde Microsoft") = vbYes Then
               Try
                  Process.Start("http://www.microsoft.com/es-ES/download/details.aspx?id=13255")
               Catch ex2 As Exception
                  MsgBox(ex2.Message, MsgBoxStyle.Critical)
               End Try
            End If
            End
         Else
            MsgBox(ex.Message, MsgBoxStyle.Critical)
         End If

         MsgBox("El programa sin este componente no funciona. Pulse Aceptar para cerrar el programa", MsgBoxStyle.Information)
         End
      End Try
   End Sub

   'NO USADO
   Private Sub RenumeraHistoriaClinica()
      ' Numbers the clinical history field hc from 1 upwards in order of patient code. For
      ' example, patients 5, 9 and 12 get hc 1, 2 and 3.
      Me.Cursor = Cursors.WaitCursor
      Dim Comando As New OleDb.OleDbCommand()
      Dim Conexion As OleDb.OleDbConnection
      Dim Adaptador As OleDb.OleDbDataAdapter
      Dim SentenciaSql As String = "SELECT cp, hc  FROM paciente order by cp"

      Conexion = New OleDb.OleDbConnection(pCadenaConexion)
      Comando.Connection = Conexion

      Try
         Conexion.Open()

      Catch ex As Exception
         MsgBox(ex.Message)
         FrmConfig.ShowDialog()
         End
      End Try

      Adaptador = New OleDb.OleDbDataAdapter(SentenciaSql, Conexion)

      Dim dt As New DataTable
      Adaptador.Fill(dt)

      ' OLE DB parameters are positional. P1 maps to hc and P2 to cp in the same order as the "?"
      ' marks, and the adapter fills them from each changed row.
      Dim comm2 As New OleDb.OleDbCommand("UPDATE paciente SET hc = ? WHERE cp = ?", Conexion)
      comm2.Parameters.Add("P1", OleDb.OleDbType.Integer, 6, "hc")
      comm2.Parameters.Add("P2", OleDb.OleDbType.Integer, 6, "cp")
      Adaptador.UpdateCommand = comm2
      Dim n As Long = 0
      For Each renglon As DataRow In dt.Rows
         n += 1
         renglon("hc") = n
      Next
      ' Only rows whose hc actually changed are written back by the adapter.
      Adaptador.Update(dt)
      Me.Cursor = Cursors.Default

   End Sub
   ''' <summary>
   ''' True when the text contains any acute-accented vowel, upper or lower case. InStr returns a
   ''' position greater than zero on a match; otherwise the function keeps its default of False.
   ''' </summary>
   Private Function HayAcento(ByVal frase As String) As Boolean

      If InStr(frase, "Á") Or InStr(frase, "É") Or InStr(frase, "Í") Or InStr(frase, "Ó") Or InStr(frase, "Ú") Then
         HayAcento = True
      Else
         If InStr(frase, "á") Or InStr(frase, "é") Or InStr(frase, "í") Or InStr(frase, "ó") Or InStr(frase, "ú") Then
            HayAcento = True
         End If
      End If
   End Function

   ''' <summary>
   ''' With ConvertirAmayusculas the text is upper-cased first, so lowercase accents become
   ''' uppercase ones and the five uppercase replacements cover them all. For example, "Ángel ópera"
   ''' becomes "ANGEL OPERA".
   ''' </summary>
   Private Function QuitarAcentos(ByVal Frase As String, ByVal ConvertirAmayusculas As Boolean) As String
      If Frase = "" Then
         Return ""
      End If
      If ConvertirAmayusculas = True Then Frase = Frase.ToUpper
      Frase = Replace(Frase, "Á", "A")
      Frase = Replace(Frase, "É", "E")
      Frase = Replace(Frase, "Í", "I")
      Frase = Replace(Frase, "Ó", "O")
      Frase = Replace(Frase, "Ú", "U")


      ' Without upper-casing, lowercase accented vowels are replaced too, keeping the original
      ' case.
      If ConvertirAmayusculas = False Then
         Frase = Replace(Frase, "á", "a")
         Frase = Replace(Frase, "é", "e")
         Frase = Replace(Frase, "í", "i")
         Frase = Replace(Frase, "ó", "o")
         Frase = Replace(Frase, "ú", "u")
      End If
      Return Frase
   End Function

   'No utilizado
   Private Sub RepararRegistro()
      Dim cp As String
      ' Rebuilds one patient's "antecedentes" text, keeping only a limited set of characters. An
      ' empty or non-numeric patient number does nothing.
      cp = InputBox("Introduzca el Nº de paciente:")
      If cp = "" Then Exit Sub
      If Not IsNumeric(cp) Then Exit Sub

      ' The nine seconds are the three 3-second waits done by retardo below.
      MsgBox("Este proceso va a tardar 9 segundos. Pulse Aceptar")
      Dim Conexion As New OleDb.OleDbConnection(pCadenaConexion)
      Dim ComandoP As New OleDb.OleDbCommand()
      ComandoP.Connection = Conexion
      ComandoP.CommandText = "SELECT * FROM paciente WHERE  CP = " & cp & ";"
      Conexion.Open()
      Dim LectorP As OleDb.OleDbDataReader
      LectorP = ComandoP.ExecuteReader

      If LectorP.HasRows = False Then
         LectorP.Close()
         Conexion.Close()
         MsgBox("No se encuentra")
         Exit Sub
      End If
      Me.Cursor = Cursors.WaitCursor
      LectorP.Read()
      Dim frase, fraseN As String
      frase = "" & LectorP("antecedentes")
      fraseN = ""
      For a = 1 To frase.Length
         Select Case Asc(Mid(frase, a, 1))
            ' Tab, line feed, carriage return, space and ! " # $ % & ( ) * + , - . are kept. Every
            ' other code below 48 is dropped with a beep, including the apostrophe (39) and "/"
            ' (47).
            Case 9, 10, 13, 32, 33, 34, 35, 36, 37, 38, 40, 41, 42, 43, 44, 45, 46
               fraseN &= Mid(frase, a, 1)
            Case Is < 48
               Beep()
            ' Codes above 122 (accented letters, ñ and others) and codes 91 to 96 are dropped.
            ' Digits, : ; < = > ? @ and plain letters fall through to Case Else and are kept.
            Case Is > 122
               Beep()
            Case 91
               Beep()
            Case 92
               Beep()
            Case 93
               Beep()
            Case 94
               Beep()
            Case 95
               Beep()
            Case 96
               Beep()
            Case Else
               fraseN &= Mid(frase, a, 1)
         End Select
      Next a
      ' Each pass halves runs of spaces. Six passes bring runs of up to 64 spaces down to one,
      ' e.g. 8 becomes 4, then 2, then 1.
      fraseN = fraseN.Replace("  ", " ")
      fraseN = fraseN.Replace("  ", " ")
      fraseN = fraseN.Replace("  ", " ")
      fraseN = fraseN.Replace("  ", " ")
      fraseN = fraseN.Replace("  ", " ")
      fraseN = fraseN.Replace("  ", " ")

      LectorP.Close()
      Conexion.Close()
      retardo(3000)
      ' The field is first blanked and then written with the cleaned text, with a pause and a
      ' fresh connection for each step.
      ComandoP.CommandText = "UPDATE paciente SET antecedentes='' WHERE CP = " & cp & ";"
      Conexion.Open()
      ComandoP.ExecuteNonQuery()
      Conexion.Close()
      retardo(3000)
      ComandoP.CommandText = "UPDATE paciente SET antecedentes='" & fraseN & "' WHERE CP = " & cp & ";"
      Conexion.Open()
      ComandoP.ExecuteNonQuery()
      Conexion.Close()
      retardo(3000)
      Try
         ' Appends the date and patient number to Reparados.txt in the invoicing folder as a
         ' record of the repair.
         Dim sw As New System.IO.StreamWriter(pRutaBrinolix & "Reparados.txt", True)
         sw.WriteLine(Now.ToShortDateString & ": " & cp.ToString)
         sw.Close()
      Catch exc As Exception
         MsgBox(exc.Message & vbCrLf & exc.StackTrace)
      End Try
      Me.Cursor = Cursors.Default
      MsgBox("Corregido OK")
   End Sub

   ''' <summary>
   ''' Waits the given milliseconds while still pumping window messages, so other UI events can run
   ''' during the wait. It always returns True.
   ''' </summary>
   Private Function retardo(ByVal milisegundos As Long) As Boolean
      Dim CuantoTiempo As New TimeSpan(0, 0, 0, 0, milisegundos)
      Dim tiempoFinal As DateTime = Now
      tiempoFinal = tiempoFinal.Add(CuantoTiempo)

      While Now < tiempoFinal
         Application.DoEvents()
      End While

      Return True
   End Function

   Private Sub TimerAlertas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAlertas.Tick
      ' Each tick forces a repaint of the patients button. The Paint handler toggles the badge on
      ' every repaint, which makes it blink at the timer's interval.
      BtnPacientes.Invalidate()
   End Sub

   ''' <summary>
   ''' Toggled on every paint of the patients button while TimerAlertas is enabled. The badge is
   ''' drawn only on the True half of the cycle.
   ''' </summary>
   Private AlertaEncendida As Boolean
   ' Mientras el paciente tiene alertas (TimerAlertas activo) parpadea un aviso rojo en la esquina del botón.
   Private Sub BtnPacientes_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
      ' With the timer stopped nothing is drawn, so the next repaint removes any badge.
      If Not TimerAlertas.Enabled Then Exit Sub
      AlertaEncendida = Not AlertaEncendida
      If AlertaEncendida Then
         e.Graphics.FillEllipse(Brushes.Red, 2, 2, 14, 14)
         e.Graphics.DrawString("!", New Font("Tahoma", 8, FontStyle.Bold), Brushes.White, 5, 2)
      End If
   End Sub

   Private Sub BtnPacientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPacientes.Click
      ' With no current patient the search runs, and on success it clicks this button again.
      If Val(pPaciente.CP) = 0 Then
         BuscarPacientes("FrmPaciente")
         Exit Sub
      End If

      ' Patient forms are named "FrmPaciente" plus the patient code, so an existing window for the
      ' same patient is brought forward instead of duplicated.
      For Each elformulario As Form In Me.MdiChildren
         If elformulario.Name = "FrmPaciente" & pPaciente.CP Then
            elformulario.BringToFront()
            Exit Sub
         End If
      Next
      ' Disposing the default instance makes the next access to FrmPaciente create a fresh form
      ' for the new patient.
      FrmPaciente.Dispose()
      FrmPaciente.Name = "FrmPaciente" & pPaciente.CP
      FrmPaciente.MdiParent = Me
      FrmPaciente.Show()
      FrmPaciente.BringToFront()
   End Sub

   Private Sub BtnOdontograma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOdontograma.Click
      If Val(pPaciente.CP) = 0 Then
         Me.Text = "Odontograma"
         BuscarPacientes("odontograma")
      Else
         Me.Cursor = Cursors.WaitCursor
         ' A user without an appointment agenda is asked to pick a user who has one, over the
         ' dimming overlay. The odontogram itself is only opened when the selected user already
         ' has an agenda.
         If pMedicos.Seleccionado_TieneAgendaDeCitas = False Then
            Dim MiFrmSelMedico As New FrmSelMedico
            MiFrmSelMedico.tablaMedicosFiltrada = pMedicos.ConAgenda
            FrmOpaca.Mostrar(MiFrmSelMedico, True)
            FrmOpaca.Ocultar()
            Me.Cursor = Cursors.Default
         Else
            FrmOdon.Dispose()

            Dim escritorio As Rectangle
            escritorio = Screen.PrimaryScreen.WorkingArea
            ' On screens wider than 1200 pixels the odontogram is an MDI child; on narrower ones
            ' it opens as a separate window.
            If escritorio.Width > 1200 Then
               FrmOdon.MdiParent = Me
            End If
            FrmOdon.c_medico = pMedicos.Seleccionado_C_medico
            FrmOdon.Medico = pMedicos.Seleccionado_Nombrelargo
            FrmOdon.Show()
            FrmOdon.BringToFront()
            Me.Cursor = Cursors.Default
         End If
      End If
   End Sub

   Private Sub BtnRecetas_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      MVcursor(Me, Cursors.WaitCursor)
      Dim frm As New FrmReceta
      frm.MdiParent = Me
      frm.Show()
      MVcursor(Me, Cursors.Default)
   End Sub

   ''' <summary>
   ''' Shows the search form as a non-modal child and pumps messages until it hides. It then loads
   ''' the chosen patient and clicks the caller's button again, which now finds a patient. The
   ''' strings "FrmPaciente", "visitas" and "odontograma" must match what the callers pass.
   ''' </summary>
   Private Sub BuscarPacientes(ByVal VentanaLLamante As String)
      Dim FrmBP As New FrmBuscarPacientes
      FrmBP.MdiParent = Me

      FrmBP.Show()
      While FrmBP.Visible
         Application.DoEvents()
      End While
      ' Closing the search without picking a row returns nothing and leaves the current patient
      ' unchanged.
      If IsNothing(FrmBP.filaRetornada) = False Then
         Try
            PacienteEnPantalla(FrmBP.filaRetornada("cp"), "")
         Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
         End Try
      Else
         Exit Sub
      End If
      Select Case VentanaLLamante
         Case "FrmPaciente"
            BtnPacientes.PerformClick()
         Case "visitas"
            BtnVisitas.PerformClick()
         Case "odontograma"
            BtnOdontograma.PerformClick()
      End Select
      VentanaLLamante = ""

   End Sub

   Private Sub BtnConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfiguracion.Click
      FrmClave.Dispose()
      FrmClave.CerrarPrograma = False
      FrmClave.ShowDialog()
      ' Both the password check and the selected user's PermitirMantenimiento setting are needed
      ' to open the configuration panel.
      If FrmClave.ClaveOK And pConfiguracion("PermitirMantenimiento") Then
         PanConfiguracion.Left = PanLeft.Width
         ' Aligns the panel's bottom with the configuration button's bottom, clamped to the top of
         ' the form. For example, a button at Top 600 with Height 40 and a panel of Height 300
         ' gives Top 340.
         PanConfiguracion.Top = BtnConfiguracion.Top + BtnConfiguracion.Height - PanConfiguracion.Height
         If PanConfiguracion.Top < 0 Then
            PanConfiguracion.Top = 0
         End If
         PanConfiguracion.Visible = True
      Else
         MsgBox("No tiene acceso o la clave es errónea.", MsgBoxStyle.Critical)
      End If

   End Sub

   Private Sub BtnCancelarConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarConfiguracion.Click
      PanConfiguracion.Visible = False
   End Sub

   Private Sub BtnTratamientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTratamientos.Click
      PanConfiguracion.Visible = False
      Me.Cursor = Cursors.WaitCursor
      FrmPlantillasTratamientos.MdiParent = Me
      FrmPlantillasTratamientos.Show()
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub BtnUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUsuarios.Click

      PanConfiguracion.Visible = False
      Dim FVH As New FrmVistaH()
      Dim Ordenes As System.Collections.Hashtable
      FVH.Titulo = "Usuarios"
      FVH.SqlString = "SELECT * FROM Agenda_Usuarios"
      FVH.NombreTabla = "Agenda_Usuarios"
      FVH.CampoClave = "c_Medico"
      FVH.CamposOcultos = "c_Medico Historial"

      Ordenes = New System.Collections.Hashtable
      Ordenes.Add("nombre", 300)
      FVH.AnchosColumnas = Ordenes
      ' This second assignment replaces the hidden-field list set a few lines above.
      FVH.CamposOcultos = "especialidad colegiado nif direccion cp localidad telefono fax tablasacceso primeratabla"
      FVH.CamposBloqueados = "c_medico"
      Dim Predefinidos As System.Collections.Hashtable
      Predefinidos = New System.Collections.Hashtable()
      Predefinidos.Add("primeratabla", "VISITASG")
      Predefinidos.Add("tablasacceso", "TODAS")

      FVH.ValoresPredefinidos = Predefinidos
      FVH.PermitirAñadir = True
      FVH.PermitirModificar = True
      FVH.MdiParent = Me
      FVH.TextoAbuscar = ""
      FVH.Show()
      ' Waits, pumping messages, until the user editor closes, then copies the users to the
      ' invoicing database.
      While FVH.Presente
         Application.DoEvents()
      End While
      ' Only users with an appointment agenda are copied.
      Dim Comando As New OleDb.OleDbCommand("SELECT c_medico,nombre,tanto FROM agenda_usuarios WHERE agendaCitas <> 0;", pConexion)
      Dim Adaptador As New OleDb.OleDbDataAdapter(Comando)
      Dim dt As New DataTable

      Adaptador.Fill(dt)
      For Each renglon As DataRow In dt.Rows
         If renglon("nombre").ToString.Trim <> "" Then
            Dim comando2 As DbCommand = pFabricaBrinoLix.CreateCommand()
            comando2.Connection = pConexionBrinoLix
            ' Updates the external doctor by code. The decimal comma in tanto becomes a dot so the
            ' number reads as a SQL literal, e.g. 12,5 becomes 12.5. The name goes in as a
            ' positional parameter.
            comando2.CommandText = "UPDATE medicos_externos SET nombre = ?, tanto=" & renglon("tanto").ToString.Replace(",", ".") & " WHERE c_medico=" & renglon("c_medico")
            Dim parametroNombre As DbParameter = comando2.CreateParameter()
            parametroNombre.Value = renglon("nombre")
            comando2.Parameters.Add(parametroNombre)

            ' No row updated means the doctor is not there yet. The same command, with its name
            ' parameter still attached, is reused as an INSERT with the "?" in the name position.
            If comando2.ExecuteNonQuery() = 0 Then
               comando2.CommandText = "INSERT INTO medicos_externos (c_medico,nombre,tanto) VALUES (" & renglon("c_medico") & ",?," & renglon("tanto").ToString.Replace(",", ".") & ")"
               comando2.ExecuteNonQuery()
            End If
         End If
      Next

   End Sub

   Private Sub BtnConfiV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfiV.Click
      PanConfiguracion.Visible = False
      FrmConfiVerticalListado.Show()

   End Sub

   Private Sub BrnConfiH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrnConfiH.Click
      PanConfiguracion.Visible = False
      Dim FVH As New FrmVistaH()
      FVH.Titulo = "Configuración Horizontal"
      FVH.SqlString = "SELECT * FROM Confi_Horizontal"
      FVH.NombreTabla = "Confi_Horizontal"
      ' Horizontal settings are edited per workstation, which is the key field. Rows can be
      ' changed but not added.
      FVH.CampoClave = "estacion"
      FVH.CamposOcultos = ""
      FVH.PermitirAñadir = False
      FVH.PermitirModificar = True
      FVH.MdiParent = Me
      FVH.TextoAbuscar = ""
      FVH.Show()

   End Sub

   Private Sub BtnMensajeria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMensajeria.Click
      Try
         ' Brings the messaging window back. Errors are ignored, for example when that form is not
         ' available.
         FrmUDP.WindowState = FormWindowState.Normal
         FrmUDP.BringToFront()
      Catch ex As Exception

      End Try
   End Sub

   Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
      LabUnMomento.Visible = True
      Application.DoEvents()
      ' Shows the wait label, closes every child and tells the messaging form that the main window
      ' ordered the close. Timer100ms then closes this form after its countdown.
      Timer100ms.Enabled = True
      Dim form As Form
      For Each form In Me.MdiChildren
         form.Close()
      Next
      FrmUDP.OrdenCierreMDI = True
      FrmUDP.Close()

   End Sub

   Private Sub Timer100ms_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer100ms.Tick
      ' Static, so the count survives between ticks and is never reset. If the user cancels the
      ' exit prompt, a later close request closes on the very next tick.
      Static Contador As Integer = 0
      Contador += 1
      If Contador >= 20 Then
         Timer100ms.Enabled = False
         Me.Close()
      End If
   End Sub

   Private Sub BtnPacientes_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPacientes.MouseMove
      ' Hovering over the patients button stops the blink; the badge disappears on the next
      ' repaint.
      If TimerAlertas.Enabled = True Then
         TimerAlertas.Enabled = False
      End If

   End Sub

   Private Sub PanLeft_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanLeft.Paint
      ' The width and height are reduced by one so the right and bottom edges of the gray border
      ' fall inside the client area.
      Dim rectanguloExterno As Rectangle = New Rectangle(0, 0, PanLeft.ClientRectangle.Width - 1, PanLeft.ClientRectangle.Height - 1)
      Using pluma As New Pen(Color.Gray, 2)
         e.Graphics.DrawRectangle(pluma, rectanguloExterno)
      End Using

   End Sub

   Private Sub MDI_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
      ' Redraws the left panel border after a resize.
      PanLeft.Invalidate()
   End Sub

   Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
      ' Passes the registration state and days left to the about box before showing it.
      FrmAcercaDe.RegistradoOK = RegistradoOK
      FrmAcercaDe.DiasQueda = DiasQueda
      FrmAcercaDe.Show()

   End Sub

   Private Sub BtnVisitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisitas.Click
      Dim form As Form
      Dim Nvisita As FrmVisita
      Dim NvisitaV As DataRow
      If Val(pPaciente.CP) = 0 Then
         Me.Text = ""
         BuscarPacientes("visitas")

         Exit Sub
      End If
      ' The selected user's first table decides what "visits" opens; an empty value means
      ' "visitasg".
      Dim PrimeraTabla As String = pMedicos.Seleccionado_PrimeraTabla.ToLower
      If PrimeraTabla = "" Then PrimeraTabla = "visitasg"


      If PrimeraTabla = "visitasg" Then
         ' "OCULTAR LISTA DE VISITAS" defaults to "1". In that case a single visit form named
         ' FrmVisitaPrincipal is reused, or opened for a new visit with C_Vg 0. Otherwise the
         ' visit list form is closed and reopened for the current patient.
         If CBool(pConfiguracion.VerticalClave("OCULTAR LISTA DE VISITAS", "1")) Then
            For Each form In Me.MdiChildren
               If form.Name = "FrmVisitaPrincipal" Then
                  form.BringToFront()
                  Exit Sub

               End If
            Next
            Nvisita = New FrmVisita
            Nvisita.Name = "FrmVisitaPrincipal"
            Nvisita.MdiParent = Me
            Nvisita.CP = pPaciente.CP
            Nvisita.C_Vg = 0
            Nvisita.Show()
         Else
            FrmListaV.Close()
            Application.DoEvents()

            FrmListaV.MdiParent = Me
            FrmListaV.CP = pPaciente.CP
            FrmListaV.Show()
            FrmListaV.BringToFront()
         End If
      Else
         ' Other first tables open a treatment form named "Frm" plus the table name, so one per
         ' table is kept.
         For Each form In Me.MdiChildren
            If form.Name = "Frm" & PrimeraTabla Then
               form.BringToFront()
               Exit Sub

            End If
         Next
         ' The form title comes from the "valor1" column of the TRATAMIENTOS setting whose key
         ' matches the table name, ignoring case.
         NvisitaV = Array.Find(CType(pConfiguracion.VerticalGrupo("TRATAMIENTOS"), DataRow()), Function(r) ("" & r("clave")).ToLower = PrimeraTabla)

         Dim FTRA As New FrmTratamiento
         FTRA.Name = "Frm" & PrimeraTabla
         FTRA.Titulo = NvisitaV.Item("valor1")
         FTRA.Paciente = pPaciente.Nombre

         FTRA.MdiParent = Me
         FTRA.NombreTabla = PrimeraTabla
         FTRA.ValorCampoClave = pPaciente.CP
         FTRA.Show()
      End If

   End Sub

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
   End Sub

   Private Sub BtnFestivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFestivos.Click
      FrmFestivos.MdiParent = Me
      FrmFestivos.Show()
      PanConfiguracion.Visible = False
   End Sub

   Private Sub BtnBorrarAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarAgenda.Click
      PanConfiguracion.Visible = False
      FrmAgendaBorrar.MdiParent = Me
      FrmAgendaBorrar.Show()
   End Sub

   Private Sub PanConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanConfiguracion.Click
      ' The delete-data form opens only when the configuration panel is clicked with Shift held
      ' down.
      If My.Computer.Keyboard.ShiftKeyDown Then
         FrmBorrarDatos.Show()
      End If
   End Sub

   Private Sub PanConfiguracion_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanConfiguracion.CursorChanged

   End Sub

   Private Sub PanConfiguracion_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanConfiguracion.Paint

   End Sub

   Private Sub BtnBrinolix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrinolix.Click
      MVcursor(Me, Cursors.WaitCursor)

      Dim procesos() As Process = Process.GetProcesses
      For Each proceso As Process In procesos
         Try
            ' Asks every running process whose name starts with "norbebex" to close its main
            ' window. It does not wait for them to exit before starting a new one.
            If proceso.ProcessName.ToLower.StartsWith("norbebex") Then
               proceso.CloseMainWindow()
               proceso.Dispose()
            End If
         Catch ex As InvalidOperationException
            ' El proceso ha terminado después de GetProcesses: se pasa por alto
         End Try
      Next
      Dim parametros As String

      Try
         parametros = "/comando=4 /codoper=1 /documento=0"
         ' Starts the invoicing program from the application folder with fixed command-line
         ' arguments. A failure is shown and logged under the "BtnFacturar" tag.
         Process.Start(IO.Path.Combine(Application.StartupPath, "NorbeBex.exe"), parametros)
      Catch ex As Exception
         MVcursor(Me, Cursors.Default)
         MsgBox("NorbeBex.exe: " & ex.Message)
         SalvarError(ex, "BtnFacturar")
      End Try

      MVcursor(Me, Cursors.Default)

   End Sub

   Private Sub BtnMedicamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMedicamentos.Click
      MVcursor(Me, Cursors.WaitCursor)
      FrmMedicamentos.MdiParent = Me
      FrmMedicamentos.Show()
      PanConfiguracion.Visible = False
      MVcursor(Me, Cursors.Default)
   End Sub

   Private Sub BtnListados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListados.Click
      ' Opens the listings panel just right of the left panel, level with the listings button.
      PanListados.Left = PanLeft.Width
      PanListados.Top = BtnListados.Top
      PanListados.Visible = True
   End Sub

   Private Sub BtnCancelarListados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarListados.Click
      PanListados.Visible = False
   End Sub

   Private Sub BtnASA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnASA.Click
      Dim FrmAcaAsa As New FrmAcaAsa
      FrmAcaAsa.MdiParent = Me
      FrmAcaAsa.Show()
      ' Hides the listings panel once the absentees list is open.
      BtnCancelarListados.PerformClick()

   End Sub

   Private Sub BtnFase4sinFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFase4sinFactura.Click
      PanConfiguracion.Visible = False
      Dim FVH As New FrmVistaH()
      FVH.Titulo = "Fase 4 sin Facturar"
      FVH.SqlString = " SELECT O_Tratamientos.Fecha, Paciente.Nombre, O_Tratamientos.Pieza, O_Tratamientos_SubGrupos.SubGrupo AS Tratamiento, O_Tratamientos.Observaciones, O_Tratamientos_SubGrupos.Importe"
      FVH.SqlString &= " FROM (O_Tratamientos INNER JOIN Paciente ON O_Tratamientos.cp = Paciente.cp) INNER JOIN O_Tratamientos_SubGrupos ON O_Tratamientos.Codigo = O_Tratamientos_SubGrupos.C_SubGrupo"
      ' Read-only list of phase 4 treatments that have no invoice document yet (Id_documento = 0),
      ' joined with the patient name and the subgroup's price. The importe column is totalled.
      FVH.SqlString &= " WHERE (O_Tratamientos.Fase = 4) AND (O_Tratamientos.Id_documento = 0) "
      FVH.NombreTabla = FVH.SqlString
      FVH.CampoClave = "id_tratamiento"
      FVH.CamposOcultos = "id_tratamiento cp codigo"
      FVH.ColorFondo = Color.LightPink

      Dim Ordenes As System.Collections.Hashtable
      Ordenes = New System.Collections.Hashtable

      Ordenes.Add("nombre", 300)
      Ordenes.Add("tratamiento", 200)
      Ordenes.Add("pieza", 50)
      Ordenes.Add("importe", 90)
      FVH.AnchosColumnas = Ordenes
      FVH.TotalizarColumnas = "importe"
      FVH.OcultarBotonVista = True
      FVH.PermitirAñadir = False
      FVH.PermitirModificar = False
      FVH.PermitirBorrar = False
      FVH.MdiParent = Me
      FVH.TextoAbuscar = ""
      FVH.Show()
      BtnCancelarListados.PerformClick()

   End Sub

   Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      ' Reopens the initial practice data form, the same form used on first run.
      FrmDatosIniciales.Show()
   End Sub

   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
      ' Opens the same initial data form as Button1.
      FrmDatosIniciales.Show()
   End Sub
End Class
