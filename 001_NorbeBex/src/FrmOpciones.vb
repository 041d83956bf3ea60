' Shows the stored text options for one window and field, and optionally one group, from the
' Opciones_Predefinidas table, and returns the one the user picks; in edit mode it also inserts,
' updates and deletes those rows. The caller sets the public display fields, then calls
' MostrarVentanaOpciones, which places the form over the given text box and shows it. Load opens
' CN and fills Tabla through DA, and all three stay in use by the search until FormClosing closes
' CN. Enter or a click stores the choice in ValorRetornado and closes the form; Escape stores an
' empty string.
Imports System.Data.Common
Public Class FrmOpciones

    ''' <summary>
    ''' Ventana and Campo are set from the Name of the caller's form and text box, and every query
    ''' filters on them.
    ''' </summary>
    Public Ventana As String
    Public Campo As String
    ''' <summary>
    ''' A blank group puts no group filter on the load, so rows of every group appear; _Salvar still
    ''' stores this value as the row's group.
    ''' </summary>
    Public Grupo As String = ""
    ''' <summary>
    ''' These are screen coordinates computed in MostrarVentanaOpciones and applied to the form in
    ''' Load.
    ''' </summary>
    Public X As Integer
    Public Y As Integer
    Public Titulo As String = "Opciones Predefinidas"
    Public MostrarCajaDeBusqueda As Boolean = False
    Public ModoModal As Boolean = True
    ''' <summary>
    ''' Zero keeps the designer width.
    ''' </summary>
    Public AnchoFormulario As UInt16 = 0
    Public FormularioSinBordes As Boolean = False
    Public Multiseleccion As Boolean = False
    ''' <summary>
    ''' In multiselection Enter appends a line break and then the value, so picking A then B from an
    ''' empty start gives vbCrLf &amp; "A" &amp; vbCrLf &amp; "B".
    ''' </summary>
    Public ValorRetornado As String = ""
    ''' <summary>
    ''' This is True from Load until FormClosing, and the non-modal branch of MostrarVentanaOpciones
    ''' waits on it.
    ''' </summary>
    Public Presente As Boolean = False
    ''' <summary>
    ''' These hold the pointer offset inside the form when a drag starts, so DragOver can keep that
    ''' offset while the form moves.
    ''' </summary>
    Private x0 As UInt16
    Private y0 As UInt16
    ''' <summary>
    ''' This is the literal-quoted form of the load query, and it is passed only to the search.
    ''' </summary>
    Private SQLString As String
    Private Tabla As DataTable
    Private DA As DbDataAdapter
    Private CN As DbConnection
    Public Overloads Function MostrarVentanaOpciones(ByVal Caja As TextBox, ByVal Formulario As Form, Optional ByVal MostrarFormularioSinBordes As Boolean = False, _
                                           Optional ByVal ElGrupo As String = "") As String
        'Estudios para determinar las coordenadas donde creara la ventana
        Ventana = Formulario.Name
        Campo = Caja.Name
        FormularioSinBordes = MostrarFormularioSinBordes
        Grupo = ElGrupo
        ' Left and Top are relative to the immediate parent, so each container's offset is added
        ' up to the form. For example, a box at (10,20) in a panel at (100,50) gives (110,70). The
        ' box must sit inside Formulario, because the walk stops only at a parent whose Name
        ' matches the form's Name.
        Dim Xa As Integer = Caja.Left
        Dim Ya As Integer = Caja.Top
        Dim cadena As String = Caja.Name & "(" & Caja.Top & ") - "
        Dim padre As Control = Caja
        Dim hemos_llegado As Boolean = False
        Do Until hemos_llegado
            Dim nuevo_padre As Control = padre.Parent
            If nuevo_padre.Name = Formulario.Name Then
                hemos_llegado = True
            Else
                cadena &= nuevo_padre.Name & "(" & nuevo_padre.Top & ") - "
                Xa += nuevo_padre.Left
                Ya += nuevo_padre.Top
                padre = nuevo_padre
            End If
        Loop
        Dim P As New System.Drawing.Point(Xa, Ya)
        ' PointToScreen treats P as client coordinates of Formulario and turns it into the screen
        ' position used by Load.
        Dim Pre As System.Drawing.Point = Formulario.PointToScreen(P)
        X = Pre.X
        Y = Pre.Y
        ' ShowDialog blocks until the form closes. Show returns at once, so the loop pumps
        ' messages until FormClosing clears Presente, which Load set during Show.
        If ModoModal Then
            Me.ShowDialog()
        Else
            Me.Show()
            Do While Presente
                Application.DoEvents()
            Loop
            'impide que retorne mientras siga presentandose el formulario
        End If
        Return ValorRetornado
    End Function

    ''' <summary>
    ''' e.X and e.Y are screen coordinates here, so subtracting the grab offset keeps the same point
    ''' of the form under the pointer.
    ''' </summary>
    Private Sub FrmOpciones_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        Dim x As Integer
        Dim y As Integer
        x = e.X - x0
        y = e.Y - y0
        Me.Left = x
        Me.Top = y
    End Sub

    Private Sub FrmOpciones_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This closes the connection opened in Load, and clearing Presente lets a non-modal
        ' MostrarVentanaOpciones return.
        CN.Close()
        Presente = False

    End Sub

    Private Sub FrmOpciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Static Contador As Integer
        Select Case e.KeyCode
            Case Keys.Enter
                If TexBuscar.Focused Then
                    ' In the search box Enter runs the search over Tabla instead of choosing a
                    ' row.
                    BusquedaTipoGoogle(TexBuscar.Text, "", Tabla, CN, DA, Ventana, SQLString, "", False, "")
                Else
                    ' While editing, Enter chooses nothing, so typing in the grid does not close
                    ' the form.
                    If Not CheEditar.Checked AndAlso DGV.CurrentRow IsNot Nothing Then ' en modo de edicion no se sale
                        If Not Multiseleccion Then 'se retorna solo un dato
                            ValorRetornado = DGV.CurrentRow.Cells("descripcion").Value
                            Me.Close()
                        Else 'se retornan muchos datos
                            ' Multiselection keeps the form open and accumulates choices.
                            ValorRetornado = ValorRetornado & vbCrLf & DGV.CurrentRow.Cells("descripcion").Value
                        End If
                    End If
                End If
            Case Keys.Down
                If TexBuscar.Focused Then
                    DGV.Focus()
                End If
            ' These keys match an empty case, so they skip the Case Else reset.
            Case Keys.F9, Keys.F3, Keys.F4
            Case Keys.Escape
                ValorRetornado = ""
                Me.Close()
            Case Keys.F1
                TexBuscar.Focus()
            Case Else
                Contador = 0
        End Select
    End Sub
    ''' <summary>
    ''' This method uses its own connection rather than CN, and it opens and closes that connection
    ''' around the one statement.
    ''' </summary>
    Private Sub _DeleteFila(ByVal Id_OpcionesPre As Long)
        Dim CN As DbConnection
        CN = pFabrica.CreateConnection
        CN.ConnectionString = pCadenaConexion
        Dim Cmd As DbCommand
        Cmd = pFabrica.CreateCommand
        Cmd.Connection = CN
        ' The Id is a Long, so the concatenation can only produce a numeric literal.
        Cmd.CommandText = "DELETE  FROM Opciones_Predefinidas WHERE Id_OpcionesPre=" & Id_OpcionesPre & ";"
        Cmd.Connection = CN
        CN.Open()
        Dim Filas As Long = Cmd.ExecuteNonQuery
        CN.Close()
        If Filas = 0 Then
        Else
        End If
        CN.Close()
    End Sub
    ''' <summary>
    ''' The ? parameters bind by position, so the description has to be added before the Id. The Id
    ''' reaches AgregarParametro as its text form, since that method takes a String.
    ''' </summary>
    Private Sub _ActualizarFila(ByVal Id_OpcionesPre As Long, ByVal descripcion As String)
        Dim CN As DbConnection
        CN = pFabrica.CreateConnection
        CN.ConnectionString = pCadenaConexion
        Dim Cmd As DbCommand
        Cmd = pFabrica.CreateCommand
        Cmd.Connection = CN
        Cmd.CommandText = "UPDATE Opciones_Predefinidas SET descripcion=? WHERE Id_OpcionesPre=?;"
        AgregarParametro(Cmd, Trim(descripcion))
        AgregarParametro(Cmd, Id_OpcionesPre)
        CN.Open()
        Cmd.ExecuteNonQuery()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Quotes are doubled, so O'Neil becomes 'O''Neil', and Nothing becomes ''.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As String) As String
        Return "'" & If(Valor, "").Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' The parameters have no names, so their order of addition must match the order of the ?
    ''' marks; Nothing is stored as "".
    ''' </summary>
    Private Sub AgregarParametro(ByVal Cmd As DbCommand, ByVal Valor As String)
        Dim Par As DbParameter = Cmd.CreateParameter
        Par.Value = If(Valor, "")
        Cmd.Parameters.Add(Par)
    End Sub
    ''' <summary>
    ''' An exact match on window, field, description and group counts as already saved and returns
    ''' True without an insert. Otherwise the row is inserted and True means one row was written.
    ''' </summary>
    Public Function _Salvar(ByVal descripcion As String, ByVal grupo As String) As Boolean
        Dim SQL As String = "SELECT Id_OpcionesPre,ventana,campo,descripcion,grupo FROM Opciones_Predefinidas WHERE ventana=?" & _
             " AND campo=?" & _
             " AND descripcion=?" & _
             " AND grupo=?;"
        Dim cn As DbConnection
        cn = pFabrica.CreateConnection
        cn.ConnectionString = pCadenaConexion

        Dim cmd As DbCommand
        Dim DR As DbDataReader

        cmd = pFabrica.CreateCommand
        cmd.Connection = cn
        cmd.CommandText = SQL
        AgregarParametro(cmd, [Ventana])
        AgregarParametro(cmd, [Campo])
        AgregarParametro(cmd, [descripcion])
        AgregarParametro(cmd, [grupo])
        cn.Open()
        DR = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Close()
            cn.Close()
            Return True
        Else
            DR.Close()
            cn.Close()
            SQL = "INSERT INTO Opciones_Predefinidas (" & _
            "VENTANA,CAMPO,DESCRIPCION,GRUPO"
            SQL = SQL & ") VALUES (?,?,?,?)"
            cmd.CommandText = SQL
            ' The command is reused, so the four lookup parameters must be removed before the
            ' insert's four positional ones are added.
            cmd.Parameters.Clear()
            AgregarParametro(cmd, [Ventana])
            AgregarParametro(cmd, [Campo])
            AgregarParametro(cmd, Trim([descripcion]))
            AgregarParametro(cmd, Trim([grupo]))
            Dim Reg As UInt16
            cn.Open()
            ' This is the affected-row count, and 1 means the insert happened.
            Reg = cmd.ExecuteNonQuery
            If Reg = 1 AndAlso IsDBNull(DGV.CurrentRow.Cells("Id_OpcionesPre").Value) Then
                ' The grid's new row gets the Id just written (on this connection), so Borrar deletes it from the table too.
                cmd.CommandText = "SELECT @@IDENTITY;"
                cmd.Parameters.Clear()
                DGV.CurrentRow.Cells("Id_OpcionesPre").Value = cmd.ExecuteScalar
            End If
            cn.Close()
            If Reg = 1 Then
                Return True
            End If
            Return False
        End If
    End Function
    Private Sub FrmOpciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting Presente here, during Show, keeps the non-modal wait loop from ending at once.
        Presente = True

        Me.Left = X
        Me.Top = Y

        If AnchoFormulario > 0 Then Me.Width = AnchoFormulario
        If MostrarCajaDeBusqueda Then
            TexBuscar.Visible = True
            BtnBuscar.Visible = True
        Else
            TexBuscar.Visible = False
            BtnBuscar.Visible = False
        End If
        If Titulo <> "" Then Me.Text = Titulo
        If FormularioSinBordes Then
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            BtnCerrar.Visible = True
        Else
            FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            BtnCerrar.Visible = False
        End If

        CheEditar.Checked = False
        BtnBorrar.Visible = False
        DGV.Left = 3
        ' The grid is placed below the search button even when that button is hidden.
        DGV.Top = BtnBuscar.Top + BtnBuscar.Height + 3
        DGV.Width = Me.Width - 3 - 3
        DGV.Height = Me.Height - 3 - 1 - DGV.Top

        ' The load below binds parameters instead, and this string only feeds the search.
        SQLString = "SELECT Id_OpcionesPre,ventana,campo,descripcion,grupo FROM Opciones_Predefinidas WHERE ventana=" & TextoSQL(Ventana) & " AND  campo=" & TextoSQL(Campo)
        If Grupo.Trim <> "" Then SQLString = SQLString & " AND grupo=" & TextoSQL(Grupo)

        CN = pFabrica.CreateConnection
        CN.ConnectionString = pCadenaConexion
        ' CN stays open for the life of the form, because the search reuses it with DA.
        CN.Open()

        Dim CMD As DbCommand = pFabrica.CreateCommand
        CMD.Connection = CN

        Dim SQLCarga As String = "SELECT Id_OpcionesPre,ventana,campo,descripcion,grupo FROM Opciones_Predefinidas WHERE ventana=? AND  campo=?"
        AgregarParametro(CMD, Ventana)
        AgregarParametro(CMD, Campo)
        ' The group clause is added only for a non-blank group, and its parameter is added in the
        ' same branch to keep the positions aligned.
        If Grupo.Trim <> "" Then
            SQLCarga = SQLCarga & " AND grupo=?"
            AgregarParametro(CMD, Grupo)
        End If
        ' ORDER BY goes last, after the optional group clause.
        CMD.CommandText = SQLCarga & " ORDER BY descripcion"

        DA = pFabrica.CreateDataAdapter
        DA.SelectCommand = CMD
        Tabla = New DataTable
        DA.Fill(Tabla)
        DGV.DataSource = Tabla
        DGV.BorderStyle = BorderStyle.None
        DGV.CellBorderStyle = Windows.Forms.DataGridViewCellBorderStyle.None
        DGV.ReadOnly = True
        DGV.AllowUserToResizeRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AllowUserToAddRows = False
        DGV.RowHeadersVisible = False
        DGV.ColumnHeadersVisible = False
        DGV.Columns("descripcion").Width = DGV.Width - 16
        ' The hidden columns stay in the grid because CellEndEdit and UserDeletingRow read
        ' Id_OpcionesPre from them.
        DGV.Columns("Id_OpcionesPre").Visible = False
        DGV.Columns("ventana").Visible = False
        DGV.Columns("campo").Visible = False
        DGV.Columns("grupo").Visible = False
        DGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        Try
            ' This overrides the width set above, and any failure is ignored, leaving the earlier
            ' width.
            DGV.Columns("descripcion").Width = Me.Width - 24
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmOpciones_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' A left-button drag starts only in a top strip of the form as tall as the close button.
        If e.Y < BtnCerrar.Height Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                x0 = e.X
                y0 = e.Y
                Me.DoDragDrop(Me, DragDropEffects.All)
            End If
        End If
    End Sub

    Private Sub FrmOpciones_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    ''' <summary>
    ''' The search box gets focus when it is shown, and otherwise the grid does. ClearSelection
    ''' leaves no row highlighted at first.
    ''' </summary>
    Private Sub FrmOpciones_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If MostrarCajaDeBusqueda Then
            TexBuscar.Focus()
        Else
            DGV.Focus()
        End If
        DGV.ClearSelection()
    End Sub

    Private Sub TexBuscar_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TexBuscar_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Outside edit mode a click on a non-empty description returns it and closes the form; in
    ''' multiselection a click does nothing.
    ''' </summary>
    Private Sub HizoClick()
        If Not CheEditar.Checked Then 'en modo de edicion no se sale
            ' Prefixing "" turns DBNull or Nothing into an empty string, so blank rows are
            ' ignored.
            If "" & DGV.CurrentRow.Cells("descripcion").Value <> "" Then
                If Not Multiseleccion Then 'se retorna solo un dato
                    ValorRetornado = DGV.CurrentRow.Cells("descripcion").Value
                    Me.Close()
                Else 'se retornan muchos datos
                End If
            End If
        End If
    End Sub
    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        HizoClick()
    End Sub

    ''' <summary>
    ''' A row without an Id has not been written yet, so it is inserted with the current Grupo; a
    ''' row with an Id is updated in place.
    ''' </summary>
    Private Sub DGV_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        If IsDBNull(DGV.CurrentRow.Cells("Id_OpcionesPre").Value) OrElse DGV.CurrentRow.Cells("Id_OpcionesPre").Value Is Nothing Then
            _Salvar("" & DGV.CurrentRow.Cells("descripcion").Value, Grupo)
        Else
            _ActualizarFila(DGV.CurrentRow.Cells("Id_OpcionesPre").Value, "" & DGV.CurrentRow.Cells("descripcion").Value)
        End If
    End Sub

    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus

    End Sub

    Private Sub DGV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.LostFocus

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        BusquedaTipoGoogle(TexBuscar.Text, "", Tabla, CN, DA, Ventana, SQLString, "", False, "")
    End Sub

    ''' <summary>
    ''' Edit mode unlocks the grid, adds an empty row for typing and shows the row headers and the
    ''' delete button. Leaving edit mode reverses each of these steps.
    ''' </summary>
    Private Sub CheEditar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheEditar.CheckedChanged
        If CheEditar.Checked Then
            DGV.ReadOnly = False
            ' New options are typed on an empty table row: Mono's own new row loses them.
            FilaNuevaEnTabla(DGV, Tabla)
            DGV.AllowUserToDeleteRows = True
            DGV.CellBorderStyle = Windows.Forms.DataGridViewCellBorderStyle.Single
            DGV.RowHeadersVisible = True
            ' The row headers take up width, so the description column shrinks by RowHeadersWidth.
            DGV.Columns("descripcion").Width = DGV.Width - 16 - DGV.RowHeadersWidth
            BtnBorrar.Visible = True
        Else
            DGV.ReadOnly = True
            DGV.AllowUserToAddRows = False
            DGV.AllowUserToDeleteRows = False
            Tabla.Rows.RemoveAt(Tabla.Rows.Count - 1) ' FilaNuevaEnTabla's empty row
            DGV.CellBorderStyle = Windows.Forms.DataGridViewCellBorderStyle.None
            DGV.RowHeadersVisible = False
            DGV.Columns("descripcion").Width = DGV.Width - 16
            BtnBorrar.Visible = False
        End If
    End Sub

    Private Sub TexBuscar_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus

    End Sub

    Private Sub TexBuscar_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.LostFocus

    End Sub

    ''' <summary>
    ''' The grid's own deleting handler is passed along, so a Delete key goes through the
    ''' confirmation.
    ''' </summary>
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub

    ''' <summary>
    ''' A No answer cancels the removal. A Yes deletes from the table only rows that have an Id, so
    ''' an unsaved row leaves only the grid.
    ''' </summary>
    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        If MsgBox("¿Borrar " & e.Row.Cells("descripcion").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar borrado") = MsgBoxResult.No Then
            e.Cancel = True
        Else
            If Not IsDBNull(e.Row.Cells("Id_OpcionesPre").Value) Then
                _DeleteFila(e.Row.Cells("Id_OpcionesPre").Value)
            End If
        End If

    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        DGV.Focus()
        ' Gives Delete to the grid's KeyDown so the removal passes through the confirmation in
        ' UserDeletingRow. The grid accepts it only in edit mode, the only time this button is
        ' visible.
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
