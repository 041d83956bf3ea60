' Event handlers for the patient record window. They open related MDI child windows (visits,
' treatments, images, option lists), navigate and date-stamp the data boxes, and start a new
' patient with a proposed history number. They also delete a patient together with its related
' rows in one transaction, edit alerts, and search for patients. The current patient code
' pPaciente.CP drives most queries and windows, with 0 meaning a new unsaved patient. The GotFocus
' handler sets CajaTextoConFoco, which BtnHoy and BtnLista then write into. Every edit sets
' HayCambios, and Timer400 blinks the save button from BtnNuevo until LabAlertas manages to insert
' the new patient.
Imports System.Data.OleDb

Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The branch depends on the first table of the selected doctor. For "visitasg" it opens either
    ''' the single visit window or the visit list. For any other table it only brings forward an
    ''' already open child named "Frm" plus that table, and opens nothing if none exists.
    ''' </summary>
    Private Sub BtnVisitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisitas.Click
        Dim VentActivada As Form

        ' ToLower makes the "visitasg" match case-insensitive, but Case Else builds the window
        ' name from the original casing, so it must match how the window was named.
        Select Case pMedicos.Seleccionado_PrimeraTabla.ToLower
            Case "visitasg" 'Los pacientes están tipificados para visitas generales. Visitas personales

                ' VerticalClave is called with the key text and a default of "0". A true result
                ' opens the visit data directly instead of the list.
                If pConfiguracion.VerticalClave("OCULTAR LISTA DE VISITAS", "0") Then 'Se comprueba si debe mostrarse la lista de visitas o los datos de cada una
                    'La ventana de VISITAS PRINCIPAL SE LE DA UN NOMBRE ESPECIAL: 
                    For Each VentActivada In My.Forms.MDI.MdiChildren
                        ' This name must stay equal to the one set below, or every click would
                        ' open another FrmVisitaPrincipal instead of reusing the open one.
                        If VentActivada.Name = "FrmVisitaPrincipal" Then
                            VentActivada.BringToFront()
                            Exit Sub
                        End If
                    Next
                    Dim Vv As New FrmVisita
                    Vv.Name = "FrmVisitaPrincipal"
                    Vv.MdiParent = My.Forms.MDI
                    Vv.CP = pPaciente.CP
                    Vv.C_Vg = 0
                    Vv.Show()
                Else
                    ' Closing the default instance lets My.Forms create a fresh one on the next
                    ' access, so the list is rebuilt for the current CP. DoEvents lets the close
                    ' finish before the new instance is configured.
                    FrmListaV.Close()
                    Application.DoEvents()
                    FrmListaV.MdiParent = My.Forms.MDI
                    FrmListaV.CP = pPaciente.CP
                    FrmListaV.Show()
                    FrmListaV.BringToFront()
                End If
            Case Else
                For Each VentActivada In My.Forms.MDI.MdiChildren
                    ' Click_Tratamiento names its windows "Frm" plus the button Tag, so a
                    ' treatment window whose table equals this name is found here.
                    If VentActivada.Name = "Frm" & pMedicos.Seleccionado_PrimeraTabla Then
                        VentActivada.BringToFront()
                        Exit Sub
                    End If
                Next
        End Select
    End Sub


    ''' <summary>
    ''' Runs once the form is visible. If loading failed, the form closes before anything else
    ''' happens. Empty code boxes become "0" so PacienteEnPantalla always receives digits.
    ''' </summary>
    Private Sub FrmPaciente_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If ErrorAlCargarPaciente Then
            Me.Close()
            Exit Sub
        End If
        If TexCP.Text = "" Then TexCP.Text = "0"
        If LabID_cuenta.Text = "" Then LabID_cuenta.Text = "0"
        My.Forms.MDI.PacienteEnPantalla(TexCP.Text, "")
        Me.Text = "Paciente: " + TexNombre.Text
        Me.Cursor = Cursors.Default
        ' A new patient (CP 0) starts typing at the NIF box.
        If pPaciente.CP = 0 Then TexNIF.Focus()

        LabBorrando.Text = "Cargando foto..."
        LabBorrando.Visible = True
        ' DoEvents paints the "Cargando foto..." label before CargarFoto runs on the UI thread.
        ' The label is hidden again only after CargarFoto returns.
        Application.DoEvents()
        CargarFoto()
        LabBorrando.Visible = False
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only for toolbar buttons wired to it with AddHandler. The
    ''' button Tag holds a table name, and each table gets one window: an open one is brought
    ''' forward, otherwise a new FrmTratamiento is created.
    ''' </summary>
    Private Sub Click_Tratamiento(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The implicit conversion throws if the sender is not a ToolStripButton.
        Dim Boton As ToolStripButton = sender
        For Each Ventabierta As Form In My.Forms.MDI.MdiChildren
            If Ventabierta.Name = "Frm" & Boton.Tag Then
                Ventabierta.BringToFront()
                Exit Sub
            End If
        Next
        Dim Tto As New FrmTratamiento
        Tto.Name = "Frm" & Boton.Tag
        Tto.Titulo = Boton.Text
        Tto.Paciente = TexNombre.Text
        Tto.MdiParent = My.Forms.MDI
        Tto.NombreTabla = Boton.Tag
        ' The key value comes from the TexCP text, not from pPaciente.CP.
        Tto.ValorCampoClave = TexCP.Text
        Tto.Show()
    End Sub
    ''' <summary>
    ''' F2: appends today's date and ": " to the box that has the focus, as the other forms' BtnHoy do.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHoy.Click
        ' CajaTextoConFoco stays Nothing until one of the boxes listed in TexHC_GotFocus has had
        ' the focus.
        If IsNothing(CajaTextoConFoco) Then Exit Sub
        CajaTextoConFoco.Text = CajaTextoConFoco.Text & Now.ToShortDateString & ": "
        ' A start one past the length puts the caret after the appended date.
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1
    End Sub
    ''' <summary>
    ''' Relies on CajaTextoConFoco having been set by TexHC_GotFocus. Opens FrmOpciones beside the
    ''' focused box, waits for it to finish, and appends any non-empty value it returns.
    ''' </summary>
    Private Sub BtnLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLista.Click
        Dim F_Frm As Form = Me
        Dim P As New Point(CajaTextoConFoco.Left, CajaTextoConFoco.Top)
        ' Left and Top are in the box's parent coordinates and are converted through this form's
        ' client area to screen coordinates for FrmOpciones.
        Dim nP As Point = F_Frm.PointToScreen(P)

        Dim ListaO As New FrmOpciones
        ListaO.Ventana = Me.Name
        ' Mid from position 4 drops the three-letter prefix, so "TexNotas" gives "Notas" as field
        ' and title.
        ListaO.Campo = Mid(CajaTextoConFoco.Name, 4)
        ListaO.X = nP.X
        ListaO.Y = nP.Y
        ListaO.Titulo = Mid(CajaTextoConFoco.Name, 4)
        ListaO.Show()
        ' Show is modeless, so this loop holds the handler until ListaO.Presente becomes False.
        ' DoEvents keeps both windows responsive meanwhile.
        Do While ListaO.Presente
            System.Windows.Forms.Application.DoEvents()
        Loop
        If ListaO.ValorRetornado = "" Then Exit Sub
        CajaTextoConFoco.Text += ListaO.ValorRetornado
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1
    End Sub
    ''' <summary>
    ''' Remembers which data box was focused last. TexTelefono, TexMovil, TexProvincia and TexFechaN
    ''' are not listed, so BtnHoy and BtnLista never write into them.
    ''' </summary>
    Private Sub TexHC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexNombre.GotFocus, _
        TexAntecedentes.GotFocus, TexNIF.GotFocus, TexHC.GotFocus, Texdireccion.GotFocus, _
        TexCpostal.GotFocus, TexLocalidad.GotFocus, TexCorreoE.GotFocus, TexProfesion.GotFocus, TexAseguradora.GotFocus, _
        TexNotas.GotFocus
        CajaTextoConFoco = sender
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1

    End Sub
    ''' <summary>
    ''' Resets the boxes for a new patient: LabID_cuenta and TexDto become "0" and the rest become
    ''' empty. Each listed box raises TextChanged, so HayCambios ends True, and clearing TexFechaN
    ''' also recomputes LabEdad.
    ''' </summary>
    Private Sub BorrarCajasTexto()
        LabID_cuenta.Text = 0
        TexHC.Text = ""
        TexNIF.Text = ""
        TexNombre.Text = ""
        TexCP.Text = ""
        Texdireccion.Text = ""
        TexCpostal.Text = ""
        TexLocalidad.Text = ""
        TexProvincia.Text = ""
        TexProfesion.Text = ""
        TexCorreoE.Text = ""
        TexTelefono.Text = ""
        TexMovil.Text = ""
        TexNotas.Text = ""
        TexAntecedentes.Text = ""
        TexFechaN.Text = ""
        LabAlertas.Text = ""
        TexDto.Text = "0"
        TexAseguradora.Text = ""
    End Sub
    Private Sub BtnDinero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDinero.Click
        ' Acts as a toggle: a visible panel is just hidden. Otherwise DatosDeFacturacion reloads
        ' billing data for pPaciente.CP before the panel is shown.
        If PanCobrado.Visible Then
            PanCobrado.Visible = False
            Exit Sub
        End If
        DatosDeFacturacion(pPaciente.CP)
        PanCobrado.Visible = True
        PanCobrado.BringToFront()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        PanCobrado.Visible = False
    End Sub

    ''' <summary>
    ''' Proposes a history number only when TexHC is empty, non-numeric or zero. The number is the
    ''' table's max(HC) plus 1, so a maximum of 1250 gives 1251. An existing number is left
    ''' untouched.
    ''' </summary>
    Private Sub BtnNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNumero.Click
        Dim SQLstring As String
        Dim cnn As OleDbConnection
        Dim comm As OleDbCommand
        Dim DtrdL As OleDbDataReader
        Dim Ex As Exception

        If Not IsNumeric(TexHC.Text) Or Val(TexHC.Text) = 0 Then
            SQLstring = "SELECT max(HC) as ultimo FROM paciente"
            cnn = New OleDbConnection(pCadenaConexion)
            comm = New OleDbCommand
            comm.Connection = cnn
            comm.CommandText = SQLstring
            cnn.Open()
            Try
                DtrdL = comm.ExecuteReader()
            Catch Ex
                ' On a query failure the error is logged, the connection closed and TexHC left as
                ' it was.
                SalvarError(Ex, "BtnNumero.click") : cnn.Close() : Exit Sub


            End Try

            If DtrdL.HasRows Then
                DtrdL.Read()
                Try
                    ' MAX over an empty table still returns one row with a null value, which gives
                    ' history number 1.
                    If IsDBNull(DtrdL.Item("ultimo")) Then
                        TexHC.Text = 1
                    Else
                        TexHC.Text = DtrdL.Item("ultimo") + 1
                    End If
                Catch ex2 As Exception
                    SalvarError(ex2, "numero de Historia Clínica")
                    MsgBox("Hay un problema para generar el numero de Historia Clínica", MsgBoxStyle.Critical)
                    ' Writing 0 keeps the check above true, so a later click tries again.
                    TexHC.Text = 0
                End Try


            End If
            cnn.Close()
        End If
    End Sub

    Private Sub Tex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexNombre.KeyPress, _
        TexAntecedentes.KeyPress, TexNIF.KeyPress, Texdireccion.KeyPress, TexCpostal.KeyPress, _
        TexProvincia.KeyPress, TexLocalidad.KeyPress, TexTelefono.KeyPress, TexCorreoE.KeyPress, TexProfesion.KeyPress, _
        TexAseguradora.KeyPress, TexNotas.KeyPress, TexMovil.KeyPress
        ' Return is swallowed here and moves to the next box on KeyUp. Both handler lists must name
        ' the same boxes.
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Return (already swallowed in Tex_KeyPress) moves focus forward in tab order over tab stops,
    ''' into nested containers, and wraps after the last control.
    ''' </summary>
    Private Sub TexAntecedentes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNombre.KeyUp, _
        TexAntecedentes.KeyUp, TexNIF.KeyUp, Texdireccion.KeyUp, TexCpostal.KeyUp, _
        TexProvincia.KeyUp, TexLocalidad.KeyUp, TexTelefono.KeyUp, TexCorreoE.KeyUp, TexProfesion.KeyUp, _
        TexAseguradora.KeyUp, TexNotas.KeyUp, TexMovil.KeyUp
        If e.KeyCode = Keys.Return Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub
    Private Sub CajasTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNombre.TextChanged, _
       TexAntecedentes.TextChanged, TexNIF.TextChanged, TexHC.TextChanged, Texdireccion.TextChanged, _
       TexProvincia.TextChanged, TexCpostal.TextChanged, TexLocalidad.TextChanged, TexTelefono.TextChanged, TexCorreoE.TextChanged, _
       TexProfesion.TextChanged, TexAseguradora.TextChanged, TexNotas.TextChanged, TexMovil.TextChanged, _
       TexDto.TextChanged
        ' Any text change, typed or set by code, marks the record as modified.
        HayCambios = True
    End Sub


    Private Sub BtnDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeshacer.Click
        ' Undoing edits means calling CargarDatos again under a wait cursor.
        MVcursor(Me, Cursors.WaitCursor)

        CargarDatos()

        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub LabPaciente_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabPaciente.MouseClick
        MsgBox("Codigo de paciente: " & pPaciente.CP)
    End Sub

    Private Sub ToolStripButtonBorrarPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBorrarPaciente.Click

        ' Two confirmations are required, and a No on either returns before any connection is
        ' opened.
        If MsgBox("¿Desea borrar, definitivamente,  el paciente seleccionado: " & TexNombre.Text & " ?", 292, "Atención") = MsgBoxResult.No Then Exit Sub

        If MsgBox("¿Confirma que desea borrar el paciente seleccionado: " & TexNombre.Text & " ?", 292, "Atención") = MsgBoxResult.No Then Exit Sub


        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim comm As New OleDbCommand
        comm.Connection = cnn
        cnn.Open()
        ' All eight deletes share one transaction, with related rows removed before the paciente
        ' row. Any failure rolls everything back and rethrows, so the message and Close below run
        ' only after a commit. Finally closes the connection on both paths.
        Dim trans As OleDbTransaction = cnn.BeginTransaction()
        comm.Transaction = trans
        Try

        comm.CommandText = "DELETE FROM agenda_citacion WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM visitasG WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM T_ATS WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM T_ESTETICA WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        ' Table names containing spaces need square brackets.
        comm.CommandText = "DELETE FROM [T_LASER ALEJANDRITA] WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM [T_LASER NEODIMIO] WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM imagenes WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()

        comm.CommandText = "DELETE FROM paciente WHERE cp=" & pPaciente.CP
        comm.ExecuteNonQuery()
            trans.Commit()
        Catch
            trans.Rollback()
            Throw
        Finally
            cnn.Close()
        End Try
        Me.Cursor = Cursors.Default

        MsgBox("Atención: Paciente borrado. Pulse Aceptar para cerrar la ventana de paciente.", 64)

        Me.Close()

    End Sub

    Private Sub BtnFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFotos.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' GROUP BY returns each table that holds images for this patient once.
        Dim SQLstring = "SELECT tabla FROM imagenes WHERE cp=" & pPaciente.CP & " GROUP BY tabla;"
        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim comm As New OleDbCommand
        comm.Connection = cnn
        comm.CommandText = SQLstring
        cnn.Open()
        Dim DtrdListado As OleDbDataReader = comm.ExecuteReader()
        Do While DtrdListado.Read
            For Each Bt As Control In PanFotos.Controls
                ' Every control in PanFotos is checked, and only those whose Tag equals a returned
                ' table name turn light blue. The others keep their current colour.
                If Bt.Tag = DtrdListado.Item("tabla") Then
                    Bt.BackColor = Color.LightSkyBlue
                End If
            Next


        Loop
        DtrdListado.Close()
        cnn.Close()

        PanFotos.Visible = True
        MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Wired by AddHandler or through BtnImagenesDerma. It reuses the default FrmImagenes instance,
    ''' so every image button shares one window, reconfigured with this patient and the clicked
    ''' button's Tag as table and Text as description.
    ''' </summary>
    Private Sub Click_BotonFotos(ByVal sender As Object, ByVal e As System.EventArgs)
        MVcursor(Me, Cursors.WaitCursor)

        Dim Boto As Button = sender
        FrmImagenesI = Nothing
        FrmImagenesI = My.Forms.FrmImagenes
        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = pPaciente.CP
        FrmImagenesI.NombrPaciente = TexNombre.Text
        FrmImagenesI.TABLA = Boto.Tag 'Nombre de la tabla, fabe usarse para borrar...
        FrmImagenesI.TablaDescripcion = Boto.Text 'Texto que se muestra en el boton correspondiente
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        PanFotos.Visible = False
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnCancelarFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarFotos.Click
        PanFotos.Visible = False
    End Sub

    Private Sub BtnImagenesDerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImagenesDerma.Click
        ' Shares the photo logic, so this button's Tag must hold its image table name.
        Click_BotonFotos(sender, e)
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Switches the form to new-patient mode. CP 0 makes Paint show "Nuevo paciente" and makes
    ''' LabAlertas insert before editing. The buttons that need a saved patient are hidden, and the
    ''' save button blinks.
    ''' </summary>
    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        BorrarCajasTexto()

        pPaciente.CP = 0
        My.Forms.MDI.PacienteEnPantalla(0, "")
        Me.Text = "NUEVO"

        ' Disposes the default FrmOdon instance. The next access through My.Forms gets a new one.
        My.Forms.FrmOdon.Dispose()
        My.Forms.MDI.PanLeft.Enabled = False

        ' TexHC was just emptied, so BtnNumero_Click always proposes a new history number here.
        BtnNumero.PerformClick()
        TexNIF.Focus()

        BtnNuevo.Visible = False
        BtnRecetas.Visible = False
        BtnOdontograma.Visible = False
        BtnBorrarPaciente.Visible = False
        BtnSalvarDatos.Visible = True
        TexBuscarPaciente.Visible = False
        LabBuscarOtroPaciente.Visible = False
        LabID_cuenta.Visible = False
        Panel1.Visible = False

        ' Blinking continues until LabAlertas inserts the patient successfully and disables the
        ' timer.
        Timer400.Enabled = True
    End Sub
    ''' <summary>
    ''' On each tick, a copy of the save button's image gets a 10×10 dot in its top-left corner,
    ''' alternating red and black through the Static flag. The copy replaces the image, and the old
    ''' bitmap is disposed so ticks do not keep piling up bitmaps.
    ''' </summary>
    Private Sub Timer400_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer400.Tick
        Static Parpadeo As Boolean = False
        Dim B As New Bitmap(BtnSalvarDatos.Image)
        Dim G As Graphics

        G = Graphics.FromImage(B)
        If Parpadeo = False Then
            G.FillEllipse(Brushes.Red, New Rectangle(0, 0, 10, 10))
            Parpadeo = True
        Else
            G.FillEllipse(Brushes.Black, New Rectangle(0, 0, 10, 10))
            Parpadeo = False
        End If
        G.Dispose()
        Dim Anterior As Image = BtnSalvarDatos.Image
        BtnSalvarDatos.Image = B
        ' The old image is disposed only after the button holds the new one, so the button never
        ' references a disposed image.
        Anterior.Dispose()
    End Sub

    Private Sub LabAlertas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        ' An unsaved patient must pass VerificarDatos and InsertarPaciente before its alerts can
        ' be edited. Either failure returns without opening the editor.
        If pPaciente.CP = 0 Then
            If VerificarDatos() Then
                If InsertarPaciente() Then
                    Timer400.Enabled = False
                    BtnSalvarDatos.Visible = False
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' FrmVistaV edits the four alert columns of this patient's paciente row. Changes are
        ' allowed, new rows are not.
        Dim FLV As New FrmVistaV
        Dim SQLstring = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & pPaciente.CP

        FLV.Titulo = "Alertas"
        FLV.NombreTabla = "paciente"
        FLV.CampoClave = "CP"
        FLV.valorCampoClave = pPaciente.CP
        FLV.PermitirModificar = True
        FLV.PermitirAñadir = False
        FLV.CamposBloqueados = ""
        FLV.CamposOcultos = ""
        FLV.ValoresPredefinidos = Nothing
        FLV.TitulosColumnas = Nothing
        FLV.SqlString = SQLstring

        FLV.ShowDialog()
        Try
            ' The four values are joined with single spaces and trimmed, so "A", "", "B", "" gives
            ' "A  B". An exception while reading the returned row is ignored and MostrarAlertas is
            ' not called.
            Dim MiAlerta As String = "" & FLV.FilaDevuelta("alerta1") & " " & FLV.FilaDevuelta("alerta2") & " " & FLV.FilaDevuelta("alerta3") & " " & FLV.FilaDevuelta("alerta4")
            MostrarAlertas(MiAlerta.Trim)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Draws the form's title itself: it clears the background, draws a 2-pixel maroon border
    ''' around the client area, and writes the title in white bold 12-point at (10, 16). The text
    ''' depends on whether CP is 0. Pen and font are disposed on every paint.
    ''' </summary>
    Private Sub FrmPaciente_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.Clear(Me.BackColor)
        Dim Rct As New Rectangle(0, 0, _
                                 Me.ClientRectangle.Width, _
                                 Me.ClientRectangle.Height)
        Dim P As New Pen(Color.Maroon, 2)
        e.Graphics.DrawRectangle(P, Rct)
        P.Dispose()
        Dim F As New Font(Me.Font.Name, 12, FontStyle.Bold)
        'EN VEZ USAR LABEL, SE PINTA EL TEXTO DIRECTAMENTE EN EL FORM.
        If pPaciente.CP = 0 Then
            e.Graphics.DrawString("Nuevo paciente", F, Brushes.White, 10, 16)

        Else
            e.Graphics.DrawString("Filiación del paciente", F, Brushes.White, 10, 16)

        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Return is swallowed here because TexFechaN_KeyUp validates the date before moving on.
    ''' </summary>
    Private Sub TexFechaN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexFechaN.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexFechaN_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexFechaN.KeyUp
        If e.KeyCode = Keys.Return Then
            ' An invalid date beeps, clears the box and keeps the focus there. A valid date shows
            ' the age and jumps directly to Texdireccion.
            If Not (compruebaFecha(TexFechaN, "-", True, "01/02/1903", Now)) Then
                Beep()
                TexFechaN.Text = ""
                TexFechaN.Focus()
            Else
                LabEdad.Text = calculaEdad(Me.TexFechaN.Text)
                If LabEdad.Text <> "" Then
                    LabEdad.Text = LabEdad.Text & " años"
                End If
                Texdireccion.Focus()
            End If
        End If
    End Sub

    Private Sub TexFechaN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexFechaN.TextChanged
        ' The age follows each keystroke. A calculaEdad result of "34" shows "34 años", and an
        ' empty result leaves the label empty with no suffix.
        LabEdad.Text = calculaEdad(Me.TexFechaN.Text)
        If LabEdad.Text <> "" Then
            LabEdad.Text = LabEdad.Text & " años"
        End If

    End Sub

    Private Sub TexBuscarPaciente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscarPaciente.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True

        End If
    End Sub
    ''' <summary>
    ''' Does nothing; searching happens only on Return in the KeyUp handler.
    ''' </summary>
    Private Sub TexBuscarPaciente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscarPaciente.TextChanged

    End Sub

    Private Sub TexBuscarPaciente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscarPaciente.KeyUp
        Dim TextoBusqueda As String

        If e.KeyCode = Keys.Return Then
            e.Handled = True
            TextoBusqueda = TexBuscarPaciente.Text.Trim
            ' "%" makes BuscarPaciente strip the wildcard, leaving an empty non-numeric text. That
            ' becomes nombre LIKE "%%" and matches every patient with a name.
            If TextoBusqueda = "" Then TextoBusqueda = "%" 'Todos los pacientes
            ' On success TexCP holds the chosen code, which becomes the current patient before the
            ' MDI's patients button is clicked.
            If BuscarPaciente(TextoBusqueda) Then
                pPaciente.CP = TexCP.Text
                My.Forms.MDI.BtnPacientes.PerformClick()
                My.Forms.FrmOdon.Dispose()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Picks the search mode from the text. Empty text adds no WHERE and lists every patient by
    ''' name. A leading "%" is removed and used as a leading wildcard. Whole numbers under 6
    ''' characters match the CP exactly. Other numbers match telephone, mobile or NIF by prefix.
    ''' Anything else matches the name by prefix.
    ''' </summary>
    Private Function BuscarPaciente(ByVal texto As String) As Boolean

        Dim W_CP As String
        Dim SQLstring As String = "SELECT cp,Nombre,FechaN,Telefono,Movil, Direccion FROM paciente "
        Dim comaND As OleDbCommand
        Dim adapt As OleDbDataAdapter
        Dim nr As Integer  'Numero de Filas encontradas
        Dim Valores As New List(Of String)


        Dim textos As String
        Dim comodin As String

        Dim dts As Object


        textos = Mid(texto, 1, 3).ToUpper
        If texto <> "" Then

            ' Substring(0, 1) is reached only for non-empty text, so it cannot run past the end.
            If texto.Substring(0, 1) = "%" Then
                comodin = "%"
                W_CP = texto.Substring(1)
            Else
                comodin = ""
                W_CP = texto
            End If


            If IsNumeric(W_CP) Then 'Se busca por telefono
                ' "%612" still searches cp=612 because the wildcard is ignored here. "%612345"
                ' gives telefono and movil LIKE "%612345%", but NIF only gets "612345%".
                Dim codigo As Integer
                ' "612" is shorter than 6 characters and parses, so the search is cp=612. "612345"
                ' has 6 characters and goes to the telephone, mobile and NIF prefix search.
                ' Numeric text that is not a whole number, such as "12.5", also fails TryParse and
                ' goes there. Only the parsed integer is written into the SQL text.
                If W_CP.Length < 6 AndAlso Integer.TryParse(W_CP, codigo) Then 'Se busca por CP
                    SQLstring = SQLstring & " WHERE cp=" & codigo
                Else
                    SQLstring = SQLstring & " WHERE telefono LIKE ? OR movil LIKE ? OR NIF LIKE ?"
                    Valores.Add(comodin & W_CP & "%")
                    Valores.Add(comodin & W_CP & "%")
                    Valores.Add(W_CP & "%")
                End If
            Else
                SQLstring = SQLstring & " WHERE nombre LIKE ?"
                Valores.Add(comodin & W_CP & "%")
            End If

        End If



        SQLstring = SQLstring & " ORDER BY nombre"
        ' OleDb parameters are positional, so Valores must be added in the same order as the ?
        ' marks. Fill opens the shared pConexion if it is closed and returns it to its previous
        ' state.
        comaND = New OleDbCommand(SQLstring, pConexion)
        For Each Valor As String In Valores
            comaND.Parameters.AddWithValue("?", Valor)
        Next
        adapt = New OleDbDataAdapter(comaND)
        dts = New DataTable
        adapt.Fill(dts)

        nr = dts.rows.count
        ' No rows shows a message and returns False. One row copies the name and code into the
        ' form.
        If nr = 0 Then
            MsgBox("Paciente no encontrado")
            Return False
        ElseIf nr = 1 Then
            TexNombre.Text = dts.rows.item(0).item("nombre")
            TexCP.Text = dts.rows.item(0).item("cp")
            Return True
        Else
            ' With several rows, FrmBuscarPacientes is shown modally with the original search
            ' text. Only TexCP is set from the chosen row, and closing without a choice returns
            ' False.
            FrmBuscarPacientes.CadenaBusquedaPrevia = texto

            FrmBuscarPacientes.ShowDialog()
            If Not IsNothing(FrmBuscarPacientes.filaRetornada) Then

                TexCP.Text = FrmBuscarPacientes.filaRetornada.Item("cp")
                Return True
            Else
                Return False
            End If
        End If
    End Function

End Class
