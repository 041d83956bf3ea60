' Handles the events of the article editing form: loading and showing the record, the image box,
' barcodes, prices and change tracking. On load it colours the form, saves the image box's
' starting bounds, fills the warehouse combo and sets one cost-price box's lock state; on show it
' loads an article from Id_articulo or Tag, or starts a new one. The image display mode can be
' cycled with a button or picked from a context menu, and every mode other than AutoSize puts the
' box back into the saved bounds. Change handlers set the HayCambios/HayCambiosCB flags or call
' cambios, PonerPVPs and PonerPCs, and the price handlers do nothing while NoEjecutarChangeEvent
' is set.
Imports System.Drawing.Printing
Partial Public Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    Private Sub FrmArticulosEdicion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = pCOLOR_ALMACEN
        ' Captured before any mode change moves or resizes PicImagen, because the image-mode
        ' handlers later restore the box to exactly these bounds after AutoSize has grown or
        ' centred it.
        rectanguloImagen = New Rectangle(PicImagen.Location, PicImagen.Size)
        CargarComboAlmacenes()
        ' El precio de costo bloqueado al cerrar (FormClosing): 0 TexPC, 1 TexPCconIGIC.
        If pRecordarPCconOsin = 0 Then LabPCdesc_Click(Nothing, Nothing)
        If pRecordarPCconOsin = 1 Then LabPCconIGICdesc_Click(Nothing, Nothing)
    End Sub

    Private Sub FrmArticulosEdicion_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Zero means the caller set no article id; the id may instead arrive in Tag, and with
        ' neither the New button's handler runs as if clicked.
        If Id_articulo = 0 Then
            If Me.Tag > 0 Then 'Si la llamada se hace pasando el id del articulo en Me.tag
                CargarDatos(Me.Tag)
            Else ' si no hay articulo y no me han pasado articulo, generamos un codigo de articulo de la familia
                BtnNuevo.PerformClick()
            End If
        Else
            CargarDatos(Id_articulo)
        End If

        ' Restores the normal cursor once loading or new-record setup has finished.
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnHttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHttp.Click
        Try
            ' Opens the text of TexHttp as the argument to the browser at this fixed path; any
            ' failure to start the process is only reported in a message box.
            Process.Start("C:\Program Files\Internet Explorer\iexplore.exe", TexHttp.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub LabId_articulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabId_articulo.Click

    End Sub

    Private Sub LabId_articulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabId_articulo.TextChanged
        ' Val gives 0 for empty or non-numeric text, so the barcode group stays disabled until the
        ' label holds a positive article id.
        If Val(LabId_articulo.Text) > 0 Then
            GroupCB.Enabled = True
        Else
            GroupCB.Enabled = False
        End If

    End Sub

    Private Sub BtnNuevoCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevoCB.Click
        'Si el codigo esta vacio salimos de la función
        If Trim(TexCB.Text) = "" Then
            Beep()
            MsgBox("No se ha escrito nigún código de barras aún.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Buscamos el codigo de barras en la lista
        For Each i As Object In LisCB.Items
            ' Exact text match against each listed code, with no trimming, so "123" and " 123"
            ' count as different entries even though emptiness was checked on the trimmed text.
            If i = TexCB.Text Then
                Beep()
                MsgBox("Este código " & i & " ya esta dado de alta.", MsgBoxStyle.Information)
                Exit Sub
            End If
        Next
        ' Si no esta en la lista, lo añadimos
        LisCB.Items.Add(TexCB.Text)
        ' Clearing the box leaves it ready for the next code; the list, not the textbox, holds the
        ' pending barcodes.
        TexCB.Text = ""
        'marcamos que se han hecho cambios y hay que actualizar la tabla codigos de barras
        HayCambiosCB = True
    End Sub

    Private Sub BtnTamaño_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTamaño.Click
        Dim n As Integer
        'Tomamos el tamaño actual del picture box y cambiamos de tamaño
        n = PicImagen.SizeMode + 1

        'R-71
        If n = 5 Then
            n = 0
        End If

        Try
            PicImagen.SizeMode = n
            ' The button caption shows the mode number only; the next click reads the current mode
            ' from PicImagen, not from this text.
            BtnTamaño.Text = n
            ' In AutoSize the box takes the image's size, so it is centred over the form; e.g.
            ' form 800 wide and image 400 wide gives Left = (800 - 400) / 2 = 200.
            If n = 2 Then
                PicImagen.Location = New Point((Me.Width - PicImagen.Width) / 2, (Me.Height - PicImagen.Height) / 2)
                PicImagen.BringToFront()
            Else
                'R-58
                If PicImagen.Top <> rectanguloImagen.Top Or PicImagen.Width <> rectanguloImagen.Width Then
                    PicImagen.Width = rectanguloImagen.Width
                    PicImagen.Height = rectanguloImagen.Height
                    PicImagen.Left = rectanguloImagen.Left
                    PicImagen.Top = rectanguloImagen.Top
                End If
            End If
        Catch ex As Exception

        End Try
        ' Keeps the mode button above an enlarged image so it can still be clicked to leave
        ' AutoSize.
        BtnTamaño.BringToFront()

    End Sub

    Private Sub PicImagen_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicImagen.DoubleClick
        Try
            ' Opens the path in TexImagen with whatever application the system associates with it;
            ' failures are shown to the user.
            Process.Start(TexImagen.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub CheObsoleto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheObsoleto.CheckedChanged
        HayCambios = True

        ' Any change to the obsolete flag hides the message label and shows or hides the obsolete
        ' marker to match.
        LabMsg.Visible = False

        If CheObsoleto.Checked = True Then
            LabObsoleto.Visible = True
        Else
            LabObsoleto.Visible = False
        End If
    End Sub

    Private Sub BtnNuevo_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNuevo.PaddingChanged

    End Sub

    Private Sub BtnNuevo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnNuevo.Paint
        'Pintamos en btnNuevo
        Using f As New Font("tahoma", 8, FontStyle.Regular)
            ' Draws the keyboard shortcut hint in the button's top-left corner on every repaint;
            ' the Using block disposes the font each time.
            e.Graphics.DrawString("Ctrl+N", f, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnCancelar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCancelar.Paint
        'Pintamos en btnCancelar
        Using f As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Esc", f, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnAceptar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptar.Paint
        'Pintamos en btnAceptar
        Using f As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Ctrl+S", f, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub TexExistencias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexCantidad.Click
        ' This only warns; the quantity box itself is not locked here, and edits to it are ignored
        ' for the change flag when modification is disallowed.
        If PermitirModificarExistenciasAlmacen = False Then
            Dim st As String
            st = "Las existencias de un articulo no se pueden modificar en esta vantana." & vbNewLine
            st = st & "Para entrar un artículo al almacén use el menú Compras->Nueva Factura de compras." & vbNewLine
            st = st & "Para sacar un artículo del almacén use el menú Ventas->Nueva Factura o Nuevo Albarán." & vbNewLine
            MsgBox(st, MsgBoxStyle.Critical, "Atención")
        End If
    End Sub

    Private Sub BtnCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCodigo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Codigo As New ClaseAlmacen
        ' New article codes are the letter A followed by whatever GeneraCodigoAlmacen returns for
        ' this argument.
        TexCodArt.Text = "A" & Codigo.GeneraCodigoAlmacen(3)
        Codigo = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LabCodArtTitulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabCodArtTitulo.Click
        ' Quotes are doubled so a code containing an apostrophe keeps the SQL literal intact; the
        ' trailing % lists every code that starts with the typed text.
        FrmLista.MostrarLista("SELECT codArt FROM ARTICULOS  WHERE codArt LIKE '" & Replace(TexCodArt.Text, "'", "''") & "%'", LabCodArtTitulo, Me, True, False, 0)
    End Sub

    Private Sub PegarImagenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarImagenToolStripMenuItem.Click
        ' Context menu items reuse the button handlers so both paths behave the same.
        BtnPegar.PerformClick()
    End Sub

    Private Sub LocalizarImagenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalizarImagenToolStripMenuItem.Click
        BtnImagen.PerformClick()
    End Sub

    Private Sub DosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DosToolStripMenuItem.Click
        ' Same result as the cycle button reaching mode 2: AutoSize, caption kept in step, box
        ' centred and brought forward.
        PicImagen.SizeMode = PictureBoxSizeMode.AutoSize
        BtnTamaño.Text = 2
        PicImagen.Location = New Point((Me.Width - PicImagen.Width) / 2, (Me.Height - PicImagen.Height) / 2)
        PicImagen.BringToFront()
    End Sub

    Private Sub UnoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnoToolStripMenuItem.Click
        ' Stretch mode; this and the following mode items put the box back into the load-time
        ' rectangle just as the cycle button does for non-AutoSize modes.
        PicImagen.SizeMode = PictureBoxSizeMode.StretchImage
        BtnTamaño.Text = 1
        'R-58 
        If PicImagen.Top <> rectanguloImagen.Top Or PicImagen.Width <> rectanguloImagen.Width Then
            PicImagen.Width = rectanguloImagen.Width
            PicImagen.Height = rectanguloImagen.Height
            PicImagen.Left = rectanguloImagen.Left
            PicImagen.Top = rectanguloImagen.Top
        End If
    End Sub

    Private Sub TresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TresToolStripMenuItem.Click
        ' CenterImage mode, mode number 3 on the button caption.
        PicImagen.SizeMode = PictureBoxSizeMode.CenterImage
        BtnTamaño.Text = 3
        'R-58 
        If PicImagen.Top <> rectanguloImagen.Top Or PicImagen.Width <> rectanguloImagen.Width Then
            PicImagen.Width = rectanguloImagen.Width
            PicImagen.Height = rectanguloImagen.Height
            PicImagen.Left = rectanguloImagen.Left
            PicImagen.Top = rectanguloImagen.Top
        End If
    End Sub

    Private Sub CuatroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuatroToolStripMenuItem.Click
        ' Zoom mode, the last value before the cycle button wraps to 0.
        PicImagen.SizeMode = PictureBoxSizeMode.Zoom
        BtnTamaño.Text = 4
        'R-58 
        If PicImagen.Top <> rectanguloImagen.Top Or PicImagen.Width <> rectanguloImagen.Width Then
            PicImagen.Width = rectanguloImagen.Width
            PicImagen.Height = rectanguloImagen.Height
            PicImagen.Left = rectanguloImagen.Left
            PicImagen.Top = rectanguloImagen.Top
        End If
    End Sub

    Private Sub CeroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CeroToolStripMenuItem.Click
        ' Normal mode, where the cycle button restarts after Zoom.
        PicImagen.SizeMode = PictureBoxSizeMode.Normal
        BtnTamaño.Text = 0
        'R-58 
        If PicImagen.Top <> rectanguloImagen.Top Or PicImagen.Width <> rectanguloImagen.Width Then
            PicImagen.Width = rectanguloImagen.Width
            PicImagen.Height = rectanguloImagen.Height
            PicImagen.Left = rectanguloImagen.Left
            PicImagen.Top = rectanguloImagen.Top
        End If
    End Sub

    Private Sub PicImagen_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only a right-button release opens the image menu, positioned at the click point
            ' relative to PicImagen.
            ContextMenuStripImagen.Show(PicImagen, e.Location)
        End If
    End Sub

    Private Sub MostrarRutaImagenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarRutaImagenToolStripMenuItem.Click
        'Mostramos o no la ruta de la imagen
        If MostrarRutaImagenToolStripMenuItem.Checked = True Then
            MostrarRutaImagenToolStripMenuItem.Checked = False
            LabImagen.Visible = False
            TexImagen.Visible = False
        Else
            MostrarRutaImagenToolStripMenuItem.Checked = True
            LabImagen.Visible = True
            TexImagen.Visible = True
        End If

    End Sub

    Private Sub TexExistencias_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCantidad.KeyUp
        SoloNumero(e.KeyCode, TexCantidad, "", False, False)
    End Sub

    Private Sub TexExistencias_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexCantidad.TextChanged
        'Si cambia la cantidad es que se ha de meter una factura
        If PermitirModificarExistenciasAlmacen = True Then
            HayCambios = True
        End If
    End Sub
    Private Sub PVP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexPVP.TextChanged, TexPVPconIGIC.TextChanged, TexIGIC.TextChanged
        Dim t As TextBox

        ' The flag lets other code write these boxes without triggering price recalculation.
        If NoEjecutarChangeEvent = True Then Exit Sub

        t = sender
        ' Only an enabled box drives the recalculation; TexIGIC also reaches ControlesCambiados,
        ' so both handlers run for it.
        If t.Enabled = True Then
            PonerPVPs(t)
        End If
    End Sub
    Private Sub PC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexPC.TextChanged, TexPCconIGIC.TextChanged, TexIGICcompra.TextChanged
        Dim t As TextBox

        If NoEjecutarChangeEvent = True Then Exit Sub

        t = sender
        If t.Enabled = True Then
            PonerPCs(t)
        End If
    End Sub

    Private Sub LabPCdesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabPCdesc.Click
        ' Locking a cost box always makes the other editable, while unlocking one leaves the other
        ' as it was; YellowGreen marks the locked box.
        If TexPC.ReadOnly = True Then
            TexPC.ReadOnly = False
            TexPC.BackColor = Color.White
        Else
            TexPC.ReadOnly = True
            TexPC.BackColor = Color.YellowGreen

            TexPCconIGIC.ReadOnly = False
            TexPCconIGIC.BackColor = Color.White
        End If
    End Sub

    Private Sub LabPCconIGICdesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabPCconIGICdesc.Click
        ' Mirror of the TexPC toggle, with the roles of the two cost boxes swapped.
        If TexPCconIGIC.ReadOnly = True Then
            TexPCconIGIC.ReadOnly = False
            TexPCconIGIC.BackColor = Color.White
        Else
            TexPCconIGIC.ReadOnly = True
            TexPCconIGIC.BackColor = Color.YellowGreen

            TexPC.ReadOnly = False
            TexPC.BackColor = Color.White
        End If
    End Sub


    Private Sub ControlesCambiados(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexCodArt.TextChanged, TexDescripcion.TextChanged, TexFamilia.TextChanged, TexSubFamilia.TextChanged, TexDetalles.TextChanged, _
        TexUbicacion.TextChanged, TexMarca.TextChanged, TexImagen.TextChanged, TexHttp.TextChanged, TexCodArtPro.TextChanged, TexSimilares.TextChanged, TexIGIC.TextChanged, TexIGICcompra.TextChanged, _
        LabProveedor.TextChanged, TexCB.TextChanged, CheControlStock.CheckedChanged, TexCantMinima.TextChanged, DTPfechaC.ValueChanged, DTPfechaC.TextChanged
        ' All listed controls funnel here; the date picker is wired to both ValueChanged and
        ' TextChanged, so one date change can call cambios twice.
        cambios()
    End Sub

End Class
