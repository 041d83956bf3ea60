''' <summary>
''' Shows each PNG in the odontogram image folder as a clickable thumbnail and hands the chosen file
''' name back to the caller. The caller sets Titulo and, optionally, ImagenPreSeleccionada before
''' showing the form. Once the form is visible, the Shown handler fills PanImagenes and frames the
''' pre-selected image in blue. A click on a thumbnail stores its upper-cased name in
''' NombreImagenRetornada and closes the form. The form's height is set only after loading, from the
''' rows laid out.
''' </summary>
Public Class FrmSelImagenO
    Public Titulo As String
    Public NombreImagenRetornada As String = ""
    Public ImagenPreSeleccionada As String = ""

    Private Sub FrmSelImagenO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabTratamiento.Text = Titulo

        ' The form is pinned to the top-left corner and spans the working area; its height is set
        ' later, once the thumbnail rows are known.
        Me.Location = New Point(0, 0)
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 2
    End Sub

    Private Sub FrmSelImagenO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Borde As New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Using Pincel As New Pen(Color.Gray, 2)
            e.Graphics.DrawRectangle(Pincel, Borde)
        End Using
    End Sub

    Private Sub FrmSelImagenO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Loading waits for Shown so the form is already on screen; if the folder is missing, the
        ' form closes without touching NombreImagenRetornada.
        If IO.Directory.Exists(pRutaImagenesOdontograma) Then
            CargarImagenesOdonograma()
        Else
            PanMensaje.Visible = False
            MVcursor(Me, Cursors.Default)
            MsgBox("No se encuentra :" & pRutaImagenesOdontograma, MsgBoxStyle.Critical)
            MsgBox("Verificar la configuración o el estado de la red.", MsgBoxStyle.Critical)
            Me.Close()
        End If
    End Sub

    Private Sub CargarImagenesOdonograma()
        Dim Espacio As Integer = 8
        Dim PuntoXDibujo As Integer = Espacio
        Dim PuntoYDibujo As Integer = Espacio

        For Each FILEPATH As String In IO.Directory.GetFiles(pRutaImagenesOdontograma)
            ' Mid from position Length-2 takes the last three characters, so paths ending in PNG
            ' in any letter case are kept.
            If Mid(FILEPATH.ToUpper, FILEPATH.Length - 2, 3) = "PNG" Then

                Dim nombre As String
                nombre = FILEPATH.Replace(pRutaImagenesOdontograma, "")

                ' A name whose first character is an underscore, once the folder path is stripped,
                ' is skipped.
                If Mid(nombre, 1, 1) <> "_" Then

                    Dim pic As New PictureBox
                    'establece propiedades

                    pic.Width = 83
                    pic.Height = 165
                    pic.SizeMode = PictureBoxSizeMode.StretchImage
                    ' The file is released once its image has been copied.
                    Using imgArchivo As Image = Image.FromFile(FILEPATH)
                        pic.Image = New Bitmap(imgArchivo)
                    End Using

                    'agrega la imagen al tag
                    pic.Tag = nombre.ToUpper
                    ' The match ignores case; the image is copied, framed with an 8-pixel blue
                    ' pen, and the old bitmap is disposed before the copy replaces it.
                    If pic.Tag.ToString.ToUpper = ImagenPreSeleccionada.ToUpper Then
                        pic.BackColor = Color.Blue
                        Dim bmp As New Bitmap(pic.Image)
                        Dim g As Graphics = Graphics.FromImage(bmp)
                        Dim rect As New Rectangle(0, 0, bmp.Width - 4, bmp.Height - 4)
                        Dim MyBrush As New Pen(System.Drawing.Brushes.Blue, 8)
                        g.DrawRectangle(MyBrush, rect)
                        MyBrush.Dispose()
                        g.Dispose()
                        pic.Image.Dispose()
                        pic.Image = bmp
                    End If


                    ToolTipAyuda.SetToolTip(pic, pic.Tag.ToString)


                    If pic.BackColor <> Color.Blue Then pic.BackColor = Color.White
                    pic.Cursor = Cursors.Hand

                    pic.Left = PuntoXDibujo
                    pic.Top = PuntoYDibujo

                    PuntoXDibujo = PuntoXDibujo + pic.Width + Espacio
                    ' With a gap of 8 and a width of 83, each step is 91: the first image sits at
                    ' 8 and the next at 99, and a new row starts when 99+83+8 = 190 exceeds the
                    ' panel width.
                    If PuntoXDibujo + pic.Width + Espacio > PanImagenes.Width Then
                        'salto de linea
                        PuntoYDibujo = PuntoYDibujo + pic.Height + Espacio
                        PuntoXDibujo = Espacio
                    End If
                    AddHandler pic.Click, AddressOf Foto_Click
                    PanImagenes.Controls.Add(pic)

                End If
            End If

        Next

        Me.Height = PanImagenes.Top + PanImagenes.Left * 4 + PuntoYDibujo + 165


    End Sub

    Private Sub Foto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pic As PictureBox = sender
        NombreImagenRetornada = pic.Tag
        Close()
    End Sub

    Private Sub BtnQuitarImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears any name stored earlier, so the caller reads an empty string.
        NombreImagenRetornada = ""
        Close()
    End Sub


    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
