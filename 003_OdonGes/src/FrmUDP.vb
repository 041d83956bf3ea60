' Runs a small LAN messenger and command channel over UDP broadcast on one fixed port. On load the
' form binds a socket on every interface, builds destination checkboxes from configuration and
' starts a thread that blocks on ReceiveFrom. Each datagram goes to the UI thread through Invoke,
' is filtered by group and destination, then dispatched by command. Outgoing messages are built as
' "group;sender;destination;COMMAND|args;" and broadcast once per recipient listed in LabCaption.
' Closing only minimizes the form unless OrdenCierreMDI is set first, which also stops the
' receiver.
Option Explicit On
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Environment


Public Class FrmUDP
    Public pGrupo As String
    Public pPuesto As String
    ''' <summary>
    ''' Must be set to True before the form is closed for real; while False, FormClosing cancels the
    ''' close and minimizes instead.
    ''' </summary>
    Public OrdenCierreMDI As Boolean = False
    Dim ficheroSonido = "ringout.wav"
    ''' <summary>
    ''' Last text sent from TxtMensaje, restored with F3.
    ''' </summary>
    Dim TextoAnterior As String = ""
    Friend WithEvents newCheckBox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Used both for Bind and as the broadcast destination, so every copy of the form on the subnet
    ''' sends and listens on the same port.
    ''' </summary>
    Private PuertoX As UShort = 59900  ' 0 a 65535
    ''' <summary>
    ''' Shared by the UI thread (SendTo) and HiloRecibir (ReceiveFrom); closing it in FormClosing is
    ''' what unblocks the receive call.
    ''' </summary>
    Private ElSocket As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
    Private HiloRecibir As Thread
    Private Saliendo As Boolean = False
    ''' <summary>
    ''' Written by the receiver thread just before the synchronous Invoke and read by
    ''' InterpretaComando on the UI thread; the thread does not overwrite them until that handler
    ''' returns.
    ''' </summary>
    Private DireccIP, ContenidoMensaje As String
    ''' <summary>
    ''' Set when Bind fails, so HiloRecibiendoDatos exits at once and the form can still send but
    ''' not receive.
    ''' </summary>
    Private MismoPuerto As Boolean = False

    ''' <summary>
    ''' Stores the grab offset in the form's Tag so MouseMove can drag the borderless window.
    ''' </summary>
    Private Sub Formulario_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            Dim FX = DirectCast(sender, Form)
            FX.Tag = New Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Moves the form by the distance between the current pointer and the grab point; e.g. grab at
    ''' (10,5), pointer now at (14,5) moves Left by 4.
    ''' </summary>
    Private Sub Formulario_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim Fx = DirectCast(sender, Form)
            Dim dif As Point = DirectCast(Fx.Tag, Point)
            If (Not e.X = dif.X) Then Fx.Left += (e.X - dif.X)
            If (Not e.Y = dif.Y) Then Fx.Top += (e.Y - dif.Y)
        Else
            ' ya controla el cursor a nivel de form
        End If
    End Sub

    ''' <summary>
    ''' A right-button release shows the form's context menu.
    ''' </summary>
    Private Sub Formulario_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Dim Fx = DirectCast(sender, Form)
        Fx.Cursor = Cursors.Default
        If e.Button = MouseButtons.Right Then
            Fx.ContextMenuStrip.Show()
        End If
    End Sub

#Region " EnviarComadoUDP "
    ''' <summary>
    ''' Broadcasts Mensaje and returns True on success. Errors are shown only once per distinct
    ''' text: each shown message is appended to the Static YaMostrado, and a later error whose text
    ''' is already contained in it just returns False silently.
    ''' </summary>
    Public Function EnviarComadoUDP(ByVal Mensaje As String) As Boolean
        Static YaMostrado As String = ""
        ' (no error) --> monta y envia el mensaje
        Dim DatosEnviar() As Byte
        ' Broadcast address on PuertoX; SendTo to it needs the Broadcast option set in Load.
        Dim DireccDestino As IPEndPoint = New IPEndPoint(IPAddress.Broadcast, PuertoX)

        'Pasamos la cadena a enviar a una matriz de datos "Byte".
        DatosEnviar = System.Text.Encoding.Default.GetBytes(Mensaje)
        Try
            ElSocket.SendTo(DatosEnviar, DatosEnviar.Length, SocketFlags.None, DireccDestino)
            Return True
        Catch objErr As System.Exception
            If InStr(YaMostrado, objErr.Message) = 0 Then
                MsgBox(objErr.Message)
                YaMostrado = YaMostrado & objErr.Message
            End If
            Return False
        End Try
    End Function

#End Region

#Region "frmMain_FormClosing"
    ''' <summary>
    ''' Setting Saliendo before closing the socket lets the receive loop end instead of reading
    ''' again once ReceiveFrom is interrupted.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If OrdenCierreMDI Then
            Saliendo = True
            ElSocket.Close()
            HiloRecibir.Abort()
        Else
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "FrmUDP_KeyDown"
    ''' <summary>
    ''' F1 focuses the input box, F3 restores the last sent text, Escape minimizes.
    ''' </summary>
    Private Sub FrmUDP_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                Me.TxtMensaje.Focus()

            Case Keys.F3
                TxtMensaje.Text = TextoAnterior

            Case Keys.Escape
                Me.WindowState = FormWindowState.Minimized

        End Select
    End Sub
#End Region

#Region "frmMain_Load"

    ''' <summary>
    ''' The order matters: bind and enable broadcast, start the receiver, then read group and
    ''' station from configuration and build the recipient list.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabCaption.Text = ""
        Try
            'Enlazamos cualquier interface para el puerto elegido.
            'y estamos escuchando en todos nuestros interfaces de red en este puerto.
            ElSocket.Bind(New IPEndPoint(IPAddress.Any, PuertoX))
        Catch ex As Exception
            ' Bind failing (for example when the port is already bound by another process) is
            ' remembered rather than aborting the load.
            MismoPuerto = True
            MsgBox(ex.Message)
        End Try
        'Habilitamos la opción de transmisión del Socket.
        ElSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)

        'Definimos el hilo que se va a ejecutarse en segundo plano 
        HiloRecibir = New Thread(AddressOf HiloRecibiendoDatos)
        'Iniciamos el hilo de ejecución.
        HiloRecibir.Start()

        If pConfiguracion.VerticalExiste("GRUPO UDP", "CONSULTA", "texto") Then
        End If
        pGrupo = pConfiguracion.VerticalClave("GRUPO UDP", "CONSULTA")
        pPuesto = pConfiguracion.Horizontal("NombrePC")

        LabGrupo.Text = pGrupo
        LabPuesto.Text = pPuesto
        ' Integer to text via implicit conversion.
        LabPuerto.Text = PuertoX

        Dim PCpreferidoUDP As String = pConfiguracion.Horizontal("NombrePCpreferidoUDP")
        If pConfiguracion.VerticalExiste("MENSAJERIA PUESTOS", "NOMBRE PC", My.Computer.Name.ToString, My.Computer.Name.ToString, "texto") Then
        End If
        ' One panel plus one checkbox per row whose "valor1" is not null. Indice rises twice per
        ' row, so panels get even names and checkboxes odd ones: first row PD0/CB1, second row
        ' PD2/CB3.
        Dim listaPCs() As System.Data.DataRow = pConfiguracion.VerticalGrupo("MENSAJERIA PUESTOS")
        Dim y As Integer = 0
        Dim x As Integer = 0
        Dim Indice As Integer = 0
        Dim ancho As Integer = PanDestinatarios.Width
        For Each fila As System.Data.DataRow In listaPCs
            If Not IsDBNull(fila.Item("valor1")) Then
                Dim newPanel As New Panel
                PanDestinatarios.Controls.Add(newPanel)
                newPanel.Name = "PD" & Trim(Indice)
                Indice += 1
                newPanel.TabIndex = y
                newPanel.TabStop = True
                y += 1
                newPanel.Location = New Point(0, x)
                newPanel.Width = ancho
                newPanel.Height = 22
                newCheckBox = New CheckBox
                ' The handler is attached before Checked is set below, so a preselected box
                ' already adds its name to LabCaption.
                AddHandler newCheckBox.CheckedChanged, AddressOf Evento_CheckedChanged_ChexBoxDestinatarios
                newPanel.Controls.Add(newCheckBox)
                newCheckBox.Name = "CB" & Trim(Indice)
                Indice += 1
                newCheckBox.TabStop = True
                newCheckBox.Text = fila.Item("valor1")
                newCheckBox.Width = ancho
                ' Rows stack vertically by checkbox height; y only feeds TabIndex.
                x += newCheckBox.Height
                newCheckBox.BringToFront()
                ' Substring test against the preferred-PC setting: a row "PC1" is also checked
                ' when the setting is "PC10".
                If InStr(PCpreferidoUDP, fila.Item("valor1")) Then
                    newCheckBox.Checked = True
                End If
            End If
        Next

        TxtMensaje.Text = TextoAnterior
        Me.BringToFront()
    End Sub

#End Region

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    Private Sub Evento_CheckedChanged_ChexBoxDestinatarios(sender As Object, e As EventArgs)
        Dim checkBoxActual As CheckBox = CType(sender, CheckBox)
        If checkBoxActual.Checked Then
            checkBoxActual.BackColor = Color.Yellow
            If LabCaption.Text = "TODOS" Then
                LabCaption.Text = ""
            End If
            If Array.IndexOf(Split(LabCaption.Text, ";"), checkBoxActual.Text) < 0 Then
                If LabCaption.Text = "" Then
                    LabCaption.Text = checkBoxActual.Text
                Else
                    LabCaption.Text = LabCaption.Text & ";" & checkBoxActual.Text
                End If
            End If

        Else
            checkBoxActual.BackColor = PanDestinatarios.BackColor
            Dim lista() As String = Split(LabCaption.Text, ";")
            LabCaption.Text = ""
            For i As Integer = 0 To lista.Length - 1
                If checkBoxActual.Text <> lista(i) Then
                    If LabCaption.Text <> "" Then
                        LabCaption.Text = LabCaption.Text & ";"
                    End If
                    LabCaption.Text = LabCaption.Text & lista(i)
                End If
            Next
        End If
    End Sub

#Region "HiloRecibiendoDatos"

    ''' <summary>
    ''' Background loop: one datagram per iteration, decoded with the system default encoding and
    ''' passed to InterpretaComando via Invoke.
    ''' </summary>
    Private Sub HiloRecibiendoDatos()
        Dim Ep As System.Net.EndPoint
        ' siempre estamos escuchando y recibimos datos si están dirigidos a nuestro puerto!
        ' DEBUGGER: para que no tire el Visual Studio cuando está PARADO.
        ' detener el bucle al apagar el programa por cualquier motivo
        If MismoPuerto Then
            ' Without a bound socket ReceiveFrom cannot work, so the thread ends immediately.
            Exit Sub
        End If
        ' DEBUGGER: para que no tire.

        While Saliendo = False
            Dim Ep_Emisor_de_este_mensaje As IPEndPoint = New IPEndPoint(IPAddress.Any, 0)
            Ep = Ep_Emisor_de_este_mensaje
            ' 65507-byte buffer, the largest UDP payload over IPv4, so a full datagram fits.
            Dim Datos() As Byte = New Byte(65506) {}
            Dim Mensaje As String = ""
            Try
                Dim Recibidos As Integer = ElSocket.ReceiveFrom(Datos, Datos.Length, SocketFlags.None, Ep)
                Mensaje = System.Text.Encoding.Default.GetString(Datos, 0, Recibidos)
            Catch ex As SocketException
                ' Error 10040 is logged with "[truncado]" and 10004 is ignored silently; other
                ' codes show a dialog. In every case the loop still reports a line with whatever
                ' Mensaje and Ep hold.
                If ex.ErrorCode = 10040 Then
                    Mensaje = Mensaje & "[truncado]"
                Else
                    If ex.ErrorCode.ToString = "10004" Then
                    Else
                        MsgBox("Error '" & ex.ErrorCode.ToString & "' " & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error al recibir datos")
                    End If
                End If
            End Try

            Dim iEP As IPEndPoint = CType(Ep, IPEndPoint)

            ' Mostramos el Emisor del Mensaje...
            ' Hay que invocar al programa principal para que se pueda esccribir en el control.
            DireccIP = iEP.Address.ToString
            ContenidoMensaje = Mensaje.ToString
            ' Invoke runs InterpretaComando on the UI thread and waits for it, which is required
            ' to touch the controls and keeps the shared fields stable.
            TxtDatosRecibidos.Invoke(New EventHandler(AddressOf InterpretaComando))
        End While

    End Sub
#End Region

    Protected Sub InterpretaComando(ByVal sender As Object, ByVal e As EventArgs)
        If TxtDatosRecibidos.TextLength = 0 Then
            TxtDatosRecibidos.Text = DireccIP & ">" & ContenidoMensaje
        Else
            TxtDatosRecibidos.Text = TxtDatosRecibidos.Text & vbCrLf & DireccIP & ">" & ContenidoMensaje
        End If

        Dim LISTA() As String = Split(ContenidoMensaje, ";")
        If LISTA.Length < 4 Then
            Exit Sub
        End If
        If Not LISTA(0) = pGrupo Then
            Exit Sub
        End If
        If LISTA(2) = "TODOS" Then
        ElseIf Not LISTA(2) = pPuesto Then
            Exit Sub
        End If

        ' Only the fourth field is split, so arguments cannot contain ";"; a date passed to
        ' FRMAGENDA must avoid it.
        Dim mMensajeLISTA() As String = Split(LISTA(3), "|")
        Select Case mMensajeLISTA(0)

            Case "REFRESCAR"
                If mMensajeLISTA.Length < 2 Then
                    Exit Sub
                End If
                Dim CADA = mMensajeLISTA(1).ToUpper
                Select Case CADA
                    Case "FRMAGENDA"
                        ' Needs REFRESCAR|FRMAGENDA|doctor|agenda|date, with doctor and agenda
                        ' parsing as Long, or the order is ignored.
                        If mMensajeLISTA.Length < 5 Then
                            Exit Sub
                        End If
                        Dim c_medico As Long
                        Dim c_Agenda As Long
                        If Not Long.TryParse(mMensajeLISTA(2), c_medico) OrElse Not Long.TryParse(mMensajeLISTA(3), c_Agenda) Then
                            Exit Sub
                        End If
                        Dim FechaAgenda = mMensajeLISTA(4)
                    Case "FRMLISTAESPERA"

                End Select

            Case "FACTURAR"

            Case "MENSAJERIAUDP"
                If LISTA(1).Trim = "" OrElse mMensajeLISTA.Length < 2 Then
                    Exit Sub
                End If
                ' El texto va del "|" tras MENSAJERIAUDP al "|;" final, con los ";" y "|" que lleve.
                Dim Texto As String = Split(ContenidoMensaje, "|", 2)(1)
                If Texto.EndsWith("|;") Then Texto = Texto.Remove(Texto.Length - 2)
                RichTextBox1.Text = RichTextBox1.Text & vbCrLf & LISTA(1) & "> " & Texto
                ColoreaTextoRichTexBox()
                ' Per-PC setting: when it converts to True the window pops up, otherwise only the
                ' icon starts blinking via Timer500ms.
                Dim WindowCompleta As Boolean = pConfiguracion.VerticalClave("MENSAJERIA EMERGENTE EN: " & pConfiguracion.Horizontal("nombrePC").ToString.ToUpper, "1")
                If WindowCompleta Then
                    Me.WindowState = FormWindowState.Normal
                    Me.BringToFront()
                Else
                    Timer500ms.Enabled = True
                End If
                ' Sound failures are swallowed so a missing wav does not stop message handling.
                Try
                    My.Computer.Audio.Play(My.Application.Info.DirectoryPath & "\" & ficheroSonido, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            Case Else
                MsgBox("Comado no definido")
        End Select

    End Sub

#Region "ColoreaTextoRichTexBox()"
    ''' <summary>
    ''' Makes the text after each "&gt;" bold red up to the line end. A trailing vbLf is appended so
    ''' the last line also has an end. InStr is 1-based and SelectionStart 0-based, so starting at
    ''' the "&gt;" position selects from just after it. Lines beginning "YO: " without "&gt;" stay
    ''' plain.
    ''' </summary>
    Private Sub ColoreaTextoRichTexBox()
        Dim Pos_Final As Integer
        Dim textoNegrita As Font
        textoNegrita = New Font(RichTextBox1.Font, FontStyle.Bold)
        Dim Pos_Inicial As Integer = 1
        Dim lablista As String = RichTextBox1.Text & vbLf
        While Pos_Inicial > 0

            ' Each search starts after the previous line end; on the first pass Pos_Final is 0, so
            ' it starts at 1.
            Pos_Inicial = InStr(Pos_Final + 1, lablista, ">")


            If Pos_Inicial > 0 Then
                Pos_Final = InStr(Pos_Inicial + 1, lablista, vbLf, CompareMethod.Text)
                If Pos_Final > 0 Then
                    RichTextBox1.SelectionStart = Pos_Inicial      'Posición de Inicio
                    RichTextBox1.SelectionLength = Pos_Final - Pos_Inicial      'Longitud
                    RichTextBox1.SelectionFont = textoNegrita               'Cambia tipo de letra
                    RichTextBox1.SelectionColor = Color.Red     'Cambia color de letra
                    RichTextBox1.SelectionLength = 0                  'Longitud
                    Pos_Inicial = Pos_Final
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End While
    End Sub
#End Region

#Region "TxtMensaje_GotFocus"
    Private Sub TxtMensaje_GotFocus(sender As Object, e As System.EventArgs) Handles TxtMensaje.GotFocus
        TxtMensaje.BackColor = Color.Yellow
    End Sub
#End Region

#Region "TxtMensaje_KeyDown"
    ''' <summary>
    ''' Enter echoes the text locally as "YO: ...", repaints with DoEvents, sends it, and keeps a
    ''' copy for F3; blank input is ignored.
    ''' </summary>
    Private Sub TxtMensaje_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtMensaje.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtMensaje.Text.Trim = "" Then
                    Exit Sub
                End If
                RichTextBox1.Text = RichTextBox1.Text & vbCrLf & "YO: " & TxtMensaje.Text
                ColoreaTextoRichTexBox()
                Application.DoEvents()
                Orden_EnviarMensariaInterna(TxtMensaje.Text)
                TextoAnterior = TxtMensaje.Text
                TxtMensaje.Clear()
                TxtMensaje.Focus()
            Case Keys.Escape
                BtnCerrar.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' One datagram per non-blank name in LabCaption. With group "G", station "P1", recipients
    ''' "P2;P3" and text "hola": "G;P1;P2;MENSAJERIAUDP|hola|;" then "G;P1;P3;MENSAJERIAUDP|hola|;".
    ''' </summary>
    Public Sub Orden_EnviarMensariaInterna(mensajeTexto)
        Dim lista() As String = Split(LabCaption.Text, ";")
        For i As Integer = 0 To lista.Length - 1
            If lista(i).Trim <> "" Then
                Dim ordensend As String = LabGrupo.Text & ";" & LabPuesto.Text & ";" & lista(i) & ";" & "MENSAJERIAUDP" & "|" & mensajeTexto & "|" & ";"
                EnviarComadoUDP(ordensend)
            End If
        Next i

    End Sub

#End Region

    ''' <summary>
    ''' A click on the raw log clears it.
    ''' </summary>
    Private Sub TxtDatosRecibidos_Click(sender As System.Object, e As System.EventArgs) Handles TxtDatosRecibidos.Click
        TxtDatosRecibidos.Text = ""
    End Sub

    Private Sub TxtDatosRecibidos_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDatosRecibidos.TextChanged
        ' Colocamos el cursor al final del textbox
        TxtDatosRecibidos.SelectionStart = TxtDatosRecibidos.TextLength
        'Bajamos automaticamente la barra de controles hasta el final
        TxtDatosRecibidos.ScrollToCaret()
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        Me.Cursor = Cursors.WaitCursor
        FrmConfig.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Broadcast to every station of the group; receivers match FRMLISTAESPERA under REFRESCAR.
    ''' </summary>
    Public Sub Orden_Refrescar_ListaEspera()
        Dim ordensend As String = LabGrupo.Text & ";" & LabPuesto.Text & ";" & "TODOS" & ";" & "REFRESCAR|" & "FRMLISTAESPERA" & "|" & "0" & "|" & "0" & ";"
        EnviarComadoUDP(ordensend)
    End Sub

    ''' <summary>
    ''' Receivers accept this only if c_medico and c_Agenda parse as Long.
    ''' </summary>
    Public Sub Orden_Refrescar_AgendaCitas(c_medico As String, c_Agenda As String, Fecha As String)
        Dim ordensend = LabGrupo.Text & ";" & LabPuesto.Text & ";" & "TODOS" & ";" & "REFRESCAR|" & "FRMAGENDA" & "|" & _
            c_medico & "|" & c_Agenda & "|" & Fecha & ";"
        EnviarComadoUDP(ordensend)
    End Sub

    Private Sub BtnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBorrar.Click
        TxtDatosRecibidos.Text = ""
        RichTextBox1.Text = ""
    End Sub

    Private Sub TxtMensaje_LostFocus(sender As Object, e As System.EventArgs) Handles TxtMensaje.LostFocus
        TxtMensaje.BackColor = Color.White
    End Sub

    Private Sub BtnMinimizar_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub TimerColoreaRecepcion_Tick(sender As System.Object, e As System.EventArgs) Handles TimerColoreaRecepcion.Tick
        TimerColoreaRecepcion.Enabled = False
        ColoreaTextoRichTexBox()
    End Sub

    ''' <summary>
    ''' Restoring the window stops the icon blinking that an unread message may have started.
    ''' </summary>
    Private Sub FrmUDP_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Text = "Ctrl+M"
        Else
            Me.Text = "Mensajería Interna: Dermages"
            Timer500ms.Enabled = False
        End If
    End Sub

    Private Sub FrmUDP_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        TxtMensaje.Focus()
        TxtMensaje.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Clears the list and checks every box; the caption is rebuilt by the CheckedChanged handler
    ''' of each box whose state changes.
    ''' </summary>
    Private Sub BtnTodos_Click(sender As System.Object, e As System.EventArgs) Handles BtnTodos.Click
        LabCaption.Text = ""
        For Each aPanel As Panel In PanDestinatarios.Controls
            If Mid(aPanel.Name, 1, 2) = "PD" Then
                ' Each PD panel holds only its checkbox, so Controls(0) is that box.
                Dim CB As CheckBox = aPanel.Controls(0)
                CB.Checked = True
            End If
        Next
    End Sub

    Private Sub BtnNiguno_Click(sender As System.Object, e As System.EventArgs) Handles BtnNiguno.Click
        LabCaption.Text = ""
        For Each aPanel As Panel In PanDestinatarios.Controls
            If Mid(aPanel.Name, 1, 2) = "PD" Then
                Dim CB As CheckBox = aPanel.Controls(0)
                CB.Checked = False
                CB.BackColor = Me.BackColor
            End If
        Next
    End Sub

    Private Sub Timer5Sg_Tick(sender As System.Object, e As System.EventArgs) Handles Timer5Sg.Tick

    End Sub


    ''' <summary>
    ''' Toggles the window icon between red and green on each tick to flag an incoming message.
    ''' </summary>
    Private Sub Timer500ms_Tick(sender As System.Object, e As System.EventArgs) Handles Timer500ms.Tick
        Static ColorAlterno As Boolean

        ColorAlterno = Not ColorAlterno
        If ColorAlterno Then
            Me.Icon = My.Resources.IconRed
        Else
            Me.Icon = My.Resources.IconGreen
        End If

    End Sub

    ''' <summary>
    ''' The input box is usable only while at least one recipient is listed.
    ''' </summary>
    Private Sub LabCaption_TextChanged(sender As Object, e As System.EventArgs) Handles LabCaption.TextChanged
        If LabCaption.Text.Trim = "" Then
            TxtMensaje.Enabled = False
            TxtMensaje.BackColor = Color.Gray
        Else
            TxtMensaje.Enabled = True
            TxtMensaje.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtMensaje_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMensaje.TextChanged

    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Clipboard.SetText rejects an empty string, so copying with no selection ends in a beep.
    ''' </summary>
    Private Sub BtnCopiar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopiar.Click
        Try
            Windows.Forms.Clipboard.SetText(RichTextBox1.SelectedText)
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub FrmUDP_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
    End Sub

End Class
