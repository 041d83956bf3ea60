Option Explicit On
Imports System.Data.OleDb
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim f As Form = CType(sender, Form)
            ' The form's Tag holds the point where the left button went down. MouseMove moves the
            ' form by the offset from that point.
            f.Tag = New Point(e.X, e.Y)
        End If
    End Sub
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim f As Form = CType(sender, Form)
            Dim p As Point = CType(f.Tag, Point)
            If e.X <> p.X Then f.Left += e.X - p.X
            If e.Y <> p.Y Then f.Top += e.Y - p.Y
        Else
        End If
    End Sub
    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim f As Form = CType(sender, Form)
        f.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then f.ContextMenuStrip.Show()
    End Sub

    Private Sub FrmVistaH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MVcursor(Me, Cursors.Default)
        Presente = False
    End Sub

    ''' <summary>
    ''' Rows tagged MODIFICADO are written back only when CampoClave is not blank. A row whose key
    ''' cell is DBNull is inserted; any other row is updated.
    ''' </summary>
    Private Sub FrmVistaH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CampoClave.Trim <> "" Then
            For i = 0 To DGV.Rows.Count - 1
                If DGV.Rows(i).Tag = "MODIFICADO" Then
                    ' The tag is cleared before the write, so a later pass over the rows does not
                    ' write the same row again.
                    DGV.Rows(i).Tag = ""
                    If IsDBNull(DGV.Rows(i).Cells(CampoClave).Value) Then
                        _InsertarFila(DGV.Rows(i))
                    Else
                        _UpdateFila(DGV.Rows(i))
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub FrmVistaH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down 'cuando se pulsa flecha hacia abajo, la rejilla automáticamente
                DGV.Focus() 'toma el focus, de forma que al pulsar re-pág, repág etc
                'se pasa de página
            Case Keys.F9
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Two Escape presses in a row close the form. Only keys that fall to Case Else
                ' reset the count, so the keys handled above leave it unchanged.
                t += 1
                If t = 2 Then
                    Me.Close()
                    Exit Sub
                End If
            Case Keys.F1
                e.SuppressKeyPress = True
                TexBuscar.Focus()
            Case Keys.F5 'buscar
                e.SuppressKeyPress = True
                BtnBuscar_Click(sender, e)
            Case Keys.F3
                e.SuppressKeyPress = True
                BtnVista.PerformClick()
            Case Keys.F4
                e.SuppressKeyPress = True
                BtnRetornarFila.PerformClick()
            Case Else
                t = 0
        End Select
    End Sub

    Public Sub Refrescar()
        PanUnMomento.Visible = True
        ' DoEvents lets the waiting panel paint before the timer starts.
        Application.DoEvents()
        Timer1.Enabled = True
    End Sub

    Private Sub FrmVistaH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Presente = True
        CN = New OleDbConnection(pCadenaConexion)
        ' When set, SqlStringInicial replaces SqlString for this first load.
        If SqlStringInicial = "" Then
            DA = New OleDbDataAdapter(SqlString, CN)
        Else
            DA = New OleDbDataAdapter(SqlStringInicial, CN)
        End If

        CN.Open()
        Dim dtx As DataTable
        Try
            DT = New DataTable

            DA.Fill(DT)
            DGV.DataSource = DT
            Dim s As System.Data.SchemaType
            s = System.Data.SchemaType.Mapped
            ' FillSchema runs on the table that is already filled. The returned table dtx supplies the
            ' column names and data types used below.
            dtx = DA.FillSchema(DT, s)
        Finally
            CN.Close()
        End Try

        ' The view button is only usable when the query returned rows.
        If DT.Rows.Count = 0 Then BtnVista.Enabled = False Else BtnVista.Enabled = True

        Me.Text = Titulo

        'con esta instrucción se evita que al seleccionar la celda, 
        'todo el texto de la misma (si hay mas de una linea) sea seleccionado
        DGV.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Dim i As Integer
        Dim wCol As Integer 'es la anchura de la columna


        'GUARDA EL Alto DE LAS CELDAS
        AltoCeldasMinimo = DGV.Rows(0).Height
        ' AltoFilaInicial multiplies the template height. For example, 22 pixels times 3 gives
        ' 66-pixel rows. AltoCeldasMinimo is read before this line, so it keeps the unscaled
        ' height.
        DGV.RowTemplate.Height = DGV.RowTemplate.Height * AltoFilaInicial
        For Each fila As DataGridViewRow In DGV.Rows
            fila.Height = DGV.RowTemplate.Height
        Next

        'busca si el último carácter es un espacio en blanco; en caso
        'de no serlo, le pone un espacio en blanco al final, para poder
        'efectuar el SPLIT mas abajo
        Dim Blanco As String
        With Me

            If .CamposOcultos.Length > 0 Then
                Blanco = Mid$(.CamposOcultos, .CamposOcultos.Length, 1)
                If Blanco <> " " Then .CamposOcultos = .CamposOcultos & " "
            End If
            mCamposOcultos = Split(.CamposOcultos)

            'busca si el último carácter es un espacio en blanco; en caso
            'de no serlo, le pone un espacio en blanco al final, para poder
            'efectuar el SPLIT mas abajo
            If .CamposBloqueados.Length > 0 Then
                Blanco = Mid$(.CamposBloqueados, .CamposBloqueados.Length, 1)
                If Blanco <> " " Then .CamposBloqueados = .CamposBloqueados & " "
            End If
            mCamposBloqueados = Split(.CamposBloqueados)
        End With

        'para justificar a la derecha los campos "Double"
        wCol = 0
        ' Grid column i is taken to be table column i. The grid must therefore hold exactly the
        ' generated columns, in table order.
        For i = 0 To DT.Columns.Count - 1
            DGV.Columns(i).DefaultCellStyle.ForeColor = Color.Black
            ' This comparison is case-sensitive, unlike the hidden and locked lists, which compare
            ' in lower case. A key column that is also in CamposBloqueados ends up light grey, not
            ' gold.
            If DT.Columns(i).ColumnName = CampoClave Then

                DGV.Columns(i).DefaultCellStyle.BackColor = Color.Gold
                'al crear una columna, la propiedad rollover se queda "true" por eso no se veía bien
                DGV.Columns(i).ReadOnly = True
            End If

            If IsNothing(AnchosColumnas) = False Then
                Dim csAnchoCall As String
                Try
                    csAnchoCall = DT.Columns(i).ColumnName.ToLower
                    ' Keys are lower-case column names. A missing key leaves the column as it is,
                    ' and any error is ignored.
                    If IsNothing(AnchosColumnas(csAnchoCall)) = False Then _
                    DGV.Columns(i).Width = AnchosColumnas(csAnchoCall)
                Catch ex As Exception
                End Try
            End If

            If IsNothing(TitulosColumnas) = False Then
                Dim csTituCall As String
                Try
                    csTituCall = DT.Columns(i).ColumnName.ToLower
                    If IsNothing(TitulosColumnas(csTituCall)) = False Then _
                    DGV.Columns(i).HeaderText = TitulosColumnas(csTituCall)
                Catch ex As Exception
                End Try
            End If

            'oculta el campo, si determinaron ocultarlo
            For Each mCampo As String In mCamposOcultos
                ' Hidden names are space-separated and compared case-insensitively. Hiding happens
                ' before the width sum, so hidden columns are not counted.
                If mCampo.ToLower = dtx.Columns(i).ColumnName.ToLower Then
                    DGV.Columns(i).Visible = False
                    Exit For
                End If
            Next

            'Bloquea el campo, si determinaron bloquearlo
            For Each mCampo As String In mCamposBloqueados
                If mCampo.ToLower = dtx.Columns(i).ColumnName.ToLower Then
                    DGV.Columns(i).ReadOnly = True
                    DGV.Columns(i).DefaultCellStyle.BackColor = Color.LightGray
                    Exit For
                End If
            Next

            'solo si el campo es visible, porque si está oculto, no se tiene
            'en cuenta su anchura y no se debe sumar
            If DGV.Columns(i).Visible Then
                ' Numeric and boolean columns are right-aligned.
                Select Case dtx.Columns(i).DataType.ToString.ToLower
                    Case "system.double", "system.single", "system.int64", "system.int32", "system.int16", "system.int", "system.boolean", "system.byte"
                        DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select

                ' Widths are summed after the custom widths are applied, and only for visible
                ' columns. Three visible columns of 100 pixels give 300, then 390 after the 90
                ' pixels added below.
                wCol += DGV.Columns(i).Width
            End If

            'Da formato a las columnas
            If IsNothing(EstilosColumnas) = False Then
                Dim csEstiloCall As String
                Try
                    csEstiloCall = DT.Columns(i).ColumnName.ToLower
                    ' Unlike widths and titles, every column is assigned here. A name missing from
                    ' EstilosColumnas sets the format to Nothing.
                    DGV.Columns(i).DefaultCellStyle.Format = EstilosColumnas(csEstiloCall)
                Catch ex As Exception
                End Try
            End If

        Next 'for i

        CN.Close()

        'añade unos pixeles para tener en cuenta el espacio del scroll vertical
        wCol += 90

        'este trozo es para controlar el Error (Y ERA MUY ELEMENTAL)
        'Error - No se puede asignar -217483364 a la propiedad 'Width'. El valor de la propiedad Width no puede ser inferior a 0.
        Try
            If Ancho > 0 Then 'Ancho Establecido por la función de LLAMADA
                Width = Ancho
            Else
                'si no se estableció Ancho, pero LA VENTANA ESTA ABIERTA DESDE UNA MDI
                If IsNothing(Me.ParentForm) Then
                    ' Ancho = 0 means automatic width. Without a parent, the width is capped at
                    ' the screen working area minus 8.
                    If wCol < Screen.PrimaryScreen.WorkingArea.Width Then
                        Width = wCol
                    Else
                        Width = Screen.PrimaryScreen.WorkingArea.Width - 8
                    End If
                Else 'SI LA VENTANA ESTA ABIERTA DESDE UNA MDI
                    ' With an MDI parent whose client width is 1200, an automatic width is capped
                    ' at 1025. A wider result becomes 1021.
                    If wCol < Me.ParentForm.ClientSize.Width - 175 Then 'restamos 175 pixeles que 
                        'quedarán libre en la parte derecha por comodidad
                        Width = wCol
                    Else
                        Me.Width = Me.ParentForm.ClientSize.Width - 175 - 4
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        'COLOCA EL ESTADO con el que se van a mostrar las Windows
        If WindowsEstado > 0 Then
            'STD = Standard
            'MXM = Maximized
            'MNM = Minimized
            WindowState = WindowsEstado
        End If

        'este trozo es para controlar el Error (Y ERA MUY ELEMENTAL)
        'Error - No se puede asignar -217483364 a la propiedad 'Width'. El valor de la propiedad Width no puede ser inferior a 0.
        Try
            ' Alto = 0 means automatic height: screen working height minus 48, or parent client
            ' height minus 120.
            If Alto > 0 Then 'Alto Establecido por la función de LLAMADA
                Me.Height = Alto
            Else
                'si no se estableció Alto, pero LA VENTANA ESTA ABIERTA DESDE UNA MDI
                If IsNothing(Me.ParentForm) Then
                    Height = Screen.PrimaryScreen.WorkingArea.Height - 48
                Else 'SI LA VENTANA ESTA ABIERTA DESDE UNA MDI
                    Height = Me.ParentForm.ClientSize.Height - 120
                End If
            End If
        Catch ex As Exception
        End Try

        'PERMITE POSICIONAR EL FORMULARIO EN EL MDI
        If Izquierda >= 0 Then
            ' A negative Izquierda puts the form at the left edge.
            Left = Izquierda
        Else
            Left = 0
        End If
        If Arriba >= 0 Then
            Me.Top = Arriba
        Else
            ' A negative Arriba places the form a third of the way down the free height of the MDI
            ' client area. For example, (900 - 600) / 3 = 100. Height must already be set for this
            ' to work.
            Me.Top = (MDI.ClientRectangle.Height - Me.Height) / 3
        End If

        'si el campo en el que hay que buscar no está fijado por llamada
        If CamposEnLosQueBuscar = "" Then CheBuscarEnTodos.Checked = True

        LabCampoSel.Text = CamposEnLosQueBuscar

        'Si permite modificar, debe permitir Añadir y un botón EDITAR que hace aparecer el formulario de entrada de datos 
        'para Modificar el registro. Si no se activa esta propiedad, el usuario solo puede "ver" la tabla, pero no modificarla
        If PermitirModificar Then
            If PermitirAñadir Then
                DGV.AllowUserToAddRows = True
            Else
                DGV.AllowUserToAddRows = False
            End If
            BtnVista.Image = PicEditar.Image
        Else
            'PERMITIR AÑADIR, pero no se permite modificar
            If IsNothing(FormularioEditable) = False Then

                BtnVista.Image = PicEditar.Image

            Else
                DGV.AllowUserToAddRows = False
            End If
        End If

        If SqlStringVista <> "" Then
            BtnVista.Image = PicEditar.Image
        End If


        ' PermitirBorrar also sets ReadOnly for the whole grid. Without delete permission the grid
        ' is read-only even when PermitirModificar is true; with it, the grid takes typing only when
        ' PermitirModificar is true. Only column-level locks apply on top of this.
        If PermitirBorrar Then
            DGV.ReadOnly = Not PermitirModificar
            DGV.AllowUserToDeleteRows = True
            BtnBorrar.Visible = True
            ' Deletes go to NombreTabla unless another table is named.
            If NombreTablaParaDelete = "" Then NombreTablaParaDelete = NombreTabla
        Else
            DGV.ReadOnly = True
            DGV.AllowUserToDeleteRows = False
            DGV.AllowUserToAddRows = False ' el de Mono añade a la tabla la fila nueva con solo entrar en ella, aun sin poder escribir
            BtnBorrar.Visible = False
        End If

        'BOTÓN PROGRAMABLE 
        If BotonProgramable.Visible Then
            BtnProgramable.Text = BotonProgramable.Text
            BtnProgramable.Image = BotonProgramable.Icono
            BtnProgramable.Visible = True
        Else
            BtnProgramable.Visible = False
        End If

        If IsNothing(BotonRetornaFila) = False Then
            BtnRetornarFila.Visible = True
            If BotonRetornaFila.Text <> "" Then BtnRetornarFila.Text = BotonRetornaFila.Text
            If IsNothing(BotonRetornaFila.Image) = False Then BtnRetornarFila.Image = BotonRetornaFila.Image
            ' The caller's Tag text becomes the tooltip.
            If BotonRetornaFila.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornarFila, BotonRetornaFila.Tag)
        Else
            BtnRetornarFila.Visible = False
        End If

        If IsNothing(BotonRetornaDGV) = False Then
            BtnRetornaDGV.Visible = True
            If BotonRetornaDGV.Text <> "" Then BtnRetornaDGV.Text = BotonRetornaDGV.Text
            If IsNothing(BotonRetornaDGV.Image) = False Then BtnRetornaDGV.Image = BotonRetornaDGV.Image
            ' DGVdevuelta gets the same column names and header texts as the grid, but no rows and
            ' no new-row line.
            DGVdevuelta = New DataGridView
            DGVdevuelta.AllowUserToAddRows = False

            For Each cCol As DataGridViewColumn In DGV.Columns
                DGVdevuelta.Columns.Add(cCol.Name, cCol.HeaderText)
            Next

        Else
            BtnRetornaDGV.Visible = False
        End If

        If IsNothing(BotonCajaRetorno) = False Then
            BtnRetornaTexto.Visible = True
            If BotonCajaRetorno.Text <> "" Then BtnRetornaTexto.Text = BotonCajaRetorno.Text
            If IsNothing(BotonCajaRetorno.Image) = False Then BtnRetornaTexto.Image = BotonCajaRetorno.Image
            If BotonCajaRetorno.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornaTexto, BotonCajaRetorno.Tag)
        Else
            BtnRetornaTexto.Visible = False
        End If


        PanFechas.Top = 0
        BtnBuscar.Top = 0
        BtnVista.Top = 0
        BtnRetornarFila.Top = 0
        BtnRetornaTexto.Top = 0
        BtnRetornaDGV.Top = 0
        BtnImprimir.Top = 0
        PanCampos.Top = 0

        Dim wIzq As Integer 'mide dónde se va a empezar a pintar el siguiente elemento

        ' Buttons are laid out left to right with 4-pixel gaps. For example, with a 200-pixel date
        ' panel, the search button starts at 208.
        wIzq = 4 'deja un margen de 4 pixeles a la izquierda

        If PanelFechasVisibles Then 'tiene que buscar en que posiciones está el campo FECHA
            Dim j As Integer
            For j = 0 To dtx.Columns.Count - 1
                If dtx.Columns(j).ColumnName.ToLower = CampoFecha.ToLower Then
                    Exit For
                End If
            Next j

            Dim wColFechaDesde As Integer
            Dim wColFechaHasta As Integer

            ' When the loop finds no match, j ends equal to the column count. The date panel is
            ' then hidden and PanelFechasVisibles is reset.
            If j = dtx.Columns.Count Then 'NO SE HA ENCONTRADO EL CAMPO FECHA 
                PanelFechasVisibles = False
                PanFechas.Visible = False
            Else
                PanFechas.Visible = True
                PanFechas.Left = wIzq
                wIzq += PanFechas.Width + 4
                ' An empty search text becomes the SQL LIKE wildcard %, but only while the date
                ' panel is shown.
                If TextoAbuscar = "" Then TextoAbuscar = "%"

            End If

        Else
            PanFechas.Visible = False
        End If

        BtnBuscar.Left = wIzq
        wIzq += BtnBuscar.Width + 4

        If OcultarBotonVista Then
            BtnVista.Visible = False
        Else
            BtnVista.Visible = True
            BtnVista.Left = wIzq
            wIzq += BtnVista.Width + 4
        End If

        If OcultarBotonImprimir Then
            BtnImprimir.Visible = False
        Else
            BtnImprimir.Visible = True
            BtnImprimir.Left = wIzq
            wIzq += BtnImprimir.Width + 4
        End If
        If PermitirBorrar Then
            BtnBorrar.Visible = True
            BtnBorrar.Left = wIzq
            wIzq += BtnBorrar.Width + 4
        Else
            BtnBorrar.Visible = False
        End If

        ' The three return buttons share one slot, and its width is taken from BtnRetornaDGV. They
        ' are expected to have the same width.
        If BtnRetornaDGV.Visible Or BtnRetornarFila.Visible Or BtnRetornaTexto.Visible Then
            BtnRetornaDGV.Left = wIzq
            BtnRetornarFila.Left = wIzq
            BtnRetornaTexto.Left = wIzq
            wIzq += BtnRetornaDGV.Width + 4
        End If


        'PANEL CAMPOS
        If PanCampos.Visible Then
            PanCampos.Left = wIzq
            wIzq += PanCampos.Width + 4
        End If

        'BOTONES ALTO CELDA
        'si no quieren que aparezcan los botones, los hacemos invisible
        BtnCeldaMas.Visible = BotonesAltoFilaVisibles
        BtnCeldaMenos.Visible = BotonesAltoFilaVisibles
        If BtnCeldaMas.Visible Or BtnCeldaMenos.Visible Then
            BtnCeldaMas.Left = wIzq
            BtnCeldaMenos.Left = wIzq
            wIzq += BtnCeldaMenos.Width + 4
        End If


        BackColor = ColorFondo
        ForeColor = ColorPrimerPlano

        ' wIzq includes the trailing 4-pixel gap after the last control.
        PanBotones.Width = wIzq
        ' All buttons were set to Top = 0, so this is button height plus 2.
        PanBotones.Height = BtnBuscar.Height + BtnBuscar.Top + 2
        PanBotones.Top = BtnCerrar.Top
        PanBotones.BackColor = BackColor
        For Each Boton As Control In PanBotones.Controls
            Boton.BackColor = BackColor
        Next

        DGV.ContextMenuStrip = ContextMenuStrip1

        'si se totalizan columnas, llamar a la función adecuada
        If TotalizarColumnas <> "" Then Totalizar()
        DGV.BackgroundColor = BackColor

    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        'SI EL SISTEMA CORRESPONDIENTE ACTIVO LE PASA EL PARAMETRO
        If Trim(Me.TexBuscar.Text) = "" And Me.NoBuscarSiTextoAbuscarVacio Then

        Else
            Busca()
        End If
    End Sub
End Class
