''' <summary>
''' Shows and manages the photos linked to one patient (CP), optionally limited to one TABLA value.
''' The form has a vertical strip of thumbnails on the left, a large view that can be dragged and
''' zoomed, and a panel for importing new files. Load resolves the server and camera folders from
''' configuration and sizes the form from Lado; Shown then fills the strip through
''' CargarImagenesPaciente. Clicking a thumbnail runs CargarMiniFoto, which sets ID_Imagen,
''' RutaYfichero and NombreFichero, the current selection that delete and observation updates act
''' on. Importing takes two steps: BtnImagen_Click previews the picked files in PanFotosHor, then
''' BtnAceptarNuevo_Click stores a row, a watermarked image and the matching preview as a thumbnail
''' for each file.
''' </summary>
Public Class FrmImagenes
    Public NombrPaciente As String = ""
    ''' <summary>
    ''' Patient key, used in every query's CP filter and embedded in the names of imported files.
    ''' </summary>
    Public CP As Long = 0
    ''' <summary>
    ''' Filter on the imagenes.tabla column; the value "TODAS" lists every image of the patient, and
    ''' an empty value blocks importing in BtnAceptarNuevo_Click.
    ''' </summary>
    Public TABLA As String = "" 'codigo
    Public TablaDescripcion As String = "" 'nombre del codigo (impacto,erosion etc etc)
    ''' <summary>
    ''' "I" and "D" lay the form out as a borderless left or right half of the screen; any other
    ''' value becomes "C" in Load and gives a maximized form with add and delete buttons.
    ''' </summary>
    Public Lado As String
    Public NombreCorto As String
    Private RutaImagenesDermaGes As String
    Private RutaImagenesCamara As String
    Private RutaYfichero As String = ""
    Private NombreFichero As String = ""
    ''' <summary>
    ''' Margin in pixels that the up and down scroll buttons allow between the thumbnail strip and
    ''' the edges of PanLeft.
    ''' </summary>
    Private cuñaVertical As Integer = 4
    ''' <summary>
    ''' Grab point in control coordinates, written on mouse down and read on mouse move; both the
    ''' PicImagen drag and the PanNuevo drag share it.
    ''' </summary>
    Private xIni As Integer
    Private yIni As Integer
    ''' <summary>
    ''' Sets the initial width of PanLeft and is also the step the horizontal preview strip moves
    ''' per arrow click.
    ''' </summary>
    Public AnchoPicleft As Integer = 120
    Private TablaImg As New DataTable
    Private da As Common.DbDataAdapter 'dbdataadapter
    ''' <summary>
    ''' Id of the selected image, taken from thumbnail Tag field 0; the DELETE and UPDATE statements
    ''' target this row.
    ''' </summary>
    Private ID_Imagen As Long = 0
    ''' <summary>
    ''' Counter of doublings (positive) and halvings (negative) of PicImagen;
    ''' CargarImagenFotoYdatosIncrustados resets it to 1 on each load.
    ''' </summary>
    Private zoom As Integer = 0

    Private Sub FrmImagenes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path, including the close after a missing server folder in Shown.
        MDI.PacienteEnPantalla(0, "REFRESCAR_FOTOS")
    End Sub

    Private Sub FrmImagenes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MVcursor(Me, Cursors.WaitCursor)

        PicImagen.ContextMenuStrip = MenFlotanteImagen

        ' PanFotosVer is kept 4 px inside PanLeft on each side, and the red arrow is aligned to
        ' its right edge.
        PanLeft.Width = AnchoPicleft 'para q se expanda
        PanLeft.BackColor = PanFotosVer.BackColor
        PanFotosVer.Width = PanLeft.Width - 8 'margen izdo=4 y derdo=4
        PanFotosVer.Left = 4
        PanFotosVer.Top = 4
        PicFlechaRojaRespaldo.Left = PanFotosVer.Width - PicFlechaRojaRespaldo.Width


        'las fotos se guardan en mis documentos/odonges_imagenes_servidor
        'miro si existe la carpeta y si no la creo
        Dim Path As String
        ' The default server folder is ODONGES_IMAGENES_SERVIDOR under the user's Personal folder,
        ' and the camera default is IMAGENES_CAMARA inside it; both are created if absent and
        ' passed as defaults to the configuration lookup.
        Path = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Path = Path & "\" & "ODONGES_IMAGENES_SERVIDOR"
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If
        RutaImagenesDermaGes = pConfiguracion.VerticalClave("RUTA IMAGENES SERVIDOR", Path)
        Path = Path & "\" & "IMAGENES_CAMARA"
        If Not IO.Directory.Exists(Path) Then
            Try
                ' A failure to create the camera subfolder is swallowed, so Load carries on with
                ' whatever path the configuration returns.
                IO.Directory.CreateDirectory(Path)
            Catch

            End Try

        End If
        ' The camera folder is looked up per machine, using a key built from the upper-cased
        ' NOMBREPC value.
        RutaImagenesCamara = pConfiguracion.VerticalClave("RUTA IMAGENES CAMARA EN " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper, Path)

        ' A missing server path closes the form; a missing camera path shows a message and then
        ' End stops the whole application.
        If IsNothing(RutaImagenesDermaGes) Then
            Me.Close()
            Exit Sub
        End If
        ' Mid with a start equal to the length returns the last character, so a trailing backslash
        ' is added only when one is missing. Later code joins file names directly onto these
        ' paths.
        If Mid(RutaImagenesDermaGes, RutaImagenesDermaGes.Length) <> "\" Then RutaImagenesDermaGes &= "\"
        If IsNothing(RutaImagenesCamara) Then
            MsgBox("Ahora DermaGes se va a cerrar para que los cambios surtan efecto", MsgBoxStyle.Information)
            End
        End If
        If Mid(RutaImagenesCamara, RutaImagenesCamara.Length) <> "\" Then RutaImagenesCamara &= "\"

        Select Case Lado
            Case "I"
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                Me.WindowState = FormWindowState.Normal

                ' Integer assignment of Width / 2 rounds the result; the "D" case uses the same
                ' half width as its Left, so the two forms share the screen edge to edge.
                Me.Width = Screen.PrimaryScreen.WorkingArea.Width / 2
                Me.Height = Screen.PrimaryScreen.WorkingArea.Height
                Me.Top = 0
                Me.Left = 0

                BtnNuevaImagen.Visible = False
                BtnEliminarImagen.Visible = False
            Case "D"
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                Me.WindowState = FormWindowState.Normal
                Me.Width = Screen.PrimaryScreen.WorkingArea.Width / 2
                Me.Height = Screen.PrimaryScreen.WorkingArea.Height
                Me.Top = 0
                Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2
                BtnNuevaImagen.Visible = False
                BtnEliminarImagen.Visible = False
            Case Else   'frmimagenes principal
                Lado = "C"
                Me.WindowState = FormWindowState.Maximized
                Me.Top = 0
                Me.Left = 0
                BtnNuevaImagen.Visible = True
                BtnEliminarImagen.Visible = True
        End Select


        ' The large view stays hidden until a thumbnail is chosen.
        PanLeft.Visible = True
        PicImagen.Visible = False
    End Sub

    Private Sub BtnImagen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnImagen.Click 'Nueva Imagen

        '## nueva imagen

        RutaImagenesCamara = pConfiguracion.VerticalClave("RUTA IMAGENES CAMARA EN " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper, "")
        Dim ActualDir As String = My.Computer.FileSystem.CurrentDirectory
        OpenFileDialog1.Filter = "Ficheros de imagen(*.PNG;*.JPG;*.GIF;*.BMP)|*.PNG;*.JPG;*.GIF;*.BMP|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = RutaImagenesCamara

        OpenFileDialog1.FileName = ""

        OpenFileDialog1.ShowDialog()


        Dim desplaizq As Integer
        desplaizq = 2
        ' The preview strip is rebuilt from scratch on each pick. Its control names ("fotoMini_"
        ' plus the index) are what BtnAceptarNuevo_Click matches against the dialog index to find
        ' each file's thumbnail.
        PanFotosHor.Controls.Clear()
        PanFotosHor.Width = 0
        Dim nFoto As Integer
        For nFoto = 0 To OpenFileDialog1.SafeFileNames.Length - 1
            RutaYfichero = OpenFileDialog1.FileNames(nFoto)

            ' An empty file name ends the loop early and skips the CurrentDirectory restore at the
            ' end.
            If RutaYfichero = "" Then
                Exit Sub
            End If

            NombreFichero = OpenFileDialog1.SafeFileNames(nFoto)

            LabWait.Text = NombreFichero
            ' DoEvents lets LabWait repaint with the current file name while large images are
            ' decoded.
            Application.DoEvents()

            Dim Pic As New Bitmap(RutaYfichero)

            '################ pictures en horizontal ###############

            Dim canvasHorizontal As Bitmap
            Dim alturacarrusel As Integer = PanFotosHor.Height
            ' Preview width keeps the photo's aspect ratio at the strip's height: a 4000x3000
            ' photo in a 100 px strip gives 100*4000/3000 = 133 px.
            Dim AnchoCarrusel As Single = (alturacarrusel * Pic.Width) / Pic.Height
            canvasHorizontal = New Bitmap(CInt(AnchoCarrusel), alturacarrusel)
            Dim graficosH As Graphics = Graphics.FromImage(canvasHorizontal)

            graficosH.DrawImage(Pic, New Rectangle(0, 0, canvasHorizontal.Width, canvasHorizontal.Height), 0, 0, Pic.Width, Pic.Height, GraphicsUnit.Pixel)

            Dim fechastring As String
            ' Property 36867 is read as text; the code only trusts it when it is longer than 10
            ' characters, and then takes the day from characters 9-10, the month from 6-7 and the
            ' year from 1-4. For example, "YYYY:MM:DD hh:mm:ss" becomes "DD/MM/YYYY".
            fechastring = Image_GetImageDescription(Pic, 36867)
            If fechastring.Length > 10 Then
                LabFechaCap.Text = Mid(fechastring, 9, 2) & "/" & Mid(fechastring, 6, 2) & "/" & Mid(fechastring, 1, 4)

                ' The text is drawn twice, black offset by one pixel under yellow, so it stays
                ' readable on light and dark areas.
                graficosH.DrawString(LabFechaCap.Text, New Font("arial", 10, FontStyle.Bold), Brushes.Black, 1, 1)
                graficosH.DrawString(LabFechaCap.Text, New Font("arial", 10, FontStyle.Bold), Brushes.Yellow, 0, 0)

            Else
                LabFechaCap.Text = ""
            End If

            ' Declared as Object, so the lower-case member names are resolved late at run time.
            Dim picminiH As Object = New PictureBox
            With picminiH
                .SizeMode = PictureBoxSizeMode.AutoSize
                .top = 0
                .left = desplaizq
                .image = canvasHorizontal


                .Name = "fotoMini_" & nFoto

                PanFotosHor.Controls.Add(picminiH)
                ' Each preview is placed 4 px after the previous one, and the strip widens by the
                ' same amount so that all previews fit in it.
                desplaizq += .width + 4
                PanFotosHor.Width += .width + 4

            End With

            graficosH.Dispose()
            Pic.Dispose()


        Next
        ' Restores the working directory that existed before the dialog ran, in case the dialog
        ' changed it.
        My.Computer.FileSystem.CurrentDirectory = ActualDir

    End Sub
    ''' <summary>
    ''' Scans the bitmap's property items and returns the ASCII text of the first item whose Id
    ''' equals ValorEnDecimal, or an empty string when the image has no such item. The desc string
    ''' collects every item along the way, but nothing returns it.
    ''' </summary>
    Private Function Image_GetImageDescription(ByVal oBitmap As Bitmap, ByVal ValorEnDecimal As Integer) As String
        Dim oEncoder As New System.Text.ASCIIEncoding
        Dim sDescription As String

        'get all property items
        sDescription = ""

        Dim desc As String = ""
        Dim p As Imaging.PropertyItem
        For Each p In oBitmap.PropertyItems
            desc &= p.Id & "->" & oEncoder.GetString(p.Value) & vbCrLf
            If p.Id = ValorEnDecimal Then
                sDescription = oEncoder.GetString(p.Value)
                Exit For
            End If
        Next p

        ' Return actual ImageDescription
        Return sDescription

    End Function
    ''' <summary>
    ''' Reads one imagenes row by id and fills the observation text, its single-line label (line
    ''' breaks turned into spaces) and LabTabla. If no row is found the fields keep their previous
    ''' values; a query error is passed to SalvarError and the connection is closed.
    ''' </summary>
    Private Sub CargarDatosFotoTablaImagenes(ByVal Id_imagen As Long)
        Dim Fabrica As Common.DbProviderFactory = pFabrica
        Dim conexion As Common.DbConnection = Fabrica.CreateConnection

        conexion.ConnectionString = pCadenaConexion

        Dim Orden As Common.DbCommand = Fabrica.CreateCommand
        Orden.Connection = conexion
        Orden.CommandText = "SELECT * FROM imagenes WHERE id_imagen=" & Id_imagen

        conexion.Open()
        Dim tabla As Common.DbDataReader
        Try
            tabla = Orden.ExecuteReader()
        Catch ex As Exception
            SalvarError(ex, "CargarDatosFotoTablaImagenes")
            conexion.Close()
            Exit Sub
        End Try
        If tabla.HasRows Then
            tabla.Read()
            ' Concatenating with "" turns a database null into an empty string instead of an
            ' error.
            TexObservacionesEdit.Text = "" & tabla("observaciones")
            LabObservaciones.Text = TexObservacionesEdit.Text.Replace(vbCrLf, " ")
            LabTabla.Text = "" & tabla("tabla")
        End If

        tabla.Close()

        conexion.Close()


    End Sub

    ''' <summary>
    ''' Shows the full image at ruta, fitted to the area between the top and bottom panels and right
    ''' of PanLeft, and fills the capture date, make and model labels. Returns True on success. An
    ''' empty ruta, or any exception, returns False; after an exception the view also shows the
    ''' blank picture.
    ''' </summary>
    Private Function CargarImagenFotoYdatosIncrustados(ByVal ruta As String) As Boolean
        If ruta <> "" Then

            Try
                ' A temporary auto-sized PictureBox loads the file only to learn its natural width
                ' and height for the aspect ratio.
                Dim oPictureBox As Object = New PictureBox()
                oPictureBox.SizeMode = PictureBoxSizeMode.AutoSize
                oPictureBox.load(ruta)

                Dim relacionAspecto As Single
                relacionAspecto = oPictureBox.width / oPictureBox.height

                PicImagen.Visible = False
                zoom = 1  'RESETEAR EL ZOOM
                PicImagen.Load(ruta)

                PicImagen.Top = PanUp.Height
                PicImagen.Left = PanLeft.Width
                ' Fit by height first, then cap by width. With a 600 px area and ratio 1.5 the
                ' width is 900; if only 800 px is free, the width becomes 800 and the height
                ' 800/1.5 = 533.
                PicImagen.Height = PanDn.Top - PanUp.Top - PanUp.Height
                PicImagen.Width = CInt(PicImagen.Height * relacionAspecto)
                If PicImagen.Width > Me.ClientRectangle.Width - PanLeft.Width Then
                    PicImagen.Width = Me.ClientRectangle.Width - PanLeft.Width
                    PicImagen.Height = PicImagen.Width / relacionAspecto
                End If

                PicImagen.Visible = True


                'INCRUSTACION DE DATOS EN IMAGEN
                Dim oBitmap As Bitmap

                oBitmap = New Bitmap(ruta)


                Dim fechaString As String
                fechaString = Image_GetImageDescription(oBitmap, 36867)

                ' With no date property fechaString is empty and the result is "//" (2
                ' characters), which the length check below clears along with the other two
                ' labels.
                LabFechaCap.Text = Mid(fechaString, 9, 2) & "/" & Mid(fechaString, 6, 2) & "/" & Mid(fechaString, 1, 4)
                LabFechaCaptura.Text = "Foto tomada el día " & LabFechaCap.Text
                LabHoraCaptura.Text = " a las " & Mid(fechaString, 12) & " horas"
                If LabFechaCap.Text.Length < 10 Then
                    LabFechaCap.Text = ""
                    LabFechaCaptura.Text = ""
                    LabHoraCaptura.Text = ""
                End If

                Dim Marca As String
                ' Properties 271 and 272 are shown as read, empty when absent.
                Marca = Image_GetImageDescription(oBitmap, 271)
                LabMarca.Text = Marca

                Dim Modelo As String
                Modelo = Image_GetImageDescription(oBitmap, 272)
                LabModelo.Text = Modelo

                oBitmap.Dispose()
                oPictureBox.dispose()

                Return True

            Catch ex As Exception
                Beep()
                MsgBox(ex.Message)
                Try
                    PicImagen.Image = PicEnBlanco.Image
                Catch exx As Exception

                End Try


                ' Exit Function returns the Boolean default, False, which CargarMiniFoto uses to
                ' decide whether the row should be removed.
                Exit Function
            End Try


        End If
        Return False

    End Function
    ''' <summary>
    ''' Removes the selected image: it deletes the database row, then renames the full file and its
    ''' "_" thumbnail with a "~" prefix instead of deleting them, and then reloads the strip.
    ''' Nothing happens without a selection or without a Yes answer.
    ''' </summary>
    Private Sub BtnEliminarImagen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnEliminarImagen.Click
        If RutaYfichero = "" Then Exit Sub

        Dim respuesta As String
        respuesta = ""
        If MsgBox("¿Desea desasociar esta imagen de " & NombrPaciente, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
            'marcar para borrado cambiándo el nombre
            Dim Fabrica As Common.DbProviderFactory = pFabrica

            Dim conexion As Common.DbConnection = Fabrica.CreateConnection
            Dim Orden As Common.DbCommand = Fabrica.CreateCommand

            Orden.Connection = conexion
            conexion.ConnectionString = pCadenaConexion
            ' The row is deleted first; if that fails the error goes to SalvarError and the files
            ' are left untouched.
            Orden.CommandText = "DELETE FROM imagenes WHERE id_imagen=" & ID_Imagen

            conexion.Open()
            Try
                Orden.ExecuteNonQuery()
            Catch ex As Exception
                SalvarError(ex, "BtnEliminarImagen_Click")
                conexion.Close()
                Exit Sub
            End Try

            conexion.Close()
            Dim FileOrigen As String = RutaImagenesDermaGes & NombreFichero
            Dim FileMarcado As String = "~" & NombreFichero
            Dim FileMarcadoMini As String

            'renombrar imagen completo y miniatura para su borrado a largo plazo
            'imagen
            If My.Computer.FileSystem.FileExists(RutaImagenesDermaGes & FileMarcado) Then  'si existe la marcada la borro(renombro)
                My.Computer.FileSystem.DeleteFile(RutaImagenesDermaGes & FileMarcado)
            End If
            Try
                ' RenameFile takes only the new name, so the marked file stays in the same folder;
                ' a rename failure (for example a missing file) is ignored.
                My.Computer.FileSystem.RenameFile(FileOrigen, FileMarcado)
            Catch ex As Exception

            End Try

            'miniatura
            FileOrigen = RutaImagenesDermaGes & "_" & NombreFichero
            FileMarcadoMini = "~_" & NombreFichero
            If My.Computer.FileSystem.FileExists(RutaImagenesDermaGes & FileMarcadoMini) Then  'si existe la marcada la borro(renombro)
                My.Computer.FileSystem.DeleteFile(RutaImagenesDermaGes & FileMarcadoMini)
            End If
            Try
                My.Computer.FileSystem.RenameFile(FileOrigen, FileMarcadoMini)
            Catch ex As Exception

            End Try

        Else
            Exit Sub
        End If

        'actualziar listado
        RutaYfichero = ""

        TexObservacionesInsert.Text = ""
        LabObservaciones.Text = ""
        LabFechaCap.Text = ""

        CargarImagenesPaciente()

        'si no hay mas que la de vacio no hay nada mas q mostrar
        Select Case PanFotosVer.Controls.Count
            Case 0
                Beep()
            Case 1
                PicImagen.Image = PicEnBlanco.Image
            Case Else 'Selecciono la siguiente imagen PicflechaSelecciona
                Dim pic As PictureBox

                pic = PanFotosVer.Controls(1)   'el 0 es PicFlechaRojaRespaldo
                CargarMiniFoto(pic)
        End Select


    End Sub
    ''' <summary>
    ''' A right click opens the thumbnail's context menu only when that thumbnail is the current
    ''' selection (Tag field 0 equals ID_Imagen); otherwise the menu is hidden.
    ''' </summary>
    Private Sub Evento_MouseUp_FotoMini(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim pic As PictureBox
        pic = sender
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim tag() As String
            tag = Split(pic.Tag, ";")
            If tag(0) = ID_Imagen Then
                pic.ContextMenuStrip.Show()
            Else
                pic.ContextMenuStrip.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only non-right buttons select a thumbnail, so a right click never changes the current image.
    ''' </summary>
    Private Sub Evento_MouseDown_FotoMini(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then   '<<<<<<<<<<< el menu flotante tiene un proyecto
            'no hasqcargo el pictuerbox como miniatura para el right
        Else

            Dim pic As PictureBox
            pic = sender
            CargarMiniFoto(pic)
        End If

    End Sub
    ''' <summary>
    ''' Makes a thumbnail the current image. The Tag holds id;cp;c_Vg;nombre;observaciones, and
    ''' fields 0, 3 and 4 are used here. An empty Tag, such as on the blank placeholder, is ignored.
    ''' </summary>
    Private Sub CargarMiniFoto(ByVal cual As PictureBox)
        If "" & cual.Tag = "" Then Exit Sub

        MVcursor(Me, Cursors.WaitCursor)

        Dim tag() As String
        tag = Split(cual.Tag, ";")

        ID_Imagen = tag(0)
        RutaYfichero = RutaImagenesDermaGes & tag(3)
        NombreFichero = tag(3)


        LabObservaciones.Text = tag(4)
        TexObservacionesEdit.Text = tag(4)

        ' On a successful load the row is re-read from the database. If the load fails while the
        ' server folder exists but the file does not, the image's row is deleted. If the folder
        ' itself is unreachable, the row is kept.
        Dim imgok As Boolean = CargarImagenFotoYdatosIncrustados(RutaImagenesDermaGes & tag(3))
        If imgok Then
            CargarDatosFotoTablaImagenes(ID_Imagen)
        ElseIf IO.Directory.Exists(RutaImagenesDermaGes) AndAlso Not IO.File.Exists(RutaImagenesDermaGes & tag(3)) Then
            'borrar la imagen de la tabla y del disco (sólo si la carpeta está y el fichero no)
            Dim Fabrica As Common.DbProviderFactory = pFabrica
            Dim conexion As Common.DbConnection = Fabrica.CreateConnection

            Dim Orden As Common.DbCommand = Fabrica.CreateCommand

            Orden.Connection = conexion
            conexion.ConnectionString = pCadenaConexion
            Orden.CommandText = "DELETE FROM imagenes WHERE id_imagen=" & ID_Imagen

            conexion.Open()
            Orden.ExecuteNonQuery()

            conexion.Close()
        End If

        ' Moves the red marker arrow 32 px below the top of the chosen thumbnail.
        PicFlechaRojaRespaldo.Top = cual.Top + 32
        PicFlechaRojaRespaldo.Visible = True

        MVcursor(Me, Cursors.Default)

    End Sub

    ''' <summary>
    ''' Queries the patient's images, by CP alone when TABLA is "TODAS" and by CP and tabla
    ''' otherwise, and rebuilds PanFotosVer with one auto-sized thumbnail per row, stacked top to
    ''' bottom with a 6 px gap. The form title shows the patient name and the filter used.
    ''' </summary>
    Private Sub CargarImagenesPaciente()
        '############## Cargar imagenes del paciente en tregunta en el panel vertical ############

        Dim FabricaImagenes As Common.DbProviderFactory = pFabrica
        Dim ConexionImagenes As Common.DbConnection = FabricaImagenes.CreateConnection
        ConexionImagenes.ConnectionString = pCadenaConexion

        Dim OrdenSelect As Common.DbCommand = FabricaImagenes.CreateCommand
        OrdenSelect.Connection = ConexionImagenes

        If TABLA = "TODAS" Then
            OrdenSelect.CommandText = "SELECT * FROM imagenes WHERE CP=" & CP
            Me.Text = "Imágenes de " & NombrPaciente & " (TODAS)"

        Else
            OrdenSelect.CommandText = "SELECT * FROM imagenes WHERE CP=" & CP & " AND tabla='" & TABLA.Replace("'", "''") & "'"
            Me.Text = "Imágenes de " & NombrPaciente & " (" & TablaDescripcion & ")"
        End If


        ConexionImagenes.Open()
        da = FabricaImagenes.CreateDataAdapter()
        da.SelectCommand = OrdenSelect
        TablaImg = New DataTable
        da.Fill(TablaImg)
        ConexionImagenes.Close()


        ' Old thumbnails and their bitmaps are disposed before the panel is cleared. PicEnBlanco's
        ' image is shared by every failed thumbnail, so it is skipped.
        For Each Vieja As PictureBox In PanFotosVer.Controls.OfType(Of PictureBox).Where(Function(c) c.Name.StartsWith("fotoMini")).ToList
            If Vieja.Image IsNot Nothing AndAlso Vieja.Image IsNot PicEnBlanco.Image Then Vieja.Image.Dispose()
            Vieja.Dispose()
        Next
        PanFotosVer.Controls.Clear()
        ' Re-adding the arrow right after Clear keeps it at index 0, which BtnEliminarImagen_Click
        ' and BtnAceptarNuevo_Click rely on when they take Controls(1).
        PanFotosVer.Controls.Add(PicFlechaRojaRespaldo)
        'despaliza=105 como prueb foto140*105   inicilaaimgnen=0
        Dim despaliza As Integer = 0
        ' The panel is hidden and starts at height 0 while it is rebuilt; each row then adds the
        ' thumbnail height plus 6 px.
        PanFotosVer.Visible = False
        PanFotosVer.Height = 0
        For Each row As DataRow In TablaImg.Rows
            Dim picmini As New PictureBox
            With picmini
                .ContextMenuStrip = MenFlotanteImagen
                .SizeMode = PictureBoxSizeMode.AutoSize
                Try
                    ' Thumbnails are the files named "_" plus nombre in the server folder; any
                    ' load error shows the blank picture instead.
                    .load(RutaImagenesDermaGes & "_" & row("nombre"))
                    'tambien se podria hcaer redimenionand
                Catch ex As Exception
                    .Image = PicEnBlanco.Image

                End Try

                .Left = 0
                .Top = despaliza
                .Name = "fotoMini" & row("Id_imagen")
                ' Semicolons in observaciones would break this split format, which is why the
                ' insert in BtnAceptarNuevo_Click turns them into colons.
                .Tag = row("Id_imagen") & ";" & row("cp") & ";" & row("c_Vg") & ";" & row("nombre") & ";" & row("observaciones")
                AddHandler .MouseDown, AddressOf Evento_MouseDown_FotoMini
                AddHandler .MouseUp, AddressOf Evento_MouseUp_FotoMini
                PanFotosVer.Height = PanFotosVer.Height
                PanFotosVer.Controls.Add(picmini)
                despaliza += .Height + 6
                PanFotosVer.Height += .Height + 6
            End With

        Next
        PanFotosVer.Visible = True
        PanFotosVer.SendToBack()

    End Sub

    ''' <summary>
    ''' Each step moves the strip by its own width, about one thumbnail. Scrolling up stops once the
    ''' top edge has reached the cuñaVertical margin.
    ''' </summary>
    Private Sub BtnFlechaUp_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnFlechaUp.Click

        If PanFotosVer.Top < cuñaVertical Then

            PanFotosVer.Top += PanFotosVer.Width

        Else
            Beep()
        End If
    End Sub

    Private Sub BtnFlechaDn_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnFlechaDn.Click
        ' Scrolling down is allowed only while the strip's bottom edge is still below PanLeft's
        ' bottom minus the margin.
        If PanFotosVer.Top + PanFotosVer.Height > PanLeft.Height - cuñaVertical Then

            PanFotosVer.Top -= PanFotosVer.Width

        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' A half-screen form also closes its partner (FrmImagenesD for "I", FrmImagenesI for "D"),
    ''' ignoring errors such as the partner not being open.
    ''' </summary>
    Private Sub BtnCerrarFormulario_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnCerrarFormulario.Click
        Select Case Lado
            Case "I"
                Try
                    FrmImagenesD.Close()
                Catch ex As Exception

                End Try
                Me.Close()
            Case "D"
                Try
                    FrmImagenesI.Close()
                Catch ex As Exception

                End Try
                Me.Close()
            Case Else
                Me.Close()
        End Select
    End Sub

    Private Sub FrmImagenes_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' The wheel scrolls the thumbnail strip only when the pointer is over PanLeft, between the
        ' top and bottom panels.
        If e.X < PanLeft.Width And e.Y > PanUp.Height And e.Y < PanDn.Top Then   'si esta sobre el panel izdo

            If e.Delta > 0 Then '# para arriba
                BtnFlechaUp.PerformClick()
            Else
                BtnFlechaDn.PerformClick()
            End If

        End If
    End Sub


    Private Sub FrmImagenes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'panmensaje para q el solape el cursor de espera antes de las pregutnas
        PanMensaje.Show()
        Application.DoEvents()

        ' The thumbnails load only when the server folder exists; otherwise the user is told and
        ' the form closes.
        If IO.Directory.Exists(RutaImagenesDermaGes) Then
            CargarImagenesPaciente()
        Else
            PanMensaje.Visible = False
            MVcursor(Me, Cursors.Default)

            MsgBox("No se encuentra <RUTAS IMAGENES SERVIDOR>:" & vbCrLf & RutaImagenesDermaGes, MsgBoxStyle.Critical)
            MsgBox("Verificar la configuración o el estado de la red.", MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        PanMensaje.Visible = False
        Application.DoEvents()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub PicImagen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseDown 'mover
        If e.Button = Windows.Forms.MouseButtons.Left Then
            xIni = e.X
            yIni = e.Y
            PicImagen.Cursor = Cursors.SizeAll

        End If
    End Sub

    ''' <summary>
    ''' Because PicImagen moves with the pointer, e.X - xIni is always the offset from the grab
    ''' point, and adding it keeps the grab point under the cursor.
    ''' </summary>
    Private Sub PicImagen_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseMove 'VER fotos movidas
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X <> xIni Then PicImagen.Left += e.X - xIni 'contador de pixels del movimiento
            If e.Y <> yIni Then PicImagen.Top += e.Y - yIni
        Else
        End If
    End Sub

    Private Sub PicImagen_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseUp
        PicImagen.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PicImagen.ContextMenuStrip.Show()
        End If

    End Sub

    Private Sub ZoomX2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomX2ToolStripMenuItem.Click
        BtnZoomMas.PerformClick()
    End Sub

    Private Sub ZoomX2ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomX2ToolStripMenuItem1.Click
        BtnZoonMenos.PerformClick()
    End Sub

    ''' <summary>
    ''' Toggles the thumbnail panel, remembering its width in a Static variable between calls, then
    ''' refits PicImagen. The aspect ratio is taken from PicImagen's current size before the change,
    ''' and the zoom counter is not reset.
    ''' </summary>
    Private Sub BtnMostrarOcultarPanFotos_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnMostrarOcultarPanFotos.Click
        Static anchoaguardar As Integer

        Dim relacionAspecto As Single
        relacionAspecto = PicImagen.Width / PicImagen.Height
        If PanLeft.Width = 0 Then '******************** MUESTRA PANEL IZDO
            PanLeft.Width = anchoaguardar
            BtnMostrarOcultarPanFotos.Image = PicflechaFirst.Image
            Application.DoEvents()
        Else  '********************* OCULTA PANEL IZDO
            anchoaguardar = PanLeft.Width
            PanLeft.Width = 0
            BtnMostrarOcultarPanFotos.Image = PicFlechaLast.Image
            Application.DoEvents()
        End If

        PicImagen.Visible = False
        PicImagen.Top = PanUp.Height
        PicImagen.Left = PanLeft.Width
        ' This fits to the top panel's top minus 2 px, while CargarImagenFotoYdatosIncrustados
        ' subtracts PanUp's height, so the two fits can give different heights.
        PicImagen.Height = PanDn.Top - PanUp.Top - 2
        PicImagen.Width = CInt(PicImagen.Height * relacionAspecto)
        If PicImagen.Width > Me.ClientRectangle.Width - PanLeft.Width Then
            PicImagen.Width = Me.ClientRectangle.Width - PanLeft.Width
            PicImagen.Height = PicImagen.Width / relacionAspecto
        End If

        PicImagen.Visible = True

    End Sub


    Private Sub PanUp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanUp.Paint

        ' On the borderless half-screen forms, a 2 px black strip on the left of the top panel
        ' shows where the forms meet.
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then

            e.Graphics.FillRectangle(Brushes.Black, New Rectangle(0, 0, 2, PanUp.Height))

        End If

    End Sub

    ''' <summary>
    ''' Opens the import panel. If the camera folder is unreachable it warns and falls back to the
    ''' application folder, then centers PanNuevo, clears the previews, the pending selection and
    ''' the observation text.
    ''' </summary>
    Private Sub BtnNuevaImagen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnNuevaImagen.Click
        '############

        PanMensaje.Show()
        Application.DoEvents()

        If Not IO.Directory.Exists(RutaImagenesCamara) Then
            PanMensaje.Visible = False
            MVcursor(Me, Cursors.Default)

            MsgBox("No se encuentra <RUTAS IMAGENES " & pConfiguracion.Horizontal("NOMBREPC") & ">" & vbCrLf & RutaImagenesCamara, MsgBoxStyle.Critical)
            MsgBox("Verificar la configuración o el estado de la red.", MsgBoxStyle.Critical)
            RutaImagenesCamara = Application.StartupPath
        End If


        PanMensaje.Visible = False
        Application.DoEvents()
        '############

        PanNuevo.Left = 32
        ' The panel is 32 px from each side and at most 1024 px wide, centered in that case: in a
        ' 1500 px client it is 1024 px wide at Left (1500-1024)/2 = 238.
        PanNuevo.Top = (Me.Height - PanNuevo.Height) / 2
        PanNuevo.Width = Me.ClientRectangle.Width - 64
        If PanNuevo.Width > 1024 Then
            PanNuevo.Width = 1024
            PanNuevo.Left = (Me.ClientRectangle.Width - PanNuevo.Width) / 2
        End If
        ' The preview strip sits between the two arrow buttons, with 4 px on each side.
        PanFotosHor.Width = PanNuevo.Width - 2 * BtnLeftPanHor.Width - 8
        PanFotosHor.Left = BtnLeftPanHor.Width + 4
        PanFotosHor.Controls.Clear()
        PanFotosHor.SendToBack()

        RutaYfichero = ""
        NombreFichero = ""
        OpenFileDialog1.FileName = ""

        TexObservacionesInsert.Text = ""

        PanNuevo.Visible = True
        PanNuevo.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub BtnCerrarPanNuevo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnCerrarPanNuevo.Click
        PanNuevo.Visible = False
    End Sub

    ''' <summary>
    ''' Imports every file still selected in OpenFileDialog1. For each file it inserts a row, saves
    ''' a watermarked JPEG and saves the matching preview as the "_" thumbnail; then it reloads the
    ''' strip and selects the first thumbnail.
    ''' </summary>
    Private Sub BtnAceptarNuevo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnAceptarNuevo.Click
        If TABLA = "" Then
            MsgBox("TABLA vacia")
            Exit Sub
        End If

        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim bm As Bitmap
        PanWait.Left = (Me.Width - PanWait.Width) / 2
        PanWait.Top = (Me.Height - PanWait.Height) / 2
        PanWait.Visible = True
        PanWait.BringToFront()
        Application.DoEvents()

        'voy convirtiendo y salvando cada imagen
        Dim nFoto As Integer
        For nFoto = 0 To OpenFileDialog1.SafeFileNames.Length - 1
            'solo mostrare la ultima
            RutaYfichero = OpenFileDialog1.FileNames(nFoto)
            NombreFichero = OpenFileDialog1.SafeFileNames(nFoto)
            LabWait.Text = NombreFichero
            Application.DoEvents()
            'grabo el registro con los nombres deseados
            ' The picked name is kept whole, dots included. With NombrPaciente "AB CD", CP 15
            ' and file "img.jpg" the name is "DGI_ABCD_15_img.jpg"; if that file exists, "_2", "_3"...
            ' is added before the extension.
            Dim NuevoNombre As String = "DGI_" & NombrPaciente.Replace(" ", "") & "_" & CP & "_" & NombreFichero
            Dim nCopia As Integer = 1
            While IO.File.Exists(RutaImagenesDermaGes & NuevoNombre) OrElse IO.File.Exists(RutaImagenesDermaGes & "_" & NuevoNombre)
                nCopia += 1
                NuevoNombre = "DGI_" & NombrPaciente.Replace(" ", "") & "_" & CP & "_" & IO.Path.GetFileNameWithoutExtension(NombreFichero) & "_" & nCopia & IO.Path.GetExtension(NombreFichero)
            End While
            '**************************
            Dim Fabrica As Common.DbProviderFactory = pFabrica
            Dim ConexionImagenes As Common.DbConnection = Fabrica.CreateConnection
            Dim OrdenImagen As Common.DbCommand = Fabrica.CreateCommand
            OrdenImagen.Connection = ConexionImagenes

            ConexionImagenes.ConnectionString = pCadenaConexion
            ' c_vg is always 0 for new rows, and semicolons in the observation become colons so
            ' that the thumbnail Tag can still be split on ";".
            OrdenImagen.CommandText = "INSERT INTO imagenes (cp,c_vg,nombre,tabla,observaciones) VALUES (" & CP & ",0,'" & NuevoNombre.Replace("'", "''") & "','" & TABLA.Replace("'", "''") & "','" & TexObservacionesInsert.Text.Replace(";", ":").Replace("'", "''") & "')"
            ConexionImagenes.Open()
            OrdenImagen.ExecuteNonQuery()
            ConexionImagenes.Close()
            '*********fin grabar en tabla imagenes referenciando

            'grabo la imagen original y su miniatura con los nombres
            bm = New Bitmap(RutaYfichero)
            ' Graphics.FromImage cannot draw on indexed-pixel bitmaps, so those are copied into a
            ' new non-indexed Bitmap first and the original is disposed.
            If (bm.PixelFormat And Imaging.PixelFormat.Indexed) <> 0 Then
                Dim Indexada As Bitmap = bm
                bm = New Bitmap(Indexada)
                Indexada.Dispose()
            End If

            'escritura de fecha en la parte superior izquierda de icha larga
            Dim graficosL As Graphics = Graphics.FromImage(bm)
            'incrustacio r datos sobre imagen
            Dim mensajeIncrustacion As String
            ' The watermark is "©" plus a configured phrase. The position setting picks a corner:
            ' 1 top-left, 2 top-right (2 px in), 3 bottom-right, 4 bottom-left, and any other
            ' value top-left.
            mensajeIncrustacion = "© " & pConfiguracion.VerticalClave("FRASE INCRUSTACION FOTO", "MyConsulta")
            'se puede colocar en los cuatro angulos
            Dim posHorizontal As Integer
            Dim posvertical As Integer
            Dim PosicionIncrustacion As Integer = pConfiguracion.VerticalClave("FRASE INCRUSTACION FOTO POSICION", 0)
            Select Case PosicionIncrustacion
                Case 1 'superior izdo
                    posHorizontal = 0
                    posvertical = 0
                Case 2 'su, der
                    posHorizontal = graficosL.VisibleClipBounds.Width - graficosL.MeasureString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold)).Width - 2
                    posvertical = 0
                Case 3 'inf dercha
                    posHorizontal = graficosL.VisibleClipBounds.Width - graficosL.MeasureString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold)).Width
                    posvertical = graficosL.VisibleClipBounds.Height - graficosL.MeasureString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold)).Height
                Case 4 'infeirioriz
                    posHorizontal = 0
                    posvertical = graficosL.VisibleClipBounds.Height - graficosL.MeasureString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold)).Height
                Case Else
                    posHorizontal = 0
                    posvertical = 0
            End Select
            graficosL.DrawString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold), Brushes.Black, posHorizontal + 1, posvertical + 1)
            graficosL.DrawString(mensajeIncrustacion, New Font("arial", 14, FontStyle.Bold), Brushes.Yellow, posHorizontal, posvertical)

            graficosL.Dispose()


            'salvo con el nombre del cp
            Dim Pic As PictureBox
            ' The thumbnail comes from the preview whose name ends with the same dialog index, so
            ' it only exists if BtnImagen_Click built the strip for this same selection.
            For Each pic In PanFotosHor.Controls
                If pic.Name = "fotoMini_" & nFoto Then
                    Try
                        pic.image.Save(RutaImagenesDermaGes & "_" & NuevoNombre, Imaging.ImageFormat.Jpeg)
                    Catch ex As Exception
                        MsgBox("Error al salvar la imagen en " & RutaImagenesDermaGes)
                    End Try
                End If
            Next


            ' Both files are written as JPEG under NuevoNombre, whatever the original extension.
            bm.Save(RutaImagenesDermaGes & NuevoNombre, Imaging.ImageFormat.Jpeg)
            bm.Dispose()
        Next
        PanFotosHor.Controls.Clear()
        PanNuevo.Visible = False
        CargarImagenesPaciente()
        Dim pick As PictureBox
        Try
            ' A left-button click is simulated on index 1, the first thumbnail after the arrow;
            ' when the list is empty the error is ignored.
            pick = PanFotosVer.Controls(1)
            Evento_MouseDown_FotoMini(pick, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Catch
        End Try

        PanWait.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PanNuevo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then

            xIni = e.X
            yIni = e.Y
            PanNuevo.Cursor = Cursors.SizeAll

        End If
    End Sub

    Private Sub PanNuevo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X <> xIni Then PanNuevo.Left += e.X - xIni 'contador de pixels del movimiento
            If e.Y <> yIni Then PanNuevo.Top += e.Y - yIni
        Else
        End If
    End Sub

    Private Sub PanNuevo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseUp
        PanNuevo.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If PanNuevo.ContextMenuStrip IsNot Nothing Then PanNuevo.ContextMenuStrip.Show()
        End If

    End Sub

    Private Sub BtncerrarExtendidas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtncerrarExtendidas.Click
        ' Tag "CAMBIOS" marks the observation as edited; closing asks whether to save it first.
        If BtnAceptarExtendidas.Tag = "CAMBIOS" Then

            If MsgBox("¿Desea guardar los cambios?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Han habido cambios") = MsgBoxResult.Yes Then
                SalvarDatosFoto()   'continuo salvando los datos
            End If
        End If
        PanExtendidas.Visible = False
    End Sub

    Private Sub MenPropiedadesExtendidas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenPropiedadesExtendidas.Click
        PanExtendidas.Left = (Me.ClientRectangle.Width - PanExtendidas.Width) / 2
        PanExtendidas.Top = (Me.ClientRectangle.Height - PanExtendidas.Height) / 2
        PanExtendidas.Visible = True
        PanExtendidas.BringToFront()
        ' The flag is reset on opening because loading a thumbnail also sets
        ' TexObservacionesEdit.Text, which raises TextChanged.
        BtnAceptarExtendidas.Tag = ""
    End Sub

    Private Sub TexObservacionesEdit_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles TexObservacionesEdit.TextChanged
        BtnAceptarExtendidas.Tag = "CAMBIOS"
    End Sub

    Private Sub BtnAceptarExtendidas_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnAceptarExtendidas.Click
        If BtnAceptarExtendidas.Tag = "CAMBIOS" Then

            SalvarDatosFoto()   'continuo salvando los datos

        End If
        PanExtendidas.Visible = False
    End Sub
    ''' <summary>
    ''' Writes TexObservacionesEdit to the observaciones column of the row ID_Imagen.
    ''' </summary>
    Private Sub SalvarDatosFoto()
        Dim Fabrica As Common.DbProviderFactory = pFabrica
        Dim Conexion As Common.DbConnection = Fabrica.CreateConnection
        Dim Orden As Common.DbCommand = Fabrica.CreateCommand
        Orden.Connection = Conexion
        Conexion.ConnectionString = pCadenaConexion

        Orden.CommandText = "UPDATE imagenes SET observaciones='" & TexObservacionesEdit.Text.Replace("'", "''") & "'  WHERE id_imagen=" & ID_Imagen

        Conexion.Open()
        Orden.ExecuteNonQuery()
        Conexion.Close()

    End Sub

    Private Sub PicNueva_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        BtnImagen.PerformClick()
    End Sub

    Private Sub PicImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicImagen.Click

    End Sub

    Private Sub MenDesasociarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenDesasociarImagen.Click
        BtnEliminarImagen.PerformClick()
    End Sub

    Private Sub PanFotosHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanFotosHor.Click
        BtnImagen.PerformClick()
    End Sub

    Private Sub MenAsociarNuevaImagen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenAsociarNuevaImagen.Click
        BtnNuevaImagen.PerformClick()
    End Sub

    Private Sub BtnZoomMas_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnZoomMas.Click

        ' From a freshly loaded image (zoom 1) the counter allows two doublings (2, 3); a third
        ' click beeps and leaves the size unchanged.
        zoom += 1   'el zoom sirve para escala 1:1 (100%)   <0  tipo 4:5 para reducir pictuerbox
        If zoom = 4 Then  'si llegp a x4 me quedo en x3
            Beep()
            zoom = 3
        Else
            PicImagen.Visible = False
            PicImagen.Width = PicImagen.Width * 2
            PicImagen.Height = PicImagen.Height * 2
            PicImagen.Visible = True
        End If

    End Sub

    Private Sub BtnZoonMenos_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnZoonMenos.Click

        ' From 1 the counter allows four halvings (0, -1, -2, -3) before it beeps at -4.
        zoom -= 1
        If zoom = -4 Then
            Beep()
            zoom = -3
        Else
            PicImagen.Visible = False
            PicImagen.Width = PicImagen.Width / 2
            PicImagen.Height = PicImagen.Height / 2
            PicImagen.Visible = True
        End If

    End Sub

    Private Sub BtnLeftPanHor_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnLeftPanHor.Click
        ' Moving right is refused once the strip's left edge would pass the panel width; each move
        ' is AnchoPicleft pixels.
        If PanFotosHor.Left + AnchoPicleft > PanNuevo.Width Then
            Beep()
            Exit Sub
        End If
        PanFotosHor.Left += AnchoPicleft
    End Sub

    Private Sub BtnRightPanHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnRightPanHo.Click
        ' Moving left is refused once less than AnchoPicleft pixels of the strip remain to the
        ' right of the panel's left edge.
        If PanFotosHor.Left + PanFotosHor.Width < AnchoPicleft Then
            Beep()
            Exit Sub
        End If
        PanFotosHor.Left -= AnchoPicleft
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        Dim img As Image = PicImagen.Image
        ' Rotate180FlipX flips the image top to bottom in place; the file on disk is not changed.
        img.RotateFlip(RotateFlipType.Rotate180FlipX)
        PicImagen.Image = img
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PanLeft_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanLeft.Paint

    End Sub
End Class
