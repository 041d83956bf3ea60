' Lays out an odontogram screen for one patient and fills its treatment pickers. The load handler
' stacks the group strip, the mouth pictures, the phase buttons and the grid. It creates clickable
' tooth boxes from coordinates in O_Coordenadas, builds the grid columns and then loads the
' patient's treatments. Group buttons built by CargarGrupos open a panel of subgroup buttons
' queried for that group. Each subgroup button keeps its DataRow in Tag, and the hover handlers
' read that row to show or hide a preview image beside the panel.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

#Region " Carga de formulario "

    Private Sub FrmOdon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MDI background colour is saved in RecordarColor before it is replaced with dark
        ' magenta.
        RecordarColor = MDI.BackColor
        CambiarColorFondoMDI(Color.DarkMagenta)
        LabTitulo.Text = pPaciente.CP.ToString + " - " & pPaciente.Nombre & "     /     " & c_medico.ToString & " - " & Medico
        LabCP.Text = pPaciente.CP
        ID_cuenta = pPaciente.ID_cuenta

        'Grupos
        PanGrupos.Height = 72
        ' PanGrupos.Height must be set first, because CargarGrupos sizes each group button from
        ' it: 72 - 32 gives 40 px tall buttons placed at Top 32.
        CargarGrupos()

        'Boca
        PicO.Left = 0
        ' PicO sits directly below both the groups panel and the phase-change panel, and its width
        ' sets the form's width.
        PicO.Top = PanGrupos.Height + PanCambioFase.Height
        Me.Width = PicO.Width

        PicOinfantil.Left = PicO.Left
        ' PicOinfantil is placed exactly over PicO, so both tooth layouts occupy the same area of
        ' the form.
        PicOinfantil.Top = PicO.Top

        BtnFase1.Top = 4
        BtnFase2.Top = 4
        BtnFase3.Top = 4
        BtnFase4.Top = 4

        LabMsg.Top = PicO.Top + 2
        ' LabMsg starts at the horizontal middle of PicO and is emptied until a message is set.
        LabMsg.Left = PicO.Width / 2
        LabMsg.Text = ""

        PanSubGrupos.Top = PanGrupos.Height

        pFase = 1
        LabTratamientoBis.Text = "FASE 1"

        'DataGridView
        DGV.Left = 0
        DGV.Top = PicO.Top + PicO.Height
        DGV.Width = PicO.Width - 2
        ' The grid fills whatever client height is left after the stacked panels, PicO and PanDGV
        ' are taken away.
        DGV.Height = Me.ClientRectangle.Height - (PanGrupos.Height + PanCambioFase.Height + PicO.Height + PanDGV.Height)
        DGV.AllowUserToResizeColumns = False

        'PAnel emergente
        pBM = New Bitmap(PicD3X.Width, PicD3X.Height)
        ' pG draws into pBM, an off-screen bitmap the same size as PicD3X.
        pG = Graphics.FromImage(pBM)

        'Picture Boxes de piezas
        Dim tCmd As OleDbCommand = New OleDbCommand("SELECT * FROM O_Coordenadas", pConexion)
        Dim tDtCmd As OleDbDataAdapter = New OleDbDataAdapter(tCmd)

        pDtCoorPicDientes = New DataTable()
        tDtCmd.Fill(pDtCoorPicDientes)

        ' Each coordinate row becomes one white box on PicO, named and tagged with its pieza.
        ' Every box shares PicDiende1X_MouseDown, so the handler can tell which tooth was clicked
        ' from sender.Tag.
        For Each tDR As DataRow In pDtCoorPicDientes.Rows
            Dim tFila As PictureBox = New PictureBox()
            tFila.Name = "picDiente" & tDR.Item("pieza")
            tFila.Tag = tDR.Item("pieza")
            tFila.Width = anchoD
            tFila.Height = altoD
            tFila.BackColor = Color.White
            tFila.BorderStyle = BorderStyle.None
            tFila.Left = tDR.Item("x")
            tFila.Top = tDR.Item("y")
            tFila.Cursor = Cursors.Hand
            tFila.BringToFront()
            AddHandler tFila.MouseDown, AddressOf PicDiende1X_MouseDown
            Me.PicO.Controls.Add(tFila)

            ' Piezas 11-15, 21-25, 31-35 and 41-45 also get a twin box on PicOinfantil at the same
            ' x,y, numbered pieza + 40. For example, 11 becomes 51 and 45 becomes 85.
            Select Case tDR.Item("pieza")
                Case 11, 12, 13, 14, 15, 21, 22, 23, 24, 25, 31, 32, 33, 34, 35, 41, 42, 43, 44, 45
                    Dim tFila2 As PictureBox = New PictureBox()
                    tFila2.Name = "picDiente" & (tDR.Item("pieza") + 40)
                    tFila2.Tag = tDR.Item("pieza") + 40
                    tFila2.Width = anchoD
                    tFila2.Height = altoD
                    tFila2.BackColor = Color.White
                    tFila2.BorderStyle = BorderStyle.None
                    tFila2.Left = tDR.Item("x")
                    tFila2.Top = tDR.Item("y")
                    tFila2.Cursor = Cursors.Hand
                    tFila2.BringToFront()
                    AddHandler tFila2.MouseDown, AddressOf PicDiende1X_MouseDown
                    Me.PicOinfantil.Controls.Add(tFila2)
            End Select
        Next

        Dim tF As Font = New Font(DGV.Font, FontStyle.Bold)

        DGV.DefaultCellStyle.Font = tF

        DGV.AllowUserToAddRows = False
        DGV.Rows.Clear()
        DGV.Columns.Clear()
        ' Ten text columns are added before the two checkbox columns, so "pre" ends up at index 10
        ' and "fac" at index 11, as the header lookups below expect.
        DGV.Columns.Add("id_tratamiento", "Id_T")
        DGV.Columns.Add("fecha", "FECHA")
        DGV.Columns.Add("fase", "F")
        DGV.Columns.Add("codigo", "codigo")
        DGV.Columns.Add("subgrupo", "TRATAMIENTO")
        DGV.Columns.Add("pieza", "D")
        DGV.Columns.Add("observaciones", "OBSERVACIONES")
        DGV.Columns.Add("importe", "PRECIO")
        DGV.Columns.Add("c_medico", "Dr.")
        DGV.Columns.Add("id_documento", "id_documento")

        Dim tColCheckFac As DataGridViewCheckBoxColumn
        Dim tColCheckPre As DataGridViewCheckBoxColumn

        tColCheckPre = New DataGridViewCheckBoxColumn()
        tColCheckPre.Name = "pre"
        tColCheckPre.Width = 40
        tColCheckPre.HeaderText = "PRE"
        DGV.Columns.Add(tColCheckPre)

        tColCheckFac = New DataGridViewCheckBoxColumn()
        tColCheckFac.DefaultCellStyle.BackColor = Color.White
        tColCheckFac.Name = "fac"
        tColCheckFac.Width = 40
        tColCheckFac.HeaderText = "FAC"
        DGV.Columns.Add(tColCheckFac)

        ' The hidden columns still hold ids, codes and prices for each row; they are only kept off
        ' screen.
        DGV.Columns("id_documento").Visible = False
        DGV.Columns("codigo").Visible = False
        DGV.Columns("id_tratamiento").Visible = False
        DGV.Columns("importe").Visible = False

        DGV.Columns("fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        DGV.Columns("fecha").Width = 110

        DGV.Columns("fase").Width = 32
        DGV.Columns("pieza").Width = 32
        DGV.Columns("subgrupo").Width = 300
        DGV.Columns("c_medico").Width = 32
        DGV.Columns("importe").Width = 80

        DGV.Columns("fase").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV.Columns("pieza").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("c_medico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Only observaciones and the PRE/FAC checkboxes are left editable.
        DGV.Columns("fecha").ReadOnly = True
        DGV.Columns("subgrupo").ReadOnly = True
        DGV.Columns("pieza").ReadOnly = True
        DGV.Columns("fase").ReadOnly = True
        DGV.Columns("c_medico").ReadOnly = True

        DGV.Columns("subgrupo").DefaultCellStyle.BackColor = Color.Gainsboro

        ' Observaciones takes the leftover width. With a 900 px grid and 41 px row headers:
        ' 900-41-18-32-110-32-32-300-40-40 = 255. Hidden importe is not subtracted, and a narrow
        ' grid can make the result negative.
        DGV.Columns("observaciones").Width = (DGV.Width - _
                                              DGV.RowHeadersWidth - _
                                              18 - _
                                              DGV.Columns("c_medico").Width - _
                                              DGV.Columns("fecha").Width - _
                                              DGV.Columns("fase").Width - _
                                              DGV.Columns("pieza").Width - _
                                              DGV.Columns("subgrupo").Width - _
                                              tColCheckFac.Width - _
                                              tColCheckPre.Width)

        'Botones presupuestar y facturar
        BtnPresupuestar.BackColor = BtnFase2.BackColor
        BtnFacturar.BackColor = BtnFase3.BackColor

        'Pasar tratamientos a la boca
        panBoca.Left = 8
        panBoca.Width = PicO.Width - 16
        ' panBoca is inset 8 px on each side and aligned to the bottom edge of PicO.
        panBoca.Top = PicO.Top + PicO.Height - panBoca.Height

        ' On screens narrower than 1200 px the form is pinned to the top-left and keeps its
        ' designed height. Otherwise its height fits the MDI client and it is centred in the area
        ' right of PanLeft. For example, a 1600 px client, a 200 px PanLeft and a 900 px form give
        ' (1400-900)/2 = 250.
        If Screen.PrimaryScreen.WorkingArea.Width < 1200 Then
            Me.Top = 0
            Me.Left = 0
        Else
            Me.Top = 4
            Me.Height = MDI.ClientRectangle.Height - 16
            Me.Left = ((MDI.ClientRectangle.Width - MDI.PanLeft.Width) - Me.Width) / 2
        End If

        ' Row index -1 returns the header cell, so ChePRE sits just above the PRE header and
        ' CheFAC above the FAC header.
        Dim tRect As Rectangle = DGV.GetCellDisplayRectangle(10, -1, True)
        ChePRE.Left = tRect.X
        ChePRE.Top = DGV.Top - ChePRE.Height
        ChePRE.BackColor = Color.White

        tRect = DGV.GetCellDisplayRectangle(11, -1, True)
        CheFAC.Left = tRect.X
        CheFAC.Top = DGV.Top - CheFAC.Height
        CheFAC.BackColor = Color.White
        PanUpDn.Left = 26
        ' The treatments are loaded last, because the grid columns they fill must already exist.
        CargarTratamientosPaciente(0)
    End Sub
#End Region


#Region "Grupos de tratamientos"

    ''' <summary>
    ''' Builds one flat button per treatment group, ordered by C_Grupo. Each button is tagged with
    ''' its c_grupo and shows the code plus the name, with the name repeated as a tooltip.
    ''' </summary>
    Private Sub CargarGrupos()
        Dim tSQL As String = "SELECT * FROM o_tratamientos_grupos ORDER BY C_Grupo"
        Dim tDtGrupos As DataTable = New DataTable()
        Dim tDtCmd As OleDbDataAdapter = New OleDbDataAdapter(tSQL, pConexion)
        Dim c As Integer
        tDtCmd.Fill(tDtGrupos)
        c = 0
        For Each tDR As DataRow In tDtGrupos.Rows
            Dim tFila As Button = New Button()
            tFila.Name = "Grupo" & tDR.Item("c_grupo")
            tFila.Tag = tDR.Item("c_grupo")
            tFila.Text = tDR.Item("c_grupo") & vbCrLf & tDR.Item("grupo")
            ToolTip1.SetToolTip(tFila, tDR.Item("grupo"))

            tFila.FlatStyle = FlatStyle.Flat
            tFila.FlatAppearance.BorderSize = 0

            ' The width is divided by count + 2, so the row of buttons never spans the whole of
            ' PicO. With PicO 1000 px and 8 groups each button is 100 px wide, and buttons are
            ' placed every 102 px.
            tFila.Width = PicO.Width / (tDtGrupos.Rows.Count + 2)
            tFila.Height = PanGrupos.Height - 32
            tFila.Top = 32
            tFila.Left = 0 + (c * (tFila.Width + 2))

            c = c + 1

            AddHandler tFila.Click, AddressOf botonGrupo_Click

            Me.PanGrupos.Controls.Add(tFila)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds PanSubGrupos with the subgroups of the clicked group and shows it under the group
    ''' strip, lined up with the clicked button.
    ''' </summary>
    Private Sub botonGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tBoton As Button = CType(sender, Button)
        Dim tSQL As String = "SELECT * FROM o_tratamientos_subgrupos WHERE c_grupo=? ORDER BY subgrupo;"
        Dim tDtSubGrupos As DataTable = New DataTable()
        Dim tDtCmd As OleDbDataAdapter = New OleDbDataAdapter(tSQL, pConexion)
        Dim c As Integer

        ' OleDb binds the ? placeholders by position, not by name. Concatenating with "" sends the
        ' group code as a string, and a Nothing tag becomes an empty string.
        tDtCmd.SelectCommand.Parameters.AddWithValue("@c_grupo", "" & tBoton.Tag)
        tDtCmd.Fill(tDtSubGrupos)
        c = 0

        ' The previous group's buttons are removed first, so only the clicked group's subgroups
        ' are listed.
        Call PanSubGrupos.Controls.Clear()
        PanSubGrupos.Top = PanGrupos.Height
        PanSubGrupos.Width = anchoBotonSubgrupo
        For Each tDR As DataRow In tDtSubGrupos.Rows
            Dim tFila As Button = New Button()

            tFila.Name = "SubGrupo" & tDR.Item("c_subgrupo")
            ' The whole DataRow is stored in Tag so MouseEnter can read c_imagen without another
            ' query.
            tFila.Tag = tDR
            tFila.Text = tDR.Item("subgrupo") & " - " & tDR.Item("c_subgrupo")
            tFila.FlatStyle = FlatStyle.Flat
            tFila.FlatAppearance.BorderSize = 0

            tFila.TextAlign = ContentAlignment.MiddleLeft

            tFila.Width = PanSubGrupos.Width
            tFila.Height = AltoBotonSubgrupo
            ' The buttons stack vertically with no gap, AltoBotonSubgrupo apart.
            tFila.Top = c * tFila.Height
            tFila.Left = 0

            c = c + 1

            AddHandler tFila.Click, AddressOf botonSubGrupo_Click
            AddHandler tFila.MouseWheel, AddressOf botonSubGrupo_MouseWheel
            AddHandler tFila.MouseEnter, AddressOf botonSubGrupo_MouseEnter
            AddHandler tFila.MouseLeave, AddressOf botonSubGrupo_MouseLeave

            PanSubGrupos.Controls.Add(tFila)
        Next
        PanSubGrupos.Left = tBoton.Left
        ' The panel height is exactly count × AltoBotonSubgrupo, so a group with no subgroups
        ' gives a zero-height panel.
        PanSubGrupos.Height = c * AltoBotonSubgrupo
        PanSubGrupos.Show()
        PanSubGrupos.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides the preview picture when the pointer leaves a subgroup button.
    ''' </summary>
    Private Sub botonSubGrupo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PicDiente2X.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the subgroup's c_imagen picture to the left of the panel, level with the hovered
    ''' button.
    ''' </summary>
    Private Sub botonSubGrupo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pBoton As Button
        Dim pDr As DataRow
        pBoton = CType(sender, Button)
        pDr = CType(pBoton.Tag, DataRow)
        PicDiente2X.Top = pBoton.Top

        ' When c_imagen is null or empty, no image is loaded and the preview stays as it was; only
        ' its Top has been moved.
        If IsDBNull(pDr.Item("c_imagen")) Then
        Else
            If ("" & pDr.Item("c_imagen")) = ("") Then
            Else
                PicDiente2X.Left = PanSubGrupos.Left - PicDiente2X.Width
                Try
                    ' The path is pRutaImagenesOdontograma followed by the lowercased file name.
                    ' If the file cannot be loaded, the image is cleared but the box is still
                    ' shown.
                    PicDiente2X.Image = Bitmap.FromFile(pRutaImagenesOdontograma & pDr.Item("c_imagen").ToString.ToLower)
                Catch ex As Exception
                    PicDiente2X.Image = Nothing
                End Try

                ' The preview is pulled up so its bottom edge stays inside the form's client area.
                If PicDiente2X.Top + PicDiente2X.Height > Me.ClientRectangle.Height Then
                    PicDiente2X.Top = Me.ClientRectangle.Height - PicDiente2X.Height
                End If
                PicDiente2X.Visible = True
                PicDiente2X.BringToFront()
            End If
        End If
    End Sub


#End Region


End Class
