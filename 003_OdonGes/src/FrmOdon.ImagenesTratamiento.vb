' Draws treatment markers for one tooth and saves the tooth's treatment rows to the database. Each
' T_ routine picks an image file under pRutaImagenesOdontograma by phase and loads it with
' CargarBitmap. It then draws it through the form-level pG at fixed offsets, mirroring the
' position or turning the image 180 degrees according to EsPiezaSuperior, disposes it, and shows
' pBM in PicD3X. RotateImage and RotarYLiberar supply the small tilts used by T_Post.
' BtnAceptarPic3X_Click takes the pending changes of pDtTratamientos, validates them, inserts or
' updates O_tratamientos rows over pConexion, accepts the changes and copies the enlarged picture
' into pDiente1X.
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overlays the circle image for the phase across the whole of PicD3X. Phases outside 1 to 4
    ''' only put a message in LabMsg and draw nothing.
    ''' </summary>
    Private Sub T_Circulo(ByVal fase As Integer, ByVal numPieza As Integer)
        'Se pinta un circulo sobre la pieza
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_circulo1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_circulo2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_circulo3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_circulo4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        ' A load failure is logged with LabCP's text as prefix, and the routine stops before
        ' anything is drawn.
        Try
            bmp = CargarBitmap(pRuta)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub

        End Try

        ' Upper pieces get the image turned 180 degrees. Lower pieces get it as stored in the
        ' file.
        If EsPiezaSuperior(numPieza) Then
            bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
        End If
        ' The width and height arguments stretch the image to the box size, whatever the file's
        ' own pixel size.
        pG.DrawImage(bmp, 0, 0, PicD3X.Width, PicD3X.Height)
        ' Disposing right after drawing is possible because DrawImage has already copied the
        ' pixels onto the target.
        bmp.Dispose()
        PicD3X.Image = pBM
    End Sub
    ''' <summary>
    ''' Returns a new bitmap of the same size as b, with its content turned by angle degrees about
    ''' the centre. b is left untouched and the caller owns both bitmaps. Because the canvas does
    ''' not grow, corners turned past the edges are cut off, and uncovered areas stay transparent.
    ''' </summary>
    Private Function RotateImage(ByVal b As Bitmap, ByVal angle As Single) As Bitmap
        Dim g As Graphics
        Dim returnBitmap As Bitmap = New Bitmap(b.Width, b.Height)
        g = Graphics.FromImage(returnBitmap)
        ' Translate, rotate, then translate back makes the turn pivot on the centre. With an odd
        ' width such as 101, the pivot is 50.5 because / yields a Double.
        g.TranslateTransform(b.Width / 2, b.Height / 2)
        g.RotateTransform(angle)
        g.TranslateTransform(-b.Width / 2, -b.Height / 2)
        g.DrawImage(b, New Point(0, 0))
        g.Dispose()
        Return returnBitmap
    End Function
    ''' <summary>
    ''' Replaces the caller's variable with the turned copy and disposes the old bitmap, so chained
    ''' calls free each intermediate image. No other reference to the original may still be in use.
    ''' </summary>
    Private Sub RotarYLiberar(ByRef bmp As Bitmap, ByVal angle As Single)
        Dim anterior As Bitmap = bmp
        bmp = RotateImage(anterior, angle)
        anterior.Dispose()
    End Sub
    ''' <summary>
    ''' Nothing is loaded from file. The marking comes entirely from DibujarContornoArea, called
    ''' with 1 and 0.
    ''' </summary>
    Private Sub T_Ausente(ByVal numPieza As Integer)
        DibujarContornoArea(numPieza, 1, 0)
    End Sub
    ''' <summary>
    ''' Same phase-to-file rule as T_Circulo. The image is drawn at its own size at (3, 1) in both
    ''' branches; only the 180-degree turn for upper pieces differs.
    ''' </summary>
    Private Sub T_ReconstruccionM(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_reconstruccionm1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_reconstruccionm2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_reconstruccionm3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_reconstruccionm4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        ' The drawing also sits inside the Try, so a drawing error is logged just like a load
        ' error.
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
                pG.DrawImage(bmp, 3, 1)
            Else
                pG.DrawImage(bmp, 3, 1)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)


        End Try
    End Sub
    ''' <summary>
    ''' Upper pieces are anchored 43 pixels above the bottom and lower pieces 43 below the top. The
    ''' image itself is not turned.
    ''' </summary>
    Private Sub T_Pulpotomia(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_pulpotomia1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_pulpotomia2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_pulpotomia3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_pulpotomia4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                ' Example: with PicD3X.Height 200 and an image 30 high, y = 200 - 43 - 30 = 127,
                ' so the image's bottom edge sits 43 pixels above the box bottom.
                pG.DrawImage(bmp, 49, PicD3X.Height - 43 - bmp.Height)
            Else
                pG.DrawImage(bmp, 49, 43)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub

        End Try
        ' Reached only after a successful draw, because the Catch exits. The outline is drawn over
        ' the image, for area 5.
        DibujarContornoArea(NumPieza, 0, 5)
    End Sub
    ''' <summary>
    ''' One image serves every phase. Upper pieces get it 120 pixels from the top, and lower pieces
    ''' get it 120 pixels from the bottom.
    ''' </summary>
    Private Sub T_Decoloracion(ByVal NumPieza As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        pRuta = pRutaImagenesOdontograma & "_decoloracion.png"
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 146, 120)
            Else
                pG.DrawImage(bmp, 146, PicD3X.Height - 120 - bmp.Height)
            End If
            bmp.Dispose()
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The image is centred horizontally. Upper pieces get it 120 pixels below the top; lower
    ''' pieces get it turned 180 degrees and 120 pixels above the bottom.
    ''' </summary>
    Private Sub T_Incluida(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_incluida1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_incluida2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_incluida3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_incluida4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                ' CInt rounds halves to even. Example: width 151 and image width 40 give 55.5,
                ' which becomes 56.
                pG.DrawImage(bmp, CInt((PicD3X.Width - bmp.Width) / 2), 120)
            Else
                bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
                pG.DrawImage(bmp, CInt((PicD3X.Width - bmp.Width) / 2), PicD3X.Height - 120 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Centred horizontally, 25 pixels from the top for upper pieces or from the bottom for lower
    ''' ones.
    ''' </summary>
    Private Sub T_Contrapuesta(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_contrapuesta1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_contrapuesta2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_contrapuesta3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_contrapuesta4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, CInt((PicD3X.Width - bmp.Width) / 2), 25)
            Else
                pG.DrawImage(bmp, CInt((PicD3X.Width - bmp.Width) / 2), PicD3X.Height - 25 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            ' Here a failure only shows a message box, with the same text for every phase, and
            ' nothing is passed to SalvarError.
            MsgBox("Imagen 'no encotrada: _contrapuesta4.png ", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Placed at x 112, two pixels from the top for upper pieces or from the bottom for lower ones,
    ''' with no turn.
    ''' </summary>
    Private Sub T_Impactada(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_impactada1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_impactada2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_impactada3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_impactada4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 112, 2)
            Else
                pG.DrawImage(bmp, 112, PicD3X.Height - 2 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Placed at x 54 with the same two-pixel vertical rule. A failure is both logged and shown in
    ''' a message box.
    ''' </summary>
    Private Sub T_Sensibilidad(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_sensibilidad1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_sensibilidad2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_sensibilidad3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_sensibilidad4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 54, 2)
            Else
                pG.DrawImage(bmp, 54, PicD3X.Height - 2 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            MsgBox("Imagen no encotrada: _sensibilidad.png ", MsgBoxStyle.Critical)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Placed at the left edge, 150 pixels from the top for upper pieces or from the bottom for
    ''' lower ones.
    ''' </summary>
    Private Sub T_Mantenedor(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_mantenedor1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_mantenedor2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_mantenedor3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_mantenedor4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 0, 150)
            Else
                pG.DrawImage(bmp, 0, PicD3X.Height - 150 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            MsgBox("Imagen no encotrada: _mantenedor.png ", MsgBoxStyle.Critical)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Placed two pixels in from the left and two pixels from the top or bottom edge, by upper or
    ''' lower piece.
    ''' </summary>
    Private Sub T_Malposicionada(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_malposicionada1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_malposicionada2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_malposicionada3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_malposicionada4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 2, 2)
            Else
                pG.DrawImage(bmp, 2, PicD3X.Height - 2 - bmp.Height)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            MsgBox("Imagen no encotrada: _malposicionada.png ", MsgBoxStyle.Critical)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Uses the same inverted placement as T_Pulpotomia: upper pieces 43 pixels above the bottom,
    ''' lower pieces 43 below the top. On success it is followed by the area 5 outline.
    ''' </summary>
    Private Sub T_Sellado(ByVal NumPieza As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase

            Case 1
                pRuta = pRutaImagenesOdontograma & "_sellado1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_sellado2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_sellado3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_sellado4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
            If EsPiezaSuperior(NumPieza) Then
                pG.DrawImage(bmp, 49, PicD3X.Height - 43 - bmp.Height)
            Else
                pG.DrawImage(bmp, 49, 43)
            End If
            bmp.Dispose()
            PicD3X.Image = pBM
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            MsgBox("Imagen no encotrada: _sellado.png ", MsgBoxStyle.Critical)
            Exit Sub

        End Try
        DibujarContornoArea(NumPieza, 0, 5)
    End Sub
    ''' <summary>
    ''' Phases 1 to 5 pick the image, and NumArea picks position and tilt. Areas 6 to 8 are mirrored
    ''' for lower pieces, while areas 9 to 11 are placed the same for both. Any other area draws no
    ''' image but still disposes bmp and draws the outline.
    ''' </summary>
    Private Sub T_Post(ByVal NumeroPieza As Integer, ByVal NumArea As Integer, ByVal fase As Integer)
        Dim pRuta As String = "", bmp As Bitmap
        Select Case fase


            Case 1
                pRuta = pRutaImagenesOdontograma & "_post1.png"
            Case 2
                pRuta = pRutaImagenesOdontograma & "_post2.png"
            Case 3
                pRuta = pRutaImagenesOdontograma & "_post3.png"
            Case 4
                pRuta = pRutaImagenesOdontograma & "_post4.png"
            Case 5
                pRuta = pRutaImagenesOdontograma & "_post5.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub

        End Select
        Try
            bmp = CargarBitmap(pRuta)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub

        End Try
        Dim top As Integer
        Select Case NumArea
            Case 6 ' Lo de arriba de la imagen (Encima)
                top = 25
                If EsPiezaSuperior(NumeroPieza) Then
                    pG.DrawImage(bmp, New Point(59, top))
                Else
                    RotarYLiberar(bmp, 180)
                    ' Lower pieces are measured from the bottom of pBM, with one extra pixel.
                    ' Example: pBM.Height 200, image 40 high, top 25 gives y = 200 - 1 - 25 - 40 =
                    ' 134.
                    pG.DrawImage(bmp, New Point(59, pBM.Height - 1 - top - bmp.Height))
                End If
            Case 7 'Coronal Izquierdo
                top = 38

                If EsPiezaSuperior(NumeroPieza) Then
                    RotarYLiberar(bmp, -8)
                    pG.DrawImage(bmp, New Point(23, top))
                Else
                    ' The net turn is 188 degrees, done in two steps. Each step is cut to the
                    ' original canvas, so corners lost in the first turn stay lost.
                    RotarYLiberar(bmp, 8)
                    RotarYLiberar(bmp, 180)
                    pG.DrawImage(bmp, New Point(23, pBM.Height - 1 - top - bmp.Height))
                End If
            Case 8 ' Coronal Derecho
                top = 38

                If EsPiezaSuperior(NumeroPieza) Then
                    RotarYLiberar(bmp, 8)
                    pG.DrawImage(bmp, New Point(94, top))

                Else
                    ' The net turn here is 172 degrees, the counterpart of the left area's 188.
                    RotarYLiberar(bmp, -8)
                    RotarYLiberar(bmp, 180)
                    pG.DrawImage(bmp, New Point(94, pBM.Height - 1 - top - bmp.Height))

                End If
            Case 9 'Radicular Izquierdo
                top = 40
                ' The root tilts apply whether or not EsPiezaSuperior holds, so root images are
                ' never mirrored.
                RotarYLiberar(bmp, -7.3)
                pG.DrawImage(bmp, New Point(14, top))
            Case 10 'Radicular Centro
                top = 25
                pG.DrawImage(bmp, New Point(57, top))
            Case 11 'Radicular Derecho
                top = 40
                RotarYLiberar(bmp, 7.3)
                pG.DrawImage(bmp, New Point(103, top))
        End Select
        ' Reached for every NumArea value, including unlisted ones, because a successful load
        ' never exits early.
        bmp.Dispose()
        ' The outline is drawn after the image, so it lies on top of it.
        DibujarContornoArea(NumeroPieza, 0, NumArea)
        PicD3X.Image = pBM
    End Sub


    Private Sub BtnAceptarPic3X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarPic3X.Click
        ' GetChanges yields Nothing when no row was added, modified or deleted. That case takes
        ' the close path below without touching the database.
        Dim pTratamientosNuevoOModificado As DataTable = pDtTratamientos.GetChanges
        If IsNothing(pTratamientosNuevoOModificado) Then 'iNFORMA de aque no hay que actualizar

            If Not IsNothing(pDrTrataSel) Then

                ' Concatenating with "" turns DBNull into an empty string. A missing ambito
                ' therefore falls to Case Else and keeps the panel open.
                Select Case "" & pDrTrataSel("ambito")
                    Case "BOCA" : 'No hacer nada
                    Case "PIEZA" ' No hacer nada
                    Case "ZONA"
                        MsgBoxConLabel("Hay que hacer click en la zona del diente", PanDiente3X.Left, PanDiente3X.Top)
                        Exit Sub
                    Case Else
                        MsgBox("No se ha definido el ámbito del tratamiento", MsgBoxStyle.Critical)
                        Exit Sub

                End Select


            End If


            ' Closing goes through the close button's own handler, so the same closing steps run
            ' as on a direct click.
            BtnCerrarPic3X.PerformClick()
            Exit Sub
        End If

        'Se ha requerido actualizar  los cambios en la BD
        Dim pSQL As String
        Dim pRowTrat As DataRow
        Dim pCmd As OleDb.OleDbCommand
        Dim i As Long
        Dim ii As Integer
        ' This check uses the form-level pAmbito, not the row's own ambito. It runs before any
        ' row is written, so RejectChanges leaves the table matching the database.
        For Each pRowTrat In pTratamientosNuevoOModificado.Rows
            ' Only rows that already have an id are checked. New rows are not validated here.
            If Not IsDBNull(pRowTrat.Item("id_tratamiento")) Then
                If pAmbito = "ZONA" And pRowTrat("superficies") = "" Then
                    MsgBox("Un tratatamiento de ZONA debe tener al menos una zona seleccionada", MsgBoxStyle.Critical)
                    ' RejectChanges discards every pending edit in the table, not just this row.
                    ' LLenarDGV then redraws the grid from the restored data.
                    pDtTratamientos.RejectChanges()
                    LLenarDGV()
                    Exit Sub
                End If
            End If
        Next
        ' GetChanges returns copies of the changed rows, in the table's order, so anything
        ' written back to the live table has to go through pFilasCambiadas, the live rows at
        ' the same index.
        Dim pFilasCambiadas As New System.Collections.Generic.List(Of DataRow)
        ' Walks the live table in its own order and collects every row not Unchanged, the same set
        ' that GetChanges copied.
        For Each pRowTrat In pDtTratamientos.Rows
            If pRowTrat.RowState <> DataRowState.Unchanged Then pFilasCambiadas.Add(pRowTrat)
        Next
        For Each pRowTrat In pTratamientosNuevoOModificado.Rows
            ' A null id means the row has never been saved, so it is inserted. Otherwise it is
            ' updated.
            If IsDBNull(pRowTrat.Item("id_tratamiento")) Then 'NUEVO

                'AVISO 02-02-2010
                'En   id_documento pongo 0  porque ahora los odontogramas no van ligados a un documento concreto
                '............................................................................................
                'AVISO 13.06-2010
                'A partir de ahora cuando es una fase cerrada el tratamiento se anota como FINALIZADO

                ii = 0
                If pRowTrat("fase") = 2 Then 'FInalizado
                    ii = 1
                End If
                ' OleDb binds each ? by position and ignores the parameter names. The AddWithValue
                ' calls must follow the column order cp, c_medico, fase, pieza, fecha,
                ' superficies, codigo. id_documento is a fixed 0 and observaciones a literal empty
                ' string.
                pSQL = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                pSQL &= "?,"
                pSQL &= "?,"
                pSQL &= "0,"
                pSQL &= "?,"
                pSQL &= "?,"
                pSQL &= "?,"
                pSQL &= "?,"
                pSQL &= "?,"
                pSQL &= "'')"
                pCmd = New OleDb.OleDbCommand(pSQL, pConexion)
                pCmd.Parameters.AddWithValue("@cp", pPaciente.CP)
                pCmd.Parameters.AddWithValue("@c_medico", c_medico)
                pCmd.Parameters.AddWithValue("@fase", pRowTrat("fase"))
                pCmd.Parameters.AddWithValue("@pieza", pRowTrat("pieza"))
                ' The "" prefix turns DBNull into an empty string, so these three parameters are
                ' never DBNull.
                pCmd.Parameters.AddWithValue("@fecha", "" & pRowTrat("fecha"))
                pCmd.Parameters.AddWithValue("@superficies", "" & pRowTrat("superficies"))
                pCmd.Parameters.AddWithValue("@codigo", "" & pRowTrat("codigo"))
                pCmd.ExecuteNonQuery()
                ' The new key is read back on the same connection. It is stored in the live row
                ' of this copy so that a later save sees a non-null id and issues an UPDATE
                ' rather than inserting again.
                pCmd = New OleDb.OleDbCommand("SELECT @@IDENTITY", pConexion)
                ' ExecuteScalar returns an Object. Storing it in a Long relies on implicit
                ' conversion.
                i = pCmd.ExecuteScalar()
                pFilasCambiadas(pTratamientosNuevoOModificado.Rows.IndexOf(pRowTrat)).Item("Id_tratamiento") = i
            Else

                ' Only the five listed columns change. cp, pieza and codigo keep their stored
                ' values.
                pSQL = "UPDATE O_tratamientos  SET "
                pSQL &= " c_medico=?,"
                pSQL &= " fase=?,"
                pSQL &= " fecha=?,"
                pSQL &= " superficies=?,"
                pSQL &= " observaciones=? "
                pSQL &= " WHERE id_tratamiento=?"
                pCmd = New OleDb.OleDbCommand(pSQL, pConexion)
                pCmd.Parameters.AddWithValue("@c_medico", pRowTrat("c_medico"))
                pCmd.Parameters.AddWithValue("@fase", pRowTrat("fase"))
                ' fecha is overwritten with the current local time as text in the current
                ' culture's format, not with the row's own fecha.
                pCmd.Parameters.AddWithValue("@fecha", Now.ToString)
                pCmd.Parameters.AddWithValue("@superficies", "" & pRowTrat("superficies"))
                pCmd.Parameters.AddWithValue("@observaciones", "" & pRowTrat("observaciones"))
                pCmd.Parameters.AddWithValue("@id_tratamiento", pRowTrat("id_tratamiento"))
                pCmd.ExecuteNonQuery()
            End If
        Next
        ' Marks every row Unchanged, so the next GetChanges returns Nothing until new edits are
        ' made. An exception from any command leaves before this point, so the table keeps all its
        ' pending changes, including those of rows already written.
        pDtTratamientos.AcceptChanges()
        LLenarDGV()
        ' Hides the enlarged panel and copies its picture into pDiente1X, stretched to fit.
        PanDiente3X.Visible = False
        pDiente1X.SizeMode = PictureBoxSizeMode.StretchImage
        pDiente1X.Image = PicD3X.Image
    End Sub

    Private Sub botonSubGrupo_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

End Class
