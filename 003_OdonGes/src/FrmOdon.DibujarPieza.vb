' Partial Public Class FrmOdon draws the treatment marks of one tooth piece and can show the
' result in the matching small tooth picture on the odontogram. DibujarTratamientoPieza draws the
' base contour, reads every row of pDtTratamientos for the piece, and picks a T_ routine from the
' row's lowercased c_imagen value. For surface-based treatments it splits the row's "superficies"
' text on ";" and turns each area number into coordinate text through obtenerCoordenadasArea,
' which reads the area1 to area11 fields. After all rows it can hand PicD3X.Image to the picDiente
' control found in PicO or PicOinfantil. LimpiarDiente3X rebuilds the pBM bitmap and pG graphics
' sized to PicD3X, and EsPiezaSuperior sorts piece numbers into two groups.
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws every treatment row of one piece. NumPieza selects both the rows and the target
    ''' picture box. When MostrarResultadoEnDiente1X is True, the image held by PicD3X is then shown
    ''' in that piece's picDiente control.
    ''' </summary>
    Private Sub DibujarTratamientoPieza(ByVal NumPieza As Integer, ByVal MostrarResultadoEnDiente1X As Boolean)
        ' A piece number of 0 means no piece, so nothing is drawn or shown.
        If NumPieza = 0 Then
            Exit Sub
        End If
        ' The contour is drawn with 0 for the area argument before any row is read. It is
        ' therefore drawn even for a piece with no treatment rows.
        DibujarContornoArea(NumPieza, 0, 0)
        Dim drT() As DataRow
        ' DataTable.Select builds a filter such as "pieza=18" and returns the matching rows in
        ' table order. With no match the array is empty and the loop body never runs.
        drT = pDtTratamientos.Select("pieza=" & NumPieza)
        For i = 0 To drT.Length - 1
            ' Rows whose c_imagen is null are skipped whole, so their fase and superficies columns
            ' are never read.
            If Not IsDBNull(drT(i)("c_imagen")) Then
                Dim fase As Integer
                Dim tipo As String

                ' fase is converted implicitly from the column value. It must hold something
                ' convertible to Integer, because a null value fails the conversion.
                fase = drT(i)("fase")
                ' Lowercasing makes every comparison below case-insensitive, so "Corona.PNG" in
                ' the data still matches "corona.png".
                tipo = drT(i)("c_imagen").ToString.ToLower

                ' "sin_imagen" is the only value without a ".png" ending. It must be stored
                ' exactly that way to reach T_sinImagen.
                If tipo = "sin_imagen" Then '- Caso Nuevo
                    T_sinImagen(NumPieza, fase)
                ElseIf tipo = "implantebis.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "implantebis")
                ElseIf tipo = "perdida.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "perdida")
                ElseIf tipo = "dina.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "dina")
                ElseIf tipo = "circulo_hueco.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "circulo_hueco")
                ElseIf tipo = "estrella.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "estrella")
                ElseIf tipo = "at2.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "at2")
                ElseIf tipo = "at3.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "at3")
                ElseIf tipo = "at4.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "at4")
                ElseIf tipo = "bari.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "bari")
                ElseIf tipo = "oseo.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "oseo")
                ElseIf tipo = "oseo_bis.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "oseo_bis")
                ElseIf tipo = "limpieza.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "limpieza")
                ElseIf tipo = "protesis_ambas.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "protesis_ambas")
                ElseIf tipo = "protesis_sup.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "protesis_sup")
                ElseIf tipo = "protesis_inf.png" Then
                    T_Pieza_Imagen_Reflejada(fase, NumPieza, "protesis_inf")
                    '------------------------------------------------------------------
                    'Pieza Completas
                    '------------------------------------------------------------------
                ElseIf tipo = "incluida.png" Then
                    ' From here on the routines take the piece first and fase second, except the
                    ' implant, post, crown and circle routines further down, which take fase
                    ' first. Keep each call's order when adding a branch.
                    T_Incluida(NumPieza, fase)
                Else
                    If tipo = "mantenedor.png" Then
                        T_Mantenedor(NumPieza, fase)
                    Else
                        If tipo = "impactada.png" Then
                            T_Impactada(NumPieza, fase)
                        Else
                            If tipo = "contrapuesta.png" Then
                                T_Contrapuesta(NumPieza, fase)
                            Else
                                If tipo = "reconstruccionm.png" Then
                                    T_ReconstruccionM(NumPieza, fase)
                                Else
                                    If tipo = "decoloracion.png" Then
                                        ' T_Decoloracion and T_Ausente receive no fase, so that
                                        ' value has no effect for those rows.
                                        T_Decoloracion(NumPieza)
                                    Else
                                        If tipo = "sensibilidad.png" Then
                                            T_Sensibilidad(NumPieza, fase)
                                        Else
                                            If tipo = "malposicionada.png" Then
                                                T_Malposicionada(NumPieza, fase)
                                            Else
                                                If tipo = "sellado.png" Then
                                                    T_Sellado(NumPieza, fase)
                                                Else
                                                    If tipo = "pulpotomia.png" Then
                                                        T_Pulpotomia(NumPieza, fase)
                                                    Else
                                                        If tipo = "ausente.png" Then
                                                            T_Ausente(NumPieza)
                                                        Else
                                                            If tipo = "implante.png" Then
                                                                ' T_Impante through T_Circulo take fase first and
                                                                ' the piece number second, unlike the branches just
                                                                ' above.
                                                                T_Impante(fase, NumPieza)
                                                            Else
                                                                If tipo = "perno.png" Then
                                                                    T_Perno(fase, NumPieza)
                                                                Else
                                                                    If tipo = "pernodoble.png" Then
                                                                        T_PernoDoble(fase, NumPieza)
                                                                    Else
                                                                        If tipo = "coronastandar.png" Then
                                                                            T_CoronaStandar(fase, NumPieza)
                                                                        Else
                                                                            If tipo = "corona.png" Then
                                                                                T_Corona(fase, NumPieza)
                                                                            Else
                                                                                If tipo = "circulo.png" Then
                                                                                    T_Circulo(fase, NumPieza)
                                                                                Else
                                                                                    If tipo = "amputacion.png" Then
                                                                                        ' For an amputation, each surface entry must be
                                                                                        ' numeric, greater than 5, and map to non-empty
                                                                                        ' coordinates. For example, "3;7;x" skips 3 (not
                                                                                        ' above 5) and skips "x" (not numeric). It draws
                                                                                        ' area 7 only if area7 is non-empty.
                                                                                        Dim Superficies() As String
                                                                                        ' A trailing ";" in superficies yields an empty last
                                                                                        ' element. IsNumeric rejects it here, and
                                                                                        ' obtenerCoordenadasArea rejects it in the branches
                                                                                        ' without that test.
                                                                                        Superficies = Split(drT(i)("superficies"), ";")
                                                                                        For k As Integer = 0 To Superficies.Length - 1
                                                                                            If IsNumeric(Superficies(k)) Then
                                                                                                ' The string is compared with 5 through implicit
                                                                                                ' numeric conversion. This only runs after IsNumeric
                                                                                                ' has passed, so the conversion has a number to work
                                                                                                ' on.
                                                                                                If Superficies(k) > 5 Then
                                                                                                    Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                    If Coordenadas <> "" Then
                                                                                                        Dim area = Superficies(k)
                                                                                                        ' The outline of the chosen area is drawn first,
                                                                                                        ' then the amputation mark for that same area.
                                                                                                        DibujarContornoArea(NumPieza, 0, area)
                                                                                                        T_Amputacion(NumPieza, area, fase)
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        Next
                                                                                    Else
                                                                                        ' Hemisection uses the same filter as amputation: a
                                                                                        ' numeric area above 5 with known coordinates,
                                                                                        ' outlined first and then marked.
                                                                                        If tipo = "hemiseccion.png" Then
                                                                                            Dim Superficies() As String
                                                                                            Superficies = Split(drT(i)("superficies"), ";")
                                                                                            For k As Integer = 0 To Superficies.Length - 1
                                                                                                If IsNumeric(Superficies(k)) Then
                                                                                                    If Superficies(k) > 5 Then
                                                                                                        Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                        If Coordenadas <> "" Then
                                                                                                            Dim area = Superficies(k)
                                                                                                            DibujarContornoArea(NumPieza, 0, area)
                                                                                                            T_Hemiseccion(NumPieza, area, fase)
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            Next
                                                                                        Else


                                                                                            ' Apicectomy has no "above 5" test, so any area from
                                                                                            ' 1 to 11 with non-empty coordinates is used. The
                                                                                            ' row's own pieza column is used, which equals
                                                                                            ' NumPieza because the rows were selected on it.
                                                                                            If tipo = "apicectomia.png" Then
                                                                                                Dim Superficies() As String
                                                                                                Superficies = Split(drT(i)("superficies"), ";")
                                                                                                For k As Integer = 0 To Superficies.Length - 1
                                                                                                    Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                    If Coordenadas <> "" Then
                                                                                                        DibujarContornoArea(drT(i)("pieza"), 0, Superficies(k))
                                                                                                        T_Apicetomia(drT(i)("pieza"), Superficies(k), fase)
                                                                                                    End If
                                                                                                Next
                                                                                            Else
                                                                                                ' Caries, filling and amalgam share one path: each
                                                                                                ' valid area is filled with the colour for its fase.
                                                                                                ' The outline is drawn after the fill, so it lies on
                                                                                                ' top of the filled area.
                                                                                                If tipo = "caries.png" OrElse tipo = "empaste.png" OrElse tipo = "amalgama.png" Then
                                                                                                    Dim Superficies() As String
                                                                                                    Superficies = Split(drT(i)("superficies"), ";")
                                                                                                    For k As Integer = 0 To Superficies.Length - 1
                                                                                                        Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                        If Coordenadas <> "" Then
                                                                                                            RellenarAreaColor(drT(i)("pieza"), Coordenadas, ColorFase(fase))
                                                                                                            DibujarContornoArea(drT(i)("pieza"), 0, Superficies(k))
                                                                                                        End If
                                                                                                    Next
                                                                                                Else
                                                                                                    ' Post marks skip the contour call and the "above 5"
                                                                                                    ' test. Any area with coordinates is passed straight
                                                                                                    ' to T_Post.
                                                                                                    If tipo = "post.png" Then
                                                                                                        Dim Superficies() As String
                                                                                                        Superficies = Split(drT(i)("superficies"), ";")
                                                                                                        For k As Integer = 0 To Superficies.Length - 1
                                                                                                            Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                            If Coordenadas <> "" Then
                                                                                                                T_Post(NumPieza, Superficies(k), fase)
                                                                                                            End If
                                                                                                        Next
                                                                                                    Else
                                                                                                        ' Endodontics works like post. A tipo that matches
                                                                                                        ' none of the branches falls through and draws
                                                                                                        ' nothing for that row.
                                                                                                        If tipo = "endodoncia.png" Then
                                                                                                            Dim Superficies() As String
                                                                                                            Superficies = Split(drT(i)("superficies"), ";")
                                                                                                            For k As Integer = 0 To Superficies.Length - 1
                                                                                                                Dim Coordenadas = obtenerCoordenadasArea(Superficies(k))
                                                                                                                If Coordenadas <> "" Then
                                                                                                                    T_Endodoncia(NumPieza, Superficies(k), fase)
                                                                                                                End If
                                                                                                            Next
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If
        Next
        ' Runs once after every row has been processed, not once per row.
        If MostrarResultadoEnDiente1X Then
            ' Piece numbers above 50 are looked up in PicOinfantil, and all others in PicO. For
            ' example, piece 55 looks for "picDiente55" in PicOinfantil, while piece 21 looks for
            ' "picDiente21" in PicO.
            If NumPieza > 50 Then '- los dientes superior en niños no pinto la fase, ya me pinta la imamgen de pic1d1x
                Dim picDIENTE As PictureBox
                picDIENTE = PicOinfantil.Controls("picDiente" & NumPieza)
                If Not IsNothing(picDIENTE) Then
                    ' StretchImage scales PicD3X's image to fit the smaller picture box. The box
                    ' is given the same Image object that PicD3X holds.
                    picDIENTE.SizeMode = PictureBoxSizeMode.StretchImage
                    picDIENTE.Image = PicD3X.Image
                Else
                    ' When no control with that name exists in the container, the user gets a beep
                    ' and a message instead of an exception.
                    Beep()
                    MsgBox("¿la imagen pic1D1x?")
                End If
            Else
                ' Same display step as above, but the control is searched for in PicO.
                Dim picDIENTE As PictureBox
                picDIENTE = PicO.Controls("picDiente" & NumPieza)
                If Not IsNothing(picDIENTE) Then
                    picDIENTE.SizeMode = PictureBoxSizeMode.StretchImage
                    picDIENTE.Image = PicD3X.Image
                Else
                    Beep()
                    MsgBox("¿la imagen pic1D1x?")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns an area number held as text into the matching coordinate text from the fields area1 to
    ''' area11. Callers treat an empty return as "no such area" and skip drawing.
    ''' </summary>
    Private Function obtenerCoordenadasArea(ByVal numArea As String) As String
        ' Non-numeric input, including the empty element left by a trailing ";", returns "" before
        ' Val is reached.
        If Not IsNumeric(numArea) Then Return ""
        ' Val converts the checked text to a Double, so "7" becomes 7 and is matched exactly
        ' below.
        Dim datoArea As Double = Val(numArea)
        If datoArea = 1 Then
            Return area1
        ElseIf datoArea = 2 Then
            Return area2
        ElseIf datoArea = 3 Then
            Return area3
        ElseIf datoArea = 4 Then
            Return area4
        ElseIf datoArea = 5 Then
            Return area5
        ElseIf datoArea = 6 Then
            Return area6
        ElseIf datoArea = 7 Then
            Return area7
        ElseIf datoArea = 8 Then
            Return area8
        ElseIf datoArea = 9 Then
            Return area9
        ElseIf datoArea = 10 Then
            Return area10
        ElseIf datoArea = 11 Then
            Return area11
        End If
        ' Any value outside the whole numbers 1 to 11 ends here. For example, 0, 12 or 2.5 all
        ' return "".
        Return ""
    End Function

    Private Sub PicD3X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicD3X.Click

    End Sub

    ''' <summary>
    ''' Resets the drawing surface for the large tooth view. It clears PicD3X's image, then creates
    ''' a new pBM bitmap the size of PicD3X and a new pG drawn on it. Each call replaces the
    ''' previous pBM and pG.
    ''' </summary>
    Private Sub LimpiarDiente3X()
        PicD3X.Image = Nothing
        pBM = New Bitmap(PicD3X.Width, PicD3X.Height)
        pG = Graphics.FromImage(pBM)
        ' Filling the whole bitmap with white gives later drawing an opaque background, not a
        ' transparent one.
        pG.FillRectangle(Brushes.White, 0, 0, PicD3X.Width, PicD3X.Height) 'Clear background
        ' Antialiasing is set after the fill, so it affects only the drawing done later through
        ' pG.
        pG.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
    End Sub

    ''' <summary>
    ''' Returns 1 for pieces below 30 and for 50 to 69, and 0 for 30 to 49 and for 70 and above. For
    ''' example, 14 gives 1, 36 gives 0, 52 gives 1 and 75 gives 0. The result is an Integer, not a
    ''' Boolean.
    ''' </summary>
    Private Function EsPiezaSuperior(ByVal NumeroPieza As Integer) As Integer
        If NumeroPieza < 50 Then
            If NumeroPieza < 30 Then
                Return 1
            End If
            Return 0
        End If
        If NumeroPieza < 70 Then
            Return 1
        End If
        Return 0
    End Function

End Class
