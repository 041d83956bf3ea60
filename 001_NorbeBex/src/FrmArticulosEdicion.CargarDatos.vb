' Editing form for one article record, kept in an OleDb database: it loads a row into the form's
' fields, shows the article's picture and barcodes, and on close offers to save what was changed.
' CargarDatos fills the form from the articulos table, then calls CargarProveedor for the
' supplier's name and CargarCB for the barcode list. BorrarCajasTexto puts the blank form in place
' for a new article. A disabled BtnNuevo marks new-article mode, which the Escape key and
' BtnCancelar both check. HayCambios and HayCambiosCB track unsaved field and barcode edits, and
' the closing handler acts on them.
Partial Public Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    Private Sub TexImagen_TextChanged(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles TexImagen.TextChanged

        ' An empty path is skipped so that clearing the picture path does not raise an error
        ' message.
        If TexImagen.Text = "" Then Exit Sub
        Try
            ' The file is copied into a new Bitmap and the loaded Image is disposed at End Using,
            ' so the picture box does not keep the file open, and deleting or overwriting it later
            ' still works.
            Using Img As System.Drawing.Image = System.Drawing.Image.FromFile(TexImagen.Text)
                PicImagen.Image = New System.Drawing.Bitmap(Img)
            End Using
        Catch ex As Exception
            MsgBox("No se encuentra: " & ex.Message)
            ' On failure the picture box falls back to the blank placeholder image from
            ' PicEnBlanco.
            Try : PicImagen.Image = PicEnBlanco.Image : Catch : End Try
        End Try

    End Sub

    Private Sub BtnCortar_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles BtnCortarImagen.Click
        If PicImagen.Image Is Nothing Then
            Beep() : MsgBox("No hay imagen que cortar", MsgBoxStyle.Critical)
        Else
            ' Cut moves the picture onto the clipboard and empties the picture box, but leaves the
            ' TexImagen path unchanged.
            Clipboard.Clear()
            Clipboard.SetImage(PicImagen.Image)
            PicImagen.Image = Nothing
        End If
    End Sub

    Private Sub BtnPegar_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles BtnPegar.Click
        Dim Dato, Ruta As String, PuedoPegar As Boolean

        ' Pasting only goes ahead when the clipboard holds data in the "Bitmap" format.
        PuedoPegar = Clipboard.GetDataObject().GetDataPresent("Bitmap")

        If PuedoPegar Then
            Try
                PicImagen.Image = CType(Clipboard.GetDataObject().GetData("Bitmap"), System.Drawing.Bitmap)
                ' The target folder comes from a configuration key, with an Imagenes_articulos
                ' folder under the program's folder as the default, and it is created if missing.
                Ruta = pConfiguracion.VerticalClave("RUTA CARPETA IMAGENES ARTICULOS", _
                                                    Application.StartupPath & "\Imagenes_articulos")
                If Not IO.Directory.Exists(Ruta) Then IO.Directory.CreateDirectory(Ruta)
                ' The file is named after the article code, for example code "A12" gives
                ' Imagenes_articulos\A12.png, so pasting again for the same article overwrites
                ' that file.
                Dato = IO.Path.Combine(Ruta, TexCodArt.Text & ".png")
                PicImagen.Image.Save(Dato)
                ' Setting the path raises TexImagen_TextChanged, which reloads the picture box
                ' from the file just saved.
                TexImagen.Text = Dato
            Catch ex As Exception : MsgBox(Err.Description)
            End Try
        Else
            Beep() : MsgBox("En el portapaeles no hay imagen")
        End If
    End Sub

    Private Sub FrmArticulosEdicion_FormClosing(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is hidden before any question is asked, and it is shown again only if the save
        ' fails.
        Visible = False
        If HayCambios Then
            If MsgBox("¿Salvar cambios?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' A result of 0 from SalvarDatos cancels the close, so the user stays on the form
                ' with the edits intact.
                If SalvarDatos() = 0 Then e.Cancel = True : Visible = True
            End If
        End If
        ' Barcode edits are saved whatever the answer to the save prompt was, and they are keyed
        ' by the article code currently in the box.
        If HayCambiosCB Then SalvarCB(TexCodArt.Text)
        ' Records which purchase-price box was read-only: 0 for the price without tax, 1 for the
        ' price with tax, -1 if neither was.
        If TexPC.ReadOnly Then
            pRecordarPCconOsin = 0
        ElseIf TexPCconIGIC.ReadOnly Then
            pRecordarPCconOsin = 1
        Else
            pRecordarPCconOsin = -1
        End If
        Tag = 0
    End Sub

    Private Sub FrmArticulosEdicion_KeyUp(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+N starts a new article and Ctrl+S accepts, both through the buttons' own click
        ' handlers.
        Select Case e.KeyCode
            Case Keys.N
                If e.Control Then BtnNuevo.PerformClick()
            Case Keys.S
                If e.Control Then BtnAceptar.PerformClick()
            Case Keys.Escape
                ' In new-article mode, Escape goes through BtnCancelar, which closes the form in
                ' that mode; otherwise the form closes directly.
                If BtnNuevo.Enabled = False Then BtnCancelar.PerformClick() Else Close()
                Exit Sub
        End Select
    End Sub

    Private Sub BtnEliminarImagen_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles BtnEliminarImagen.Click
        ' Removing the image asks two questions: first whether to unlink the image from the
        ' article, then, only if the file exists, whether to delete it from disk as well.
        If Not TexImagen.Text = "" Then
            Dim ArchBorrar As String = ""
            If MsgBox("¿Desea quitar la imagen del articulo?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                ' Dir returns an empty string when the file is not found.
                If Dir(TexImagen.Text) <> "" Then
                    If MsgBox("¿Desea tambien eliminar la imagen del disco duro?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then ArchBorrar = TexImagen.Text
                Else : MsgBox("No existe:" & TexImagen.Text)
                End If
            Else : Exit Sub
            End If
            ' The picture and path are cleared before the file is deleted; clearing the path
            ' raises TextChanged, which exits at once on an empty string.
            Try : PicImagen.Image = PicEnBlanco.Image : Catch ex As Exception : End Try
            TexImagen.Text = ""
            If Not ArchBorrar = "" Then
                Try : Kill(ArchBorrar) : Catch ex As Exception : MsgBox("No se pudo borrar: " & ArchBorrar) : End Try
            End If
        End If
    End Sub

    Private Sub CheControlStock_CheckedChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles CheControlStock.CheckedChanged
        ' The minimum-quantity and stock boxes and their labels are shown or hidden together with
        ' the stock-control check.
        If CheControlStock.Checked Then
            LabCantidadmin.Visible = True : LabExistencias.Visible = True
            ' This fires only when the checked state changes. Any switch to checked overwrites the
            ' minimum quantity with 5, including switches made by BorrarCajasTexto; CargarDatos
            ' sets the stored minimum after the switch.
            TexCantMinima.Visible = True : TexCantMinima.Text = 5 : TexCantidad.Visible = True
        Else
            LabCantidadmin.Visible = False : LabExistencias.Visible = False
            TexCantMinima.Visible = False : TexCantidad.Visible = False
        End If
    End Sub

    Private Sub BtnFamilia_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles BtnFamilia.Click
        ' Lets the user pick a family from V_FAMILIAS into TexFamilia.
        FrmLista.MostrarLista("SELECT familia FROM V_FAMILIAS", TexFamilia, Me, False, True, 0)
    End Sub

    Private Sub BtnDescripcion_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) Handles BtnDescripcion.Click
        ' The description list only includes articles with id_grupo = 0.
        FrmLista.MostrarLista("SELECT descripcion FROM ARTICULOS " & _
                              " WHERE id_grupo=0", TexDescripcion, Me, True, True, 0)
    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        ' Disabling BtnNuevo is the flag that marks new-article mode for the KeyUp and BtnCancelar
        ' handlers.
        BtnNuevo.Enabled = False : BorrarCajasTexto()
        LabMsg.Text = "Introducir los datos del nuevo artículo y pulsar Aceptar"
        LabMsg.BackColor = Color.DarkRed : LabMsg.Visible = True
        Try : TexCodArt.Focus() : Catch ex As Exception : End Try
    End Sub

    Private Sub BorrarCajasTexto()
        ' An id of 0 means no stored article; BtnCancelar only reloads from the database when this
        ' is above 0.
        LabId_articulo.Text = 0
        TexCodArt.Text = "" : TexCodArt.ReadOnly = False : TexCodArt.BackColor = Color.White
        CmbAlmacen.SelectedIndex = 0
        CheObsoleto.Checked = False
        TexDescripcion.Text = "" : TexFamilia.Text = "VARIOS" : TexSubFamilia.Text = "VARIOS" : TexDetalles.Text = ""

        ' Each price and tax box keeps its full-precision value in Tag and a rounded figure in
        ' Text, so both are reset together.
        TexPVP.Text = "" : TexPVP.Tag = 0
        TexIGIC.Text = "" : TexIGIC.Tag = 0
        TexPVPconIGIC.Text = "" : TexPVPconIGIC.Tag = 0

        TexPC.Text = "" : TexPC.Tag = 0
        TexIGICcompra.Text = "" : TexIGICcompra.Tag = 0
        TexPCconIGIC.Text = "" : TexPCconIGIC.Tag = 0

        TexCantMinima.Text = "0" : TexUbicacion.Text = ""
        DTPfechaC.Text = "31/12/9998"
        TexMarca.Text = "" : TexHttp.Text = ""
        LabID_Cuenta.Text = 0 : LabProveedor.Text = ""
        TexCodArtPro.Text = "" : TexSimilares.Text = ""
        TexImagen.Text = "" : TexCB.Text = "" : LisCB.Items.Clear() : GroupCB.Enabled = False
        ' Setting CheControlStock.Checked here runs its CheckedChanged handler.
        LabF_Modificado.Text = "" : CheControlStock.Checked = True
        Try
            PicImagen.Image = PicEnBlanco.Image : PicImagen.SizeMode = PictureBoxSizeMode.StretchImage
        Catch ex As Exception : End Try
        TexCantidad.Text = 0
        ' HayCambios is cleared after every field reset, so the blank form starts out unmodified.
        HayCambios = False
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' In new-article mode, cancel closes the form instead of restoring a record.
        If BtnNuevo.Enabled = False Then Close() : Exit Sub
        ' If a stored article was edited, cancel reloads it from the database and throws away the
        ' edits; if nothing was edited, it closes.
        If HayCambios And LabId_articulo.Text > 0 Then : CargarDatos(LabId_articulo.Text) : LabMsg.Visible = False
        Else : Close()
        End If
    End Sub

    Private Sub TexPC_GotFocus(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles _
        TexPVP.GotFocus, TexPC.GotFocus, TexIGIC.GotFocus, TexPVPconIGIC.GotFocus, _
        TexIGICcompra.GotFocus, TexPCconIGIC.GotFocus

    End Sub

    Private Sub TexPVP_KeyUp(ByVal sender As System.Object, _
                             ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        TexPVP.KeyUp, TexPC.KeyUp, TexIGIC.KeyUp, TexPVPconIGIC.KeyUp, _
        TexPCconIGIC.KeyUp, TexIGICcompra.KeyUp, _
        TexPVP1.KeyUp, TexPVP2.KeyUp, TexPVP3.KeyUp


        ' Every price and tax box shares this handler, which passes the key to SoloNumero with ","
        ' as its separator argument.
        Dim Tex As TextBox = sender
        SoloNumero(e.KeyCode, Tex, ",", False, False)
    End Sub

    Private Sub CargarComboAlmacenes()

        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Comando.Connection = ConexionAux
        ' Rows are read in c_almacen order because CargarDatos picks the combo entry by position,
        ' using id_almacen - 1.
        Sql = "SELECT * FROM almacenes order by c_almacen"
        Comando.CommandText = Sql
        ConexionAux.Open()
        Dim Lector As OleDb.OleDbDataReader
        Lector = Comando.ExecuteReader()
        If Lector.HasRows Then
            CmbAlmacen.Items.Clear()
            While Lector.Read()
                CmbAlmacen.Items.Add(Lector("almacen"))
            End While
        Else
            ' The reader is closed before the connection is reopened, because the connection
            ' cannot run other commands while a reader is open on it.
            Lector.Close()
            ConexionAux.Close()
            ConexionAux = New OleDb.OleDbConnection(pCadenaConexion)
            ConexionAux.Open()
            ' An empty almacenes table gets two default warehouses, 1 SERVICIOS and 2 ARTICULOS,
            ' and the combo is filled to match that order.
            Comando = New OleDb.OleDbCommand("INSERT INTO almacenes " & _
                                             "(c_almacen,almacen) VALUES " & _
                                             "(1,'SERVICIOS')", ConexionAux)
            Comando.ExecuteNonQuery()

            Comando = New OleDb.OleDbCommand("INSERT INTO almacenes " & _
                                             "(c_almacen,almacen) VALUES " & _
                                             "(2,'ARTICULOS')", ConexionAux)
            Comando.ExecuteNonQuery()
            CmbAlmacen.Items.Add("SERVICIOS")
            CmbAlmacen.Items.Add("ARTICULOS")
            ConexionAux.Close()
        End If
        ConexionAux.Close()
        HayCambiosCB = False
    End Sub

    Private Sub CargarCB(ByVal CodArt As String)
        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Comando.Connection = ConexionAux
        Sql = "SELECT cb FROM codigosbarra WHERE CodArt=?"
        Comando.CommandText = Sql
        ' Concatenating with "" turns a Nothing code into an empty string before it is bound to
        ' the positional ? parameter.
        Comando.Parameters.AddWithValue("@CodArt", "" & CodArt)
        ConexionAux.Open()
        Dim Lector As OleDb.OleDbDataReader
        Lector = Comando.ExecuteReader()
        LisCB.Items.Clear()
        While Lector.Read()
            LisCB.Items.Add(Lector("cb"))
        End While
        ConexionAux.Close()
        ' Loading the list from the database leaves no barcode edits pending.
        HayCambiosCB = False
    End Sub

    Private Function CodigoRepetido(ByVal Codigo As String) As Boolean
        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Comando.Connection = ConexionAux
        ' A code counts as repeated when any article with id_grupo = 0 already uses it.
        Sql = "SELECT * FROM articulos WHERE " & _
              " id_grupo=0 AND codArt=?"
        Comando.CommandText = Sql
        Comando.Parameters.AddWithValue("@codArt", "" & Codigo)
        ConexionAux.Open()
        Dim Lector As OleDb.OleDbDataReader
        Lector = Comando.ExecuteReader()
        If Lector.HasRows Then
            CodigoRepetido = True
        Else
            CodigoRepetido = False
        End If
        ConexionAux.Close()
    End Function

    ''' <summary>
    ''' Returns the loaded Id_articulo, or 0 when no row matches.
    ''' </summary>
    Private Function CargarDatos(ByVal Id_articulo As String) As Long

        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Comando.Connection = ConexionAux
        Sql = "SELECT * FROM articulos WHERE Id_articulo=?"
        Comando.CommandText = Sql
        Comando.Parameters.AddWithValue("@Id_articulo", CLng(Id_articulo))
        ConexionAux.Open()
        Try
        Dim Lector As OleDb.OleDbDataReader
        Lector = Comando.ExecuteReader()
        If Lector.HasRows Then
            ' NoEjecutarChangeEvent stays True while the fields are filled in and is reset in the
            ' Catch before rethrowing, so a failed load does not leave it set.
            NoEjecutarChangeEvent = True
            Lector.Read()
            TexCodArt.Text = "" & Lector("CodArt") : TexCodArt.ReadOnly = True
            ' The warehouse is chosen by position, for example id_almacen 2 selects index 1.
            TexCodArt.BackColor = Color.GreenYellow : CmbAlmacen.SelectedIndex = Lector("id_almacen") - 1
            CheObsoleto.Checked = Lector("Obsoleto")
            TexDescripcion.Text = "" & Lector("Descripcion")
            TexFamilia.Text = "" & Lector("Familia")
            TexSubFamilia.Text = "" & Lector("SubFamilia")
            TexDetalles.Text = "" & Lector("Detalles")
            TexPVP.Tag = Lector("pvp")
            ' Text shows the price rounded to decimalesPVP places, while Tag keeps the unrounded
            ' value that the tax-inclusive price is computed from.
            TexPVP.Text = Math.Round(TexPVP.Tag, decimalesPVP)
            TexIGIC.Tag = Lector("IGIC")
            TexIGIC.Text = Format(TexIGIC.Tag, "N")
            ' For example, pvp 10 with IGIC 7 gives 10 + 10 * 7 / 100 = 10.7, shown with two
            ' decimals.
            TexPVPconIGIC.Tag = TexPVP.Tag + (TexPVP.Tag * TexIGIC.Tag / 100)
            TexPVPconIGIC.Text = Format(TexPVP.Tag + (TexPVP.Tag * TexIGIC.Tag / 100), "N2")
            TexPC.Tag = Lector("pc")
            TexPC.Text = Math.Round(TexPC.Tag, decimalesPC)
            TexIGICcompra.Tag = Lector("IGICcompra")
            TexIGICcompra.Text = Format(TexIGICcompra.Tag, "N")
            ' The purchase price with tax is worked out in the same way, from pc and IGICcompra.
            TexPCconIGIC.Tag = TexPC.Tag + (TexPC.Tag * TexIGICcompra.Tag / 100)
            TexPCconIGIC.Text = Format(TexPC.Tag + (TexPC.Tag * TexIGICcompra.Tag / 100), "N2")
            TexPVP1.Text = Lector("pvp1") : TexPVP2.Text = Lector("pvp2")
            TexPVP3.Text = Lector("pvp3")
            TexUbicacion.Text = "" & Lector("Ubicacion")
            ' A caducity date that cannot be assigned is ignored, and the date picker keeps its
            ' previous value.
            Try : DTPfechaC.Text = "" & Lector("F_Caducidad") : Catch ex As Exception : End Try
            TexMarca.Text = "" & Lector("Marca") : TexHttp.Text = "" & Lector("http")
            LabID_Cuenta.Text = "" & Lector("Id_cuenta")
            TexCodArtPro.Text = "" & Lector("CodArtPro") : TexSimilares.Text = "" & Lector("Similares")
            TexImagen.Text = "" & Lector("Imagen") : LabF_Modificado.Text = "" & Lector("F_modificado")
            CheControlStock.Checked = Lector("ControlStock") : TexCantMinima.Text = "" & Lector("CantMinima")
            LabId_articulo.Text = Lector("Id_articulo") : TexCantidad.Text = Lector("cantidad")
            CargarDatos = LabId_articulo.Text : HayCambios = False
            NoEjecutarChangeEvent = False
        Else
            CargarDatos = 0
        End If
        ' An empty account id is turned into 0 so that the numeric comparison on the next line
        ' works; 0 means no supplier.
        If LabID_Cuenta.Text = "" Then LabID_Cuenta.Text = 0
        If LabID_Cuenta.Text > 0 Then CargarProveedor(LabID_Cuenta.Text) Else LabProveedor.Text = ""
        Catch
            NoEjecutarChangeEvent = False
            Throw
        Finally
            ConexionAux.Close()
        End Try
        ' The barcodes are loaded after the connection is closed and use the code box's current
        ' text, so they are loaded even when no article row was found.
        CargarCB(TexCodArt.Text)
    End Function

    Private Sub CargarProveedor(ByVal Id_cuenta As String)
        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Comando.Connection = ConexionAux
        Sql = "SELECT nombre1 FROM cuentas WHERE Id_cuenta=?"
        Comando.CommandText = Sql
        Comando.Parameters.AddWithValue("@Id_cuenta", CLng(Id_cuenta))
        ConexionAux.Open()
        Dim Lector As OleDb.OleDbDataReader
        Lector = Comando.ExecuteReader()

        ' When the account is not found, LabProveedor keeps its previous text.
        If Lector.HasRows Then
            Lector.Read()
            LabProveedor.Text = Lector("nombre1")
        End If
        ConexionAux.Close()
    End Sub

    Private Sub SalvarCB(ByVal CodArt As String)
        '-------------------------------------------------------------------
        '                   Salvo los códigos de barras
        '-------------------------------------------------------------------
        Dim ConexionAux As New OleDb.OleDbConnection(pCadenaConexion)
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Dim CB As Integer
        Comando.Connection = ConexionAux
        ' Saving replaces all of the article's barcodes: they are all deleted, then the list items
        ' are inserted one by one, so an empty list leaves the article with no barcodes.
        Sql = "DELETE FROM codigosBarra WHERE codArt=?"
        Comando.CommandText = Sql
        Comando.Parameters.AddWithValue("@codArt", "" & CodArt)
        ConexionAux.Open()
        Comando.ExecuteNonQuery()
        ConexionAux.Close()

        For CB = 0 To LisCB.Items.Count - 1
            Comando.CommandText = "INSERT INTO codigosBarra (CodArt,CB) VALUES (?,?)"
            ' The parameters are cleared on each pass because OleDb binds ? markers by position,
            ' and leftover parameters would shift the values.
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@CodArt", "" & CodArt)
            Comando.Parameters.AddWithValue("@CB", LisCB.Items(CB).ToString)
            ' Each insert opens and closes the connection separately, so a failure partway through
            ' leaves only the barcodes inserted so far.
            ConexionAux.Open()
            Comando.ExecuteNonQuery()
            ConexionAux.Close()
        Next
        HayCambiosCB = False

    End Sub

End Class
