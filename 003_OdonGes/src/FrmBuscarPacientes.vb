' A patient search dialog. Buscar turns the typed text into a parameterised OleDb query on the
' paciente table, fills dt and binds it to the grid. Accepting a row, whether by button,
' double-click, Space or Enter, looks that row up again in dt by cp and stores it in filaRetornada
' before the form closes. Setting CadenaBusquedaPrevia before the form loads runs that search when
' the form opens. Copy and print export whatever the grid currently shows.
Imports System.Data.OleDb

Public Class FrmBuscarPacientes
    ''' <summary>
    ''' Must be set before Load runs. When it is not empty it is searched at once, and Buscar then
    ''' never auto-accepts a single result, so a preset search always leaves the grid visible.
    ''' </summary>
    Public CadenaBusquedaPrevia As String = ""
    ''' <summary>
    ''' Holds the row chosen by BtnAceptar_Click. It is set to Nothing on Cancel or when the lookup
    ''' by cp fails.
    ''' </summary>
    Public filaRetornada As DataRow
    ''' <summary>
    ''' Replaced on every search. BtnAceptar_Click selects from it, so it must stay the table bound
    ''' to DGV.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub FrmBuscarPacientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DGV.BackgroundColor = Me.BackColor
        ' Half the MDI client height, placed a quarter down, centres the form vertically; for
        ' example, a client 800 high gives Height 400 and Top 200. BtnDown toggles between this
        ' size and full height.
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
            Buscar(CadenaBusquedaPrevia)
        End If

    End Sub

    Private Sub Buscar(ByVal texto As String)

        Dim sql As String = "SELECT cp,Nombre,NIF,FechaN,Telefono,Movil,Id_Cuenta FROM paciente "
        Dim buscar As String = ""
        Dim t As String
        Dim parametros As New List(Of String)
        ' A leading "%" turns a prefix search into a contains search, e.g. "%ana" becomes nombre
        ' LIKE '%ana%'. In the phone branch telefono and movil get the leading wildcard; NIF stays
        ' a prefix match.
        If Mid(texto, 1, 1) = "%" Then
            buscar = "%"
            t = Mid(texto, 2)
        Else
            buscar = ""
            t = texto
        End If

        ' A whole number of fewer than six digits is read as a patient code and matched exactly
        ' (e.g. "123" gives cp=123). Other numbers are matched as a prefix of phone, mobile or NIF.
        If IsNumeric(t) Then
            Dim codigo As Integer
            ' IsNumeric also accepts text that Integer.TryParse rejects. For example, "12.5"
            ' passes IsNumeric but fails TryParse, so it goes to the LIKE branch. Codes of six or
            ' more digits also go there.
            If t.Length < 6 AndAlso Integer.TryParse(t, codigo) Then
                ' codigo is an Integer, so the concatenation can only add digits and a sign to the
                ' SQL.
                sql += " WHERE cp=" & codigo
            Else
                sql += " WHERE (telefono LIKE ? OR movil LIKE ? OR NIF LIKE ?)"
                parametros.Add(buscar & t & "%")
                parametros.Add(buscar & t & "%")
                ' The NIF pattern never gets the leading wildcard, even when the user typed "%".
                parametros.Add(t & "%")
            End If
        Else
            sql += " WHERE nombre LIKE ?"
            parametros.Add(buscar & t & "%")
        End If
        ' Every branch above has already added a WHERE, so this AND is always valid. It drops rows
        ' named DISPONIBLE from every search.
        sql += " AND nombre <> 'DISPONIBLE' "
        sql += " ORDER BY nombre"
        Dim cm As New OleDbCommand(sql, pConexion)
        ' OleDb binds "?" placeholders by position, not by name. Values must be added in the order
        ' their placeholders appear in sql.
        For Each valor As String In parametros
            cm.Parameters.AddWithValue("?", valor)
        Next
        Dim da As New OleDbDataAdapter(cm)
        dt = New DataTable

        da.Fill(dt)
        ' The copy and print buttons are hidden when the search finds nothing.
        If dt.Rows.Count = 0 Then
            BtnImprimir.Visible = False
            BtnCopiar.Visible = False
        Else
            BtnImprimir.Visible = True
            BtnCopiar.Visible = True
        End If

        DGV.DataSource = dt
        ' These lookups use the column names from the SELECT in sql. Renaming a selected column
        ' there requires matching changes here.
        DGV.Columns("nombre").Width = 300
        DGV.Columns("telefono").Width = 110
        DGV.Columns("fechaN").Width = 90
        DGV.Columns("cp").Width = 60
        DGV.Columns("movil").Width = 90
        DGV.Columns("cp").HeaderText = "Codigo"
        DGV.Columns("ID_cuenta").HeaderText = "CC"
        DGV.Columns("ID_cuenta").Width = 60

        ' A single result from a typed search is accepted at once, which closes the form without
        ' showing the list.
        If DGV.Rows.Count = 1 Then
            If CadenaBusquedaPrevia = "" Then
                If DGV.Rows(0).Cells("nombre").Value.ToString.ToUpper <> "DISPONIBLE" Then
                    DGV.Rows(0).Selected = True
                    DGV.CurrentCell = DGV.Rows(0).Cells("nombre")
                    BtnAceptar.PerformClick()
                End If
            End If
        End If
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        Buscar(TexBuscar.Text)
    End Sub

    Private Sub TexBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        ' Enter runs the search and Down arrow moves focus into the results grid.
        If e.KeyCode = Keys.Enter Then BtnBuscar.PerformClick()
        If e.KeyCode = Keys.Down Then DGV.Focus()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmBuscarPacientes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

    End Sub

    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Comprobamos que se ha pulsado el botón izquierdo del ratón
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Indicamos que tenemos un arrastre del formulario. Guardamos
            ' las coordenadas del cursor
            Dim formulario As Form = sender
            ' The press point, in form coordinates, is kept in Tag so MouseMove can work out how
            ' far the mouse moved.
            formulario.Tag = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Comprobamos que se ha pulsado el botón izquierdo del ratón
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Obtenemos el formulario
            Dim formulario As Form = sender
            ' Calculamos la nueva posición del formulario
            Dim posicion As Point = formulario.Tag
            ' e.X is relative to the form, so shifting the form by the difference keeps the cursor
            ' over the same spot. For example, pressing at (10,10) and moving to (15,12) moves the
            ' form 5 right and 2 down, and the next event reads (10,10) again.
            If Not e.X = posicion.X Then formulario.Left += e.X - posicion.X
            If Not e.Y = posicion.Y Then formulario.Top += e.Y - posicion.Y
        Else
        End If
    End Sub

    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' With no current row the first row is chosen. With an empty grid it beeps and the form
        ' stays open.
        If IsNothing(DGV.CurrentRow) Then
            If DGV.Rows.Count = 0 Then
                Beep()
                Exit Sub
            End If
            DGV.CurrentCell = DGV.Rows(0).Cells("nombre")
            DGV.Rows(0).Selected = True
        End If

        Try
            ' The row is found in dt by its cp value instead of being taken from the grid. If
            ' nothing matches, dr is empty, dr(0) throws, and the catch leaves filaRetornada as
            ' Nothing.
            Dim dr As DataRow() = dt.Select("cp=" & DGV.CurrentRow.Cells("cp").Value)

            filaRetornada = dr(0)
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
        ' The 4-pixel margin stops the form from filling the MDI client exactly. A second click
        ' goes back to the centred half-height layout set in Load.
        If Me.Height < MDI.ClientRectangle.Height - 4 Then
            Me.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        Else
            Me.Height = MDI.ClientRectangle.Height / 2
            Me.Top = MDI.ClientRectangle.Height / 4
        End If
    End Sub

    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        ' Closed once the grid is done with the click: Mono's grid reads its position after DoubleClick.
        BeginInvoke(New MethodInvoker(AddressOf BtnAceptar.PerformClick))
    End Sub

    Private Sub FrmBuscarPacientes_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a 56-pixel slate-grey band across the top of the form behind the header controls.
        Dim regEncabezado As New Rectangle(0, 0, Me.ClientRectangle.Width, 56)
        e.Graphics.FillRectangle(Brushes.LightSlateGray, regEncabezado)
    End Sub

    Private Sub FrmBuscarPacientes_RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.RightToLeftChanged

    End Sub

    Private Sub FrmBuscarPacientes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TexBuscar.Focus()
    End Sub

    Private Sub TexBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscar.KeyPress
        ' KeyDown already starts the search on Enter (character 13). Marking the character handled
        ' stops the TextBox from processing it as well.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        ' Disposing the default instances means the FrmPaciente used below is a fresh default
        ' instance. The left MDI panel is disabled before that instance is shown.
        FrmPaciente.Dispose()
        FrmOdon.Dispose()
        MDI.PanLeft.Enabled = False
        FrmPaciente.MdiParent = MDI
        FrmPaciente.Show()
        Me.Close()
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub BtnBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnBuscar.KeyDown

    End Sub

    Private Sub BtnBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BtnBuscar.KeyPress

    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Space and Enter in the grid accept the current row, just like the Aceptar button.
        If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnAceptar.PerformClick()
        End If
    End Sub
    Private Sub BtnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiar.Click
        Me.Cursor = Cursors.WaitCursor
        Dim r, c As UInt16
        Dim Txt As String = ""

        ' Selecting every row, and the DoEvents calls after it, let the grid repaint as
        ' highlighted while the text is built.
        DGV.SelectAll()

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        ' Builds tab-separated text: a title line, a blank line, and a header of visible column
        ' names. Then comes one line per grid row, with line breaks inside values replaced by
        ' <BR>. A last line holds each visible column's Tag.
        Txt = "Pacientes " & TexBuscar.Text & vbCrLf
        Txt &= vbCrLf
        ' Carga de Encabezados
        For c = 0 To DGV.Columns.Count - 1
            If DGV.Columns(c).Visible Then
                Try
                    Txt &= "" & DGV.Columns(c).Name.ToString & vbTab
                Catch ex As Exception
                    Txt &= "X" & c.ToString & vbTab
                End Try
            End If
        Next
        Txt = Txt & vbCrLf
        ' Carga de Filas
        For r = 0 To DGV.Rows.Count - 1
            For c = 0 To DGV.Columns.Count - 1
                If DGV.Columns(c).Visible Then
                    Try
                        ' A cell whose value cannot be turned into text adds an empty field, so
                        ' later columns stay aligned.
                        Txt &= "" & Replace(DGV.Rows(r).Cells(c).Value.ToString, vbCrLf, "<BR>") & vbTab
                    Catch ex As Exception
                        Txt &= vbTab
                    End Try
                End If
            Next
            Txt = Txt & vbCrLf
        Next
        For c = 0 To DGV.Columns.Count - 1
            If DGV.Columns(c).Visible Then
                Try
                    ' Columns without a Tag add only a tab, which keeps the last line the same
                    ' width as the header.
                    Txt = Txt & "" & DGV.Columns(c).Tag & ControlChars.Tab
                Catch ex As Exception
                    Txt = Txt & ControlChars.Tab
                End Try
            End If
        Next
        Txt = Txt & vbCrLf
        Clipboard.Clear()
        Clipboard.SetText(Txt)

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        ' The select-all used as visual feedback is undone once the clipboard holds the text.
        DGV.ClearSelection()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        'Imprime cabecera DGV-
        ClasePrintDGV.MargenIzquierdo = 40
        ' The margins are set on ClasePrintDGV before each print call, and the current search text
        ' is used in the printed title.
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenInferior = 40

        ClasePrintDGV.ImprimirDataGridView(DGV, "Pacientes " & TexBuscar.Text, True, "")

    End Sub
End Class
