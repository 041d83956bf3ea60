' Maintains a two-level catalogue of treatment groups and their subgroups, shown in two bound
' grids and stored through OleDb on the shared connection pConexion. On load the columns are built
' by hand, then the groups and the first group's subgroups are loaded; picking a group reloads its
' subgroups. Editing a grid enables its Save and Cancel buttons and greys out the other grid, so
' only one table holds pending changes at a time. Save walks that table's added and modified rows,
' checks each one and sends a hand-built INSERT or UPDATE; deletes go to the database at once. The
' three DataTables and the OmitirEjecucionCodigo flag are shared by the loaders and event
' handlers, and a search grid and an export to a second database reuse the same tables.
Imports System.Data.OleDb
Public Class FrmPlantillasTratamientos

#Region "Contruir desde Codigo"
    ''' <summary>
    ''' Starts a drag by storing the grab point, in form coordinates, in the form's Tag; MouseMove
    ''' reads it back as a Point, so Tag must not be used for anything else on this form.
    ''' </summary>
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Si has pulsado con el botón izquierdo, guarda en 'tag' la posicion X e Y (sin mover, se queda donde has hecho click)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Guardamos las coordenadas del formulario
            Dim posicion As Point = New Point(e.X, e.Y)
            ' En la propiedad Tag del control
            Dim frm As Form = CType(sender, Form)
            frm.Tag = posicion
        End If
    End Sub

    '----------------------------------------------------------------------------------
    ' EVENTO MouseMove
    ' Aquí comenzamos a mover el formulario, para ello,
    ' Capturamos el movimiento de la X y la de la Y, y situamos
    ' el formulario en ese punto. Tenemos en cuenta el punto desde
    ' donde hemos hecho click con el botón del ratón, para no dar
    ' "saltos" con la ventana
    '----------------------------------------------------------------------------------
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' si movemos con el botón izquierdo pulsado
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' hacemos referencia al objeto que lanza el evento (Form)
            Dim frm As Form = CType(sender, Form)
            ' movemos el formulario tantos píxels como nos hayamos desplazado
            ' por los ejes X e Y tomando como referencia la posición guardada 
            ' en la propiedad 'tag'
            Dim posicion As Point = CType(frm.Tag, Point)
            ' movimiento horizontal
            If e.X <> posicion.X Then
                ' e.X is relative to the form, so once the form moves the cursor is back at the
                ' grab point: grabbed at X=10 and now at X=14, Left grows by 4 and the next event
                ' sees X near 10 again.
                frm.Left = frm.Left + (e.X - posicion.X)
            End If

            'movimiento vertical
            If e.Y <> posicion.Y Then
                frm.Top = frm.Top + (e.Y - posicion.Y)
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------
    ' EVENTO MouseUp
    ' Este evento se lanza cuando acaba la acción de movimiento del
    ' formulario con el ratón
    ' Si el formulario ha quedado fuera por la izquierda o por la derecha,
    ' se recoloca arriba y ajustado a la altura del área cliente del MDI
    '----------------------------------------------------------------------------------
    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' si me muevo a la izquierda
        If Me.Left < 0 Then
            ' Snaps the form to PanLeft's left edge at the top and stretches it to MDI's client
            ' height less 4 pixels.
            Me.Left = MDI.PanLeft.Left
            Me.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        Else
            ' Si me muevo más a la derecha del ancho de la pantalla
            If (Me.Left + Me.Width > MDI.ClientRectangle.Width - MDI.PanLeft.Width) Then
                ' Right-aligns inside the width left over after PanLeft: with client width 1200,
                ' PanLeft width 200 and form width 600, a form at Left 450 (right edge 1050 >
                ' 1000) moves to 1200 − 200 − 600 − 4 = 396.
                Me.Left = MDI.ClientRectangle.Width() - MDI.PanLeft.Width - Me.Width - 4
                Me.Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each loader replaces these tables with new instances and rebinds the grid, so any reference
    ''' kept to an older table no longer matches what the grid shows; dtItems is only cleared by the
    ''' loaders.
    ''' </summary>
    Dim dtGrupos As New DataTable
    Dim dtSubGrupos As New DataTable
    Dim dtItems As New DataTable
    ''' <summary>
    ''' Set by Load, CargarGrupos and CargarSubGrupos around their rebinding; only
    ''' DGVgrupos_SelectionChanged reads it, so the selection events fired while a grid is rebound
    ''' do not rewrite the label, the delete button or the row colours.
    ''' </summary>
    Dim OmitirEjecucionCodigo As Boolean = False ' para evitar que se ejecute el codigo del evento selectionchanged de sgupos y tratamientos varias veces
    Dim NombreDelBotonCopyUltimoPulsado As String = ""
#Region "iniciar"


    ''' <summary>
    ''' Styles both editable grids alike, builds their columns, then loads the groups and the first
    ''' group's subgroups. The wait cursor set here is restored by the Shown handler.
    ''' </summary>
    Private Sub FrmPplantillas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid background is the form colour lifted by 15 percent per channel; a BackColor of
        ' (200,180,160) becomes (230,207,184).
        Dim ColorFondoFilas As Color = RebajarColor(Me.BackColor, 15)
        Me.Cursor = Cursors.WaitCursor

        Me.Left = 0
        Me.Top = 0

        DGVgrupos.BackgroundColor = ColorFondoFilas
        DGVsubGrupos.BackgroundColor = ColorFondoFilas
        DGV.BackgroundColor = ColorFondoFilas

        DGVgrupos.ColumnHeadersDefaultCellStyle.BackColor = ColorFondoFilas
        DGVsubGrupos.ColumnHeadersDefaultCellStyle.BackColor = ColorFondoFilas

        DGVgrupos.BorderStyle = BorderStyle.None
        DGVsubGrupos.BorderStyle = BorderStyle.None

        DGVgrupos.ScrollBars = ScrollBars.Vertical
        DGVsubGrupos.ScrollBars = ScrollBars.Vertical

        DGVgrupos.EnableHeadersVisualStyles = False
        DGVsubGrupos.EnableHeadersVisualStyles = False

        DGVgrupos.MultiSelect = False
        DGVsubGrupos.MultiSelect = False

        DGVgrupos.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGVsubGrupos.SelectionMode = DataGridViewSelectionMode.CellSelect

        DGVgrupos.AllowUserToResizeRows = False
        DGVsubGrupos.AllowUserToResizeRows = False

        DGVgrupos.RowTemplate.Height = 24
        DGVsubGrupos.RowTemplate.Height = 24

        DGVgrupos.RowHeadersWidth = 24
        DGVsubGrupos.RowHeadersWidth = 24

        DGVgrupos.RowHeadersVisible = False
        DGVsubGrupos.RowHeadersVisible = False
        CrearDGVsubGrupos()
        CrearDGVgrupos()

        OmitirEjecucionCodigo = True
        CargarGrupos()
        If Not IsNothing(DGVgrupos.CurrentRow) Then
            CargarSubGrupos(DGVgrupos.CurrentRow.Cells("c_grupo").Value)
        End If
        ' CargarGrupos clears the flag and CargarSubGrupos sets it again, but on its empty-group
        ' path it returns with the flag still set, so this reset is what lets
        ' DGVgrupos_SelectionChanged run afterwards.
        OmitirEjecucionCodigo = False


    End Sub

    ''' <summary>
    ''' Raises each of R, G and B by Porcentaje percent of its own value and clamps at 255, so a
    ''' channel at 0 stays 0 and a negative Porcentaje darkens.
    ''' </summary>
    Function RebajarColor(ByVal ColorArebajar As Color, ByVal Porcentaje As Integer) As Color

        Dim A, R, G, B As Integer
        Dim NuevoColor As Color

        A = ColorArebajar.A
        ' **************** R
        If ColorArebajar.R + (Porcentaje * ColorArebajar.R) / 100 > 255 Then
            R = 255
        Else
            ' The division yields a Double that is rounded on assignment to Integer: a channel of
            ' 201 with 15 gives 201 + 30.15 = 231.15, stored as 231; a channel of 240 gives 276
            ' and is clamped to 255.
            R = ColorArebajar.R + (Porcentaje * ColorArebajar.R) / 100
        End If
        ' **************** G
        If ColorArebajar.G + (Porcentaje * ColorArebajar.G) / 100 > 255 Then
            G = 255
        Else
            G = ColorArebajar.G + (Porcentaje * ColorArebajar.G) / 100
        End If
        ' **************** B
        If ColorArebajar.B + (Porcentaje * ColorArebajar.B) / 100 > 255 Then
            B = 255
        Else
            B = ColorArebajar.B + (Porcentaje * ColorArebajar.B) / 100
        End If
        ' ************** Nuevo Color
        NuevoColor = Color.FromArgb(R, G, B)

        Return NuevoColor
    End Function


    ''' <summary>
    ''' AutoGenerateColumns is off, so only these three columns show, each bound by DataPropertyName
    ''' to the table column of the same name; other code looks them up as "c_grupo" or "grupo"
    ''' because column names are matched without regard to case.
    ''' </summary>
    Private Sub CrearDGVgrupos()

        DGVgrupos.AutoGenerateColumns = False

        Dim DGVcodigo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVcodigo.Name = "c_Grupo"
        DGVcodigo.DataPropertyName = "c_Grupo"
        DGVcodigo.HeaderText = "CODIGO"
        DGVcodigo.MaxInputLength = 5
        DGVcodigo.Width = 70
        DGVgrupos.Columns.Add(DGVcodigo)

        Dim DGVtratamiento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVtratamiento.Name = "Grupo"
        DGVtratamiento.DataPropertyName = "Grupo"
        DGVtratamiento.HeaderText = "Grupos de Tratamientos"
        DGVtratamiento.MaxInputLength = 46
        DGVgrupos.Columns.Add(DGVtratamiento)

        ' colorGrupo holds the colour as an ARGB integer; DGV2_CellPainting paints the cell in
        ' that colour, and column index 2 here is what DGVgrupos_CellClick tests to open the
        ' colour dialog.
        Dim DGVcolor As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVcolor.Name = "colorGrupo"
        DGVcolor.DataPropertyName = "colorGrupo"
        DGVcolor.HeaderText = "C"
        DGVcolor.MaxInputLength = 10
        DGVcolor.Width = 30
        DGVgrupos.Columns().Add(DGVcolor)

        ' The name column takes the remaining width: on a 400-pixel grid it gets 400 − 70 − 30 −
        ' 20 = 280.
        DGVgrupos.Columns("Grupo").Width = DGVgrupos.Width - DGVgrupos.Columns("c_Grupo").Width - DGVgrupos.Columns("colorGrupo").Width - 20

    End Sub

    Private Sub CrearDGVsubGrupos()

        DGVsubGrupos.AutoGenerateColumns = False

        ' The hidden C_imagen column carries the image file name; CargarSubGrupos and the
        ' selection handler read it to set the green led and the preview picture.
        Dim DGVimagen As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVimagen.Name = "C_imagen"
        DGVimagen.DataPropertyName = "C_imagen"
        DGVimagen.Visible = False
        DGVsubGrupos.Columns.Add(DGVimagen)

        Dim DGVcodigo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVcodigo.Name = "c_SubGrupo"
        DGVcodigo.DataPropertyName = "c_SubGrupo"
        DGVcodigo.HeaderText = "CODIGO"
        DGVcodigo.MaxInputLength = 5
        DGVcodigo.Width = 70
        DGVsubGrupos.Columns.Add(DGVcodigo)

        Dim DGVtratamiento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVtratamiento.Name = "SubGrupo"
        DGVtratamiento.DataPropertyName = "SubGrupo"
        DGVtratamiento.HeaderText = "Tratamiento"
        DGVtratamiento.MaxInputLength = 50
        DGVsubGrupos.Columns.Add(DGVtratamiento)

        Dim DGVimporte As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVimporte.Name = "importe"
        DGVimporte.DataPropertyName = "importe"
        DGVimporte.HeaderText = "Importe"
        DGVimporte.MaxInputLength = 7
        DGVimporte.Width = 70
        DGVimporte.DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
        DGVsubGrupos.Columns.Add(DGVimporte)

        Dim DGVpc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVpc.Name = "pc"
        DGVpc.DataPropertyName = "pc"
        DGVpc.HeaderText = "P.C."
        DGVpc.MaxInputLength = 7
        DGVpc.Width = 70
        DGVpc.DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
        DGVsubGrupos.Columns.Add(DGVpc)

        Dim DGVambito As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        DGVambito.Name = "ambito"
        DGVambito.DataPropertyName = "ambito"
        DGVambito.HeaderText = "Ambito"
        ' Same width as LisAmbito, so the list fully covers the cell when
        ' DGVsubGrupos_CellMouseClick drops it over an ambito cell.
        DGVambito.Width = LisAmbito.Width
        DGVambito.MaxInputLength = 5
        DGVsubGrupos.Columns.Add(DGVambito)

        ' The led column has no DataPropertyName: it is unbound, and its image is set row by row
        ' in code from whether c_imagen is empty.
        Dim DGVled As DataGridViewImageColumn = New DataGridViewImageColumn
        DGVled.Name = "imgLed"
        DGVled.HeaderText = "I"
        DGVled.Width = 24
        DGVsubGrupos.Columns.Add(DGVled)

        ' The name column takes what is left: on a 700-pixel grid with an 80-pixel LisAmbito it
        ' gets 700 − 70 − 70 − 70 − 80 − 24 − 22 = 364.
        DGVsubGrupos.Columns("SubGrupo").Width = DGVsubGrupos.Width - DGVsubGrupos.Columns("c_SubGrupo").Width - DGVsubGrupos.Columns("importe").Width - DGVsubGrupos.Columns("pc").Width - DGVsubGrupos.Columns("ambito").Width - DGVsubGrupos.Columns("imgLed").Width - 22

    End Sub

    ''' <summary>
    ''' Reloads the whole groups table ordered by code, turns off the group Save and Cancel buttons,
    ''' and selects the first row, setting the breadcrumb label directly since the selection handler
    ''' is muted meanwhile.
    ''' </summary>
    Private Sub CargarGrupos()
        OmitirEjecucionCodigo = True
        BtnSalvarGrupo.Enabled = False
        BtnCancelarGrupo.Enabled = False
        Dim sql As String
        sql = "SELECT * FROM o_tratamientos_grupos ORDER BY C_Grupo"
        dtGrupos = New DataTable
        Dim da As New OleDbDataAdapter(sql, pConexion)
        da.Fill(dtGrupos)
        DGVgrupos.DataSource = dtGrupos
        ' With no groups the subgroup and item tables are emptied, so the lower grids do not keep
        ' showing rows of a group that is no longer listed.
        If dtGrupos.Rows.Count = 0 Then
            LabGrupo.Text = ""
            Try
                dtSubGrupos.Clear()
                dtItems.Clear()
            Catch ex As Exception
            End Try
        Else
            ' Selecting row 0 in code fires SelectionChanged, which the flag set above makes
            ' return at once.
            DGVgrupos.CurrentCell = DGVgrupos.Rows(0).Cells("c_grupo")
            DGVgrupos.Rows(0).Selected = True

            LabGrupo.Text = DGVgrupos.CurrentRow.Cells("grupo").Value & " -> "
        End If
        FilaNuevaEnTabla(DGVgrupos, dtGrupos)


        OmitirEjecucionCodigo = False
    End Sub

    ''' <summary>
    ''' Loads the subgroups whose c_grupo equals the given code and returns True when there is at
    ''' least one; DGVgrupos_CellClick uses that result to decide whether the colour picker may
    ''' open.
    ''' </summary>
    Private Function CargarSubGrupos(c_grupo As String) As Boolean
        OmitirEjecucionCodigo = True
        BtnSalvarSubGrupo.Enabled = False
        BtnCancelarSubGrupo.Enabled = False

        Dim sql As String
        ' EscaparTexto doubles single quotes, so a code containing an apostrophe still yields a
        ' valid literal and is matched exactly.
        sql = "SELECT * FROM  O_Tratamientos_SubGrupos WHERE c_grupo='" & EscaparTexto(c_grupo) & "';"
        dtSubGrupos = New DataTable
        Dim da As New OleDbDataAdapter(sql, pConexion)
        da.Fill(dtSubGrupos)
        DGVsubGrupos.DataSource = dtSubGrupos
        If dtSubGrupos.Rows.Count = 0 Then
            LabSubGrupo.Text = ""
            PicImagen.Image = Nothing
            Try
                dtItems.Clear()
            Catch ex As Exception

            End Try
            FilaNuevaEnTabla(DGVsubGrupos, dtSubGrupos)
            Return False
        Else
            ' The led is derived from c_imagen: "" & DBNull gives "", so both an empty name and a
            ' null one leave the led blank; rows whose code cell holds Nothing are passed over.
            For Each drx As DataGridViewRow In DGVsubGrupos.Rows
                If Not IsNothing(drx.Cells("c_subgrupo").Value) Then
                    If "" & drx.Cells("c_imagen").Value = "" Then
                        drx.Cells("imgLed").Value = Nothing
                    Else
                        drx.Cells("imgLed").Value = PicLedVerde.Image
                    End If
                End If
            Next
            FilaNuevaEnTabla(DGVsubGrupos, dtSubGrupos)
            ColoreaSubGrupos()
            ' Only this non-empty path clears the flag on its way out; the empty path above
            ' returns with it still set.
            DGVsubGrupos.CurrentCell = DGVsubGrupos.Rows(0).Cells("c_SubGrupo")
            DGVsubGrupos.Rows(0).Selected = True
            LabSubGrupo.Text = DGVsubGrupos.CurrentRow.Cells("subgrupo").Value & " -> "
            OmitirEjecucionCodigo = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' Rebinding recreates the grid rows and drops per-cell styles and ReadOnly, so this runs after
    ''' every subgroup load and again when the form is first shown.
    ''' </summary>
    Private Sub ColoreaSubGrupos()
        'colorea los subgrupos de subgrupos
        For i As Integer = 0 To DGVsubGrupos.Rows.Count - 2
            ' The last row is skipped: it is the empty row where a new one is typed (FilaNuevaEnTabla).
            ' Existing codes become read-only because the UPDATE finds the record by its code.
            DGVsubGrupos.Rows(i).Cells("c_subgrupo").Style.BackColor = Color.Pink
            DGVsubGrupos.Rows(i).Cells("c_subgrupo").ReadOnly = True
        Next
    End Sub

    ''' <summary>
    ''' Undoes the lockout set by the edit handlers, enabling both grids and restoring their white
    ''' background; called after any Save or Cancel.
    ''' </summary>
    Private Sub DesbloquearBotones()
        DGVgrupos.Enabled = True
        DGVgrupos.DefaultCellStyle.BackColor = Color.White
        DGVsubGrupos.Enabled = True
        DGVsubGrupos.DefaultCellStyle.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become "" through the concatenation, and each single quote is doubled:
    ''' l'arc becomes l''arc, ready to be placed between quotes in a statement.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As Object) As String
        Return CStr("" & valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the number with a dot as decimal separator whatever the user's culture, e.g. 12.5
    ''' becomes "12.5"; CDbl throws on text that is not numeric, so callers check IsNumeric or
    ''' emptiness first.
    ''' </summary>
    Private Function NumeroSql(ByVal valor As Object) As String
        Return CDbl(valor).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function


#End Region

#Region "Borrar"
    ''' <summary>
    ''' Deletes at once in the database; it returns True whenever the command does not throw, and an
    ''' exception reaches the caller.
    ''' </summary>
    Private Function BorrarItems(ByVal fila As DataRow) As Boolean
        Dim sql As String
        sql = "DELETE FROM  O_Tratamientos_items WHERE c_Item= '" & EscaparTexto(fila("c_Item")) & "'"
        Dim comando As New OleDbCommand(sql, pConexion)
        comando.ExecuteNonQuery()
        Return True
    End Function

    Private Function BorrarSubGrupos(ByVal fila As DataRow) As Boolean
        Dim sql As String
        sql = "DELETE FROM  O_Tratamientos_SubGrupos WHERE c_subGrupo= '" & EscaparTexto(fila("c_subGrupo")) & "';"
        Dim comando As New OleDbCommand(sql, pConexion)
        comando.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Removes the group's subgroups first and then the group itself, as two separate commands on
    ''' pConexion.
    ''' </summary>
    Private Function BorrarGrupos(ByVal fila As DataRow) As Boolean
        Dim sql As String

        sql = "DELETE FROM O_Tratamientos_SubGrupos WHERE c_grupo= '" & EscaparTexto(fila("c_grupo")) & "';"
        Dim comando As New OleDbCommand(sql, pConexion)
        comando.ExecuteNonQuery()

        sql = "DELETE FROM  O_Tratamientos_Grupos WHERE c_grupo= '" & EscaparTexto(fila("c_grupo")) & "';"
        comando = New OleDbCommand(sql, pConexion)
        comando.ExecuteNonQuery()

        Return True

    End Function

#End Region

#Region "Modificar"
    ''' <summary>
    ''' Declared without a return type, so it returns an Object: 0 when the colour is refused, 1
    ''' after the UPDATE runs.
    ''' </summary>
    Private Function ModificarGrupos(ByVal fila As DataRow)
        Dim sql As String
        'colorgrupo
        Try
            ' If the comparison itself throws, for instance on a value it cannot compare, the
            ' error is ignored and the check below decides.
            If fila("colorgrupo") = Color.Gray.ToArgb Then
                Beep()
                MsgBox("El color gris no se permite. Escoja otro", MsgBoxStyle.Critical)
                Return 0
            End If
        Catch ex As Exception

        End Try

        Try
            If fila("colorgrupo") = Color.White.ToArgb Then
                Beep()
                MsgBox("El color blanco no se permite. Escoja otro", MsgBoxStyle.Critical)
                Return 0
            End If
        Catch ex As Exception

        End Try

        ' A colour that is not numeric, DBNull included, is replaced by Gainsboro's ARGB value
        ' before it is written unquoted into the statement.
        If Not IsNumeric(fila("colorgrupo")) Then fila("colorgrupo") = Color.Gainsboro.ToArgb

        '*************************************
        sql = "UPDATE O_Tratamientos_Grupos SET "
        sql += "grupo='" & EscaparTexto(fila("grupo")) & "'"
        sql += ",c_grupo='" & EscaparTexto(fila("c_grupo")) & "' "
        sql += ",colorgrupo=" & fila("colorgrupo") & " "
        sql += " WHERE c_grupo='" & EscaparTexto(fila("c_grupo")) & "';"
        ' The whole statement is upper-cased, values included, so group names are stored in
        ' capitals and the WHERE matches the upper-cased code.
        sql = sql.ToUpper
        Dim comando As New OleDbCommand(sql, pConexion)
        comando.ExecuteNonQuery()

        Return 1

    End Function

    ''' <summary>
    ''' Returns 0 when pc is not numeric or the command throws, and 1 otherwise, including when no
    ''' row matched and only the message is shown.
    ''' </summary>
    Private Function ModificarSubGrupos(ByVal fila As DataRow)
        Dim sql As String
        'SubGrupo, ambito, importe, pc
        If Not IsNumeric(fila("importe")) Then fila("importe") = 0
        ' A blank pc becomes 0 before the numeric test, so only text such as "abc" makes the
        ' function return 0; a non-numeric importe is set to 0 instead.
        If "" & fila("pc").ToString.Trim = "" Then fila("pc") = 0
        If Not IsNumeric(fila("pc")) Then Return 0

        sql = "UPDATE  O_Tratamientos_SubGrupos SET "
        sql += "c_SubGrupo='" & EscaparTexto(fila("c_SubGrupo")) & "'"
        sql += ",SubGrupo='" & EscaparTexto(fila("SubGrupo")) & "'"
        sql += ",ambito='" & EscaparTexto(fila("ambito")) & "'"
        sql += ",importe=" & NumeroSql(fila("importe")) & " "
        sql += ",pc=" & NumeroSql(fila("pc")) & " "
        ' Because the statement is upper-cased the image name is stored in capitals;
        ' DGVSubGrupos_SelectionChanged lower-cases it again when it opens the file.
        sql += ",c_imagen='" & EscaparTexto(fila("c_imagen")) & "' "
        sql += " WHERE c_subGrupo='" & EscaparTexto(fila("c_subGrupo")) & "';"
        sql = sql.ToUpper
        Dim comando As New OleDbCommand(sql, pConexion)
        Try
            Dim rows As Integer = comando.ExecuteNonQuery

            If rows = 0 Then MsgBox("No se ha encontrado el registro cuyo codigo es " & fila("c_subGrupo"), MsgBoxStyle.Critical)
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the number of rows the UPDATE changed, 0 when no item has that code.
    ''' </summary>
    Private Function ModificarItems(ByVal fila As DataRow)
        Dim sql As String



        sql = "UPDATE  O_Tratamientos_items SET "
        sql += "Item='" & EscaparTexto(fila("Item")) & "'"
        sql += ",c_imagen='" & EscaparTexto(fila("c_imagen")) & "' "
        sql += " WHERE c_Item='" & EscaparTexto(fila("c_Item")) & "';"
        sql = sql.ToUpper
        Dim comando As New OleDbCommand(sql, pConexion)
        Return comando.ExecuteNonQuery
    End Function
#End Region

#Region "INSERTAR"
    ''' <summary>
    ''' Returns the number of rows inserted, or 0 when the code length or the colour is refused.
    ''' </summary>
    Private Function InsertarGrupos(ByVal fila As DataRow) As Long
        Dim sql As String

        ' The code must be exactly two characters even though the grid accepts five: "A1" passes,
        ' "A" or "A12" is refused.
        If Not fila("c_grupo").ToString.Length = 2 Then
            Beep()
            MsgBox("El código del grupo tiene que ser de 2 carácteres.", MsgBoxStyle.Critical)
            Return 0
        End If

        Try
            If fila("colorgrupo") = Color.Gray.ToArgb Then
                Beep()
                MsgBox("El color gris no se permite. Escoja otro", MsgBoxStyle.Critical)
                Return 0
            End If
        Catch ex As Exception

        End Try
        Try
            If fila("colorgrupo") = Color.White.ToArgb Then
                Beep()
                MsgBox("El color blanco no se permite. Escoja otro", MsgBoxStyle.Critical)
                Return 0
            End If
        Catch ex As Exception

        End Try
        If Not IsNumeric(fila("colorgrupo")) Then fila("colorgrupo") = Color.Gainsboro.ToArgb


        sql = "INSERT INTO O_Tratamientos_Grupos "
        sql += "(c_grupo,grupo,colorgrupo) "
        sql += "VALUES("
        sql += "'" & EscaparTexto(fila("c_grupo")) & "',"
        sql += "'" & EscaparTexto(fila("grupo")) & "',"
        sql += " " & fila("colorgrupo") & " "
        sql += ")"
        sql = sql.ToUpper
        ' Runs on its own connection built from pConexion's connection string, opened and closed
        ' around the single command.
        Dim cn As New OleDbConnection
        cn.ConnectionString = pConexion.ConnectionString

        Dim comando As New OleDbCommand(sql, cn)
        cn.Open()


        Dim iReturn As Long = comando.ExecuteNonQuery
        cn.Close()

        Return iReturn

    End Function

    ''' <summary>
    ''' Inserts one subgroup under the group code the caller passes, which the Save handler takes
    ''' from the current group row.
    ''' </summary>
    Private Function InsertarSubGrupos(ByVal fila As DataRow, ByVal c_grupo As String) As Long
        Dim sql As String
        If Not IsNumeric(fila("importe")) Then fila("importe") = 0
        If Not IsNumeric(fila("pc")) Then Return 0

        ' A null image name is written as the bare SQL NULL; any other name is quoted and escaped.
        Dim vImagen As String = "NULL"
        If Not IsDBNull(fila("c_imagen")) Then vImagen = fila("c_imagen")

        ' An empty ambito defaults to PIEZA, and that default is also written back into the grid
        ' row.
        If "" & fila("ambito") = "" Then fila("ambito") = "PIEZA"

        sql = "INSERT INTO  O_Tratamientos_SubGrupos "
        sql += "(c_grupo,c_subGrupo,SubGrupo,ambito,importe,pc,c_imagen) "
        sql += "VALUES("
        sql += "'" & EscaparTexto(c_grupo) & "'"
        sql += ",'" & EscaparTexto(fila("c_SubGrupo")) & "'"
        sql += ",'" & EscaparTexto(fila("SubGrupo")) & "'"
        sql += ",'" & EscaparTexto(fila("ambito")) & "'"
        sql += ", " & NumeroSql(fila("importe")) & " "
        sql += ", " & NumeroSql(fila("pc")) & " "
        If vImagen = "NULL" Then
            sql += "," & vImagen & " "
        Else
            sql += ",'" & EscaparTexto(vImagen) & "' "
        End If


        sql += ")"
        sql = sql.ToUpper
        Dim comando As New OleDbCommand(sql, pConexion)
        ' A database error is only shown in a message box; the function returns 1 in both cases.
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return 1

    End Function

    ''' <summary>
    ''' Returns 0 without touching the database when either code is blank, otherwise 1 after the
    ''' insert.
    ''' </summary>
    Private Function InsertarItems(ByVal fila As DataRow, ByVal c_subGrupo As String)
        Dim vImagen As String = "NULL"
        If Not IsDBNull(fila("c_imagen")) Then vImagen = fila("c_imagen")

        If c_subGrupo.Trim = "" Then
            Beep()
            MsgBox("No ha se definido el código de grupo")
            Return 0
        End If

        If fila("c_item").ToString.Trim = "" Then
            Beep()
            MsgBox("No ha se definido el código del item extra")
            Return 0
        End If

        Dim sql As String
        sql = "INSERT INTO  O_Tratamientos_items "
        sql += "(c_Item,c_subGrupo,Item,c_imagen) "
        sql += "VALUES("
        sql += "'" & EscaparTexto(fila("c_Item")) & "'"
        sql += ",'" & EscaparTexto(c_subGrupo) & "'"
        sql += ",'" & EscaparTexto(fila("Item")) & "'"
        If vImagen = "NULL" Then
            sql += "," & vImagen & " "
        Else
            sql += ",'" & EscaparTexto(vImagen) & "' "
        End If


        sql += ")"
        Dim comando As New OleDbCommand(sql.ToUpper, pConexion)
        comando.ExecuteNonQuery()
        Return 1
    End Function
#End Region

#Region "formulario"
    ''' <summary>
    ''' Re-applies the subgroup code colouring once the form is visible and restores the cursor that
    ''' Load set to wait.
    ''' </summary>
    Private Sub FrmPPQAplantillas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ColoreaSubGrupos()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any cell click reloads the subgroups of the clicked group; the colour dialog opens only for
    ''' the colour column and only when that group has at least one subgroup.
    ''' </summary>
    Private Sub DGVgrupos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVgrupos.CellClick
        Dim resultado As DialogResult
        ' A column index of -1 is the row header, which is ignored.
        If e.ColumnIndex > -1 Then
            If Not IsDBNull(DGVgrupos.CurrentRow.Cells("c_grupo").Value) Then
                If CargarSubGrupos(DGVgrupos.CurrentRow.Cells("c_grupo").Value) Then
                    If Not IsDBNull(DGVsubGrupos.CurrentRow.Cells("c_subgrupo").Value) Then
                        If e.ColumnIndex = 2 Then
                            resultado = ColorDialog1.ShowDialog
                            If Not resultado = Windows.Forms.DialogResult.Cancel Then
                                DGVgrupos.CurrentRow.Cells("colorgrupo").Style.BackColor = ColorDialog1.Color
                                DGVgrupos.CurrentRow.Cells("colorgrupo").Style.ForeColor = ColorDialog1.Color
                                ' The colour is stored as a signed ARGB integer, so opaque colours
                                ' are negative; for example Color.White.ToArgb is -1. The table
                                ' row is the grid row's own, in whatever order a header sorted it.
                                CType(DGVgrupos.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("colorgrupo") = ColorDialog1.Color.ToArgb

                                BtnSalvarGrupo.Enabled = True
                                BtnCancelarGrupo.Enabled = True
                                ' Picking a colour counts as a pending group edit: the subgroup
                                ' grid is locked and greyed until Save or Cancel runs
                                ' DesbloquearBotones.
                                DGVsubGrupos.Enabled = False
                                DGVsubGrupos.DefaultCellStyle.BackColor = Color.Gainsboro
                            End If
                        End If
                    End If
                End If
            Else
                ' A group row with a null code, such as one still being typed, passes 0, which
                ' reaches the query as the code '0'.
                CargarSubGrupos(0)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enters the pending-edit state for whichever grid raised the event;
    ''' DGVsubGrupos_CellMouseClick also calls it directly with Nothing, since values set in code
    ''' raise no CellEndEdit.
    ''' </summary>
    Private Sub DGVx_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVgrupos.CellEndEdit, DGVsubGrupos.CellEndEdit
        Dim rejilla As DataGridView = sender
        ' The grid is told apart by its Name in upper case, so the designer's casing of the name
        ' does not matter.
        Select Case rejilla.Name.ToString.ToUpper
            Case "DGVGRUPOS"
                BtnSalvarGrupo.Enabled = True
                BtnCancelarGrupo.Enabled = True
                ' Locking the other grid means no click can reload the other table and discard its
                ' edits while this one has pending changes.
                DGVsubGrupos.Enabled = False
                DGVsubGrupos.DefaultCellStyle.BackColor = Color.Gainsboro
            Case "DGVSUBGRUPOS"
                BtnSalvarSubGrupo.Enabled = True
                BtnCancelarSubGrupo.Enabled = True
                DGVgrupos.Enabled = False
                DGVgrupos.DefaultCellStyle.BackColor = Color.Gainsboro
        End Select


    End Sub

    ''' <summary>
    ''' Each added or modified group row is checked and sent on its own; a row that fails stays
    ''' Added or Modified, so a later Save tries it again.
    ''' </summary>
    Private Sub BtnSalvarGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvarGrupo.Click

        BtnSalvarGrupo.Enabled = False
        BtnCancelarGrupo.Enabled = False

        ' The grid's own added and changed rows: each one saved is marked unchanged, so the next save
        ' does not insert it again. Deleted rows are not handled here because the Borrar buttons
        ' delete directly in the database.
        For Each filabd As DataRow In dtGrupos.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)


            If filabd.RowState = DataRowState.Added Then
                If VerificarGrupo(filabd) Then
                    If InsertarGrupos(filabd) = 0 Then
                        Beep()
                        MsgBox("Error insert grupo")
                    Else
                        filabd.AcceptChanges()

                    End If
                End If

            ElseIf filabd.RowState = DataRowState.Deleted Then
            ElseIf filabd.RowState = DataRowState.Modified Then
                If VerificarGrupo(filabd) Then
                    If ModificarGrupos(filabd) = 0 Then
                        Beep()
                        MsgBox("Error update grupo")
                    Else
                        filabd.AcceptChanges()

                    End If
                End If

            End If
        Next

        DesbloquearBotones()
    End Sub

    ''' <summary>
    ''' RejectChanges drops added rows and restores edited values, then both grids are unlocked.
    ''' </summary>
    Private Sub BtnCancelarGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarGrupo.Click
        dtGrupos.RejectChanges()
        BtnSalvarGrupo.Enabled = False
        BtnCancelarGrupo.Enabled = False
        For Each drv As DataGridViewRow In DGVgrupos.Rows
            drv.Cells("grupo").Style.BackColor = Color.White
        Next
        DesbloquearBotones()
    End Sub

    ''' <summary>
    ''' Saves the pending subgroup rows under the currently selected group.
    ''' </summary>
    Private Sub BtnSalvarSubGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvarSubGrupo.Click
        BtnSalvarSubGrupo.Enabled = False
        BtnCancelarSubGrupo.Enabled = False

        Dim dtCambiosSGP As DataTable = dtSubGrupos.GetChanges
        ' GetChanges returns Nothing when no row is added, modified or deleted, so there is
        ' nothing to send.
        If IsNothing(dtCambiosSGP) Then Exit Sub
        If IsNothing(DGVgrupos.CurrentRow) Then Beep() : MsgBox("No se ha seleccionado c_grupo") : Exit Sub

        ' The grid's own rows: each one saved is marked unchanged, one that was not stays to be inserted or updated.
        For Each filaSBGP As DataRow In dtSubGrupos.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)


            If filaSBGP.RowState = DataRowState.Added Then
                If VerificarSubGrupo(filaSBGP) Then
                    ' New subgroups take their group code from the selected group row, not from
                    ' the subgroup row itself.
                    If InsertarSubGrupos(filaSBGP, DGVgrupos.CurrentRow.Cells("c_grupo").Value.ToString) = 0 Then
                        Beep()
                        MsgBox("Error insert subgrupos")
                    Else
                        filaSBGP.AcceptChanges()
                    End If
                End If

            ElseIf filaSBGP.RowState = DataRowState.Deleted Then
            ElseIf filaSBGP.RowState = DataRowState.Modified Then
                If VerificarSubGrupo(filaSBGP) Then
                    If ModificarSubGrupos(filaSBGP) = 0 Then
                        Beep()
                    Else
                        filaSBGP.AcceptChanges()
                    End If
                End If

            End If
        Next
        DesbloquearBotones()
    End Sub

    ''' <summary>
    ''' Returns False for a blank code, name or ambito, each with its own message.
    ''' </summary>
    Private Function VerificarSubGrupo(ByVal fila As DataRow) As Boolean
        VerificarSubGrupo = True
        If fila.Item("c_subgrupo").ToString.Trim = "" Then
            MsgBox("El código del tratamiento es obligatorio.", MsgBoxStyle.Critical)
            VerificarSubGrupo = False
        ElseIf fila.Item("subgrupo").ToString.Trim = "" Then
            MsgBox("El nombre del tratamiento es obligatorio.", MsgBoxStyle.Critical)
            Return False
        ElseIf Not IsNumeric(fila("importe")) Then
            MsgBox("El importe o PVP es obligatorio. Poner 0 si el tratamiento no se le cobra al paciente.", MsgBoxStyle.Critical)
        ElseIf Not IsNumeric(fila("pc")) Then
            MsgBox("El Precio de Costo (PC) es obligatorio. Poner 0 si el tratamiento no tiene costo significativo.", MsgBoxStyle.Critical)
        ElseIf fila.Item("ambito").ToString.Trim = "" Then
            MsgBox("El ámbito de aplicación del tratamiento es obligatorio.", MsgBoxStyle.Critical)
            VerificarSubGrupo = False
        End If

    End Function

    Private Function VerificarGrupo(ByVal fila As DataRow) As Boolean
        VerificarGrupo = True
        If fila.Item("c_grupo").ToString.Trim = "" Then
            MsgBox("El código del grupo es obligatorio.", MsgBoxStyle.Critical)
            VerificarGrupo = False
        ElseIf fila.Item("grupo").ToString.Trim = "" Then
            MsgBox("El nombre del grupo es obligatorio.", MsgBoxStyle.Critical)
            VerificarGrupo = False
        End If

    End Function
    Private Function VerificarItem(ByVal fila As DataRow) As Boolean
        VerificarItem = True
        If fila.Item("c_item").ToString.Trim = "" Then
            MsgBox("El código del tratamiento extra es obligatorio.", MsgBoxStyle.Critical)
            VerificarItem = False
        ElseIf fila.Item("item").ToString.Trim = "" Then
            MsgBox("El nombre del tratamiento extra es obligatorio.", MsgBoxStyle.Critical)
            VerificarItem = False
        End If

    End Function

    ''' <summary>
    ''' Reverts the subgroup table to its last accepted state, resets row backgrounds and unlocks
    ''' both grids.
    ''' </summary>
    Private Sub BtnCancelarSubGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarSubGrupo.Click
        dtSubGrupos.RejectChanges()
        BtnSalvarSubGrupo.Enabled = False
        BtnCancelarSubGrupo.Enabled = False
        For Each drv As DataGridViewRow In DGVsubGrupos.Rows
            drv.DefaultCellStyle.BackColor = Color.White
        Next
        DesbloquearBotones()


    End Sub

    Private Sub BtnBorrarSubGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarsubGrupo.Click
        Dim dgvrow As DataGridViewRow = DGVsubGrupos.CurrentRow
        If IsNothing(dgvrow) Then Exit Sub

        ' Asks for confirmation by the subgroup's name; answering No leaves everything untouched.
        If MsgBox("¿Borrar " & dgvrow.Cells("SubGrupo").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Deletes in the database at once, with no Save step. The table row is the grid row's own,
        ' in whatever order a header sorted it.
        If BorrarSubGrupos(CType(dgvrow.DataBoundItem, DataRowView).Row) Then
            If IsNothing(DGVgrupos.CurrentRow) Then
                ' With no group selected the reload passes 0, which reaches the query as the code
                ' '0'.
                CargarSubGrupos(0)
            Else
                CargarSubGrupos(DGVgrupos.CurrentRow.Cells("c_grupo").Value)
            End If
        End If
    End Sub

    Private Sub BtnBorrarGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarGrupo.Click

        Dim dgvrow As DataGridViewRow = DGVgrupos.CurrentRow
        If IsNothing(dgvrow) Then Exit Sub
        If MsgBox("¿Borrar " & dgvrow.Cells("grupo").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Deleting a group deletes its subgroups in the database at once, with no Save step. The
        ' table row is the grid row's own, in whatever order a header sorted it.
        If BorrarGrupos(CType(dgvrow.DataBoundItem, DataRowView).Row) Then
            ' CargarGrupos selects the first remaining row, and the subgroups of that row are
            ' loaded next.
            CargarGrupos()
            CargarSubGrupos(DGVgrupos.CurrentRow.Cells("c_grupo").Value)
        End If

    End Sub

    Private Sub DGVx_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVgrupos.DataError, DGVsubGrupos.DataError
        ' Raised when a typed value cannot be stored in the bound column, for example letters in
        ' the numeric importe cell.
        MsgBox("Error en los datos. Corriga el valor")
        sender.CancelEdit() : sender.Focus() ' the bad text goes, or the window manager's next activation commits it again; the keys come back to this cell
    End Sub

    ''' <summary>
    ''' Paints each colour cell in its own colour, back and fore alike, so the stored number is
    ''' hidden and only the colour shows.
    ''' </summary>
    Private Sub DGV2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGVgrupos.CellPainting
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            If DGVgrupos.Columns(e.ColumnIndex).Name.ToLower = "colorgrupo" Then
                If Not IsDBNull(e.Value) Then
                    ' A stored 0 keeps the default style; other values are ARGB integers, e.g. -1
                    ' paints the cell white.
                    If e.Value <> 0 Then
                        e.CellStyle.BackColor = Color.FromArgb(e.Value)
                        e.CellStyle.ForeColor = Color.FromArgb(e.Value)

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' On each tick, while a Save button is enabled, it and its Cancel button switch between red
    ''' and blue so the pending change stands out.
    ''' </summary>
    Private Sub Timer500_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer500.Tick
        Static p As Color
        ' The group buttons are checked first; the subgroup buttons blink only when there is no
        ' pending group edit.
        If BtnSalvarGrupo.Enabled Then
            If BtnSalvarGrupo.ForeColor = System.Drawing.Color.Red Then
                BtnSalvarGrupo.ForeColor = System.Drawing.Color.Blue
            Else
                BtnSalvarGrupo.ForeColor = System.Drawing.Color.Red
            End If

            p = BtnSalvarGrupo.ForeColor
            BtnCancelarGrupo.ForeColor = BtnSalvarGrupo.ForeColor
        ElseIf BtnSalvarSubGrupo.Enabled Then
            If BtnSalvarSubGrupo.ForeColor = System.Drawing.Color.Red Then
                BtnSalvarSubGrupo.ForeColor = System.Drawing.Color.Blue
            Else
                BtnSalvarSubGrupo.ForeColor = System.Drawing.Color.Red
            End If

            p = BtnSalvarSubGrupo.ForeColor
            BtnCancelarSubGrupo.ForeColor = BtnSalvarSubGrupo.ForeColor

        Else

        End If

    End Sub

    ''' <summary>
    ''' Keeps the delete button and breadcrumb label in step with the selected group, but does
    ''' nothing while a loader has set OmitirEjecucionCodigo.
    ''' </summary>
    Private Sub DGVgrupos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVgrupos.SelectionChanged
        If OmitirEjecucionCodigo Then Exit Sub
        If IsNothing(DGVgrupos.CurrentRow) Then Exit Sub
        ' The empty row at the end cannot be deleted, and neither can any row while a group save
        ' is pending.
        If DGVgrupos.CurrentRow.IsNewRow Then
            BtnBorrarGrupo.Enabled = False
        Else
            If BtnSalvarGrupo.Enabled Then
                BtnBorrarGrupo.Enabled = False
            Else
                BtnBorrarGrupo.Enabled = True

            End If
            LabGrupo.Text = DGVgrupos.CurrentRow.Cells("grupo").Value.ToString & " -> "
        End If
        ' Runs on each selection change so the read-only colouring survives any rebinding of the
        ' groups grid.
        ColoreaGrupos()
    End Sub

    ''' <summary>
    ''' Unlike the group handler this one does not check the flag, so it also runs while
    ''' CargarSubGrupos rebinds the grid.
    ''' </summary>
    Private Sub DGVSubGrupos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVsubGrupos.SelectionChanged
        If IsNothing(DGVsubGrupos.CurrentRow) Then Exit Sub
        If DGVsubGrupos.CurrentRow.IsNewRow Then
            BtnBorrarsubGrupo.Enabled = False

        Else
            If BtnSalvarSubGrupo.Enabled Then
                BtnBorrarsubGrupo.Enabled = False

            Else
                BtnBorrarsubGrupo.Enabled = True
            End If
            LabSubGrupo.Text = DGVsubGrupos.CurrentRow.Cells("SubGrupo").Value.ToString & " -> "

            If Not ("" & DGVsubGrupos.CurrentRow.Cells("c_imagen").Value = "") Then
                Try
                    ' The path is plain concatenation of pRutaImagenesOdontograma and the
                    ' lower-cased name, so the folder value must already end with a separator.
                    PicImagen.Image = System.Drawing.Bitmap.FromFile(pRutaImagenesOdontograma & DGVsubGrupos.CurrentRow.Cells("c_imagen").Value.ToString.ToLower)
                    ToolTip1.SetToolTip(PicImagen, DGVsubGrupos.CurrentRow.Cells("c_imagen").Value.ToString)
                Catch ex As Exception
                    ' When the file cannot be opened, a red bitmap sized to the picture box shows
                    ' NO ENCONTRADO followed by the name.
                    PicImagen.Image = Nothing

                    Dim bmpFinal As New Bitmap(PicImagen.Width, PicImagen.Height)
                    Dim grFinal As Graphics = Graphics.FromImage(bmpFinal)
                    grFinal.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    Dim ink As New Rectangle(0, 0, bmpFinal.Width, bmpFinal.Height)
                    grFinal.FillRectangle(Brushes.Red, ink)
                    Dim fuente As New Font("arial", 14, FontStyle.Bold)
                    grFinal.DrawString("NO ENCONTRADO: " & DGVsubGrupos.CurrentRow.Cells("c_imagen").Value, fuente, Brushes.White, ink)
                    PicImagen.Image = bmpFinal
                End Try
            Else
                ' A subgroup without an image gets a green bitmap with SIN IMAGEN instead of an
                ' empty box.
                PicImagen.Image = Nothing

                Dim bmpFinal As New Bitmap(PicImagen.Width, PicImagen.Height)
                Dim grFinal As Graphics = Graphics.FromImage(bmpFinal)
                grFinal.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Dim ink As New Rectangle(0, 0, bmpFinal.Width, bmpFinal.Height)
                grFinal.FillRectangle(Brushes.Green, ink)
                Dim fuente As New Font("arial", 14, FontStyle.Bold)
                grFinal.DrawString("SIN IMAGEN", fuente, Brushes.White, ink)
                PicImagen.Image = bmpFinal
            End If
        End If


    End Sub

    ''' <summary>
    ''' Lays the three labels out as a breadcrumb: each is placed right after the previous one's
    ''' right edge whenever any of their texts changes.
    ''' </summary>
    Private Sub LabX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabGrupo.TextChanged, LabSubGrupo.TextChanged, LabItem.TextChanged
        LabSubGrupo.Left = LabGrupo.Left + LabGrupo.Width
        LabItem.Left = LabSubGrupo.Left + LabSubGrupo.Width
    End Sub

    ''' <summary>
    ''' Every click first hides LisAmbito; clicks on the led column open the image chooser, and
    ''' clicks on the ambito column show the list over that cell.
    ''' </summary>
    Private Sub DGVsubGrupos_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVsubGrupos.CellMouseClick
        LisAmbito.Visible = False
        If DGVsubGrupos.Columns(e.ColumnIndex).Name.ToLower = "imgled" And e.RowIndex > -1 Then
            ' A row whose code is still null gets only a beep, so an image cannot be attached
            ' before the subgroup has a code.
            If IsDBNull(DGVsubGrupos.CurrentRow.Cells("c_subgrupo").Value) Then
                Beep() : Exit Sub
            End If
            If IsDBNull(DGVsubGrupos.CurrentRow.Cells("c_imagen").Value) Then
                ' Clearing the default instance makes the next use of FrmSelImagenO create a fresh
                ' form, so no title or choice is carried over from the previous use.
                My.Forms.FrmSelImagenO = Nothing
                FrmSelImagenO.Titulo = "" & DGVsubGrupos.CurrentRow.Cells("subgrupo").Value
                FrmSelImagenO.ShowDialog()
                If Not FrmSelImagenO.NombreImagenRetornada = "" Then
                    DGVsubGrupos.CurrentRow.Cells("c_imagen").Value = FrmSelImagenO.NombreImagenRetornada

                    Try
                        PicImagen.Image = System.Drawing.Bitmap.FromFile(pRutaImagenesOdontograma & DGVsubGrupos.CurrentRow.Cells("c_imagen").Value.ToString.ToLower)
                    Catch ex As Exception
                    End Try
                    DGVsubGrupos.CurrentRow.Cells("imgLed").Value = PicLedVerde.Image
                    ' Setting a cell in code raises no CellEndEdit, so the handler is called by
                    ' hand to enable Save and lock the group grid.
                    DGVx_CellEndEdit(sender, Nothing)
                End If
            Else
                My.Forms.FrmSelImagenO = Nothing
                ' The row already has an image name, so the chooser opens with it preselected;
                ' otherwise this branch matches the one above.
                FrmSelImagenO.ImagenPreSeleccionada = DGVsubGrupos.CurrentRow.Cells("c_imagen").Value
                FrmSelImagenO.Titulo = DGVsubGrupos.CurrentRow.Cells("subgrupo").Value

                FrmSelImagenO.ShowDialog()
                If Not FrmSelImagenO.NombreImagenRetornada = "" Then
                    DGVsubGrupos.CurrentRow.Cells("c_imagen").Value = FrmSelImagenO.NombreImagenRetornada

                    Try
                        PicImagen.Image = System.Drawing.Bitmap.FromFile(pRutaImagenesOdontograma & DGVsubGrupos.CurrentRow.Cells("c_imagen").Value.ToString.ToLower)
                    Catch ex As Exception
                    End Try
                    DGVsubGrupos.CurrentRow.Cells("imgLed").Value = PicLedVerde.Image
                    DGVx_CellEndEdit(sender, Nothing)
                End If

            End If
        Else
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            If DGVsubGrupos.Columns(e.ColumnIndex).Name = "ambito" Then
                Dim rec As Rectangle
                rec = Me.DGVsubGrupos.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)

                LisAmbito.Left = Me.DGVsubGrupos.Left + rec.X

                ' If the list would run past the grid's bottom it is aligned to that bottom
                ' instead: grid Top 100 and Height 300, cell Y 250 and list height 120 give 470 >
                ' 400, so Top becomes 400 − 120 = 280.
                If Me.DGVsubGrupos.Top + rec.Y + LisAmbito.Height > DGVsubGrupos.Top + DGVsubGrupos.Height Then
                    LisAmbito.Top = Me.DGVsubGrupos.Top + rec.Y
                    LisAmbito.Top = Me.DGVsubGrupos.Top + DGVsubGrupos.Height - LisAmbito.Height
                Else
                    LisAmbito.Top = Me.DGVsubGrupos.Top + rec.Y
                End If

                ' The target cell is kept in Tag so LisAmbito_Click knows where to write the
                ' choice.
                LisAmbito.Tag = DGVsubGrupos.Rows(e.RowIndex).Cells("ambito")

                LisAmbito.Visible = True
            End If

        End If
    End Sub

    Private Sub BtnQuitarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuitarImagen.Click
        ' Stores "" rather than DBNull, so ModificarSubGrupos writes an empty quoted name, and the
        ' next led click takes the preselect branch.
        DGVsubGrupos.CurrentRow.Cells("c_imagen").Value = ""
        DGVsubGrupos.CurrentRow.Cells("imgLed").Value = Nothing
        BtnSalvarSubGrupo.Enabled = True
        BtnCancelarSubGrupo.Enabled = True
        DGVgrupos.Enabled = False
        DGVgrupos.DefaultCellStyle.BackColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' Writes the chosen ambito into the cell kept in Tag; as with the image, a value set in code
    ''' raises no CellEndEdit, so the pending state is set here.
    ''' </summary>
    Private Sub LisAmbito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisAmbito.Click
        Dim celda As DataGridViewCell = LisAmbito.Tag
        celda.Value = LisAmbito.Text

        LisAmbito.Visible = False
        BtnSalvarSubGrupo.Enabled = True
        BtnCancelarSubGrupo.Enabled = True
        DGVgrupos.Enabled = False
        DGVgrupos.DefaultCellStyle.BackColor = Color.Gainsboro
    End Sub

#End Region

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel maroon border around the client area on every repaint.
    ''' </summary>
    Private Sub FrmPlantillasTratamientos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle
        rect = New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Dim lapiz As New Pen(Color.Maroon, 2)
        e.Graphics.DrawRectangle(lapiz, rect)
    End Sub

    Private Sub DGVgrupos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVgrupos.CellContentClick

    End Sub

    Private Sub DGVsubGrupos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVsubGrupos.CellContentClick

    End Sub
#Region "Buscador"
    ''' <summary>
    ''' On Enter, lists every subgroup joined to its group where the group code, the subgroup code
    ''' or the subgroup name starts with the typed text.
    ''' </summary>
    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp
        If e.KeyCode = Keys.Enter Then

            Dim sql = " SELECT O_Tratamientos_Grupos.C_grupo, O_Tratamientos_SubGrupos.C_SubGrupo, O_Tratamientos_SubGrupos.SubGrupo"
            sql += " FROM O_Tratamientos_Grupos INNER JOIN"
            sql += " O_Tratamientos_SubGrupos ON O_Tratamientos_Grupos.C_grupo = O_Tratamientos_SubGrupos.C_Grupo"
            ' The search is by prefix only: typing IM matches codes and names beginning with IM,
            ' not ones that merely contain it.
            sql += " WHERE O_Tratamientos_Grupos.C_grupo LIKE '" & EscaparTexto(TexBuscar.Text) & "%' "
            sql += " OR C_SubGrupo LIKE '" & EscaparTexto(TexBuscar.Text) & "%' "
            sql += " OR SubGrupo LIKE '" & EscaparTexto(TexBuscar.Text) & "%' "
            Dim com As New OleDbCommand(sql, pConexion)
            Dim adap As New OleDbDataAdapter(com)
            Dim dt As New DataTable
            adap.Fill(dt)
            DGV.DataSource = dt
            ' The result grid builds its own columns from the query; the group code is hidden but
            ' kept for DGV_CellClick.
            DGV.Columns("C_grupo").Visible = False
            DGV.Columns("C_SubGrupo").Width = 60
            DGV.Columns("SubGrupo").Width = DGV.Width - DGV.Columns("C_SubGrupo").Width - 2

        End If
    End Sub

    ''' <summary>
    ''' Jumps from a search result to the matching group and then to the matching subgroup in the
    ''' two editing grids.
    ''' </summary>
    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        If IsNothing(DGV.CurrentRow) Then Exit Sub

        For Each f As DataGridViewRow In DGVgrupos.Rows
            If f.Cells("c_grupo").Value = DGV.CurrentRow.Cells("c_grupo").Value Then
                DGVgrupos.CurrentCell = f.Cells("c_grupo")
                f.Selected = True
                Exit For
            End If
        Next
        ' DoEvents lets the selection events of the group grid run before the subgroups are
        ' reloaded and searched.
        Application.DoEvents()
        CargarSubGrupos(DGV.CurrentRow.Cells("c_grupo").Value)
        For Each f As DataGridViewRow In DGVsubGrupos.Rows
            If f.Cells("c_subgrupo").Value = DGV.CurrentRow.Cells("c_subgrupo").Value Then
                DGVsubGrupos.CurrentCell = f.Cells("c_subgrupo")
                f.Selected = True
                Exit For
            End If
        Next

    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub
#End Region
    ''' <summary>
    ''' Same colouring as ColoreaSubGrupos for the groups grid: every row but the last gets a pink,
    ''' read-only code cell.
    ''' </summary>
    Private Sub ColoreaGrupos()
        'colorea los subgrupos de grupos
        For i As Integer = 0 To DGVgrupos.Rows.Count - 2
            DGVgrupos.Rows(i).Cells("c_grupo").Style.BackColor = Color.Pink
            DGVgrupos.Rows(i).Cells("c_grupo").ReadOnly = True
        Next
    End Sub

    Private Sub FrmPlantillasTratamientos_RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RightToLeftChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Copies every subgroup, with its group name, into the articulos table of the database behind
    ''' pConexionBrinoLix, updating the article with the same code or adding it when none exists.
    ''' </summary>
    Private Sub BtnExportarCG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExportarCG.Click
        If MsgBox("¿Exportar todos los tratamientos a CreaGestión?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub
        PanUnMomento.Visible = True
        Application.DoEvents()
        Dim sql As String = " SELECT O_Tratamientos_Grupos.Grupo, "
        sql += " O_Tratamientos_SubGrupos.C_SubGrupo, "
        sql += " O_Tratamientos_SubGrupos.SubGrupo, O_Tratamientos_SubGrupos.Importe, O_Tratamientos_SubGrupos.PC "
        sql += " FROM O_Tratamientos_SubGrupos INNER JOIN "
        sql += " O_Tratamientos_Grupos ON O_Tratamientos_SubGrupos.C_Grupo = O_Tratamientos_Grupos.C_grupo"
        Dim com As New OleDbCommand(sql, pConexion)
        Dim adap As New OleDbDataAdapter(com)
        Dim dt As New DataTable
        adap.Fill(dt)

        For Each dr As DataRow In dt.Rows
            ' The article is looked up by codArt equal to the subgroup code, one query per row.
            sql = "SELECT  id_articulo FROM articulos WHERE codArt='" & EscaparTexto(dr("C_SubGrupo")) & "';"

            Dim cmd1 As System.Data.Common.DbCommand = pFabricaBrinoLix.CreateCommand()
            cmd1.Connection = pConexionBrinoLix
            cmd1.CommandText = sql
            Dim id_articulo As Integer = 0
            Dim importe As String = ""
            Dim pc As String = ""
            importe = dr("importe").ToString
            ' An empty importe or pc is written as 0; any other value goes through NumeroSql, so
            ' the decimal separator is a dot.
            If importe = "" Then importe = "0" Else importe = NumeroSql(dr("importe"))
            pc = dr("pc").ToString
            If pc = "" Then pc = "0" Else pc = NumeroSql(dr("pc"))
            ' ExecuteScalar returns Nothing when no article matches, which becomes 0 on assignment
            ' to Integer and leads to the INSERT branch.
            id_articulo = cmd1.ExecuteScalar
            If id_articulo = 0 Then
                sql = "INSERT INTO articulos (codArt,descripcion,familia,subfamilia,pc,pvp) VALUES("
                sql += "'" & EscaparTexto(dr("C_SubGrupo")) & "', "
                sql += "'" & EscaparTexto(dr("subGrupo")) & "', "
                sql += "'ODONGES', "
                ' subfamilia takes the first 17 characters of the group name; a 25-character name
                ' is cut to its first 17, and a shorter one is kept whole.
                sql += "'" & EscaparTexto(Mid(dr("grupo"), 1, 17)) & "', "
                sql += "" & pc & ","
                sql += "" & importe & ")"
                LabContador.Text = "Añadiendo..." & dr("C_SubGrupo") & " - " & dr("SubGrupo")
                Application.DoEvents()
            Else
                sql = "UPDATE articulos SET "
                sql += " codArt ='" & EscaparTexto(dr("C_SubGrupo")) & "', "
                sql += " descripcion ='" & EscaparTexto(dr("subGrupo")) & "', "
                sql += " familia ='ODONGES', "
                sql += " subfamilia ='" & EscaparTexto(Mid(dr("grupo"), 1, 17)) & "', "
                sql += " pc =" & pc & ","
                sql += " pvp =" & importe & " "
                sql += " WHERE id_articulo=" & id_articulo.ToString
                LabContador.Text = "Actualizando..." & dr("C_SubGrupo") & " - " & dr("SubGrupo")
                Application.DoEvents()

            End If
            cmd1 = pFabricaBrinoLix.CreateCommand()
            cmd1.Connection = pConexionBrinoLix
            cmd1.CommandText = sql
            ' The INSERT or UPDATE is sent through ExecuteReader and its reader closed at once, on
            ' a fresh command from pFabricaBrinoLix.
            cmd1.ExecuteReader().Close()
            ' Waits 200 ms after each row, so 300 subgroups take at least 60 seconds; the label
            ' updates and DoEvents keep the form repainting meanwhile.
            Threading.Thread.Sleep(200)
        Next dr
        PanUnMomento.Visible = False
    End Sub


End Class
