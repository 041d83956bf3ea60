' Manages the treatments shown on the odontogram form. A subgroup button click takes the DataRow
' stored in the button's Tag, asks for a scope if the row has none, and then acts on that scope:
' it saves a whole-mouth treatment, shows the quadrant panel, or assigns a default image.
' CargarTratamientosPaciente loads the patient's treatments into the shared pDtTratamientos,
' filtered by tooth and by the checked phases, redraws the teeth and then calls LLenarDGV.
' LLenarDGV rebuilds the grid and the strip of whole-mouth icons from that table. Each icon's Tag
' holds "phase;id", which the click and paint handlers read.
Imports System.Data.OleDb
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both pDrTrataSel and DrT point to the same row taken from the button's Tag, so a change
    ''' through either one changes both.
    ''' </summary>
    Private Sub botonSubGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        PanSubGrupos.Visible = False
        Dim boton As Button = CType(sender, Button)
        pDrTrataSel = CType(boton.Tag, DataRow)
        LabTratamientoBis.Text = boton.Text.ToUpper
        Dim DrT As DataRow = CType(boton.Tag, DataRow)
        ' Concatenating with "" turns DBNull into an empty string, so a missing scope and an empty
        ' scope both open the dialog. When a scope is chosen, it is only stored in the row and the
        ' database; applying the treatment takes a second click.
        If "" & DrT("ambito") = "" Then 'saber el ambito
            FrmAmbito.Titulo = LabTratamientoBis.Text
            FrmAmbito.ShowDialog()
            If FrmAmbito.Ambito = "" Then Exit Sub
            DrT("ambito") = FrmAmbito.Ambito
            ' OleDb binds "?" placeholders by position and ignores the names, so the two
            ' AddWithValue calls must stay in the same order as the placeholders.
            Dim sql As String = "UPDATE O_Tratamientos_SubGrupos SET ambito=? WHERE c_subgrupo=?;"
            Dim cm As New OleDbCommand(sql, pConexion)
            cm.Parameters.AddWithValue("@ambito", "" & DrT("ambito"))
            cm.Parameters.AddWithValue("@c_subgrupo", "" & DrT("c_subgrupo"))
            cm.ExecuteNonQuery()
        Else
            pAmbito = DrT("ambito")
            Select Case DrT("ambito")
                Case "BOCA"
                    If "" & DrT("c_imagen") = "" Then pDrTrataSel("c_imagen") = "dentadura.png"
                    ' A whole-mouth treatment uses tooth 0. The database insert runs only when
                    ' adding the row to the in-memory table returns True.
                    If AñadirTratamiento_a_la_DataTable(0, 0, pFase) = True Then
                        Dim cadena As String
                        cadena = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                        cadena &= "" & CStr(pPaciente.CP) & ","     'c_Paciente
                        cadena &= "" & CStr(c_medico) & ","         'c_medico
                        ' An id_documento of 0 leaves the "fac" cell in LLenarDGV unchecked and
                        ' editable.
                        cadena &= "0,"                              'Id_Documento
                        cadena &= "" & CStr(pFase) & ","            'Fase
                        cadena &= "0,"                              'pieza
                        cadena &= "'" & Now.ToString & "',"        'fecha
                        cadena &= "'',"                             'superficies
                        cadena &= "?,"                              'Codigo
                        cadena &= "'' "   'observaciones
                        cadena &= ")"
                        Dim cm As New OleDbCommand(cadena, pConexion)
                        cm.Parameters.AddWithValue("@codigo", "" & DrT("C_SubGrupo"))
                        cm.ExecuteNonQuery()
                        ' @@IDENTITY returns the autonumber of the last insert on this connection,
                        ' so this query must run right after the INSERT and on the same pConexion.
                        cm = New OleDbCommand("SELECT @@IDENTITY", pConexion)

                        Dim ultimo As Long = cm.ExecuteScalar
                        ' This relies on the row just added by AñadirTratamiento_a_la_DataTable
                        ' being the last row of pDtTratamientos.
                        pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1).Item("Id_tratamiento") = ultimo
                        ' Marks the added row as unchanged, because it now matches the stored
                        ' record.
                        pDtTratamientos.AcceptChanges()
                        LLenarDGV()
                    End If
                ' For ZONA, PIEZA and the root scopes, this click only fills in a default image
                ' name on the in-memory row; nothing is saved to the database.
                Case "ZONA" : If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "caries.png"
                Case "CUAD"
                    'sacar panel de cuadrantes para marcar los q corresponden
                    If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "ausente.png"

                    ' Places the quadrant panel below the groups panel and aligns it with the
                    ' subgroup panel, then clamps it to PicO. For example, with PicO 600 wide, a
                    ' panel 200 wide and Left 500, Left becomes 400.
                    Me.PanCuad.Top = PanGrupos.Height
                    Me.PanCuad.Left = Me.PanSubGrupos.Left
                    If Me.PanCuad.Left + Me.PanCuad.Width > Me.PicO.Width Then Me.PanCuad.Left = Me.PicO.Width - Me.PanCuad.Width
                    Me.LabTttuloCuad.Text = Me.LabTratamientoBis.Text
                    ' Stores the subgroup code on the panel's title label, so the selected
                    ' treatment stays with the panel while it is open.
                    Me.LabTttuloCuad.Tag = DrT("C_SubGrupo")
                    ' Clears the quadrant checkboxes, so each opening starts with no quadrant
                    ' marked.
                    Me.CheCuad1.Checked = False
                    Me.CheCuad2.Checked = False
                    Me.CheCuad3.Checked = False
                    Me.CheCuad4.Checked = False
                    Me.PanCuad.Visible = True
                    Me.PanCuad.BringToFront()
                Case "PIEZA" : If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "sin_imagen"
                Case "1 RAIZ" : If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "sin_imagen"
                Case "2 RAIZ" : If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "sin_imagen"
                Case "3 RAIZ" : If "" & DrT("c_imagen") = "" Then DrT("c_imagen") = "sin_imagen"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Phases 1 to 4 take the colour of their phase buttons, and any other number gives white.
    ''' LLenarDGV uses the same button colours for the grid text.
    ''' </summary>
    Private Function ColorFase(ByVal NumFase As Integer) As Color
        Select Case NumFase
            Case 1 : ColorFase = Me.BtnFase1.BackColor()
            Case 2 : ColorFase = Me.BtnFase2.BackColor()
            Case 3 : ColorFase = Me.BtnFase3.BackColor()
            Case 4 : ColorFase = Me.BtnFase4.BackColor()
            Case Else : ColorFase = Color.White
        End Select
    End Function

    Private Sub CargarTratamientosPaciente(ByVal Piezas As Integer)
        Dim pp As Integer

        Dim Or_PicO As PictureBox
        ' Chooses the children's or the adult tooth chart, depending on CheInfantil.
        If CheInfantil.Checked Then Or_PicO = PicOinfantil Else Or_PicO = PicO
        ' With a tooth number, only the images are cleared. With 0 or less, every tooth picture is
        ' reset to its outline, drawn from the tooth number stored in its Tag.
        If Piezas > 0 Then
            For Each pct As PictureBox In Or_PicO.Controls
                pct.Image = Nothing
            Next
        Else
            For Each pbox As PictureBox In Or_PicO.Controls
                LimpiarDiente3X()
                pbox.SizeMode = PictureBoxSizeMode.StretchImage
                pbox.Image = DibujarContornoArea(CInt(pbox.Tag), 0, 0)
            Next
        End If

        ' The inner join keeps only treatments whose code matches a subgroup, and it adds that
        ' subgroup's image, name and scope. Presupuesto is a constant 0 column.
        Dim sql As String = "SELECT O_Tratamientos.*, O_Tratamientos_SubGrupos.C_imagen, O_Tratamientos_SubGrupos.subgrupo ,O_Tratamientos_SubGrupos.ambito, 0 AS Presupuesto FROM O_Tratamientos_SubGrupos INNER JOIN  O_Tratamientos ON O_Tratamientos_SubGrupos.C_SubGrupo = O_Tratamientos.Codigo  WHERE (O_Tratamientos.cp =" & pPaciente.CP & ")"
        If Piezas > 0 Then
            sql &= " AND (O_Tratamientos.pieza=" & Piezas & " )"
        End If
        ' The filter is added only when some phase is unchecked. If phases 1 and 3 are checked, it
        ' appends " AND (  (fase=1) OR  (fase=3))". With none checked, fase=99 keeps the
        ' parentheses valid, so only phase 99 rows match.
        If True = (Not (CheFase1.Checked And CheFase2.Checked And CheFase3.Checked And CheFase4.Checked)) Then
            'filtro por fase
            sql &= " AND ( "
            Dim Separador As String = ""
            If CheFase1.Checked Then
                sql &= Separador & " (O_Tratamientos.fase=1)"
                Separador = " OR "
            End If
            If CheFase2.Checked Then
                sql &= Separador & " (O_Tratamientos.fase=2)"
                Separador = " OR "
            End If
            If CheFase3.Checked Then
                sql &= Separador & " (O_Tratamientos.fase=3)"
                Separador = " OR "
            End If
            If CheFase4.Checked Then
                sql &= Separador & " (O_Tratamientos.fase=4)"
                Separador = " OR "
            End If
            If Separador = "" Then
                sql &= " O_Tratamientos.fase=99 "
            End If
            sql &= ")"
        End If
        Dim cm As New OleDbCommand(sql, pConexion)
        Dim da As New OleDbDataAdapter(cm)
        ' A new table replaces pDtTratamientos, which LLenarDGV and the subgroup click handler
        ' read afterwards.
        pDtTratamientos = New DataTable
        da.Fill(pDtTratamientos)
        pp = 0
        For Each dr As DataRow In pDtTratamientos.Rows
            ' pp starts at 0, so LimpiarDiente3X runs before the first non-zero tooth and again
            ' each time the tooth number changes from the previous row.
            If pp <> dr("pieza") Then
                LimpiarDiente3X()
                pp = CInt(dr("pieza"))
            End If
            DibujarTratamientoPieza(CInt(dr("pieza")), True)
        Next

        LLenarDGV()
    End Sub

    Private Sub LLenarDGV()
        DGV.Rows.Clear()
        ' Disposing a control removes it from panBoca.Controls, so the loop ends once the panel is
        ' empty. Disposing each image also releases the file that Image.FromFile keeps open.
        Do While panBoca.Controls.Count > 0
            Dim pic As PictureBox = panBoca.Controls(0)
            Dim img As Image = pic.Image
            pic.Dispose()
            If img IsNot Nothing Then img.Dispose()
        Loop
        panBoca.Controls.Clear()
        Dim dv As DataView
        Dim TamañoIcono As Integer = 32
        Dim LeftIcono As Integer = 0
        Dim Fila As Integer = 0
        Dim di As Object
        dv = New DataView(pDtTratamientos)
        ' Rows are listed newest first by fecha.
        dv.Sort = "fecha DESC"
        For Each drv As DataRowView In dv
            If Not IsNothing(drv) Then
                DGV.Rows.Add()
                Fila = DGV.Rows.Count - 1

                DGV.Rows(Fila).Cells("id_tratamiento").Value = drv("id_tratamiento")
                DGV.Rows(Fila).Cells("fase").Value = drv("fase")
                DGV.Rows(Fila).Cells("fecha").Value = drv("fecha")
                DGV.Rows(Fila).Cells("codigo").Value = drv("codigo")
                ' The description is the subgroup name followed by the text areaXletra builds from
                ' the tooth and its surfaces.
                DGV.Rows(Fila).Cells("subgrupo").Value = drv("subgrupo") & _
                            areaXletra(CInt(drv("pieza")), drv("superficies"))
                DGV.Rows(Fila).Cells("observaciones").Value = drv("observaciones")
                DGV.Rows(Fila).Cells("pieza").Value = drv("pieza")
                DGV.Rows(Fila).Cells("c_medico").Value = drv("c_medico")
                DGV.Rows(Fila).Cells("id_documento").Value = drv("id_documento")
                di = DGV.Rows(Fila).Cells("fase").Value
                ' Phase 1 rows also get a grey, read-only "fac" cell, so they cannot be marked.
                If di = 1 Then
                    DGV.Rows(Fila).DefaultCellStyle.ForeColor = Me.BtnFase1.BackColor

                    DGV.Rows(Fila).Cells("fac").ReadOnly = True
                    DGV.Rows(Fila).Cells("fac").Style.BackColor = Color.LightGray
                ElseIf di = 2 Then
                    DGV.Rows(Fila).DefaultCellStyle.ForeColor = Me.BtnFase2.BackColor
                ElseIf di = 3 Then
                    DGV.Rows(Fila).DefaultCellStyle.ForeColor = Me.BtnFase3.BackColor
                ElseIf di = 4 Then
                    DGV.Rows(Fila).DefaultCellStyle.ForeColor = Me.BtnFase4.BackColor
                End If

                ' A row linked to a document gets a checked, locked, light-green "fac" cell,
                ' whatever its phase.
                If drv("id_documento") > 0 Then
                    DGV.Rows(Fila).Cells("fac").Value = True
                    DGV.Rows(Fila).Cells("fac").ReadOnly = True
                    DGV.Rows(Fila).Cells("fac").Style.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
                End If

                ' Only BOCA treatments get an icon. Icons go left to right in the sorted order,
                ' each 32 wide and 40 high (32 * 1.25), with a 4-pixel gap, so the third icon
                ' starts at 2 * (32 + 4) = 72.
                If "" & drv("ambito") = "BOCA" Then
                    Dim NomFich As String
                    If drv("c_imagen").ToString = "" Then
                        ' The file name is the image path, then "_", then the lower-cased image
                        ' name; dentadura.png is used when the row has no image.
                        NomFich = pRutaImagenesOdontograma & "_" & "dentadura.png"
                    Else
                        NomFich = pRutaImagenesOdontograma & "_" & drv("c_imagen").ToString.ToLower
                    End If
                    Dim newpic As New PictureBox
                    newpic.Tag = drv("id_tratamiento")
                    ToolTip1.SetToolTip(newpic, drv("subgrupo") & _
                                              areaXletra(CInt(drv("pieza")), drv("superficies")) & " " & _
                                              Format(drv("fecha"), "dd/MM/yyyy"))
                    newpic.Top = 0
                    newpic.Left = LeftIcono
                    newpic.Width = TamañoIcono
                    newpic.Height = TamañoIcono * 1.25
                    newpic.Cursor = Cursors.Hand
                    Try
                        newpic.Image = Image.FromFile(NomFich)
                        ' The Tag becomes "phase;id" only when the image loads. After a failure
                        ' the Tag keeps just the id and the icon is grey.
                        newpic.Tag = drv("fase") & ";" & drv("id_tratamiento")
                    Catch ex As Exception
                        newpic.BackColor = Color.Gray
                    End Try
                    panBoca.Controls.Add(newpic)
                    ' The handlers are attached to each new icon and are released when LLenarDGV
                    ' disposes it.
                    AddHandler newpic.Paint, AddressOf Evento_paint_PicBoca
                    AddHandler newpic.Click, AddressOf Evento_clic_PicBoca
                    LeftIcono = LeftIcono + newpic.Width + 4
                End If

            End If
        Next
        ' Scrolls the grid so the last row, the oldest treatment, is displayed.
        If DGV.RowCount > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.RowCount - 1
    End Sub
    Private Sub Evento_clic_PicBoca(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CajaFoto As PictureBox = CType(sender, PictureBox)
        ' A Tag without a ";" means the icon's image failed to load, so no treatment id can be
        ' read.
        Dim Datos() As String = Split(CType(CajaFoto.Tag, String), ";")
        If Datos.Length < 2 Then
            MsgBox("Evento_clic_PicBoca longitod cero")
        Else
            Dim IdTratamientoSelec As Long = CLng(Datos(1))
            For fila As Integer = 0 To DGV.Rows.Count - 1
                ' Selects the first grid row with the icon's treatment id and moves the current
                ' cell to its observaciones column.
                If DGV.Rows(fila).Cells("id_tratamiento").Value = IdTratamientoSelec Then
                    DGV.Rows(fila).Selected = True
                    DGV.CurrentCell = DGV.Rows(fila).Cells("observaciones")
                    Exit Sub
                End If
            Next
        End If

    End Sub
    Private Sub Evento_paint_PicBoca( _
ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        'pinta un circulito de color por encima de la foto para indicar la fase
        Dim CajaFoto As PictureBox = CType(sender, PictureBox)
        Dim Datos() As String = Split(CType(CajaFoto.Tag, String), ";")
        ' Draws a 14-pixel dot at (9, 24) inside the 32 by 40 icon, in the colour ColorFase gives
        ' for the phase in the first part of the Tag. The brush is disposed after each paint.
        Dim mycolor As Color = ColorFase(CInt(Datos(0)))
        Dim myBrush As New SolidBrush(mycolor)
        Dim myRectangle As New Rectangle(9, 24, 14, 14)
        e.Graphics.FillEllipse(myBrush, myRectangle)
        myBrush.Dispose()


    End Sub
End Class
