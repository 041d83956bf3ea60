''' <summary>
''' A patient search dialog shown over the MDI parent: the typed text is sent to Buscar, which
''' queries the paciente table through the shared OleDb connection pConexion and binds the rows to
''' DGV. Accepting a row, by button, double-click, Enter or Space, stores it in filaRetornada and
''' closes the form. If a caller sets CadenaBusquedaPrevia before showing the form, Load searches
''' with it at once, and a single result is then not auto-accepted. Accepting also closes the other
''' MDI children except the two agenda forms. Mouse handlers let the user drag the form by its
''' surface and snap it to the MDI edges on release.
''' </summary>
Public Class FrmBuscarPacientes
    ''' <summary>
    ''' When this is not empty, Load fills the text box and searches with it, and Buscar skips the
    ''' auto-accept it does when exactly one row is found.
    ''' </summary>
    Public CadenaBusquedaPrevia As String = ""
    ''' <summary>
    ''' Holds the accepted row for the caller; it is set to Nothing on cancel or when the current
    ''' row cannot be read.
    ''' </summary>
    Public filaRetornada As DataRow
    Dim dt As New DataTable
    Private Sub FrmBuscarPacientes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CheQueContenga.Text = My.Resources.Idioma.QueContenga
        Labtitulo.Text = My.Resources.Idioma.PacienteComienzePor
        ToolTip1.SetToolTip(BtnNuevo, My.Resources.Idioma.AddNuevoPaciente)
        Me.DGV.BackgroundColor = Me.BackColor
        ' The form takes half the MDI client height and is centred vertically. For example, a
        ' client height of 800 gives Height 400 and Top 200; BtnDown toggles between this size and
        ' full height.
        Me.Height = MDI.ClientRectangle.Height / 2
        Me.Top = MDI.ClientRectangle.Height / 4
        DGV.ReadOnly = True
        DGV.RowHeadersVisible = False
        DGV.AllowUserToDeleteRows = False
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToResizeRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If CadenaBusquedaPrevia <> "" Then TexBuscar.Text = CadenaBusquedaPrevia : Buscar(CadenaBusquedaPrevia)
    End Sub
    Private Sub Buscar(ByVal texto As String)
        Dim Parte2 As String
        Dim sql As String
        Dim Parte1 As String
        sql = "SELECT cp,Nombre,NIF,FechaN,Telefono,Movil FROM paciente "
        ' A leading "%" is split off: "%gar" gives Parte1 "%" and Parte2 "gar". The next line then
        ' sets Parte1 from the checkbox alone.
        If Mid(texto, 1, 1) = "%" Then Parte1 = "%" : Parte2 = Mid(texto, 2) Else Parte1 = "" : Parte2 = texto
        If CheQueContenga.Checked Then Parte1 = "%" Else Parte1 = ""
        ' Numeric text is matched exactly against the code cp; any other text is matched against
        ' the name as a prefix. With the checkbox ticked the match becomes "contains", so "gar"
        ' becomes "gar%" or "%gar%".
        If IsNumeric(Parte2) Then sql = sql + " WHERE cp = ? " Else sql = sql + " WHERE nombre LIKE ?"
        sql += " ORDER BY nombre"
        Dim comando As New OleDb.OleDbCommand(sql, pConexion)
        ' The OleDb "?" placeholder is positional. The code is passed as a Double and the name
        ' pattern as a string, never concatenated into the SQL.
        If IsNumeric(Parte2) Then comando.Parameters.AddWithValue("?", CDbl(Parte2)) Else comando.Parameters.AddWithValue("?", Parte1 + Parte2 + "%")
        Dim adaptador As New OleDb.OleDbDataAdapter(comando)
        dt = New DataTable
        adaptador.Fill(dt)
        DGV.DataSource = dt
        DGV.Columns("nombre").Width = 300
        DGV.Columns("telefono").Width = 100
        DGV.Columns("cp").Width = 60
        DGV.Columns("movil").Width = 90
        DGV.Columns("cp").HeaderText = "Codigo"
        ' Exactly one hit with no preset text selects that row and accepts it, so typing a unique
        ' code returns straight away.
        If DGV.Rows.Count = 1 And CadenaBusquedaPrevia = "" Then
            DGV.Rows(0).Selected = True
            DGV.CurrentCell = DGV.Rows(0).Cells("nombre")
            BtnAceptar.PerformClick()
        End If
    End Sub

    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscar.Click
        Buscar(TexBuscar.Text)
    End Sub

    Private Sub TexBuscar_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        ' Enter runs the search and Down moves focus into the grid, so the keyboard alone can
        ' search and choose.
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
        If e.KeyCode = Keys.Down Then
            DGV.Focus()
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmBuscarPacientes_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

    End Sub


    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Si se pulsó el botón izquierdo, se activa la propiedad Tag del formulario con la coordenada del puntero del ratón.   
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The press point is kept in Tag as a Point, and MouseMove reads it back to compute
            ' the drag offset.
            CType(sender, Form).Tag = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Si se pulsó el botón izquierdo.   
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Se crea una variable Form.   
            Dim frm As Form = CType(sender, Form)
            ' Se crea una variable Point con el valor de la propiedad Tag del formulario y se convierte al tipo Point.   
            Dim ClientCoordinate As Point = CType(frm.Tag, Point)
            ' Es posible modificar las propiedades Left y Top del formuario para indicarle las nuevas coordenadas (no lo hemos saltado!)     
            If e.X <> ClientCoordinate.X Then
                ' Ajusta el valor de Left  
                frm.Left += e.X - ClientCoordinate.X
            End If
            If e.Y <> ClientCoordinate.Y Then
                ' Ajusta el valor de Top   
                frm.Top += e.Y - ClientCoordinate.Y
            End If
        End If
    End Sub

    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim frm As Form = CType(sender, Form)
        frm.Cursor = Cursors.Default

        ' On release of any button other than right, the form snaps. If it went past the left edge
        ' it moves to the top-left. If it went past the right edge it is right-aligned with a
        ' 4-pixel margin. In both cases it is stretched to the MDI height minus 4.
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            If frm.Left < 0 Then
                'Si el Formulario excede del margen Izquierdo
                frm.Left = 0 : frm.Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            ElseIf frm.Left + frm.Width > MDI.ClientRectangle.Width Then
                ' Si el formulario excede el margen derecho   
                frm.Left = MDI.ClientRectangle.Width - 0 - frm.Width - 4
                frm.Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            End If
        End If
    End Sub

    Private Sub BtnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles BtnAceptar.Click
        ' With no current row, an empty grid beeps and leaves the form open. Otherwise the first
        ' row is made current, so accepting returns the top match.
        If IsNothing(DGV.CurrentRow) Then
            If DGV.Rows.Count = 0 Then
                Beep()
                Exit Sub
            Else
                DGV.CurrentCell = DGV.Rows(0).Cells("nombre")
                DGV.Rows(0).Selected = True
            End If
        End If
        Try
            filaRetornada = CType(DGV.CurrentRow.DataBoundItem, DataRowView).Row
            ' Other MDI children are closed, except those whose lowercased name is frmagenda or
            ' frmagendanotas. An error closing one form is ignored so the rest still close.
            For Each miForm As Form In MDI.MdiChildren
                Try
                    If miForm.Name.ToLower <> "frmagenda" And miForm.Name.ToLower <> "frmagendanotas" Then miForm.Close()
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            ' Any failure reading the bound row leaves no result, but the form still closes.
            filaRetornada = Nothing
        End Try
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancelar.Click
        filaRetornada = Nothing
        Me.Close()
    End Sub

    Private Sub BtnDown_Click(sender As System.Object, e As System.EventArgs) Handles BtnDown.Click
        ' Toggles between full MDI height minus 4 and the half-height, centred size set in Load.
        If Me.Height < MDI.ClientRectangle.Height - 4 Then
            Me.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        Else
            Me.Height = MDI.ClientRectangle.Height / 2
            Me.Top = MDI.ClientRectangle.Height / 4
        End If
    End Sub

    Private Sub DGV_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DGV.DoubleClick
        BtnAceptar.PerformClick()
    End Sub

    Private Sub FrmBuscarPacientes_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a 56-pixel slate header band and a 4-pixel black border around the client area.
        Dim rectangulo As New Rectangle(0, 0, Me.ClientRectangle.Width, 56)
        e.Graphics.FillRectangle(Brushes.LightSlateGray, rectangulo)

        Using pen As New Pen(Brushes.Black, 4)
        e.Graphics.DrawLine(pen, 0, 0, Me.ClientRectangle.Width, 0)
        e.Graphics.DrawLine(pen, 0, 0, 0, Me.ClientRectangle.Height)
        e.Graphics.DrawLine(pen, Me.ClientRectangle.Width - 1, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
        e.Graphics.DrawLine(pen, 0, Me.ClientRectangle.Height - 1, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
        End Using

    End Sub

    Private Sub FrmBuscarPacientes_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        TexBuscar.Focus()
    End Sub

    Private Sub TexBuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscar.KeyPress
        ' The Enter character is marked handled so the text box does not process it; the search
        ' itself runs from KeyDown.
        If Asc(e.KeyChar) = Keys.Enter Then e.Handled = True
    End Sub

    Private Sub TexBuscar_TextChanged(sender As Object, e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub BtnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles BtnNuevo.Click
        ' Disposing the VB default instance makes the next reference to FrmPaciente create a new
        ' one. That new instance gets CP 0 and is shown inside the MDI parent.
        FrmPaciente.Dispose()
        FrmPaciente.CP = 0
        FrmPaciente.MdiParent = MDI
        FrmPaciente.Show()
        Me.Close()
    End Sub

    Private Sub DGV_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub BtnBuscar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnBuscar.KeyDown
    End Sub

    Private Sub BtnBuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles BtnBuscar.KeyPress
    End Sub
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Space or Enter in the grid accepts the current row, the same as the Accept button.
        If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnAceptar.PerformClick()
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheQueContenga.CheckedChanged
        ' The title changes between "starts with" and "contains" wording, matching the pattern
        ' Buscar builds from this checkbox.
        If CheQueContenga.Checked Then
            Labtitulo.Text = My.Resources.Idioma.PacienteContenga + "..."
        Else
            Labtitulo.Text = My.Resources.Idioma.PacienteComienzePor
        End If
    End Sub
End Class
