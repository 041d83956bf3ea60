' A search dialog that finds active accounts by name and returns the row the user picks to whoever
' opened it. A caller can set CadenaBusquedaPrevia before showing the form, and Load then runs
' that search at once. Every search goes through BuscarPacienteEnCuentas, which builds the SQL,
' fills dt and binds it to DGV. Accept, a double-click or Space on the grid stores the current row
' in filaRetornada and closes the form, while Cancel leaves it Nothing. The mouse handlers drag
' the form and snap it to the MDI edges on release.
Imports System.Windows.Forms.DataGridView

Public Class FrmBuscarPacientesEnCuentas
    ''' <summary>
    ''' The caller sets this before showing the form. When it is not empty it also stops a single
    ''' result from being accepted automatically.
    ''' </summary>
    Public CadenaBusquedaPrevia As String = ""
    ''' <summary>
    ''' The caller reads this after the form closes. It is Nothing after Cancel or when no grid row
    ''' was current.
    ''' </summary>
    Public filaRetornada As DataRow
    ''' <summary>
    ''' Each search replaces this with a new table.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub FrmBuscarPacientes_Load(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles MyBase.Load
        DGV.BackgroundColor = Me.BackColor

        ' The form takes half the MDI client height and is centred vertically. For example, a
        ' height of 800 gives Height 400 and Top 200.
        Me.Height = MDI.ClientRectangle.Height / 2
        Me.Top = MDI.ClientRectangle.Height / 4

        DGV.ReadOnly = True
        DGV.RowHeadersVisible = False
        DGV.AllowUserToDeleteRows = False
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToResizeRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        If CadenaBusquedaPrevia <> "" Then
            TexBuscar.Text = CadenaBusquedaPrevia
            BuscarPacienteEnCuentas(CadenaBusquedaPrevia)
        End If

    End Sub

    Private Sub BuscarPacienteEnCuentas(ByVal texto As String)
        'Busca pacientes en función de texto 
        Dim Myconn As Common.DbConnection
        Dim MyCmd As Common.DbCommand
        Dim Myda As Common.DbDataAdapter

        Dim SqlStr As String

        ' Only rows with id_cuenta above 9 and activo equal to -1 are listed.
        SqlStr = "SELECT id_cuenta, nombre1 AS Nombre, " & _
                        " NIF, Telefono" & _
                    " FROM cuentas " & _
                    " WHERE id_cuenta > 9" & _
                    " AND activo = -1 "

        If texto <> "" Then
            Dim tipo, cadena As String
            ' A leading % turns the prefix match into a contains match. "%lop" gives LIKE '%lop%',
            ' and "lop" gives LIKE 'lop%'. Single quotes in the text are doubled, so d'a becomes
            ' d''a inside the literal.
            If Mid(texto, 1, 1) = "%" Then
                tipo = "%"
                cadena = Mid(texto, 2)
            Else
                tipo = ""
                cadena = texto
            End If

            SqlStr = SqlStr & " AND  nombre1 LIKE '" & tipo & Replace(cadena, "'", "''") & "%'"
        End If

        SqlStr = SqlStr & " ORDER BY nombre1"

        Myconn = pFabrica.CreateConnection
        Myconn.ConnectionString = pCadenaConexion
        Myconn.Open()

        MyCmd = pFabrica.CreateCommand
        MyCmd.CommandText = SqlStr
        MyCmd.Connection = Myconn
        Myda = pFabrica.CreateDataAdapter
        Myda.SelectCommand = MyCmd

        dt = New DataTable
        Myda.Fill(dt)
        DGV.DataSource = dt

        ' These names differ in case from the aliases in the query (Nombre, NIF, Telefono), so the
        ' lookups depend on case-insensitive matching of column names.
        DGV.Columns("id_cuenta").Visible = False
        DGV.Columns("nombre").Width = 300
        DGV.Columns("telefono").Width = 150
        DGV.Columns("nif").Width = 200

        ' When a typed search returns exactly one row, that row is accepted and the form closes
        ' without the user choosing. A preset search from the caller always shows the list
        ' instead.
        If DGV.Rows.Count = 1 Then
            If CadenaBusquedaPrevia = "" Then
                Me.DGV.Rows(0).Selected = True
                Me.DGV.CurrentCell = Me.DGV.Rows(0).Cells("nombre")
                Me.BtnAceptar.PerformClick()
            End If
        End If

        Myconn.Close()

    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles BtnBuscar.Click

        BuscarPacienteEnCuentas(TexBuscar.Text)

    End Sub

    Private Sub TexBuscar_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles TexBuscar.KeyDown

        ' Enter runs the search, and the Down arrow moves focus into the results grid.
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If

        If e.KeyCode = Keys.Down Then
            DGV.Focus()
        End If

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles BtnCerrar.Click
        Me.Close()

    End Sub

    Private Sub FrmBuscarPacientes_MouseDoubleClick(ByVal sender As Object, _
                                                    ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                    Handles Me.MouseDoubleClick

    End Sub

    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            'Indicamos que el punto desde donde se ha hecho click
            'con el ratón delimita el área que arrastra al moverse
            CType(sender, Form).Tag = New Point(e.X, e.Y)
        End If
    End Sub
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Se establece la nueva ubicación del formulario:
            'se suma el movimiento del ratón a la ubicación previa
            With CType(sender, Form)
                ' The form moves by the distance between the current pointer and the grab point,
                ' so the pointer keeps its place on the form.
                Dim DesplazamientoArrastre As Point = CType(.Tag, Point)
                If Not e.X = DesplazamientoArrastre.X Then .Left = .Left + (e.X - DesplazamientoArrastre.X)
                If Not e.Y = DesplazamientoArrastre.Y Then .Top = .Top + (e.Y - DesplazamientoArrastre.Y)
            End With
        End If
    End Sub
    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        With CType(sender, Form)
            .Cursor = Cursors.Default    'Hay que formalizar el cursor
            If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
            'Doble clic o finalización del proceso de arrastrado
            'Ahora se puede "formalizar" la posición anterior del formulario
            If .Left < MDI.PanelLeft.Width Then
                .Left = MDI.PanelLeft.Left
                .Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            Else

                If .Left + .Width > MDI.ClientRectangle.Width - MDI.PanelLeft.Width Then
                    .Left = MDI.ClientRectangle.Width - MDI.PanelLeft.Width - .Width - 4
                    .Top = 0
                    Me.Height = MDI.ClientRectangle.Height - 4
                End If
            End If
        End With
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Try
            ' When no row is current, this line throws and the result is set to Nothing instead.
            filaRetornada = CType(DGV.CurrentRow.DataBoundItem, DataRowView).Row
        Catch ex As Exception
            filaRetornada = Nothing
        End Try

        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        filaRetornada = Nothing
        Me.Close()
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        ' This toggles between full client height (less 4 pixels) and the centred half-height
        ' layout used on Load.
        If Me.Height < MDI.ClientRectangle.Height - 4 Then
            Me.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        Else
            Me.Height = MDI.ClientRectangle.Height / 2
            Me.Top = MDI.ClientRectangle.Height / 4
        End If
    End Sub

    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick

        BtnAceptar.PerformClick()

    End Sub

    Private Sub FrmBuscarPacientes_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Draws a 56-pixel title band, with white lines on the top and left edges and dark grey
        ' lines on the right and bottom edges.
        Dim rectTitulo As New Rectangle(0, 0, Me.ClientRectangle.Width, 56)
        'Rectangulo del Titulo
        e.Graphics.FillRectangle(Brushes.LightSlateGray, rectTitulo)
        e.Graphics.DrawLine(Pens.White, 0, 0, Me.ClientRectangle.Width, 0)
        e.Graphics.DrawLine(Pens.White, 0, 0, 0, Me.ClientRectangle.Height)
        e.Graphics.DrawLine(Pens.DarkGray, Me.ClientRectangle.Width - 1, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
        e.Graphics.DrawLine(Pens.DarkGray, 0, Me.ClientRectangle.Height - 1, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
    End Sub

    Private Sub FrmBuscarPacientes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the search box once the form is visible.
        TexBuscar.Focus()
    End Sub


    Private Sub TexBuscar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscar.KeyPress
        ' The Enter character is marked as handled so the text box does not process it. The search
        ' itself is started from KeyDown.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If

    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Space accepts the current grid row, the same as the Accept button.
        If e.KeyCode = Keys.Space Then
            Me.BtnAceptar.PerformClick()
        End If
    End Sub
End Class
