' Runs the main window's startup and shutdown, and handles its window-layout menu items and helper
' actions. Load checks the runtime version string and loads the station setup. It then opens and
' closes a test database connection through a provider factory, and only after that builds the
' shared settings object pConfiguracion that every later step reads. Next it resolves the operator
' from the command line or a login dialog, and applies colours, panel positions and button
' visibility from settings. Closing may ask for confirmation, and an unregistered copy opens a web
' page.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class MDI
  Inherits System.Windows.Forms.Form

  Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
    Me.LayoutMdi(MdiLayout.Cascade)
  End Sub

  Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
    Me.LayoutMdi(MdiLayout.TileVertical)
  End Sub

  Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
    Me.LayoutMdi(MdiLayout.TileHorizontal)
  End Sub

  Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
    Me.LayoutMdi(MdiLayout.ArrangeIcons)
  End Sub

  Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
    ' Close all child forms of the parent.
    Dim ChildForm As Form

    ' MdiChildren returns an array, so closing children during the loop does not disturb the
    ' iteration.
    For Each ChildForm In Me.MdiChildren
      ChildForm.Close()
    Next
  End Sub

  ''' <summary>
  ''' No Handles clause, so this only runs where it is attached with AddHandler; marking Enter
  ''' handled stops the control from acting on it.
  ''' </summary>
  Private Sub ToolStripTexDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    If e.KeyChar = Chr(13) Then e.Handled = True
  End Sub

  ''' <summary>
  ''' Only these three pickers are hidden here; the other side panels keep their visibility.
  ''' </summary>
  Private Sub MDI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
    Me.PanCliente.Visible = False
    Me.PanProveedor.Visible = False
    Me.PanTipoDoc.Visible = False
  End Sub

  Private Sub MDI_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

  End Sub

  ''' <summary>
  ''' End stops the process at once, after FormClosing has already had its chance to cancel.
  ''' </summary>
  Private Sub MDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End
  End Sub

  ''' <summary>
  ''' Shows LabMsg as a floating message at X,Y, pulled left if it would overflow the client area,
  ''' and enables Timer2Sgs.
  ''' </summary>
  Private Sub MsgBoxConLabel(ByVal texto As String, ByVal X As Integer, ByVal Y As Integer)
    LabMsg.Text = " " & texto & " "
    LabMsg.TextAlign = ContentAlignment.MiddleCenter
    LabMsg.Top = Y
    LabMsg.Left = X
    ' Example: client width 800, label width 200, X 700 gives Left 600, so the right edge sits at
    ' 800.
    If LabMsg.Left + LabMsg.Width > Me.ClientRectangle.Width Then LabMsg.Left = Me.ClientRectangle.Width - LabMsg.Width
    LabMsg.BringToFront()
    LabMsg.Show()
    Timer2Sgs.Enabled = True
  End Sub

  ''' <summary>
  ''' Puts valor at the top of the list and keeps at most the 10 previous entries below it, 11 items
  ''' in all. Duplicates are not removed, so the same value can appear twice.
  ''' </summary>
  Public Sub LLenarListaDocuemntos(ByVal valor As String)
    Dim ArrayValores As New List(Of String)
    Dim xx As Integer

    For xx = 0 To LisDocumentos.Items.Count - 1
      ArrayValores.Add(LisDocumentos.Items(xx).ToString)
    Next
    LisDocumentos.Items.Clear()
    LisDocumentos.Items.Add(valor)
    For xx = 0 To ArrayValores.Count - 1
      ' At xx = 10 the method returns, so old entries 0 through 9 survive.
      If xx > 9 Then Exit Sub
      LisDocumentos.Items.Add(ArrayValores.Item(xx))
    Next
  End Sub

  Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim Registrocademu As String
    ' The default "0" means no prompt unless the setting is exactly "1".
    If pConfiguracion.VerticalClave("PREGUNTAR AL CERRAR EL PROGRAMA SI QUIERE SALIR", "0") = "1" Then
      If MsgBox("¿Salir del programa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
        e.Cancel = True
        Exit Sub
      End If
    End If
    If Not RegistradoOK Then 'Para solo si es demo
      '* Añado aleatotiedad para evitar que alguien se pueda colar si coge el espía WireShark.
      Randomize()
      ' Builds "?" followed by four name=value pairs joined by "&". Each name has 9 letters in
      ' a..z (Rnd*25+97 rounds to 97..122), and each value has 9 letters in a..k (97..107).
      Registrocademu = "?"
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 25 + 97))
      Next xx
      Registrocademu = Registrocademu & "="
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 10 + 97))
      Next xx
      Registrocademu = Registrocademu & "&"
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 25 + 97))
      Next xx
      Registrocademu = Registrocademu & "="
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 10 + 97))
      Next xx
      Registrocademu = Registrocademu & "&"
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 25 + 97))
      Next xx
      Registrocademu = Registrocademu & "="
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 10 + 97))
      Next xx
      Registrocademu = Registrocademu & "&"
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 25 + 97))
      Next xx
      Registrocademu = Registrocademu & "="
      For xx As Integer = 1 To 10 - 1
        Registrocademu = Registrocademu & Chr(CInt(Rnd() * 10 + 97))
      Next xx
      ' If the browser cannot be launched, the error is ignored and closing continues.
      Try
        Process.Start("http://www.nordania.com/proyectos/brinolix/Default.aspx" & Registrocademu)
      Catch ex As Exception
      End Try
    End If
  End Sub

  Private Sub MDI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' KeyDown reaches the form only when it has focus itself or KeyPreview is on.
    If e.KeyCode = Keys.F1 Then
      NuevaFactura()
    Else

    End If
  End Sub

  Private Sub MDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Routes unhandled UI-thread exceptions to a shared handler for the rest of the session.
    AddHandler Application.ThreadException, AddressOf ModuleBas.Application_ThreadException
    MenuStrip.Visible = False
    LabPP.Text = ""
    MVcursor(Me, Cursors.WaitCursor)


    Dim Version As New ClaseVersionNET
    ' InStr gives 0 when "v2.0" is absent; the user is told, may open a download page, and the
    ' program ends either way.
    If InStr(Version.Resultado, "v2.0") = 0 Then
      MsgBox("Su ordenador necesita instalar una libreria de Microsoft FrameWork para que funcione Recetator.", MsgBoxStyle.Information)
      MsgBox("Para solventar este problema debe descargar y ejecutar  'NetFx64.exe' de internet.", MsgBoxStyle.Information)
      If MsgBox("¿Quiere intentar descargar NetFrameWork 2.o desde Microsoft?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
        Try
          Process.Start("http://www.microsoft.com/es-es/download/details.aspx?id=6523")
        Catch ex As Exception
          MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
      End If
      End
    End If
    ' A failed setup load only shows the settings form non-modally, so the factory and connection
    ' string below use whatever values are currently held.
    If Not CargarSetUpPuestoXml() Then FrmConfiLocal.Show()
    ' The connection is opened only to test it and is closed again at once.
    pFabrica = DbProviderFactories.GetFactory(pProveedorDatos)
    Dim DB_Connect As DbConnection
    DB_Connect = pFabrica.CreateConnection()
    DB_Connect.ConnectionString = pCadenaConexion
    Try
      DB_Connect.Open() ' Intenta abrir la conexión
    Catch Excrp As Exception
      ' Uppercasing makes the match case-insensitive. This branch always ends the program; any
      ' other error falls through to the closing message and also ends.
      If InStr(Excrp.Message.ToUpper, "ACE.OLEDB") > 0 Then
        If MsgBox("Su ordenador necesita actualizar un componente de Microsoft. ¿Quiere descargar AccessDatabaseEngine desde Microsoft?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Descarga segura desde Microsoft") = MsgBoxResult.Yes Then
          Try
            Process.Start("http://www.microsoft.com/es-ES/download/details.aspx?id=13255")
          Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
          End Try

        End If
        End
      Else
        MsgBox(Excrp.Message, MsgBoxStyle.Critical)
      End If
      MsgBox("El programa sin este componente no funciona. Pulse Aceptar para cerrar el programa", MsgBoxStyle.Information)
      End
    End Try
    DB_Connect.Close()
    ' Created only after the connection test passes; every VerticalClave call below depends on it.
    pConfiguracion = New ClaseSetup

    Id_Operario = LineaComandos()
    ' 0 means no operator was given on the command line, so the login dialog is shown modally, and
    ' the program ends unless it reports ClaveOK.
    If Id_Operario = 0 Then
      FrmClaveEntrada.ShowDialog()
      If Not FrmClaveEntrada.ClaveOK Then
        End
      Else
        Id_Operario = FrmClaveEntrada.Id_OperarioRetornado
        ' Setting the default instance to Nothing discards the dialog, so a later use gets a fresh
        ' one.
        FrmClaveEntrada = Nothing
      End If
    End If

    PanelLeft.Visible = True
    MVcursor(Me, Cursors.WaitCursor)

    System.Windows.Forms.Application.DoEvents() ': Que deje de bloquear los procesos del Windows para pintar este proyecto

    CargarOperarioYbloquearMenus(Id_Operario)

    ' The default is passed as a signed ARGB value: FromArgb(192,192,255) has alpha 255, so ToArgb
    ' gives -4144897. A stored setting goes through CLng and then CInt back to a colour.
    Dim Menucolor As System.Drawing.Color = System.Drawing.Color.FromArgb(192, 192, 255)
    Dim ColorRGB As Long
    ColorRGB = Menucolor.ToArgb
    ColorRGB = CLng(pConfiguracion.VerticalClave("COLOR DE LA APLICACION", ColorRGB))
    Menucolor = System.Drawing.Color.FromArgb(CInt(ColorRGB))
    Me.MenuStrip.BackColor = Menucolor
    Me.PanelLeft.BackColor = Menucolor
    Me.PanTipoDoc.BackColor = Menucolor
    Me.PanCliente.BackColor = Menucolor
    Me.PanProveedor.BackColor = Menucolor
    Me.PanAlmacen.BackColor = Menucolor
    Me.PanExplotacion.BackColor = Menucolor
    Me.PanMedicos.BackColor = Menucolor
    Me.PanSelPaciente.BackColor = Menucolor
    Me.PanConfiguracion.BackColor = Menucolor
    Me.PanSelCliente.BackColor = Menucolor
    Me.PanListados.BackColor = Menucolor
    Me.PanListadoFacturas.BackColor = Menucolor

    OcultarCamposCuentaImpresion = pConfiguracion.VerticalClave("LISTA DE CAMPOS DE LA CUENTA OCULTOS EN IMPRESION", "") : '* 24 Ago 2015

    FrmImagenes.Show() : System.Windows.Forms.Application.DoEvents() ': Que deje de bloquear los procesos del Windows para pintar esta nueva ventana

    ' Panels open 4 pixels right of the left panel, level with their buttons. The two explotacion
    ' panels are centred on the button's top edge, and configuration's bottom aligns with its
    ' button's bottom. PanMedicos, PanListados and PanSelCliente get no Top here.
    PanTipoDoc.Left = PanelLeft.Width + 4
    PanCliente.Left = PanelLeft.Width + 4
    PanProveedor.Left = PanelLeft.Width + 4
    PanAlmacen.Left = PanelLeft.Width + 4
    PanSelPaciente.Left = PanelLeft.Width + 4
    PanExplotacion.Left = PanelLeft.Width + 4
    PanMedicos.Left = PanelLeft.Width + 4
    PanListados.Left = PanelLeft.Width + 4
    PanConfiguracion.Left = PanelLeft.Width + 4
    PanSelCliente.Left = PanelLeft.Width + 4
    PanTipoDoc.Top = BtnDocumentos.Top
    PanCliente.Top = BtnClientes.Top
    PanProveedor.Top = BtnProveedores.Top
    PanAlmacen.Top = BtnAlmacen.Top
    PanSelPaciente.Top = CInt(BtnExplotacion.Top - PanExplotacion.Height / 2)
    PanExplotacion.Top = CInt(BtnExplotacion.Top - PanExplotacion.Height / 2)
    PanConfiguracion.Top = BtnConfiguración.Bottom - PanConfiguracion.Height

    If pConfiguracion.VerticalClave("OCULTAR BOTON PROVEEDORES", "0") = "1" Then
      BtnTipoCom.Visible = False
      BtnTipoComTodas.Visible = False
      BtnTipoGas.Visible = False
      BtnTipoGasTodas.Visible = False
      BtnProveedores.Visible = False
    End If

    If pConfiguracion.VerticalClave("OCULTAR BOTON ALBARANES", "0") = "1" Then
      BtnTipoAlb.Visible = False
      BtnTipoAlbTodos.Visible = False
    End If

    ' With the "?" default, an absent key takes the Else branch and shows every button.
    If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
      BtnPanic.Visible = False
      BtnMedicos.Visible = False
      BtnPaciente.Visible = False
      BtnExplotacion.Visible = False
      MenExplotacion.Visible = False
      BtnEntregaAcuenta.Visible = False
      BtnEntregaAcuentaTodas.Visible = False
      BtnConfiguración.Visible = False
    Else
      BtnPanic.Visible = True
      BtnMedicos.Visible = True
      BtnPaciente.Visible = True
      BtnExplotacion.Visible = True
      MenExplotacion.Visible = True
      BtnEntregaAcuenta.Visible = True
      BtnEntregaAcuentaTodas.Visible = True
      BtnConfiguración.Visible = True
    End If

    ' These checks run after the block above and default to "1", so they hide their buttons unless
    ' the setting is explicitly something other than "1", overriding the Else branch.
    If pConfiguracion.VerticalClave("OCULTAR BOTON COPIA SEGURIDAD", "1") = "1" Then
      BtnPanic.Visible = False
    End If
    If pConfiguracion.VerticalClave("OCULTAR MENU EXPLOTACION MEDICOS", "1") = "1" Then
      BtnMedicos.Visible = False
    End If
    If pConfiguracion.VerticalClave("OCULTAR MENU EXPLOTACION PACIENTES", "1") = "1" Then
      BtnPaciente.Visible = False
    End If

    ' Client height left for children below the menu strip, less a 4-pixel margin.
    pAltoEfectivoMDI = Me.ClientRectangle.Height - Me.MenuStrip.Height - 4

    ' Dimmed colours are derived once here from the base colours; changing a base colour later
    ' does not update them.
    pCOLOR_ALBARAN_REBAJADO = RebajarColor(pCOLOR_ALBARAN, 40)
    pCOLOR_PRESUPUESTO_REBAJADO = RebajarColor(pCOLOR_PRESUPUESTO, 40)
    pCOLOR_FACTURA_REBAJADO = RebajarColor(pCOLOR_FACTURA, 60)
    pCOLOR_COMPRA_REBAJADO = RebajarColor(pCOLOR_COMPRA, 60)
    pCOLOR_GASTO_REBAJADO = RebajarColor(pCOLOR_GASTO, 60)
    pCOLOR_PEDIDO_REBAJADO = RebajarColor(pCOLOR_PEDIDO, 60)
    Me.Text = "NorbeBex " & pConfiguracion.VerticalClave("EMPRESA", "")

    ' CInt throws if either setting is not numeric.
    decimalesPC = CInt(pConfiguracion.VerticalClave("DECIMALES PRECIO COSTO", "2"))
    decimalesPVP = CInt(pConfiguracion.VerticalClave("DECIMALES PRECIO PVP", "2"))

  End Sub

End Class
