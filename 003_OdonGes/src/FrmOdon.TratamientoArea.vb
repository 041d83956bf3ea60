' Handles the enlarged single-tooth panel, where the user picks a treatment and then clicks a
' crown area or root. The mouse-down handler finds which numbered area holds the click. It passes
' that area and the current phase to AñadirTratamiento_a_la_DataTable, which adds, duplicates or
' toggles rows in pDtTratamientos, then the tooth is redrawn. State shared across the methods
' lives in form fields: pDrTrataSel, colorClick, pCoordenadasAreaStr, the pBM bitmap and its pG
' graphics. The T_ routines overlay a per-phase image onto pBM and show it in PicD3X.
Imports System.Data.SqlClient

Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the selected treatment (pDrTrataSel) for tooth NumPieza in pDtTratamientos. Returns
    ''' False only when a zone treatment has no area or none of its rows is in the current phase.
    ''' Every other path returns True, including an undefined ambito.
    ''' </summary>
    Private Function AñadirTratamiento_a_la_DataTable(ByVal NumPieza As Integer, ByVal numArea As Integer, ByVal fase As Integer) As Boolean
        ' pZona collects surface codes for "superficies", each code two digits followed by ";".
        Dim pZona As String = ""
        ' Set only when a zone toggle removes a code that was already present; it gates the root
        ' image calls at the end.
        Dim pBorrado As Boolean = False

        If Not IsNothing(pDrTrataSel) Then
            Dim pAmbito As Object = "" & pDrTrataSel("ambito")
            If (pAmbito = "BOCA" Or pAmbito = "CUAD" Or pAmbito = "PIEZA") Then
                pZona = ""
            ElseIf pAmbito = "ZONA" Then
                ' Zone codes are always two digits: numArea 3 gives "03;" and numArea 12 gives
                ' "12;". numArea 0 means no area was hit, which leaves pZona empty and is refused
                ' below.
                If numArea.ToString.Length = 1 Then
                    If numArea = 0 Then
                        pZona = ""
                    Else
                        pZona = "0" & numArea.ToString & ";"
                    End If
                Else
                    pZona = numArea.ToString & ";"
                End If
                If pZona = "" Then
                    MsgBoxConLabel("Hay que hacer click en la zona del diente", PanDiente3X.Left, PanDiente3X.Top)
                    Return False
                End If
            ElseIf pAmbito = "1 RAIZ" Then
                pZona = "06;"
            ElseIf pAmbito = "2 RAIZ" Then
                pZona = "07;08;"
            ElseIf pAmbito = "3 RAIZ" Then
                pZona = "09;10;11;"
            Else
                ' Execution continues after this message, so the row is still written, with empty
                ' superficies.
                MsgBox("No se ha definido el ámbito del tratamiento", MsgBoxStyle.Critical)
            End If

            Dim pRowSelectTrata() As DataRow
            ' Rows are matched by tooth and treatment code only, not by phase, and the branches
            ' below look only at the first match, except the zone branch, which uses the match
            ' in the current phase.
            pRowSelectTrata = pDtTratamientos.Select("pieza=" & NumPieza & " AND codigo='" & pDrTrataSel("c_subgrupo") & "'")
            ' The first occurrence of this code on the tooth always gets a new row stamped with
            ' patient CP, doctor, current time and id_documento 0, whatever its ambito.
            If pRowSelectTrata.Length = 0 Then
                pDtTratamientos.Rows.Add()
                Dim pRegActual As Integer = pDtTratamientos.Rows.Count - 1
                pDtTratamientos.Rows(pRegActual)("ambito") = pDrTrataSel("ambito")
                pDtTratamientos.Rows(pRegActual)("cp") = pPaciente.CP
                pDtTratamientos.Rows(pRegActual)("fase") = fase
                pDtTratamientos.Rows(pRegActual)("pieza") = NumPieza
                pDtTratamientos.Rows(pRegActual)("fecha") = Now.ToString
                pDtTratamientos.Rows(pRegActual)("superficies") = pZona
                pDtTratamientos.Rows(pRegActual)("c_medico") = c_medico
                pDtTratamientos.Rows(pRegActual)("id_documento") = 0

                pDtTratamientos.Rows(pRegActual)("c_imagen") = pDrTrataSel("c_imagen")
                pDtTratamientos.Rows(pRegActual)("subgrupo") = pDrTrataSel("subgrupo")
                pDtTratamientos.Rows(pRegActual)("codigo") = pDrTrataSel("c_subgrupo")
                pDtTratamientos.Rows(pRegActual)("observaciones") = ""

            ElseIf pRowSelectTrata(0)("fase") = 1 And fase <> 1 And pRowSelectTrata.Length = 1 Then
                ' el tratamiento ya estaba en fase 1 , ahora se añade otro en la fase actual,por ejemplo fase 2
                pDtTratamientos.Rows.Add()
                Dim pRegActual As Integer = pDtTratamientos.Rows.Count - 1
                pDtTratamientos.Rows(pRegActual)("ambito") = pDrTrataSel("ambito")
                pDtTratamientos.Rows(pRegActual)("cp") = pPaciente.CP
                pDtTratamientos.Rows(pRegActual)("fase") = fase
                pDtTratamientos.Rows(pRegActual)("pieza") = NumPieza
                pDtTratamientos.Rows(pRegActual)("fecha") = Now.ToString
                pDtTratamientos.Rows(pRegActual)("superficies") = pZona
                pDtTratamientos.Rows(pRegActual)("c_medico") = c_medico
                pDtTratamientos.Rows(pRegActual)("id_documento") = 0
                pDtTratamientos.Rows(pRegActual)("c_imagen") = pDrTrataSel("c_imagen")
                pDtTratamientos.Rows(pRegActual)("subgrupo") = pDrTrataSel("subgrupo")
                pDtTratamientos.Rows(pRegActual)("codigo") = pDrTrataSel("c_subgrupo")
                pDtTratamientos.Rows(pRegActual)("observaciones") = ""

            ElseIf "" & pDrTrataSel("ambito") = "ZONA" Then
                ' A zone treatment is toggled inside its existing row, and only when one of its
                ' rows has the current phase. Otherwise nothing changes and False is returned.
                Dim pRowFase As DataRow = pRowSelectTrata(0)
                ' When several rows match, the last one in the current phase wins. If none is in
                ' this phase, pRowFase stays on the first match and the check below refuses it.
                For Each pRowTmp As DataRow In pRowSelectTrata
                    If pRowTmp("fase") = fase Then pRowFase = pRowTmp
                Next
                If pRowFase("fase") = fase Then
                    ' InStr matches the code as a substring, and Replace removes every occurrence.
                    ' Example: "01;03;" with pZona "03;" becomes "01;" and sets pBorrado. With
                    ' pZona "05;" it becomes "01;03;05;".
                    If InStr(pRowFase("superficies"), pZona) > 0 Then
                        ' la oclusal ya existía. Probablemente se quiera borrar
                        pRowFase("superficies") = pRowFase("superficies").ToString.Replace(pZona, "")
                        pBorrado = True
                    Else
                        pRowFase("superficies") = pRowFase("superficies") & pZona
                    End If
                    pZona = pRowFase("superficies")
                Else
                    MsgBox("A nivel de area solo puede trabajar con la misma fase", MsgBoxStyle.Critical)
                    Return False
                End If
            ElseIf pDrTrataSel("ambito") = "BOCA" Then
                pDtTratamientos.Rows.Add()
                Dim pRegActual As Integer = pDtTratamientos.Rows.Count - 1
                pDtTratamientos.Rows(pRegActual)("ambito") = pDrTrataSel("ambito")
                pDtTratamientos.Rows(pRegActual)("cp") = pPaciente.CP
                pDtTratamientos.Rows(pRegActual)("fase") = fase
                pDtTratamientos.Rows(pRegActual)("pieza") = NumPieza
                pDtTratamientos.Rows(pRegActual)("fecha") = Now.ToString
                pDtTratamientos.Rows(pRegActual)("superficies") = pZona
                pDtTratamientos.Rows(pRegActual)("c_medico") = c_medico
                pDtTratamientos.Rows(pRegActual)("id_documento") = 0
                pDtTratamientos.Rows(pRegActual)("c_imagen") = pDrTrataSel("c_imagen")
                pDtTratamientos.Rows(pRegActual)("subgrupo") = pDrTrataSel("subgrupo")
                pDtTratamientos.Rows(pRegActual)("codigo") = pDrTrataSel("c_subgrupo")
                pDtTratamientos.Rows(pRegActual)("observaciones") = ""

            End If
        Else
            ' With no selected treatment, the user only gets a notice if the tooth already has
            ' rows. Nothing is written.
            Dim pRowSelectPieza() As DataRow
            pRowSelectPieza = pDtTratamientos.Select("pieza=" & NumPieza)
            If pRowSelectPieza.Length > 0 Then MsgBox("que haceer?", MsgBoxStyle.OkOnly)
        End If

        ' For filled-area images, colorClick equal to the phase colour means the click hit an
        ' already painted area, so that area is repainted white and its outline redrawn. The other
        ' listed images call their routine with the fixed argument 5, and only when this call
        ' removed a zone code.
        Select Case "" & pDrTrataSel("c_imagen").ToString.ToLower
            Case "caries.png", "amalgama.png", "empaste.png"
                If colorClick = ColorFase(fase) Then
                    RellenarAreaColor(NumPieza, pCoordenadasAreaStr, Color.White)
                    DibujarContornoArea(NumPieza, 0, numArea)
                End If
            Case "amputacion.png"
                If pBorrado Then T_Amputacion(NumPieza, numArea, 5)
            Case "hemiseccion.png"
                If pBorrado Then T_Hemiseccion(NumPieza, numArea, 5)
            Case "apicectomia.png"
                If pBorrado Then T_Apicetomia(NumPieza, numArea, 5)
            Case "post.png"
                If pBorrado Then T_Post(NumPieza, numArea, 5)
            Case "endodoncia.png"
                If pBorrado Then T_Endodoncia(NumPieza, numArea, 5)
        End Select

        Return True
    End Function

#Region "Diente Odontograma"

    Private Sub PicD3X_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles PicD3X.Layout

    End Sub

    ''' <summary>
    ''' Entry point for clicks on the enlarged tooth. It needs both a selected treatment and text in
    ''' LabTratamientoBis; otherwise it only shows a hint.
    ''' </summary>
    Private Sub PicD3X_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicD3X.MouseDown
        If IsNothing(pDrTrataSel) Then
            MsgBoxConLabel("Selecciona el tratamiento en la parte superior", PanDiente3X.Left, PanDiente3X.Top)
            Exit Sub
        End If
        If LabTratamientoBis.Text = "" Then
            Beep()
            LabMsg.Text = "Seleccionar tratamiento" & vbCrLf & "en la parte superior"
            LabMsg.TextAlign = ContentAlignment.MiddleCenter
            ' The hint sits 16 pixels right of the click, in PanDiente3X coordinates, and moves to
            ' the left of the click if it would pass PicO's right edge. Timer2Sgs clears it later.
            LabMsg.Top = PanDiente3X.Top + e.Y
            LabMsg.Left = PanDiente3X.Left + e.X + 16
            If (LabMsg.Left + LabMsg.Width) > PicO.Width Then
                LabMsg.Left = PanDiente3X.Left + e.X - LabMsg.Width
            End If
            LabMsg.BringToFront()
            Timer2Sgs.Enabled = True

            Exit Sub
        End If
        Dim pClick_en_la_porcion_de_la_raiz As Short

        ' el color click se utiliza para borrar por si acaso hay click en el contorno
        colorClick = pBM.GetPixel(e.X, e.Y)
        LabMsg.Text = ""
        ' Crown areas 1 to 5 are tested in order and the first one containing the point wins.
        ' pCoordenadasAreaStr keeps that area so AñadirTratamiento_a_la_DataTable can repaint it
        ' white.
        Dim pPiezaSup As Boolean = EsPiezaSuperior(pDiente1X.Tag)
        If EstaPuntoDentroArea(New Point(e.X, e.Y), area1, pPiezaSup) Then
            pClick_en_la_porcion_de_la_raiz = 1
            pCoordenadasAreaStr = area1
        ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area2, pPiezaSup) Then
            pClick_en_la_porcion_de_la_raiz = 2
            pCoordenadasAreaStr = area2
        ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area3, pPiezaSup) Then
            pClick_en_la_porcion_de_la_raiz = 3
            pCoordenadasAreaStr = area3
        ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area4, pPiezaSup) Then
            pClick_en_la_porcion_de_la_raiz = 4
            pCoordenadasAreaStr = area4
        ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area5, pPiezaSup) Then
            pClick_en_la_porcion_de_la_raiz = 5
            pCoordenadasAreaStr = area5

        Else
            ' Only the root areas for this tooth's root count are tested. A count outside 1 to 3
            ' matches no case, so the area stays 0 and the call below runs without one, which a
            ' ZONA treatment refuses.
            Select Case NumeroRaicesPieza(pDiente1X.Tag) - 1
                Case 0
                    If EstaPuntoDentroArea(New Point(e.X, e.Y), area6, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 6
                        pCoordenadasAreaStr = area6
                    Else
                        Beep()
                        LabMsg.Text = "Click fuera de aréa"
                        Exit Sub

                    End If
                Case 1
                    If EstaPuntoDentroArea(New Point(e.X, e.Y), area7, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 7
                        pCoordenadasAreaStr = area7
                    ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area8, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 8
                        pCoordenadasAreaStr = area8
                    Else
                        Beep()
                        LabMsg.Text = "Click fuera de aréa"
                        Exit Sub
                    End If
                Case 2
                    If EstaPuntoDentroArea(New Point(e.X, e.Y), area9, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 9
                        pCoordenadasAreaStr = area9
                    ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area10, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 10
                        pCoordenadasAreaStr = area10
                    ElseIf EstaPuntoDentroArea(New Point(e.X, e.Y), area11, pPiezaSup) Then
                        pClick_en_la_porcion_de_la_raiz = 11
                        pCoordenadasAreaStr = area11
                    Else
                        Beep()
                        LabMsg.Text = "Click fuera de aréa"
                        Exit Sub
                    End If
            End Select
        End If


        ' The result is ignored, so the tooth is redrawn even when the treatment was refused.
        Call AñadirTratamiento_a_la_DataTable(pDiente1X.Tag, pClick_en_la_porcion_de_la_raiz, pFase)
        Call DibujarTratamientoPieza(pDiente1X.Tag, False)

    End Sub

    Private Sub BtnCerrarPic3X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarPic3X.Click
        ' RejectChanges undoes every change to the whole table since its last AcceptChanges, not
        ' only the rows added in this panel.
        pDtTratamientos.RejectChanges()
        PanDiente3X.Visible = False
    End Sub

    Private Sub LabMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMsg.Click
        LabMsg.Text = ""
    End Sub
#End Region
    ''' <summary>
    ''' Scrolls the subgroup panel by one button height per wheel event. Example: with
    ''' AltoBotonSubgrupo 30 and Top -60, scrolling forward gives -30, and Top never goes past
    ''' PanGrupos.Height.
    ''' </summary>
    Private Sub FrmOdon_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If PanSubGrupos.Visible Then
            If e.Delta > 0 Then
                PanSubGrupos.Top = PanSubGrupos.Top + AltoBotonSubgrupo
                If PanSubGrupos.Top > PanGrupos.Height Then PanSubGrupos.Top = PanGrupos.Height
            Else
                ' A backward step is undone when it would lift the panel's bottom edge above the
                ' client height minus PanGrupos.Height.
                PanSubGrupos.Top = PanSubGrupos.Top - AltoBotonSubgrupo
                If PanSubGrupos.Top + PanSubGrupos.Height < Me.ClientRectangle.Height - PanGrupos.Height Then
                    PanSubGrupos.Top = PanSubGrupos.Top + AltoBotonSubgrupo
                End If
            End If
        End If

    End Sub

    Private Sub FrmOdon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub FrmOdon_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clears OmitirEjecucion only once the form is on screen, then reports the patient's CP to
        ' the MDI parent.
        OmitirEjecucion = False
        MDI.PacienteEnPantalla(pPaciente.CP, "")
    End Sub

    Private Sub Timer2Sgs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2Sgs.Tick
        ' One-shot: the timer disables itself on its first tick and clears the hint.
        Timer2Sgs.Enabled = False
        LabMsg.Text = ""
    End Sub

    ''' <summary>
    ''' Phases 1 to 4 each map to their own implant image, and any other phase is only reported in
    ''' LabMsg. Unlike the other overlays, this one also draws the outline with
    ''' DibujarContornoArea(numPieza, 1, 0) before the image.
    ''' </summary>
    Private Sub T_Impante(ByVal fase As Integer, ByVal numPieza As Integer)
        Dim pFich As String = ""
        Select Case fase
            Case 1
                pFich = pRutaImagenesOdontograma & "_implante1.png"
            Case 2
                pFich = pRutaImagenesOdontograma & "_implante2.png"
            Case 3
                pFich = pRutaImagenesOdontograma & "_implante3.png"
            Case 4
                pFich = pRutaImagenesOdontograma & "_implante4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub
        End Select

        Dim pBMimagen As Bitmap
        Try
            ' A missing or unreadable file is logged with the patient label and the overlay is
            ' skipped.
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        ' Upper teeth get the image rotated 180 degrees, which mirrors it on both axes.
        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipNone)

        DibujarContornoArea(numPieza, 1, 0)

        ' The image is stretched to the full PicD3X size through pG. The loaded copy is then
        ' disposed, and pBM is reassigned to PicD3X.Image.
        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()
        PicD3X.Image = pBM

    End Sub

    ''' <summary>
    ''' Same load, rotate and draw sequence as T_Impante with the post images, but without the
    ''' outline step.
    ''' </summary>
    Private Sub T_Perno(ByVal fase As Integer, ByVal numPieza As Integer)
        Dim pFich As String = ""
        Select Case fase
            Case 1
                pFich = pRutaImagenesOdontograma & "_perno1.png"
            Case 2
                pFich = pRutaImagenesOdontograma & "_perno2.png"
            Case 3
                pFich = pRutaImagenesOdontograma & "_perno3.png"
            Case 4
                pFich = pRutaImagenesOdontograma & "_perno4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub
        End Select

        Dim pBMimagen As Bitmap
        Try
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipNone)


        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()

        PicD3X.Image = pBM

    End Sub

    ''' <summary>
    ''' Same sequence as T_Perno, using the double-post images.
    ''' </summary>
    Private Sub T_PernoDoble(ByVal fase As Integer, ByVal numPieza As Integer)
        Dim pFich As String = ""
        Select Case fase
            Case 1
                pFich = pRutaImagenesOdontograma & "_pernoDoble1.png"
            Case 2
                pFich = pRutaImagenesOdontograma & "_pernoDoble2.png"
            Case 3
                pFich = pRutaImagenesOdontograma & "_pernoDoble3.png"
            Case 4
                pFich = pRutaImagenesOdontograma & "_pernoDoble4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub
        End Select

        Dim pBMimagen As Bitmap
        Try
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipNone)

        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()
        PicD3X.Image = pBM

    End Sub

    ''' <summary>
    ''' Same sequence as T_Perno, using the standard crown images.
    ''' </summary>
    Private Sub T_CoronaStandar(ByVal fase As Integer, ByVal numPieza As Integer)
        Dim pFich As String = ""
        Select Case fase
            Case 1
                pFich = pRutaImagenesOdontograma & "_coronaStandar1.png"
            Case 2
                pFich = pRutaImagenesOdontograma & "_coronaStandar2.png"
            Case 3
                pFich = pRutaImagenesOdontograma & "_coronaStandar3.png"
            Case 4
                pFich = pRutaImagenesOdontograma & "_coronaStandar4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub
        End Select

        Dim pBMimagen As Bitmap
        Try
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipNone)

        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()
        PicD3X.Image = pBM

    End Sub

    ''' <summary>
    ''' Same sequence as T_Perno, using the crown images.
    ''' </summary>
    Private Sub T_Corona(ByVal fase As Integer, ByVal numPieza As Integer)
        Dim pFich As String = ""

        Select Case fase
            Case 1
                pFich = pRutaImagenesOdontograma & "_corona1.png"
            Case 2
                pFich = pRutaImagenesOdontograma & "_corona2.png"
            Case 3
                pFich = pRutaImagenesOdontograma & "_corona3.png"
            Case 4
                pFich = pRutaImagenesOdontograma & "_corona4.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Sub
        End Select

        Dim pBMimagen As Bitmap
        Try
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipNone)

        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()
        PicD3X.Image = pBM

    End Sub

    Private Sub T_Pieza_Imagen_Reflejada(ByVal fase As Integer, ByVal numPieza As Integer, ByVal queImagen As String)
        Dim pFich As String = ""

        ' The file name comes from queImagen and fase with no range check: queImagen "abc" with
        ' fase 2 gives the route plus "_abc2.png". A phase without a file ends in the Catch below.
        pFich = pRutaImagenesOdontograma & "_" & queImagen & fase & ".png"

        Dim pBMimagen As Bitmap
        Try
            pBMimagen = CargarBitmap(pFich)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Exit Sub
        End Try

        ' Rotate180FlipX equals a vertical flip alone, so on upper teeth this image keeps its
        ' left-right orientation, unlike the other overlays.
        If EsPiezaSuperior(numPieza) Then pBMimagen.RotateFlip(RotateFlipType.Rotate180FlipX)

        pG.DrawImage(pBMimagen, 0, 0, PicD3X.Width, PicD3X.Height)
        pBMimagen.Dispose()
        PicD3X.Image = pBM

    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file locked while the image lives. Copying it into a new Bitmap and
    ''' disposing the original inside Using releases the file on return. Load exceptions pass to the
    ''' callers, which catch them.
    ''' </summary>
    Private Function CargarBitmap(ByVal pFich As String) As Bitmap
        Using pImg As Image = Image.FromFile(pFich)
            Return New Bitmap(pImg)
        End Using
    End Function


End Class
