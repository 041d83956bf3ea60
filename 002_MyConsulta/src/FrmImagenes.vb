' Shows, adds and unlinks the photos stored for one patient (CP), optionally limited to one TABLA
' value. Rows of the imagenes table name JPEG files in a configured server folder: each photo is
' saved under its stored name, and its thumbnail under the same name with a leading "_".
' CargarImagenesPaciente builds the vertical thumbnail strip in PanFotosVer, and CargarMiniFoto
' splits a thumbnail's Tag to show the large image, its EXIF data and its observations. ID_Imagen,
' RutaYfichero and NombreFichero hold the current photo for the delete, edit and menu actions.
' Adding goes through BtnNuevaImagen, then BtnImagen (pick and preview), then BtnAceptarNuevo
' (insert rows, stamp a caption, save files); callers set the public fields before showing the
' form.
Imports System.IO
''' <summary>
''' Este formulario recibe 
''' tres parámetros : 
'''     CP del paciente,
'''     TABLA con la que esta relacionada la imagen si todas se pone "TODAS"
'''     Una cadena descriptiva indicando la relación que tiene el paciente con la tabla
''' </summary>
''' <remarks></remarks>
Public Class FrmImagenes
    ''' <summary>
    ''' Public inputs set by the caller before the form loads; NombrPaciente and CP also become part
    ''' of every stored file name built in BtnAceptarNuevo.
    ''' </summary>
    Public NombrPaciente As String = ""
    Public CP As Long = 0
    ''' <summary>
    ''' "TODAS" selects every image of the patient; any other value filters the query and is written
    ''' into new rows, and an empty value blocks adding.
    ''' </summary>
    Public TABLA As String = ""
    Public TablaDescripcion As String = ""
    ''' <summary>
    ''' "I" or "D" places the form on the left or right half of the screen without add/delete
    ''' buttons; any other value is replaced by "C" in Load.
    ''' </summary>
    Public Lado As String
    Public NombreCorto As String
    Private RutaImagenesMyConsulta As String
    Private RutaImagenesCamara As String
    Private RutaYfichero As String = ""
    Private NombreFichero As String = ""
    ''' <summary>
    ''' Margin in pixels that the thumbnail scroll buttons use as their stop limit.
    ''' </summary>
    Private cuñaVertical As Integer = 4
    ''' <summary>
    ''' Grab point of a left-button drag, shared by the PicImagen and PanNuevo drag handlers.
    ''' </summary>
    Private xIni, yIni As Integer
    ''' <summary>
    ''' Width of the left thumbnail strip, and also the step used to scroll the horizontal preview
    ''' strip.
    ''' </summary>
    Public AnchoPicleft As Integer = 120
    Private TablaImg As New DataTable
    Private da As System.Data.Common.DbDataAdapter
    ''' <summary>
    ''' Key of the photo shown now, set by CargarMiniFoto and used by delete, update and the
    ''' thumbnail context menu.
    ''' </summary>
    Private ID_Imagen As Long = 0
    ''' <summary>
    ''' Zoom step counter, reset to 1 each time an image loads and limited by the zoom buttons.
    ''' </summary>
    Private zoom As Integer = 0


    ''' <summary>
    ''' Runs on every close, whatever closed the form, and asks MDI to refresh with
    ''' "REFRESCAR_FOTOS".
    ''' </summary>
    Private Sub FrmImagenes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MDI.PacienteEnPantalla(0, "REFRESCAR_FOTOS")
    End Sub

    Private Sub FrmImagenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Carpeta As String
        'Asignación del menu flotante
        BasMyConsulta.MVcursor(Me, Cursors.WaitCursor)

        ' The large image and the thumbnails share this one context menu.
        Me.PicImagen.ContextMenuStrip = Me.MenFlotanteImagen

        'Dimensionar PanLeft en función de en dónde sale el formulario y cuáles son sus dimensiones
        '// PanLeft -----> Su anchura es de AnchoPicLeft
        '//          Este control se situará en el LEFT ABSOLUTO del formulario.
        '//          Servirá de base para una estructura de controles PictureBox que avanzará 
        '//          al desplazar la rueda del ratón y mostrará las fotos miniatura.

        Me.PanLeft.Width = Me.AnchoPicleft
        Me.PanLeft.BackColor = Me.PanFotosVer.BackColor
        ' The thumbnail panel is 4 pixels narrower than PanLeft on each side, so with the default
        ' width of 120 it is 112 wide, which is also the scroll step of the arrow buttons.
        PanFotosVer.Width = Me.PanLeft.Width - 8
        PanFotosVer.Left = 4
        PanFotosVer.Top = 4
        ' The red arrow sits at the right edge of the thumbnail panel and is moved vertically by
        ' CargarMiniFoto to mark the current photo.
        Me.PicFlechaRojaRespaldo.Left = Me.PanFotosVer.Width - Me.PicFlechaRojaRespaldo.Width

        ' CONFIGURACION  
        'Carpeta de imagenes MYCONSULTA
        Carpeta = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' A default folder under My Documents is created so that VerticalClave has an existing
        ' fallback path to return when the key is not configured.
        Carpeta = Carpeta & "\MYCONSULTA_IMAGENES_SERVIDOR"
        If Not System.IO.Directory.Exists(Carpeta) Then
            System.IO.Directory.CreateDirectory(Carpeta)
        End If
        RutaImagenesMyConsulta = BasMyConsulta.pConfiguracion.VerticalClave("RUTA IMAGENES SERVIDOR", Carpeta)

        'Carpeta de imagenes CAMARA
        Carpeta = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Carpeta = Carpeta & "\MYCONSULTA_IMAGENES_CAMARA"
        If Not System.IO.Directory.Exists(Carpeta) Then
            System.IO.Directory.CreateDirectory(Carpeta)
        End If
        ' The camera folder is configured per machine, because the key includes the upper-cased
        ' computer name.
        RutaImagenesCamara = BasMyConsulta.pConfiguracion.VerticalClave("RUTA IMAGENES CAMARA EN " & SystemInformation.ComputerName.ToString.ToUpper, Carpeta)

        ' Both paths get a trailing backslash because file names are appended to them directly
        ' everywhere else.
        If Mid(RutaImagenesMyConsulta, RutaImagenesMyConsulta.Length) <> "\" Then
            RutaImagenesMyConsulta = RutaImagenesMyConsulta & "\"
        End If
        If IsNothing(RutaImagenesCamara) Then
            MsgBox("Ahora MyConsulta se va a cerrar para que los cambios surtan efecto", MsgBoxStyle.Information)
            End
        End If
        If Mid(RutaImagenesCamara, RutaImagenesCamara.Length) <> "\" Then
            RutaImagenesCamara = RutaImagenesCamara & "\"
        End If

        Select Case Me.Lado
            Case "I" 'SI ES EL IZQUIERDO
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.WindowState = FormWindowState.Normal
                ' Width / 2 is a Double that is rounded when assigned to the Integer property, so
                ' an odd working-area width leaves the two halves one pixel apart.
                Me.Width = My.Computer.Screen.WorkingArea.Width / 2
                Me.Height = My.Computer.Screen.WorkingArea.Height
                Me.Top = 0
                Me.Left = 0
                Me.BtnNuevaImagen.Visible = False
                Me.BtnEliminarImagen.Visible = False
            Case "D" ' SI ES EL DERECHO
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.WindowState = FormWindowState.Normal
                Me.Width = My.Computer.Screen.WorkingArea.Width / 2
                Me.Height = My.Computer.Screen.WorkingArea.Height
                Me.Top = 0
                Me.Left = My.Computer.Screen.WorkingArea.Width / 2
                Me.BtnNuevaImagen.Visible = False
                Me.BtnEliminarImagen.Visible = False
            Case Else
                ' From here on, BtnCerrarFormulario only needs to tell "I", "D" and everything
                ' else apart.
                Me.Lado = "C" ' SI ENTRA AQUÍ ES PORQUE VIENE DESDE MENU IMAGENES, SIN LADO DEFINIDO
                Me.WindowState = FormWindowState.Maximized
                Me.Top = 0
                Me.Left = 0
                Me.BtnNuevaImagen.Visible = True
                Me.BtnEliminarImagen.Visible = True
        End Select

        Me.PanLeft.Visible = True
        ' The large picture stays hidden until a thumbnail is chosen and
        ' CargarImagenFotoYdatosIncrustados lays it out.
        Me.PicImagen.Visible = False

    End Sub

    ''' <summary>
    ''' Opens a multi-select file dialog in the camera folder and previews every chosen file as a
    ''' dated thumbnail in PanFotosHor; nothing is stored until BtnAceptarNuevo runs.
    ''' </summary>
    Private Sub BtnImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImagen.Click
        Dim original As System.Drawing.Bitmap
        Dim peque As System.Drawing.Bitmap
        Dim i As Integer
        Dim Radio As Single
        Dim Pcmini As PictureBox
        Dim GrafPeq As Graphics
        Dim Texto As String
        Dim carpeta As String

        ' The camera path is read again with an empty default, so the dialog can open without an
        ' initial folder when the key is missing.
        RutaImagenesCamara = BasMyConsulta.pConfiguracion.VerticalClave("RUTA IMAGENES CAMARA EN " & SystemInformation.ComputerName.ToString.ToUpper, "")

        ' The current directory is saved here and restored at the end, because the file dialog can
        ' change it while browsing.
        carpeta = My.Computer.FileSystem.CurrentDirectory

        Me.OpenFileDialog1.Filter = "Ficheros de imagen(*.PNG;*.JPG;*.GIF;*.BMP)|*.PNG;*.JPG;*.GIF;*.BMP|All files (*.*)|*.*"

        'Rutina para abrir el explorador de ficheros, que 
        'pide permisos de acceso desde Windows 7
        Me.OpenFileDialog1.FileName = "" ' para obligar a entrar y salir del directorio y forzar a Windows a pedir permisos
        Me.OpenFileDialog1.InitialDirectory = RutaImagenesCamara
        Me.OpenFileDialog1.FileName = "" ' Aquí salimos del directorio
        Me.OpenFileDialog1.ShowDialog()

        Dim LeftMiniFoto As Integer = 2

        ' The preview strip is rebuilt from nothing on each pick, and its width grows with each
        ' thumbnail added.
        Me.PanFotosHor.Controls.Clear()
        Me.PanFotosHor.Width = 0
        For i = 0 To Me.OpenFileDialog1.SafeFileNames.Length - 1
            Me.RutaYfichero = OpenFileDialog1.FileNames(i)
            ' An empty path ends the loop early, as when the dialog returns no file.
            If Me.RutaYfichero = "" Then
                Exit Sub
            End If
            Me.NombreFichero = OpenFileDialog1.SafeFileNames(i)
            Me.LabWait.Text = Me.NombreFichero
            ' DoEvents lets the file name label repaint while large files are decoded.
            Application.DoEvents()

            original = Bitmap.FromFile(Me.RutaYfichero)
            ' Thumbnail width keeps the aspect ratio at the strip's height: with a strip 100 high
            ' and a 4000x3000 photo, Radio is 100*4000/3000 = 133.3, so the thumbnail is 133x100.
            Radio = (Me.PanFotosHor.Height * original.Width) / original.Height
            peque = New System.Drawing.Bitmap(CInt(Radio), Me.PanFotosHor.Height)
            GrafPeq = Graphics.FromImage(peque)
            GrafPeq.DrawImage(original, New Rectangle(0, 0, peque.Width, peque.Height), _
             0, 0, original.Width, original.Height, GraphicsUnit.Pixel)

            ' EXIF date strings are "YYYY:MM:DD hh:mm:ss"; the Mid calls below reorder them to
            ' "DD/MM/YYYY", and the length check skips photos with no date tag.
            Texto = Image_GetImageDescription(original, 36867)
            If Texto.Length > 10 Then
                Me.LabFechaCap.Text = Mid(Texto, 9, 2) & "/" & Mid(Texto, 6, 2) & "/" & Mid(Texto, 1, 4)
                ' The same text is drawn twice: black, offset one pixel, then yellow, so the date
                ' stays readable on light and dark backgrounds.
                GrafPeq.DrawString(Me.LabFechaCap.Text, New System.Drawing.Font("arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, 1, 1)
                GrafPeq.DrawString(Me.LabFechaCap.Text, New System.Drawing.Font("arial", 10, FontStyle.Bold), System.Drawing.Brushes.Yellow, 0, 0)
            Else
                Me.LabFechaCap.Text = ""
            End If

            Pcmini = New PictureBox
            Pcmini.SizeMode = PictureBoxSizeMode.AutoSize
            Pcmini.Top = 0
            Pcmini.Left = LeftMiniFoto
            Pcmini.Image = peque
            ' The index suffix must match the loop index in BtnAceptarNuevo, which finds the
            ' thumbnail to save by this name.
            Pcmini.Name = "fotoMini_" & i
            Me.PanFotosHor.Controls.Add(Pcmini)
            LeftMiniFoto += (Pcmini.Width + 4)
            Me.PanFotosHor.Width += (Pcmini.Width + 4)
            GrafPeq.Dispose()
            ' The full-size bitmap is released at once; only the small copy stays alive, owned by
            ' the PictureBox.
            original.Dispose()

        Next
        My.Computer.FileSystem.CurrentDirectory = carpeta

    End Sub
    ''' <summary>
    ''' Returns the value of the first EXIF property whose Id equals ValorEnDecimal, decoded as
    ''' ASCII, or an empty string if the image has no such property.
    ''' </summary>
    Private Function Image_GetImageDescription(ByVal oBitmap As System.Drawing.Bitmap, ByVal ValorEnDecimal As Integer) As String
        ' Description: Get image information
        ' ID's:
        '       271     Camera make
        '       272     Camera model
        '       36867   Date/Time original
        '       36868   Date/Time digitized
        ' Notes:
        '   When assigning timestamps to digital photos, it is useful to use
        '   the original date/time stamp when the photo was taken, rather
        '   than the "digitized" date which gets set when the file is copied
        '   or manipulated.

        Dim oAE As New System.Text.ASCIIEncoding
        Dim Dev As String = ""
        Dim Otra As String = ""

        ' PropertyItems is empty for formats without metadata, so the loop does not run and an
        ' empty string is returned.
        For Each oProp As System.Drawing.Imaging.PropertyItem In oBitmap.PropertyItems
            Otra = Otra & oProp.Id & "->" & oAE.GetString(oProp.Value) & vbCrLf
            If oProp.Id = ValorEnDecimal Then ' Fecha en que se tomó la imagen
                ' For ASCII EXIF tags the decoded value usually keeps the trailing NUL terminator,
                ' so callers parse by position rather than by exact length.
                Dev = oAE.GetString(oProp.Value)
                Exit For
            End If
        Next
        Return Dev

    End Function

    ''' <summary>
    ''' Reads the observations and table name of one imagenes row into the edit box and the labels;
    ''' if the query fails, the error is logged and the labels keep their old text.
    ''' </summary>
    Private Sub CargarDatosFotoTablaImagenes(ByVal Id_imagen As Long)

        Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
        CON.ConnectionString = pCadenaConexion
        Dim CMD As System.Data.Common.DbCommand = pFabrica.CreateCommand
        CMD.Connection = CON
        CMD.CommandText = "SELECT * FROM imagenes WHERE id_imagen=" & Id_imagen
        CON.Open()
        Dim RSimagen As System.Data.Common.DbDataReader
        Try
            RSimagen = CMD.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "CargarDatosFotoTablaImagenes")
            CON.Close()
            Exit Sub
        End Try
        If RSimagen.HasRows Then
            RSimagen.Read()
            Me.TexObservacionesEdit.Text = "" & RSimagen.Item("observaciones")
            ' Line breaks are replaced by spaces so that multi-line observations fit on the
            ' single-line label.
            Me.LabObservaciones.Text = Me.TexObservacionesEdit.Text.Replace(vbCrLf, " ")
            Me.LabTabla.Text = "" & RSimagen.Item("tabla")
        End If
        RSimagen.Close()
        CON.Close()
    End Sub

    ''' <summary>
    ''' Shows the file at ruta in PicImagen, scaled to fit the area between PanUp, PanDn and
    ''' PanLeft, and fills the EXIF labels; it returns True on success and False for an empty path
    ''' or any load error.
    ''' </summary>
    Private Function CargarImagenFotoYdatosIncrustados(ByVal ruta As String) As Boolean

        ' Intento cargar la imagen y presentar datos EXIF y si no entonces pongo Picenblanco.image
        Dim PicMini As PictureBox
        Dim Radio As Single
        Dim NuevaImagen As Bitmap
        Dim FraseFechaHora As String
        Dim Marca As String
        Dim Modelo As String

        If ruta <> "" Then
            Try
                PicMini = New PictureBox
                PicMini.SizeMode = PictureBoxSizeMode.AutoSize

                ' A throw-away PictureBox in AutoSize mode is loaded only to read the image's
                ' native size and compute its width/height ratio.
                PicMini.Load(ruta)
                Radio = PicMini.Width / PicMini.Height

                Me.PicImagen.Visible = False
                ' Each new image starts at zoom step 1, so the zoom limits count from the fitted
                ' size.
                zoom = 1
                Me.PicImagen.Load(ruta)

                Me.PicImagen.Top = Me.PanUp.Height
                Me.PicImagen.Left = Me.PanLeft.Width
                ' The picture first fills the full height between the panels and takes its width
                ' from the ratio; if that is wider than the free area, it is fitted to width
                ' instead, e.g. ratio 1.5 and height 600 give 900, and with 800 free the result is
                ' 800x533.
                Me.PicImagen.Height = Me.PanDn.Top - Me.PanUp.Top - Me.PanUp.Height
                Me.PicImagen.Width = Me.PicImagen.Height * Radio

                If Me.PicImagen.Width > Me.ClientRectangle.Width - Me.PanLeft.Width Then
                    Me.PicImagen.Width = Me.ClientRectangle.Width - Me.PanLeft.Width
                    Me.PicImagen.Height = Me.PicImagen.Width / Radio
                End If
                Me.PicImagen.Visible = True

                ' The EXIF data is read from a second Bitmap because PictureBox.Load does not
                ' expose the source file's property items here.
                NuevaImagen = New Bitmap(ruta)

                FraseFechaHora = Image_GetImageDescription(NuevaImagen, 36867)
                Me.LabFechaCap.Text = Mid(FraseFechaHora, 9, 2) & "/" & Mid(FraseFechaHora, 6, 2) & "/" & Mid(FraseFechaHora, 1, 4)
                Me.LabFechaCaptura.Text = "Foto tomada el día " & Me.LabFechaCap.Text
                ' Mid from position 12 takes the "hh:mm:ss" part of the EXIF date string.
                Me.LabHoraCaptura.Text = " a las " & Mid(FraseFechaHora, 12) & " horas"
                ' A date shorter than "DD/MM/YYYY" means the tag was missing or malformed, so all
                ' three date labels are cleared.
                If Me.LabFechaCap.Text.Length < 10 Then
                    Me.LabFechaCap.Text = ""
                    Me.LabFechaCaptura.Text = ""
                    Me.LabHoraCaptura.Text = ""
                End If

                Marca = Image_GetImageDescription(NuevaImagen, 271)
                Me.LabMarca.Text = Marca

                Modelo = Image_GetImageDescription(NuevaImagen, 272)
                Me.LabModelo.Text = Modelo

                NuevaImagen.Dispose()
                PicMini.Dispose()
                Return True
            Catch ex As Exception
                Beep()
                MsgBox(ex.Message)
                Try
                    ' On failure the blank placeholder is shown; the inner Try ignores any error
                    ' from that as well.
                    Me.PicImagen.Image = Me.PicEnBlanco.Image
                Catch ex2 As Exception
                End Try
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' After a confirmation, deletes the current photo's row and renames its file and its thumbnail
    ''' to "~" names in the server folder, then rebuilds the strip and shows the first remaining
    ''' photo.
    ''' </summary>
    Private Sub BtnEliminarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarImagen.Click
        ' Borro la imagen presentada en pantalla y el campo correspondiente en la tabla de imagenes
        ' Renombro la imagen CON SU_NOMBRE y la asociada con _NOMBRE a ~NOMBRE y ~_NOMBRE
        ' SI HAY otra miniimagen -> presento la primera.
        If Me.RutaYfichero <> "" Then
            Dim ficharedundante = ""
            If MsgBox("¿Desea desasociar esta imagen de " & NombrPaciente, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then

                Dim picMini As PictureBox

                Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
                Dim Cmd As System.Data.Common.DbCommand = pFabrica.CreateCommand
                Cmd.Connection = CON
                CON.ConnectionString = pCadenaConexion
                ' The row is deleted before any file is renamed; if the delete fails, the files
                ' are left untouched and the method returns.
                Cmd.CommandText = "DELETE * FROM imagenes WHERE id_imagen=" & Me.ID_Imagen
                CON.Open()
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    SalvarError(ex, "BtnEliminarImagen_Click")
                    CON.Close()
                    Exit Sub
                End Try
                CON.Close()

                ficharedundante = RutaImagenesMyConsulta & Me.NombreFichero
                ' Example: the file "a.jpg" becomes "~a.jpg" and its thumbnail "_a.jpg" becomes
                ' "~_a.jpg". The "~" names do not match any stored name, so the files stay on disk
                ' but are no longer shown.
                Dim NuevoNombre = "~" & Me.NombreFichero
                ' RenameFile throws if the target already exists, so a leftover "~" file from an
                ' earlier unlink of the same name is deleted first.
                If My.Computer.FileSystem.FileExists(RutaImagenesMyConsulta & NuevoNombre) Then
                    My.Computer.FileSystem.DeleteFile(RutaImagenesMyConsulta & NuevoNombre) ' Lo borro para que no dé error al renombrar el actual
                End If
                Try
                    My.Computer.FileSystem.RenameFile(ficharedundante, NuevoNombre) ' lo re-nombro para que quede escondida
                Catch ex As Exception
                    ' Aquí me equivoco  de imagen , el original NOMBRE.JPG no esta en servidor.                        
                End Try

                ficharedundante = RutaImagenesMyConsulta & "_" & Me.NombreFichero
                NuevoNombre = "~_" & Me.NombreFichero
                If My.Computer.FileSystem.FileExists(RutaImagenesMyConsulta & NuevoNombre) Then
                    My.Computer.FileSystem.DeleteFile(RutaImagenesMyConsulta & NuevoNombre) ' Lo borro para que no dé error al renombrar el actual
                End If
                Try
                    My.Computer.FileSystem.RenameFile(ficharedundante, NuevoNombre) ' lo re-nombro para que quede escondida
                Catch ex As Exception
                End Try

                ' Clearing RutaYfichero makes a second delete click do nothing until another photo
                ' is selected.
                Me.RutaYfichero = ""
                Me.TexObservacionesInsert.Text = ""
                Me.LabObservaciones.Text = ""
                Me.LabFechaCap.Text = ""

                CargarImagenesPaciente()

                ' Controls(0) is always the red arrow that CargarImagenesPaciente re-adds, so a
                ' count of 1 means no photos remain and index 1 is the first thumbnail.
                Select Case Me.PanFotosVer.Controls.Count
                    Case 0
                        Beep()
                    Case 1 ' Es Picflecha ... sólo quedaba ella en el panel de fotos
                        Me.PicImagen.Image = Me.PicEnBlanco.Image ' coloco la enBlanco
                    Case Else
                        picMini = Me.PanFotosVer.Controls(1)
                        CargarMiniFoto(picMini) ' Presento la PRIMERA imagen            
                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' A right-click shows the context menu only on the thumbnail of the photo being shown, so menu
    ''' actions such as unlinking always refer to ID_Imagen.
    ''' </summary>
    Private Sub Evento_MouseUp_FotoMini(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim picImagenPeque As PictureBox
        Dim Campos() As String

        picImagenPeque = CType(sender, PictureBox)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Campos = Split(picImagenPeque.Tag, ";")
            ' MENU de mover
            If Campos(0) = Me.ID_Imagen Then
                picImagenPeque.ContextMenuStrip.Show()
            Else
                picImagenPeque.ContextMenuStrip.Visible = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Only left and middle buttons select a thumbnail; a right-click is left to the MouseUp
    ''' handler.
    ''' </summary>
    Private Sub Evento_MouseDown_FotoMini(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim picImagen As PictureBox

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        picImagen = CType(sender, PictureBox)
        Me.CargarMiniFoto(picImagen)
    End Sub

    ''' <summary>
    ''' Makes the thumbnail cual the current photo: it parses its Tag, shows the large image and its
    ''' data, and moves the red arrow next to it.
    ''' </summary>
    Private Sub CargarMiniFoto(ByVal cual As PictureBox)
        ' PRESENTAR IMAGEN EN EL PICTUREBOX QUE CORRESPONDE Y DATOS EN TexObservacionesEdit
        Dim campos() As String

        ' Thumbnails without a Tag, such as the red arrow or previews, are ignored.
        If "" & cual.Tag = "" Then
            Exit Sub
        End If

        BasMyConsulta.MVcursor(Me, Cursors.WaitCursor)

        ' Tag layout is "id_imagen;cp;c_vg;nombre;observaciones", as built in
        ' CargarImagenesPaciente; index 3 is the stored file name and index 4 the observations.
        campos = Split(cual.Tag, ";")
        Me.ID_Imagen = CLng(campos(0))
        ' The current file fields are set before loading, so delete works on this photo even when
        ' the image fails to load.
        Me.RutaYfichero = Me.RutaImagenesMyConsulta & campos(3)
        Me.NombreFichero = campos(3)
        Me.LabObservaciones.Text = campos(4)
        ' Setting this text raises TextChanged, which marks the observations as changed; opening
        ' the extended panel resets that mark.
        TexObservacionesEdit.Text = campos(4)

        ' A False result deletes the row only when the folder is reachable and the file is missing.
        ' The function returns False on any exception while loading.
        If CargarImagenFotoYdatosIncrustados(Me.RutaImagenesMyConsulta & campos(3)) Then
            CargarDatosFotoTablaImagenes(Me.ID_Imagen)
        ElseIf System.IO.Directory.Exists(Me.RutaImagenesMyConsulta) AndAlso Not System.IO.File.Exists(Me.RutaImagenesMyConsulta & campos(3)) Then ' Hay una foto sin fichero en disco, se borra el campo
            Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
            Dim Cmd As System.Data.Common.DbCommand = pFabrica.CreateCommand
            Cmd.Connection = CON
            CON.ConnectionString = pCadenaConexion
            Cmd.CommandText = "DELETE * FROM imagenes WHERE id_imagen=" & Me.ID_Imagen
            CON.Open()
            Cmd.ExecuteNonQuery()
            CON.Close()

        End If

        ' Colocar la flecha roja a la altura de este controlPicture.
        Me.PicFlechaRojaRespaldo.Top = cual.Top + 32
        Me.PicFlechaRojaRespaldo.Visible = True

        BasMyConsulta.MVcursor(Me, Cursors.Default)
    End Sub


    ''' <summary>
    ''' Reloads this patient's rows into TablaImg and rebuilds the vertical strip: one PictureBox
    ''' per row, each loaded from the "_" thumbnail file and stacked with a 6-pixel gap.
    ''' </summary>
    Private Sub CargarImagenesPaciente()
        Dim contador As Integer
        Dim Cmd As System.Data.Common.DbCommand
        Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
        Dim dr As DataRow
        Dim pcmini As PictureBox

        CON.ConnectionString = pCadenaConexion
        Cmd = pFabrica.CreateCommand
        Cmd.Connection = CON

        If Me.TABLA = "TODAS" Then
            Cmd.CommandText = "SELECT * FROM imagenes WHERE CP=" & Me.CP
            Me.Text = "Imágenes de " & Me.NombrPaciente & " (TODAS)"
        Else
            ' With a specific TABLA, only images linked to that table are listed; single quotes
            ' are doubled for the SQL literal.
            Cmd.CommandText = "SELECT * FROM imagenes WHERE CP=" & Me.CP & " AND tabla='" & Replace(Me.TABLA, "'", "''") & "'"
            Me.Text = "Imágenes de " & Me.NombrPaciente & " (" & Me.TablaDescripcion & ")"
        End If
        CON.Open()

        da = pFabrica.CreateDataAdapter
        da.SelectCommand = Cmd
        Me.TablaImg = New DataTable
        ' The adapter opens the connection if needed and fills a fresh DataTable, so rows from
        ' earlier loads never remain.
        da.Fill(TablaImg)

        CON.Close()
        ' Old thumbnails are released in reverse order; the shared blank image is skipped because
        ' disposing it would break PicEnBlanco and every later placeholder.
        For k As Integer = Me.PanFotosVer.Controls.Count - 1 To 0 Step -1
            Dim Viejo As Control = Me.PanFotosVer.Controls(k)
            If Viejo.Name.StartsWith("fotoMini") Then
                Dim PicVieja As PictureBox = CType(Viejo, PictureBox)
                If PicVieja.Image IsNot Nothing AndAlso PicVieja.Image IsNot Me.PicEnBlanco.Image Then
                    PicVieja.Image.Dispose()
                End If
                PicVieja.Dispose()
            End If
        Next
        Me.PanFotosVer.Controls.Clear()
        ' The arrow is re-added first so it is always Controls(0); other methods rely on index 1
        ' being the first photo.
        Me.PanFotosVer.Controls.Add(Me.PicFlechaRojaRespaldo)
        contador = 0
        ' The panel is hidden while the thumbnails are added, then its height is grown to hold
        ' them all.
        Me.PanFotosVer.Visible = False
        Me.PanFotosVer.Height = 0
        For Each dr In Me.TablaImg.Rows
            pcmini = New PictureBox
            pcmini.ContextMenuStrip = Me.MenFlotanteImagen 'AÑADE menú flotante a picturebox
            pcmini.SizeMode = PictureBoxSizeMode.AutoSize
            Try
                pcmini.Load(Me.RutaImagenesMyConsulta & "_" & dr.Item("nombre"))
            Catch ex As Exception
                ' A missing or unreadable thumbnail shows the blank image, but the row still gets
                ' its Tag and can be selected or unlinked.
                pcmini.Image = Me.PicEnBlanco.Image
            End Try
            pcmini.Left = 0
            pcmini.Top = contador
            pcmini.Name = "fotoMini" & dr.Item("Id_imagen")
            ' Any ";" inside a field would shift the Split positions in CargarMiniFoto; new
            ' observations have ";" replaced by ":" in BtnAceptarNuevo for this reason.
            pcmini.Tag = dr.Item("Id_imagen") & ";" & dr.Item("cp") & ";" & dr.Item("c_Vg") & ";" & dr.Item("nombre") & ";" & dr.Item("observaciones")

            AddHandler pcmini.MouseDown, AddressOf Evento_MouseDown_FotoMini
            AddHandler pcmini.MouseUp, AddressOf Evento_MouseUp_FotoMini

            Me.PanFotosVer.Height = Me.PanFotosVer.Height
            Me.PanFotosVer.Controls.Add(pcmini)
            ' Example: two thumbnails 90 and 100 high are placed at Top 0 and 96, and the panel
            ' ends 202 high.
            contador += pcmini.Height + 6
            Me.PanFotosVer.Height += pcmini.Height + 6
        Next

        Me.PanFotosVer.Visible = True
        ' SendToBack keeps the scroll buttons of PanLeft above the thumbnail panel when it scrolls
        ' under them.
        Me.PanFotosVer.SendToBack()


    End Sub

    Private Sub BtnFlechaUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFlechaUp.Click
        ' Scrolls down by one panel width only while the strip's top is still above the 4-pixel
        ' margin, so the first thumbnail cannot move past its starting position.
        If PanFotosVer.Top < Me.cuñaVertical Then
            Me.PanFotosVer.Top += Me.PanFotosVer.Width
        Else
            Beep()
        End If
    End Sub

    Private Sub BtnFlechaDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFlechaDn.Click
        ' Scrolls up only while the strip's bottom is still below PanLeft's lower margin;
        ' otherwise it beeps.
        If Me.PanFotosVer.Top + Me.PanFotosVer.Height > Me.PanLeft.Height - Me.cuñaVertical Then
            Me.PanFotosVer.Top -= Me.PanFotosVer.Width
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Closing either half-screen form also closes its opposite half, and errors from the other
    ''' form are ignored.
    ''' </summary>
    Private Sub BtnCerrarFormulario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarFormulario.Click
        Select Case Me.Lado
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
        ' The wheel scrolls the thumbnails only when the pointer is over the left strip, between
        ' the top and bottom panels.
        If e.X < Me.PanLeft.Width And e.Y > Me.PanUp.Height And e.Y < Me.PanDn.Top Then
            If e.Delta > 0 Then
                Me.BtnFlechaUp.PerformClick()
            Else
                Me.BtnFlechaDn.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first thumbnail load is done in Shown rather than Load so that the "please wait" panel
    ''' is on screen while the server folder is read.
    ''' </summary>
    Private Sub FrmImagenes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.PanMensaje.Show()
        Application.DoEvents()

        ' Without a reachable server folder the form cannot show anything, so it reports the path
        ' and closes.
        If System.IO.Directory.Exists(Me.RutaImagenesMyConsulta) Then
            CargarImagenesPaciente()
        Else
            Me.PanMensaje.Visible = False
            BasMyConsulta.MVcursor(Me, Cursors.Default)
            MsgBox("No se encuentra <RUTAS IMAGENES SERVIDOR>:" & vbCrLf & Me.RutaImagenesMyConsulta, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            MsgBox("Verificar la configuración o el estado de la red.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.Close()
            Exit Sub
        End If
        Me.PanMensaje.Visible = False
        Application.DoEvents()

        BasMyConsulta.MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub PicImagen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.xIni = e.X
            Me.yIni = e.Y
            Me.PicImagen.Cursor = Cursors.SizeAll
        End If
    End Sub

    ''' <summary>
    ''' The picture moves by the pointer's offset from the grab point; since the picture moves with
    ''' the pointer, e.X returns near xIni after each move, so the drag stays smooth.
    ''' </summary>
    Private Sub PicImagen_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X <> Me.xIni Then
                Me.PicImagen.Left += e.X - Me.xIni
            End If
            If e.Y <> Me.yIni Then
                Me.PicImagen.Top += e.Y - Me.yIni
            End If
        End If
    End Sub

    Private Sub PicImagen_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicImagen.MouseUp
        Me.PicImagen.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.PicImagen.ContextMenuStrip.Show()
        End If
    End Sub

    Private Sub ZoomX2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomX2ToolStripMenuItem.Click
        Me.BtnZoomMas.PerformClick()
    End Sub

    Private Sub ZoomX2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomX2ToolStripMenuItem1.Click
        Me.BtnZoonMenos.PerformClick()
    End Sub
    Dim b As Integer
    ''' <summary>
    ''' Toggles the left strip between hidden (width 0) and its saved width b, then re-fits the
    ''' large picture using its current aspect ratio.
    ''' </summary>
    Private Sub BtnMostrarOcultarPanFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMostrarOcultarPanFotos.Click
        Dim ratio As Single

        ' The ratio is taken before the layout changes, so the picture keeps its shape at the new
        ' size.
        ratio = Me.PicImagen.Width / Me.PicImagen.Height

        If Me.PanLeft.Width = 0 Then
            ' b holds the width saved by the previous hide; the first click always takes the Else
            ' branch, because the strip starts visible.
            Me.PanLeft.Width = b
            Me.BtnMostrarOcultarPanFotos.Image = Me.PicflechaFirst.Image
            Application.DoEvents()

        Else
            b = Me.PanLeft.Width
            Me.PanLeft.Width = 0
            Me.BtnMostrarOcultarPanFotos.Image = Me.PicFlechaLast.Image
            Application.DoEvents()

        End If
        Me.PicImagen.Visible = False
        Me.PicImagen.Top = Me.PanUp.Height
        Me.PicImagen.Left = Me.PanLeft.Width
        ' The same fit-to-height, then fit-to-width layout as in
        ' CargarImagenFotoYdatosIncrustados, so zooming is reset to the fitted size.
        Me.PicImagen.Height = Me.PanDn.Top - Me.PanUp.Top - Me.PanUp.Height
        Me.PicImagen.Width = Me.PicImagen.Height * ratio

        If Me.PicImagen.Width > Me.ClientRectangle.Width - Me.PanLeft.Width Then
            Me.PicImagen.Width = Me.ClientRectangle.Width - Me.PanLeft.Width
            Me.PicImagen.Height = Me.PicImagen.Width / ratio
        End If
        Me.PicImagen.Visible = True

    End Sub


    Private Sub PanUp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanUp.Paint
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            ' A borderless half-screen form gets a 2-pixel black line on its left edge as a
            ' visible separator.
            e.Graphics.FillRectangle(System.Drawing.Brushes.Black, New Rectangle(0, 0, 2, Me.PanUp.Height))
        End If
    End Sub

    ''' <summary>
    ''' Opens the add-photo panel PanNuevo, centred and at most 1024 wide, with an empty preview
    ''' strip and cleared file fields.
    ''' </summary>
    Private Sub BtnNuevaImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevaImagen.Click
        Me.PanMensaje.Show()
        Application.DoEvents()

        If Not System.IO.Directory.Exists(Me.RutaImagenesCamara) Then
            Me.PanMensaje.Visible = False
            BasMyConsulta.MVcursor(Me, Cursors.Default)
            MsgBox("No se encuentra <RUTAS IMAGENES " & SystemInformation.ComputerName & ">" & vbCrLf & Me.RutaImagenesCamara, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            MsgBox("Verificar la configuración o el estado de la red.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            ' If the camera folder cannot be reached, the program's startup folder is used as the
            ' dialog's starting place.
            Me.RutaImagenesCamara = Application.StartupPath
        End If
        Me.PanMensaje.Visible = False
        Application.DoEvents()

        Me.PanNuevo.Left = 32
        Me.PanNuevo.Top = (Me.Height - Me.PanNuevo.Height) / 2
        Me.PanNuevo.Width = Me.ClientRectangle.Width - 64
        ' Example: with a client width of 1400 the panel would be 1336 wide, so it is capped at
        ' 1024 and its left becomes (1400-1024)/2 = 188.
        If Me.PanNuevo.Width > 1024 Then
            Me.PanNuevo.Width = 1024
            Me.PanNuevo.Left = (Me.ClientRectangle.Width - Me.PanNuevo.Width) / 2
        End If
        ' The preview strip sits between the two horizontal scroll buttons, with 4 pixels of space
        ' on each side.
        Me.PanFotosHor.Width = Me.PanNuevo.Width - (2 * Me.BtnLeftPanHor.Width) - 8
        Me.PanFotosHor.Left = Me.BtnLeftPanHor.Width + 4
        Me.PanFotosHor.Controls.Clear()
        Me.PanFotosHor.SendToBack()

        Me.RutaYfichero = ""
        Me.NombreFichero = ""
        ' An empty FileName is what BtnAceptarNuevo checks to tell that no file has been picked
        ' since the panel opened.
        Me.OpenFileDialog1.FileName = ""
        Me.TexObservacionesInsert.Text = ""

        Me.PanNuevo.Visible = True
        Me.PanNuevo.BringToFront()
        BasMyConsulta.MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub BtnCerrarPanNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarPanNuevo.Click

        Me.PanNuevo.Visible = False

    End Sub

    ''' <summary>
    ''' For each file picked in BtnImagen: inserts an imagenes row, stamps the configured caption on
    ''' a full-size copy, saves the preview thumbnail and the photo as JPEG in the server folder,
    ''' then reloads the strip and shows the first photo.
    ''' </summary>
    Private Sub BtnAceptarNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarNuevo.Click

        Dim i As Integer
        Dim GrafPeq As Graphics
        Dim CampoNombre As String
        Dim Texto As String
        Dim Worker As Control
        Dim PicMini As PictureBox
        Dim PictFirst As PictureBox
        Dim p As SizeF
        Dim ancho As Single
        Dim Alto As Single

        If Me.TABLA = "" Then
            MsgBox("TABLA vacia")
            Exit Sub
        End If
        ' FileName is empty until the dialog in BtnImagen returns a file, so accepting without
        ' picking does nothing.
        If Me.OpenFileDialog1.FileName <> "" Then ' ya ha seleccionado un path\fichero
            Me.Cursor = Cursors.WaitCursor
            Me.PanWait.Left = (Me.Width - Me.PanWait.Width) / 2
            Me.PanWait.Top = (Me.Height - Me.PanWait.Height) / 2
            Me.PanWait.Visible = True
            Me.PanWait.BringToFront()
            Application.DoEvents()

            For i = 0 To Me.OpenFileDialog1.SafeFileNames.Length - 1
                Me.RutaYfichero = OpenFileDialog1.FileNames(i)
                Me.NombreFichero = OpenFileDialog1.SafeFileNames(i)
                Me.LabWait.Text = Me.NombreFichero
                Application.DoEvents()

                ' The stored name is "DGI_" + patient name without spaces + "_" + CP + "_" + the
                ' picked name. For name "A B", CP 15 and file "x.jpg" it gives "DGI_AB_15_x.jpg".
                ' The picked name is kept whole, dots included. If that file already exists, "_2",
                ' "_3"... is added before the extension, so no earlier photo is overwritten.
                CampoNombre = "DGI_" & Me.NombrPaciente.Replace(" ", "") & "_" & Me.CP & "_" & Me.NombreFichero
                Dim nCopia As Integer = 1
                While File.Exists(Me.RutaImagenesMyConsulta & CampoNombre) OrElse File.Exists(Me.RutaImagenesMyConsulta & "_" & CampoNombre)
                    nCopia += 1
                    CampoNombre = "DGI_" & Me.NombrPaciente.Replace(" ", "") & "_" & Me.CP & "_" & Path.GetFileNameWithoutExtension(Me.NombreFichero) & "_" & nCopia & Path.GetExtension(Me.NombreFichero)
                End While

                Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
                Dim Cmd As System.Data.Common.DbCommand = pFabrica.CreateCommand
                Cmd.Connection = CON
                CON.ConnectionString = pCadenaConexion

                ' c_vg is always 0 for new rows; semicolons in the observations become colons to
                ' keep the thumbnail Tag format intact.
                Cmd.CommandText = "INSERT INTO imagenes (cp,c_vg,nombre,tabla,observaciones) VALUES (" & Me.CP & ",0,'" & Replace(CampoNombre, "'", "''") & "','" & Replace(Me.TABLA, "'", "''") & "','" & Replace(Me.TexObservacionesInsert.Text.Replace(";", ":"), "'", "''") & "')"
                CON.Open()
                ' The row exists before its files are written; CargarMiniFoto later removes a row
                ' whose file is missing when the folder is reachable.
                Cmd.ExecuteNonQuery()
                CON.Close()

                ' INSERTAR FOTOS EN PICTUREBOX, para incluir texto.
                Dim original As System.Drawing.Bitmap
                ' The caption is drawn on this in-memory copy, and the picked file is left as it
                ' is. Indexed images are copied to a bitmap that Graphics.FromImage accepts.
                original = Bitmap.FromFile(Me.RutaYfichero)
                ' Graphics.FromImage throws for indexed pixel formats such as palette GIFs, so
                ' those are first copied into a new Bitmap, which uses a non-indexed format.
                If (original.PixelFormat And System.Drawing.Imaging.PixelFormat.Indexed) <> 0 Then
                    Dim Indexada As System.Drawing.Bitmap = original
                    original = New System.Drawing.Bitmap(Indexada)
                    Indexada.Dispose()
                End If
                'Aquí se incrusta la frase en la imagen principal.
                GrafPeq = Graphics.FromImage(original)

                Texto = "© " & BasMyConsulta.pConfiguracion.VerticalClave("FRASE INCRUSTACION FOTO", "MyConsulta")
                ' Position codes: 1 top-left, 2 top-right, 3 bottom-right, 4 bottom-left; any
                ' other value, including the default 0, draws at top-left.
                Dim PosicionFrase As Integer = CInt(BasMyConsulta.pConfiguracion.VerticalClave("FRASE INCRUSTACION FOTO POSICION", 0))
                Dim TXPos As Integer
                Dim TyPos As Integer
                'Cambio para que acompañe al ANCHO, en caso que esté definido en tres porciones TOTAL
                Select Case PosicionFrase
                    Case 1
                        TXPos = 0
                        TyPos = 0
                    Case 2
                        ancho = GrafPeq.VisibleClipBounds.Width
                        p = GrafPeq.MeasureString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold)) ' para determinar anchura
                        ' The text width is measured in the same font it is drawn with, so the
                        ' right-aligned cases end at the image's right edge, with 2 extra pixels
                        ' of margin in case 2.
                        TXPos = ancho - p.Width - 2
                        TyPos = 0
                    Case 3
                        ancho = GrafPeq.VisibleClipBounds.Width
                        p = GrafPeq.MeasureString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold)) ' para determinar anchura
                        TXPos = ancho - p.Width
                        Alto = GrafPeq.VisibleClipBounds.Height
                        p = GrafPeq.MeasureString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold)) ' para determinar altura
                        TyPos = Alto - p.Height
                    Case 4
                        TXPos = 0
                        Alto = GrafPeq.VisibleClipBounds.Height
                        p = GrafPeq.MeasureString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold)) ' para determinar altura
                        TyPos = Alto - p.Height
                    Case Else
                        TXPos = 0
                        TyPos = 0

                End Select

                ' The black copy one pixel lower and to the right acts as a shadow under the
                ' yellow text.
                GrafPeq.DrawString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, TXPos + 1, TyPos + 1)
                GrafPeq.DrawString(Texto, New System.Drawing.Font("arial", 14, FontStyle.Bold), System.Drawing.Brushes.Yellow, TXPos, TyPos)
                GrafPeq.Dispose()

                'GRABAR MINIATURAS VISIBLES EN RUTA CON "_"
                'Al final grabo la imagen ORIGINAL.
                For Each Worker In Me.PanFotosHor.Controls
                    ' Only the preview with the same index i is saved, as the thumbnail "_" +
                    ' CampoNombre, so thumbnail and photo share one stored name.
                    If Worker.Name = "fotoMini_" & i Then
                        PicMini = CType(Worker, PictureBox)
                        Try
                            PicMini.Image.Save(Me.RutaImagenesMyConsulta & "_" & CampoNombre, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Catch ex As Exception
                            MsgBox("Error al salvar la imagen en " & Me.RutaImagenesMyConsulta)
                        End Try
                    End If
                Next
                ' Both files are written as JPEG data whatever the extension in CampoNombre.
                original.Save(Me.RutaImagenesMyConsulta & CampoNombre, System.Drawing.Imaging.ImageFormat.Jpeg)
                original.Dispose()

            Next
            Me.PanFotosHor.Controls.Clear()
            Me.PanNuevo.Visible = False
            CargarImagenesPaciente()

            Try
                ' Index 1 is the first photo, after the red arrow at index 0; with no photos the
                ' cast fails and the error is ignored.
                PictFirst = CType(Me.PanFotosVer.Controls(1), PictureBox)
                Me.CargarMiniFoto(PictFirst)
            Catch ex As Exception
            End Try
            Me.PanWait.Visible = False
            Application.DoEvents()
            Me.Cursor = Cursors.Default
        End If


    End Sub

    ''' <summary>
    ''' Lets the add panel be dragged with the left button, sharing the grab point with the
    ''' PicImagen drag.
    ''' </summary>
    Private Sub PanNuevo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.xIni = e.X
            Me.yIni = e.Y
            Me.PanNuevo.Cursor = Cursors.SizeAll
        End If

    End Sub

    Private Sub PanNuevo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X <> Me.xIni Then
                Me.PanNuevo.Left += e.X - Me.xIni
            End If
            If e.Y <> Me.yIni Then
                Me.PanNuevo.Top += e.Y - Me.yIni
            End If
        End If

    End Sub

    Private Sub PanNuevo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanNuevo.MouseUp

        Me.PanNuevo.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.PanNuevo.ContextMenuStrip.Show()
        End If

    End Sub

    ''' <summary>
    ''' Closing the extended panel asks to save only when the observations changed since the panel
    ''' was opened.
    ''' </summary>
    Private Sub BtncerrarExtendidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtncerrarExtendidas.Click
        If Me.BtnAceptarExtendidas.Tag = "CAMBIOS" Then
            If MsgBox("¿Desea guardar los cambios?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Han habido cambios") = MsgBoxResult.Yes Then
                SalvarDatosFoto()
            End If
        End If
        Me.PanExtendidas.Visible = False

    End Sub
    Private Sub MenPropiedadesExtendidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenPropiedadesExtendidas.Click
        ' COLOCAR EL PANEL EXTENDIDAS Y HACERLO VISIBLE
        Me.PanExtendidas.Left = (Me.ClientRectangle.Width - Me.PanExtendidas.Width) / 2
        Me.PanExtendidas.Top = (Me.ClientRectangle.Height - Me.PanExtendidas.Height) / 2
        Me.PanExtendidas.Visible = True
        Me.PanExtendidas.BringToFront()
        ' Clearing the mark here ignores text changes made by CargarMiniFoto when a photo is
        ' loaded, so only edits made while the panel is open count.
        Me.BtnAceptarExtendidas.Tag = ""

    End Sub

    Private Sub TexObservacionesEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexObservacionesEdit.TextChanged
        ' COLOCAR EL TAG EN "CAMBIOS"
        Me.BtnAceptarExtendidas.Tag = "CAMBIOS"

    End Sub

    Private Sub BtnAceptarExtendidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarExtendidas.Click
        ' SI EL TAG esta en CAMBIOS -> SALVAR LOS DATOS EN IMAGENES
        ' OCULTAR EL PANEL EXTENDIDAS
        If Me.BtnAceptarExtendidas.Tag = "CAMBIOS" Then
            SalvarDatosFoto()
        End If
        Me.PanExtendidas.Visible = False

    End Sub
    ''' <summary>
    ''' Writes the edited observations back to the current photo's row; the thumbnail's Tag and the
    ''' label keep the old text until the strip is rebuilt.
    ''' </summary>
    Private Sub SalvarDatosFoto()
        ' SALVAR LOS DATOS EN IMAGENES
        Dim CON As System.Data.Common.DbConnection = pFabrica.CreateConnection
        Dim Cmd As System.Data.Common.DbCommand = pFabrica.CreateCommand
        Cmd.Connection = CON
        CON.ConnectionString = pCadenaConexion
        Cmd.CommandText = "UPDATE imagenes SET observaciones='" & Replace(Me.TexObservacionesEdit.Text, "'", "''") & "'  WHERE id_imagen=" & Me.ID_Imagen
        CON.Open()
        Cmd.ExecuteNonQuery()
        CON.Close()
    End Sub


    Private Sub PicNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.BtnImagen.PerformClick()
    End Sub

    Private Sub PicImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicImagen.Click

    End Sub

    Private Sub MenDesasociarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenDesasociarImagen.Click
        Me.BtnEliminarImagen.PerformClick()
    End Sub

    Private Sub PanFotosHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanFotosHor.Click
        Me.BtnImagen.PerformClick() ' Añadir nueva Imagen

    End Sub

    Private Sub MenAsociarNuevaImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenAsociarNuevaImagen.Click
        Me.BtnNuevaImagen.PerformClick()
    End Sub

    Private Sub BtnZoomMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMas.Click
        ' The counter starts at 1 for a freshly loaded image, so this allows two doublings (steps
        ' 2 and 3); the third press beeps and restores 3 without resizing.
        Me.zoom += 1
        If zoom = 4 Then
            Beep()
            Me.zoom = 3
            Exit Sub
        End If
        Me.PicImagen.Visible = False
        Me.PicImagen.Width *= 2
        Me.PicImagen.Height *= 2
        Me.PicImagen.Visible = True
    End Sub

    Private Sub BtnZoonMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoonMenos.Click
        ' Sharing the counter with zoom in: from 1, four halvings are allowed (0, -1, -2, -3)
        ' before the fifth press beeps.
        Me.zoom -= 1
        If zoom = -4 Then
            Beep()
            Me.zoom = -3
            Exit Sub
        End If
        Me.PicImagen.Visible = False
        ' /= on an Integer property divides as Double and rounds back, so an odd size such as 533
        ' becomes 266 (266.5 rounded to even).
        Me.PicImagen.Width /= 2
        Me.PicImagen.Height /= 2
        Me.PicImagen.Visible = True
    End Sub

    Private Sub BtnLeftPanHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLeftPanHor.Click
        ' Aumenta en cuantía también a la izquierda
        If Me.PanFotosHor.Left + Me.AnchoPicleft > Me.PanNuevo.Width Then
            Beep()
        Else
            Me.PanFotosHor.Left += Me.AnchoPicleft
        End If
    End Sub

    Private Sub BtnRightPanHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRightPanHo.Click
        ' Moves the preview strip left by AnchoPicleft pixels while its right edge is still at
        ' least that far in from the panel's left.
        If Me.PanFotosHor.Left + Me.PanFotosHor.Width < Me.AnchoPicleft Then
            Beep()
        Else
            Me.PanFotosHor.Left -= Me.AnchoPicleft
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim flickrBmp As Image

        Me.Cursor = Cursors.WaitCursor
        flickrBmp = Me.PicImagen.Image
        ' Rotate180FlipX equals a vertical flip; it changes the Image object in place, and it is
        ' assigned back so the PictureBox repaints. The file on disk is not changed.
        flickrBmp.RotateFlip(RotateFlipType.Rotate180FlipX)
        Me.PicImagen.Image = flickrBmp
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PanLeft_Paint(sender As Object, e As PaintEventArgs) Handles PanLeft.Paint
    End Sub

End Class
