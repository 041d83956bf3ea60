Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puntos de un área ("x,y;x,y;…", campos area1..area11). Las áreas están dibujadas para una
    ''' pieza inferior (corona arriba, raíces abajo); en las superiores se reflejan en vertical.
    ''' </summary>
    Private Function PuntosArea(ByVal Coordenadas As String, ByVal Superior As Boolean) As Point()
        Dim puntos As New List(Of Point)
        For Each par As String In Split(Coordenadas, ";")
            Dim xy() As String = Split(par, ",")
            If xy.Length = 2 Then
                Dim y As Integer = CInt(xy(1))
                If Superior Then y = PicD3X.Height - 1 - y
                puntos.Add(New Point(CInt(xy(0)), y))
            End If
        Next
        Return puntos.ToArray
    End Function

    ''' <summary>
    ''' Contorno del área 1-11 de la pieza sobre pBM, o de la pieza entera con el área 0 (corona y
    ''' sus raíces). Modo 1 (ausente, implante) dibuja la pieza en gris claro. Devuelve la imagen.
    ''' </summary>
    Private Function DibujarContornoArea(ByVal NumPieza As Integer, ByVal Modo As Integer, ByVal Area As Integer) As Image
        Dim areas As New List(Of Integer)
        If Area = 0 Then
            areas.AddRange(New Integer() {1, 2, 3, 4, 5})
            Select Case NumeroRaicesPieza(NumPieza)
                Case 1 : areas.Add(6)
                Case 2 : areas.AddRange(New Integer() {7, 8})
                Case 3 : areas.AddRange(New Integer() {9, 10, 11})
            End Select
        Else
            areas.Add(Area)
        End If
        Dim lapiz As New Pen(If(Modo = 1, Color.LightGray, Color.Black), 2)
        For Each n As Integer In areas
            Dim coordenadas As String = obtenerCoordenadasArea(n)
            If coordenadas <> "" Then pG.DrawPolygon(lapiz, PuntosArea(coordenadas, EsPiezaSuperior(NumPieza)))
        Next
        PicD3X.Image = pBM
        Return pBM
    End Function

    ''' <summary>True si el punto (en PicD3X) cae dentro del polígono del área.</summary>
    Private Function EstaPuntoDentroArea(ByVal Punto As Point, ByVal Area As String, ByVal Superior As Boolean) As Boolean
        Using trazo As New Drawing2D.GraphicsPath
            trazo.AddPolygon(PuntosArea(Area, Superior))
            Return trazo.IsVisible(Punto)
        End Using
    End Function

    ''' <summary>Rellena con el color el polígono de un área de la pieza.</summary>
    Private Sub RellenarAreaColor(ByVal NumPieza As Integer, ByVal Coordenadas As String, ByVal ColorRelleno As Color)
        If "" & Coordenadas = "" Then Exit Sub
        Using relleno As New SolidBrush(ColorRelleno)
            pG.FillPolygon(relleno, PuntosArea(Coordenadas, EsPiezaSuperior(NumPieza)))
        End Using
        PicD3X.Image = pBM
    End Sub

    Private Sub T_Amputacion(ByVal NumeroPieza As Integer, ByVal NumArea As Integer, ByVal fase As Integer)
        T_ImagenRaiz(NumeroPieza, NumArea, fase, "_amputacion")
    End Sub

    Private Sub T_Hemiseccion(ByVal NumeroPieza As Integer, ByVal NumArea As Integer, ByVal fase As Integer)
        T_ImagenRaiz(NumeroPieza, NumArea, fase, "_hemiseccion")
    End Sub

    ''' <summary>
    ''' Tratamientos de raíz (áreas 6-11) dibujados con su imagen &lt;nombre&gt;&lt;fase&gt;.png en el
    ''' mismo sitio que T_Post y T_Endodoncia; la fase 5 borra.
    ''' </summary>
    Private Sub T_ImagenRaiz(ByVal NumeroPieza As Integer, ByVal NumArea As Integer, ByVal fase As Integer, ByVal Nombre As String)
        If NumArea < 6 Then Exit Sub
        If fase < 1 Or fase > 5 Then
            LabMsg.Text = "Fase no contemplada: " & fase
            Exit Sub
        End If
        Dim im As Bitmap
        Try
            im = CargarBitmap(pRutaImagenesOdontograma & Nombre & fase & ".png")
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try
        Dim superior As Boolean = EsPiezaSuperior(NumeroPieza)
        Select Case NumArea
            Case 6
                If superior Then
                    pG.DrawImage(im, New Point(59, 25))
                Else
                    RotarYLiberar(im, 180)
                    pG.DrawImage(im, New Point(59, pBM.Height - 1 - 25 - im.Height))
                End If
            Case 7, 8
                Dim x As Integer = If(NumArea = 7, 23, 94)
                Dim giro As Single = If(NumArea = 7, -8, 8)
                If superior Then
                    RotarYLiberar(im, giro)
                    pG.DrawImage(im, New Point(x, 38))
                Else
                    RotarYLiberar(im, -giro)
                    RotarYLiberar(im, 180)
                    pG.DrawImage(im, New Point(x, pBM.Height - 1 - 38 - im.Height))
                End If
            Case 9
                RotarYLiberar(im, -7.3)
                pG.DrawImage(im, New Point(14, 40))
            Case 10
                pG.DrawImage(im, New Point(57, 25))
            Case 11
                RotarYLiberar(im, 7.3)
                pG.DrawImage(im, New Point(103, 40))
        End Select
        im.Dispose()
        DibujarContornoArea(NumeroPieza, 0, NumArea)
        PicD3X.Image = pBM
    End Sub

    ''' <summary>
    ''' "Ausente" e "Implante" del menú de la pieza: anotan en ella, en la fase actual, el tratamiento
    ''' del catálogo que se dibuja con esa imagen (ausente.png, implante.png; modo 1), como uno de PIEZA.
    ''' </summary>
    Private Sub AusenteImplante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AusenteToolStripMenuItem.Click, ImplanteToolStripMenuItem.Click
        Dim imagen As String = If(sender Is AusenteToolStripMenuItem, "ausente.png", "implante.png")
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM o_tratamientos_subgrupos WHERE c_imagen=?", pConexion)
        da.SelectCommand.Parameters.AddWithValue("@c_imagen", imagen)
        da.Fill(dt)
        If dt.Rows.Count = 0 Then
            MsgBox("No hay en el catálogo ningún tratamiento con la imagen " & imagen, MsgBoxStyle.Critical)
            Exit Sub
        End If
        pDrTrataSel = dt.Rows(0)
        LabTratamientoBis.Text = (dt.Rows(0)("subgrupo") & " - " & dt.Rows(0)("c_subgrupo")).ToString.ToUpper
        _TratamientoPIEZA()
    End Sub

End Class
