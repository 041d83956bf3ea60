' Runs an internal messaging and refresh channel between workstations over UDP broadcast on one
' fixed port. On load the form binds the shared socket, starts a background receive loop and
' builds one checkbox per configured station; the checked names make up the ';'-separated
' recipient list in LabCaption. Outgoing chat text and refresh orders are sent as
' 'group;sender;target;action|args' datagrams. Each received datagram is handed to the UI thread
' through the shared fields DireccIP and ContenidoMensaje, where InterpretaComando filters it by
' group and target and acts on it. Closing only hides the form unless OrdenCierreMDI is set, so
' listening continues until the owning window orders shutdown.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net

Public Class FrmUDP
    ''' <summary>
    ''' Group this station belongs to, read from configuration on load; incoming orders whose first
    ''' field differs are ignored.
    ''' </summary>
    Public pGrupo As String
    Public pPuesto As String
    ''' <summary>
    ''' Set by the owning window before it closes this form; while False, closing only minimizes and
    ''' the receive thread keeps running.
    ''' </summary>
    Public OrdenCierreMDI As Boolean = False

    ''' <summary>
    ''' Sound played from the application directory when a chat message arrives.
    ''' </summary>
    Dim ficheroSonido = "ringout.wav"
    ''' <summary>
    ''' Last text sent, restored into TxtMensaje with F3 and on load.
    ''' </summary>
    Dim TextoAnterior As String = ""
    Friend WithEvents R As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Used both to bind for receiving and as the destination of every broadcast, so all stations
    ''' must share the same port.
    ''' </summary>
    Dim PuertoX As UInt16 = 59900
    ''' <summary>
    ''' One socket is shared by the sending methods and the receive thread; it is bound and given
    ''' the broadcast option on load.
    ''' </summary>
    Dim ElSocket As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
    Dim HiloRecibir As Thread
    ''' <summary>
    ''' Set before the socket is closed, so the receive loop stops and any InterpretaComando call
    ''' still queued returns without acting.
    ''' </summary>
    Dim Saliendo As Boolean = False
    ''' <summary>
    ''' Written by the receive thread just before a synchronous Invoke and read by InterpretaComando
    ''' on the UI thread; Invoke blocks until the handler finishes, so the next datagram cannot
    ''' overwrite these values first.
    ''' </summary>
    Dim DireccIP As String '>>>>>>>>>>>>>> AÑADIDO: 1 variable con la IP que nos envia el datagrama
    Dim ContenidoMensaje As String ' >>>>>>>>> AÑADIDO: 1 variable con el Mensaje
    ''' <summary>
    ''' When True the receive thread exits at once, so this instance can still send but never
    ''' processes incoming orders.
    ''' </summary>
    Dim MismoPuerto As Boolean = False 'Detecto si ya hay un puerto UDP de mensajería abierto
    ''' <summary>
    ''' Broadcasts the text to every host on the local network at PuertoX and returns True if SendTo
    ''' succeeded, False on any exception.
    ''' </summary>
    Function EnviarComadoUDP(ByVal Mensaje As String) As Boolean
        ' Keeps every error text already shown, so each distinct failure opens a message box only
        ' once per run, while repeated failures still return False.
        Static textoMensajes As String = ""
        Dim DataGram() As Byte
        Dim SocketPunto As IPEndPoint
        SocketPunto = New IPEndPoint(IPAddress.Broadcast, PuertoX)
        ' ASCIIEncoding.Default is the shared Encoding.Default, the system code page, which
        ' matches the decoding used in HiloRecibiendoDatos.
        DataGram = System.Text.ASCIIEncoding.Default.GetBytes(Mensaje)
        Try
            ElSocket.SendTo(DataGram, DataGram.Length, SocketFlags.None, SocketPunto)
            EnviarComadoUDP = True
        Catch myexception As Exception
            If InStr(textoMensajes, myexception.Message) = 0 Then
                MsgBox(myexception.Message)
                textoMensajes = textoMensajes & myexception.Message
            End If
            Return False
        End Try
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Order matters: raise the flag, then close the socket so the blocked ReceiveFrom fails
        ' and the loop sees Saliendo; Abort ends the thread if it is still running.
        If OrdenCierreMDI Then
            Saliendo = True
            ElSocket.Close()
            HiloRecibir.Abort()
        Else
            ' Any other close, such as the user clicking the window's close button, is cancelled
            ' and turned into a minimize so messages keep arriving.
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' F1 jumps to the message box, F3 recalls the last sent text and Escape minimizes.
    ''' </summary>
    Private Sub FrmUDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Me.TxtMensaje.Focus()
            Case Keys.F3
                TxtMensaje.Text = TextoAnterior
            Case Keys.Escape
                Me.WindowState = FormWindowState.Minimized
        End Select
    End Sub

    ''' <summary>
    ''' Receiving is set up first (bind, broadcast option, receive thread); then the labels used to
    ''' build outgoing orders are filled and the recipient list is created.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mPuesto, MisMensajes() As DataRow
        Dim misPuestos As String
        Me.LabCaption.Text = ""


        Try
            ' Binding fails if another process already holds the port, for example a second
            ' instance on the same computer; the error is shown and receiving is disabled instead
            ' of aborting the load.
            ElSocket.Bind(New IPEndPoint(IPAddress.Any, PuertoX))
        Catch ex As Exception
            MismoPuerto = True
            MsgBox(ex.Message)
        End Try


        ' Needed for SendTo to the broadcast address in EnviarComadoUDP.
        ElSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)
        HiloRecibir = New Thread(AddressOf Me.HiloRecibiendoDatos)
        HiloRecibir.Start()

        pGrupo = pConfiguracion.VerticalClave("GRUPO UDP", "CONSULTA")
        ' LabGrupo and LabPuesto, not these fields, are what the Orden_ methods write into each
        ' outgoing order.
        pPuesto = SystemInformation.ComputerName
        LabGrupo.Text = pGrupo
        LabPuesto.Text = pPuesto
        LabPuerto.Text = PuertoX

        misPuestos = ""

        MisMensajes = pConfiguracion.VerticalGrupo("MENSAJERIA PUESTOS")
        ' With no rows yet, this computer's name is stored under 'NOMBRE PC' and no checkboxes are
        ' built on this load.
        If MisMensajes.Length = 0 Then
            'Lo añadimos a la tablas
            pConfiguracion.VerticalSet("NOMBRE PC", "MENSAJERIA PUESTOS") = My.Computer.Name

        Else
            ' Añdimos los Puestos de usarios desde la bd
            Dim nPanel As Panel
            Dim ySuma As Integer = 0
            Dim iChexB As Integer = 0
            Dim iTabIndex As Integer = 0
            Dim iWith As Integer = Me.PanDestinatarios.Width
            ' Each row with a non-null valor1 gets its own panel, placed below the previous one by
            ' the checkbox height, so the list grows downward inside PanDestinatarios.
            For Each mPuesto In MisMensajes
                If Not IsDBNull(mPuesto("valor1")) Then
                    nPanel = New Panel
                    Me.PanDestinatarios.Controls.Add(nPanel)
                    ' The counter is shared by panels and checkboxes and advances twice per row:
                    ' the first row gives PD0 and CB1, the second PD2 and CB3. BtnTodos and
                    ' BtnNiguno find rows by the 'PD' prefix and take the panel's first child as
                    ' the checkbox.
                    nPanel.Name = "PD" & Trim(iChexB)
                    iChexB += 1
                    nPanel.TabIndex = iTabIndex ' Habilito Tabulador(a pesar de no estar en panel Propieades.
                    nPanel.TabStop = True ' Habilito Tabulador(a pesar de no estar en panel Propieades.
                    iTabIndex += 1
                    nPanel.Location = New Point(0, ySuma) ' Posición a aplicar en funcion del formulario.
                    nPanel.Width = iWith
                    nPanel.Height = 22 ' Altura real.

                    '****** Operaciones 1 check por panel, creado al fuego en codigo a pesra de necesitarse solo 1 control. *********
                    R = New CheckBox
                    ' Every box shares one handler, which keeps LabCaption in step with the
                    ' checked names.
                    AddHandler R.CheckedChanged, AddressOf Evento_CheckedChanged_ChexBoxDestinatarios
                    nPanel.Controls.Add(R)
                    R.Name = "CB" & Trim(iChexB)
                    iChexB += 1
                    R.TabStop = True
                    R.Text = mPuesto("valor1")
                    R.Width = iWith ' Ajuste de contenido al panel.
                    ySuma = ySuma + R.Height ' Posición a aplicar en funcion del formulario.
                    R.BringToFront() ' Aplicamos a Cheks por delante del panel ya que pueden quedar detrás.
                    '************ Fin de operaciones  1 check x fila **********************************************
                    If InStr(misPuestos, mPuesto("valor1")) Then R.Checked = True ' Si encuentra puestos designados los marca.
                End If
            Next

        End If

        ' RecuperamosEstado
        TxtMensaje.Text = TextoAnterior
        Me.BringToFront()
    End Sub

    Private Sub Evento_CheckedChanged_ChexBoxDestinatarios(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked = True Then
            chk.BackColor = Color.Yellow
            If Me.LabCaption.Text = "TODOS" Then Me.LabCaption.Text = ""
            If Array.IndexOf(Split(Me.LabCaption.Text, ";"), chk.Text) < 0 Then
                If Me.LabCaption.Text = "" Then
                    Me.LabCaption.Text = chk.Text
                Else
                    Me.LabCaption.Text = Me.LabCaption.Text & ";" & chk.Text
                End If
            End If
        Else
            chk.BackColor = Me.PanDestinatarios.BackColor
            Dim Lista() As String = Split(Me.LabCaption.Text, ";")
            Me.LabCaption.Text = ""
            For X = 0 To Lista.Length - 1
                If chk.Text <> Lista(X) Then
                    If Me.LabCaption.Text <> "" Then Me.LabCaption.Text = Me.LabCaption.Text & ";"
                    Me.LabCaption.Text = Me.LabCaption.Text & Lista(X)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Background loop: it blocks in ReceiveFrom, decodes the datagram with the system code page,
    ''' records the sender's address and passes both to InterpretaComando on the UI thread,
    ''' repeating until Saliendo is set.
    ''' </summary>
    Private Sub HiloRecibiendoDatos()
        If MismoPuerto Then Exit Sub 'No hay proceso de recepcion
        Dim SocketPuntoRemoto As IPEndPoint
        Dim ClienteRemoto As Net.EndPoint
        Dim DataGram() As Byte
        Dim DatosRecibidos As String
        Do
            ' A fresh any-address endpoint is passed by reference each time, and ReceiveFrom
            ' replaces it with the sender's address.
            SocketPuntoRemoto = New IPEndPoint(IPAddress.Any, 0)
            ClienteRemoto = SocketPuntoRemoto
            ReDim DataGram(65535) ' el mayor datagrama UDP: un mensaje largo llega entero
            DatosRecibidos = "" 'Asegurar que esté limpio en cada llamada
            Try
                Dim BytesRecibidos As Integer = ElSocket.ReceiveFrom(DataGram, DataGram.Length, SocketFlags.None, ClienteRemoto)
                DatosRecibidos = System.Text.Encoding.Default.GetString(DataGram, 0, BytesRecibidos)
            Catch myexception As SocketException
                ' Winsock error 10040 means the datagram was larger than the buffer; the text
                ' passed on then carries the '[truncado]' marker.
                If myexception.ErrorCode = 10040 Then
                    DatosRecibidos &= "[truncado]"
                Else
                    Select Case myexception.ErrorCode.ToString
                        Case "10004" ' Es un mensaje normal al cerrar la aplicación. Y lo ignoramos.
                        Case Else
                            ' Any other socket error is shown, and the loop goes on.
                            MsgBox("Error '" & myexception.ErrorCode.ToString & "' " & myexception.Message,
                                    MsgBoxStyle.Critical, "Error al recibir datos")
                    End Select
                End If
            End Try
            SocketPuntoRemoto = CType(ClienteRemoto, IPEndPoint)

            '***************** Nuestro agregado en HiloRecibiendoDatos para poder sacar la IPOrigen y el Mensaje para analizarlo
            DireccIP = SocketPuntoRemoto.Address.ToString
            ' These fields are also set after a failed receive; text with fewer than four ';'
            ' fields is then only logged by InterpretaComando.
            ContenidoMensaje = DatosRecibidos.ToString
            ' Al hilo de la interfaz por el formulario: TxtDatosRecibidos, oculto, no tiene ventana con Mono y su Invoke
            ' correría aquí, donde MDI sería otra instancia, sin las ventanas abiertas.
            Me.Invoke(New System.EventHandler(AddressOf InterpretaComando))
            '************** Fin de agregado nuestro
        Loop While Not Saliendo
    End Sub

    'Sub que se ejecutará cuando llegue un mensaje UDP "Mensajería Interna"
    Protected Sub InterpretaComando(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim formato(), formatoAcciones() As String, accion As String, fac, fv As Long
        ' Una orden que quedó en cola al cerrar el programa llega con MDI ya cerrado: MDI la crearía de nuevo.
        If Saliendo Then Exit Sub
        If Me.TxtDatosRecibidos.TextLength = 0 Then
            Me.TxtDatosRecibidos.Text = DireccIP & ">" & ContenidoMensaje
        Else
            With Me.TxtDatosRecibidos
                .Text = .Text & vbNewLine & DireccIP & ">" & ContenidoMensaje
            End With
        End If
        formato = Split(ContenidoMensaje, ";") 'grupo1;Puesto2;puesto3;acciones
        ' Fewer than four fields means there is no action part; the line stays logged and nothing
        ' else happens.
        If formato.Length < 4 Then Exit Sub
        If formato(0) <> pGrupo Then Exit Sub
        Select Case formato(2)
            Case "TODOS"
            Case Else
                If formato(2) <> pPuesto Then Exit Sub
        End Select

        formatoAcciones = Split(formato(3), "|")
        accion = formatoAcciones(0)
        Select Case accion
            Case "REFRESCAR"
                If formatoAcciones.Length < 2 Then Exit Sub
                Dim nombreVentana = formatoAcciones(1).ToUpper
                Select Case nombreVentana
                    Case "FRMAGENDA"
                        If formatoAcciones.Length < 5 Then Exit Sub
                        Try
                            ' Non-numeric or out-of-range values drop the order silently instead
                            ' of refreshing with bad keys.
                            fac = CLng(formatoAcciones(2))
                            fv = CLng(formatoAcciones(3))
                        Catch ex As InvalidCastException
                            Exit Sub
                        Catch ex As OverflowException
                            Exit Sub
                        End Try
                        Dim clave As String = formatoAcciones(4)
                        'Buscar la lista de ventanas
                        MDI.RefrescarVentanasAbiertas(nombreVentana, fac, fv, clave)
                    Case "FRMLISTAESPERA"
                        ' This order carries no keys, so zeros are passed; any other window name
                        ' matches no case and does nothing.
                        MDI.RefrescarVentanasAbiertas(nombreVentana, 0, 0, CStr(0))
                End Select

            Case "FACTURAR"

            Case "MENSAJERIAUDP" ' Se guarda/gestiona en el RichTextBox1
                ' Puede ser solo de estado.
                If formato(1).Trim = "" Then
                    Exit Sub
                End If
                If formatoAcciones.Length < 2 Then Exit Sub
                ' El texto va del primer "|" al "|;" final de la orden: un ";" o "|" escrito en él es del texto.
                Dim Texto As String = Split(ContenidoMensaje, "|", 2)(1)
                If Texto.EndsWith("|;") Then Texto = Texto.Remove(Texto.Length - 2)
                Me.RichTextBox1.Text = Me.RichTextBox1.Text & vbCrLf & formato(1) & "> " & Texto
                ColoreaTextoRichTexBox()

                ' A per-computer setting decides whether the window pops up or the icon flashes
                ' through Timer500ms until the form is restored.
                If pConfiguracion.VerticalClave("MENSAJERIA EMERGENTE EN: " & SystemInformation.ComputerName.ToString.ToUpper, "1") Then
                    Me.WindowState = FormWindowState.Normal
                    Me.BringToFront()
                Else
                    Me.Timer500ms.Enabled = True
                End If
                Try
                    ' Playback failures, such as a missing sound file, are ignored so the message
                    ' is still shown.
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & "\" & ficheroSonido, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            Case Else
                MsgBox("Comado no definido")
        End Select

    End Sub

    ''' <summary>
    ''' On each line that contains a '&gt;', the text after it up to the end of that line is made
    ''' bold and red, and the whole box is scanned on each call. A vbLf is appended to the search
    ''' copy so the last line also has an end. Example: in 'PC1&gt; hi', InStr finds '&gt;' at 4;
    ''' InStr is 1-based and SelectionStart is 0-based, so the selection starts just after the
    ''' '&gt;'.
    ''' </summary>
    Private Sub ColoreaTextoRichTexBox()
        Dim Fuente As New Font(Me.RichTextBox1.Font, FontStyle.Bold)
        Dim location As Integer = 1
        Dim Last As Integer
        Dim busqueda As String = Me.RichTextBox1.Text & vbLf

        Do While location > 0

            location = InStr(Last + 1, busqueda, ">")
            If location <= 0 Then Exit Do
            Last = InStr(location + 1, busqueda, vbLf, CompareMethod.Text)
            If Last <= 0 Then Exit Do

            Me.RichTextBox1.SelectionStart = location
            Me.RichTextBox1.SelectionLength = Last - location
            Me.RichTextBox1.SelectionFont = Fuente
            Me.RichTextBox1.SelectionColor = Color.Red
            Me.RichTextBox1.SelectionLength = 0
            location = Last
        Loop
    End Sub

    Private Sub TxtMensaje_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMensaje.GotFocus
        Me.TxtMensaje.BackColor = Color.Yellow
    End Sub

    Private Sub TxtMensaje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMensaje.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter ' Envia y añade a su vez al listado.
                ' Enter with only spaces does nothing; otherwise the text is echoed locally as
                ' 'YO: ...', sent to each recipient in LabCaption and kept for F3.
                If Me.TxtMensaje.Text.Trim = "" Then
                    Exit Sub
                Else
                    Me.RichTextBox1.Text = Me.RichTextBox1.Text & vbCrLf & "YO: " & Me.TxtMensaje.Text
                    ColoreaTextoRichTexBox()
                    System.Windows.Forms.Application.DoEvents() ' Para que escriba la lina
                    Orden_EnviarMensariaInterna(Me.TxtMensaje.Text)
                    TextoAnterior = Me.TxtMensaje.Text
                    Me.TxtMensaje.Clear()
                    Me.TxtMensaje.Focus()
                End If
            Case Keys.Escape
                ' Goes through the minimize button, the same result as Escape at form level.
                BtnMinimizar.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Sends one datagram per non-blank name in LabCaption, shaped 'group;this
    ''' station;recipient;MENSAJERIAUDP|text|;'. The trailing '|;' marks the end of the text, so a
    ''' ';' or '|' typed in it reaches InterpretaComando intact.
    ''' </summary>
    Sub Orden_EnviarMensariaInterna(ByVal mensajeTexto)
        Dim comandoUDP As String
        Dim Lista() As String = Split(Me.LabCaption.Text, ";")
        For X = 0 To Lista.Length - 1
            If Lista(X).Trim <> "" Then
                comandoUDP = Me.LabGrupo.Text & ";" & Me.LabPuesto.Text & ";" & Lista(X) & ";" & "MENSAJERIAUDP" & "|" & mensajeTexto & "|" & ";"
                EnviarComadoUDP(comandoUDP)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clicking the raw log clears it.
    ''' </summary>
    Private Sub TxtDatosRecibidos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDatosRecibidos.Click
        Me.TxtDatosRecibidos.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps the newest received line visible.
    ''' </summary>
    Private Sub TxtDatosRecibidos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDatosRecibidos.TextChanged
        Me.TxtDatosRecibidos.SelectionStart = Me.TxtDatosRecibidos.TextLength
        Me.TxtDatosRecibidos.ScrollToCaret()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'FrmConfig
        Me.Cursor = Cursors.WaitCursor
        FrmConfig.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Sub Orden_Refrescar_ListaEspera()
        Dim comandoUDP As String
        comandoUDP = Me.LabGrupo.Text & ";" & Me.LabPuesto.Text & ";" & "TODOS" & ";" & "REFRESCAR|" & "FRMLISTAESPERA|0|0;"
        EnviarComadoUDP(comandoUDP)
    End Sub
    Sub Orden_Refrescar_AgendaCitas(ByVal c_medico As String, ByVal c_Agenda As String, ByVal Fecha As String)
        Dim comandoUDP As String
        ' On the receiver the three values become formatoAcciones(2), (3) and (4); the first two
        ' must parse as Long there or the order is dropped, and none of them may contain ';' or
        ' '|', since these separate fields.
        comandoUDP = Me.LabGrupo.Text & ";" & Me.LabPuesto.Text & ";" & "TODOS" & ";" & "REFRESCAR|" & "FRMAGENDA|" & c_medico & "|" & c_Agenda & "|" & Fecha & ";"
        EnviarComadoUDP(comandoUDP)
    End Sub

    ''' <summary>
    ''' Clears both the raw log and the chat history.
    ''' </summary>
    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        Me.TxtDatosRecibidos.Text = ""
        Me.RichTextBox1.Text = ""
    End Sub

    Private Sub TxtMensaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMensaje.LostFocus
        Me.TxtMensaje.BackColor = Color.White
    End Sub

    Private Sub BtnMinimizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself, then reapplies the highlighting.
    ''' </summary>
    Private Sub TimerColoreaRecepcion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerColoreaRecepcion.Tick
        Me.TimerColoreaRecepcion.Enabled = False
        ColoreaTextoRichTexBox()
    End Sub

    ''' <summary>
    ''' The minimized caption shows the shortcut text; restoring the form stops the flashing started
    ''' by an incoming message.
    ''' </summary>
    Private Sub FrmUDP_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Text = "Ctrl+M"
        Else
            Me.Text = "Mensajería Interna: MyConsulta"
            Me.Timer500ms.Enabled = False
        End If
    End Sub

    Private Sub FrmUDP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TxtMensaje.Focus()
        TxtMensaje.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Clears the caption, then checks every row's box; each change runs the shared handler, which
    ''' appends that name.
    ''' </summary>
    Private Sub BtnTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTodos.Click
        Me.LabCaption.Text = ""
        Dim chk As CheckBox
        For Each Ctr As Panel In PanDestinatarios.Controls
            If Mid(Ctr.Name, 1, 2) = "PD" Then
                chk = CType(Ctr.Controls.Item(0), CheckBox)
                chk.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the caption and unchecks every box, resetting its highlight to the form's colour.
    ''' </summary>
    Private Sub BtnNiguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNiguno.Click
        Me.LabCaption.Text = ""
        Dim chk As CheckBox
        For Each Ctr As Panel In PanDestinatarios.Controls
            If Mid(Ctr.Name, 1, 2) = "PD" Then
                chk = CType(Ctr.Controls.Item(0), CheckBox)
                chk.Checked = False
                chk.BackColor = Me.BackColor
            End If
        Next
    End Sub


    Private Sub Timer5Sg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5Sg.Tick

    End Sub

    ''' <summary>
    ''' The static flag flips each tick, alternating the form icon between red and green until the
    ''' form is restored.
    ''' </summary>
    Private Sub Timer500ms_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer500ms.Tick
        Static parpadeo As Boolean
        parpadeo = Not parpadeo
        If parpadeo Then
            Me.Icon = My.Resources.Resources.IconRed
        Else
            Me.Icon = My.Resources.Resources.IconGreen

        End If
    End Sub

    ''' <summary>
    ''' Sending needs at least one recipient: an empty caption disables and greys out the message
    ''' box.
    ''' </summary>
    Private Sub LabCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabCaption.TextChanged
        If Me.LabCaption.Text.Trim = "" Then
            Me.TxtMensaje.Enabled = False
            Me.TxtMensaje.BackColor = Color.Gray
        Else
            Me.TxtMensaje.Enabled = True
            Me.TxtMensaje.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtMensaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMensaje.TextChanged

    End Sub
End Class
