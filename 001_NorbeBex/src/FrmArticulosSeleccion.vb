' Lets the user pick one article from a grid filled by the caller's query and hands back the
' chosen row and a quantity. The caller sets sql, TipoDoc and Descripcion before showing the form,
' then reads filaDevuelta and CantidadDevuelta after it closes. CargarDatos runs the query on load
' and again after each search, which rewrites sql with two LIKE parameters. A row is taken either
' at once with quantity 1, when the configuration says so, or through the quantity panel opened by
' click, Enter or Space.
Imports System.Data.OleDb

Public Class FrmArticulosSeleccion


    Public TipoPVP As Int16
    Public TipoDoc As String 'tipo de documento V, fra

    ''' <summary>
    ''' Must contain WHERE for the search to work, and must return Id_Articulo, descripcion,
    ''' Detalles, similares and id_grupo, plus pvp and igic or pc and igicCompra to match TipoDoc,
    ''' because CargarDatos looks these columns up by name.
    ''' </summary>
    Public sql As String

    ''' <summary>
    ''' Stays Nothing when the form closes with no choice, so the caller can tell a cancel from a
    ''' pick.
    ''' </summary>
    Public filaDevuelta As DataRow
    ''' <summary>
    ''' 1 in the direct click path, otherwise the number typed in the quantity panel.
    ''' </summary>
    Public CantidadDevuelta As Integer
    Public Descripcion As String
    ''' <summary>
    ''' Replaced by each load; DGV_CellClick looks the chosen article up in it.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Nothing until the first search; once set, CargarDatos binds it to the two placeholders in
    ''' sql.
    ''' </summary>
    Private TextoBuscado As String
    Private FilaConEnter As DataGridViewRow

    Private Sub FrmArticulos_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Select Case e.KeyCode

            Case Keys.N
                If e.Control Then

                    'nuevo Articulo
                    BtnNuevo.PerformClick()

                End If

            Case Keys.F1
                TexBuscar.Focus()

        End Select

    End Sub


    Private Sub FrmArticulos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '''''''''''''''''''''''''''''''''''''''
        '''''''poner colores de fondo
        '''''''''''''''''''''''''''''''''''''''
        TexBuscar.Text = ""
        ' The callers reuse one instance: an article picked on an earlier opening is not this one's.
        filaDevuelta = Nothing
        Me.BackColor = pCOLOR_ALMACEN
        TexDetalle.BackColor = pCOLOR_ALMACEN
        CargarDatos()
        PanCantidad.Visible = False

    End Sub

    Private Sub CargarDatos()


        ' Clearing also drops the unbound cantidad column added by the previous load.
        DGV.Columns.Clear()
        Dim bd As New OleDbConnection(pCadenaConexion)

        Dim da As New OleDbDataAdapter(sql, bd)
        ' OleDb parameters are positional, so both get the same pattern in order: searching "tor"
        ' binds "%tor%" to descripcion and to similares.
        If TextoBuscado IsNot Nothing Then
            da.SelectCommand.Parameters.AddWithValue("?", "%" & TextoBuscado & "%")
            da.SelectCommand.Parameters.AddWithValue("?", "%" & TextoBuscado & "%")
        End If
        bd.Open()

        dt = New DataTable

        da.Fill(dt)
        DGV.DataSource = dt


        DGV.Columns("Id_Articulo").Visible = False
        DGV.Columns("descripcion").Width = 340
        DGV.Columns("Detalles").Visible = False
        DGV.Columns("similares").Width = 200

        DGV.Columns.Add("cantidad", "cantidad")

        ' Sale types size the sale price and tax columns, purchase types the purchase ones; any
        ' other TipoDoc leaves them at their default widths.
        Select Case TipoDoc
            Case "F", "A", "P" 'factura venta
                DGV.Columns("pvp").Width = 90
                DGV.Columns("pvp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns("igic").Width = 50
                DGV.Columns("igic").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Case "C", "G", "E" 'factura compras
                DGV.Columns("pc").Width = 90
                DGV.Columns("pc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns("igicCompra").Width = 50
                DGV.Columns("igicCompra").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End Select


        DGV.Columns("id_grupo").Visible = False

        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        da.SelectCommand.Connection.Close()

        BtnNuevo.Visible = True
        LabDes.Text = Descripcion

        ' An empty result marks the label and sends the user back to the search box.
        If DGV.Rows.Count = 0 Then
            LabDes.Text = LabDes.Text & " (No encontrado)"
            TexBuscar.Focus()
        End If


    End Sub

    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        If e.RowIndex < 0 Then Exit Sub


        ' The key defaults to "1", so with no setting the click picks the row without asking for a
        ' quantity.
        If pConfiguracion.VerticalClave("POR DEFECTO CANTIDAD 1 EN SELECION ARTICULO", "1") = "1" Then
            'se selecciona el articulo y asume cantidad 1, no pide cantidad
            CantidadDevuelta = 1
            Dim row() As DataRow
            ' The filter is built from the clicked row's id, for example "ID_ARTICULO=57", and the
            ' first match is returned.
            row = dt.Select("ID_ARTICULO=" & DGV.CurrentRow.Cells("Id_Articulo").Value)
            filaDevuelta = row(0)

            Me.Close()
            Exit Sub
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''
        '' añadir cantidad
        ''''''''''''''''''''''''''''''''''''''''''''''''
        PanCantidad.Visible = True
        TexCantidad.Text = ""
        TexCantidad.Focus()

    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' The grid moves down a row on Enter before KeyUp, which puts this row back.
        If e.KeyCode = Keys.Return Then FilaConEnter = DGV.CurrentRow
    End Sub

    Private Sub DGV_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGV.RowPostPaint
        ' Each repainted row overwrites the detail box; concatenating with "" turns a null
        ' Detalles into empty text.
        TexDetalle.Text = "" & DGV.Rows(e.RowIndex).Cells("Detalles").Value
    End Sub

    Private Sub ComCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click

        Me.Close()
        Exit Sub

    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        ' The new article is edited in a separate, non-modal form; this grid is not reloaded
        ' afterwards.
        Dim x As New FrmArticulosEdicion
        x.Id_articulo = 0
        x.Show()
        x.BringToFront()
    End Sub

    Private Sub BtnNuevo_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNuevo.ContextMenuChanged

    End Sub

    ''' <summary>
    ''' Only draws the shortcut hint; Ctrl+N itself is handled in FrmArticulos_KeyUp.
    ''' </summary>
    Private Sub BtnNuevo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnNuevo.Paint
        e.Graphics.DrawString("Ctrl+N", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    Private Sub ComCerrar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCerrar.Paint
        e.Graphics.DrawString("Esc", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    ''' <summary>
    ''' Three offset copies of the same text give a shadowed title.
    ''' </summary>
    Private Sub FrmArticulos_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim li_Fuente As New Font("Microsoft Sans Serif", 18, FontStyle.Bold)
        e.Graphics.DrawString("Almacén", li_Fuente, Brushes.DarkRed, 6, 4)
        e.Graphics.DrawString("Almacén", li_Fuente, Brushes.Black, 5, 4)
        e.Graphics.DrawString("Almacén", li_Fuente, Brushes.WhiteSmoke, 4, 3)
    End Sub

    Private Sub FrmArticulos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
        ' Focus goes where the user can act: the search box when nothing was found, else the grid.
        If DGV.Rows.Count = 0 Then
            TexBuscar.Focus()
        Else
            DGV.Focus()
        End If
    End Sub

    Private Sub TexBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim cont As Integer
            ' InStr gives the 1-based start of WHERE, so +5 points just past it; in "SELECT * FROM
            ' A WHERE x=1" WHERE starts at 17, cont is 22 and the cut keeps "SELECT * FROM A WHERE
            ' ". Any earlier condition is dropped, so searches replace rather than pile up.
            cont = InStr(sql, "WHERE") + 5  'posicion 6 para poder buscar entre comillas
            sql = Mid(sql, 1, cont)

            sql = sql & " descripcion LIKE ? OR similares LIKE ?;"
            TextoBuscado = TexBuscar.Text
            Descripcion = "Artículos  o similares que contengan '" & TexBuscar.Text & "'"
            CargarDatos()

        ElseIf e.KeyCode = Keys.Down Then
            DGV.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            BtnCerrar.PerformClick()

        End If
    End Sub


    Private Sub TexCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TexCantidad.KeyPress


        ' Enter is swallowed here so it adds nothing to the box; acceptance happens on KeyUp.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TexCantidad_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCantidad.KeyUp

        SoloNumero(e.KeyCode, TexCantidad, "", False, False)

        Select Case e.KeyCode
            ' Enter or Space confirms, matching the keys that opened the panel from the grid.
            Case Keys.Return, Keys.Space
                BtnAceptarCantidad.PerformClick()

            Case Keys.Escape
                PanCantidad.Visible = False
                DGV.Focus()

        End Select


    End Sub

    Private Sub TexCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexCantidad.TextChanged

    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub LabDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabDes.Click

    End Sub

    Private Sub BtnAceptarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarCantidad.Click

        ' Empty or non-numeric text falls back to 1; "12" gives 12.
        If IsNumeric(TexCantidad.Text) Then
            CantidadDevuelta = Val(TexCantidad.Text)
        Else
            CantidadDevuelta = 1
        End If

        ' Taken through the bound view so it follows the sorted or filtered grid; with no row
        ' there is nothing to take.
        If DGV.CurrentRow Is Nothing Then Exit Sub
        filaDevuelta = CType(DGV.CurrentRow.DataBoundItem, DataRowView).Row

        Me.Close()
    End Sub

    Private Sub DGV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyUp

        Select Case e.KeyCode
            ' The first Esc only closes the quantity panel; a second one closes the form with no
            ' article.
            Case Keys.Escape

                If PanCantidad.Visible = True Then
                    PanCantidad.Visible = False
                    DGV.Focus()
                Else
                    filaDevuelta = Nothing
                    Me.Close()
                End If

                Exit Sub

            Case Keys.Return, Keys.Space

                ' Space does not move the row, so FilaConEnter is Nothing then and the current row
                ' stays; clearing it keeps a stale row from being restored later.
                If FilaConEnter IsNot Nothing Then DGV.CurrentCell = FilaConEnter.Cells("descripcion")
                FilaConEnter = Nothing
                PanCantidad.Visible = True
                TexCantidad.Text = ""
                TexCantidad.Focus()

        End Select

    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub BtnCancelarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarCantidad.Click
        ' Hiding the panel leaves CantidadDevuelta and filaDevuelta as they were.
        PanCantidad.Visible = False
    End Sub

    Private Sub TexDetalle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexDetalle.TextChanged

    End Sub

End Class
