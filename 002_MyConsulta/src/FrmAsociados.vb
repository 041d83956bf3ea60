''' <summary>
''' Lists the rows of the asociados table that match cp, plus Tabla and ID when they are set, and
''' lets the user attach a file path with a description, remove an attachment, or open one. The
''' caller sets cp, Tabla and ID before the form loads. Load uses them to choose the title and
''' whether adding is allowed, then CargarAsociados queries the table and binds the grid. Adding and
''' deleting both write through pConexion and then call CargarAsociados again, so the grid matches
''' the table. A double-click makes the clicked row current and passes it to MostrarArchivo, which
''' starts the stored path.
''' </summary>
Public Class FrmAsociados

    Public cp As String
    Public Tabla As String
    ''' <summary>
    ''' Zero means no single record: the list is not narrowed by id and BtnAsociar is disabled on
    ''' load. Inserts write this value into the id column as it stands.
    ''' </summary>
    Public ID As Long = 0

    Private Sub FrmAsociados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.ArchivosAsociados
        LabNuevaAsociacion.Text = My.Resources.Idioma.NuevaAsociacion
        LabDescripcionArchivoAsociado.Text = My.Resources.Idioma.DescripcioArchivoAsociado

        LabPacientes.Text = MDI.mdiPaciente.Nombre

        If ID = 0 Then
            Me.Text = My.Resources.Idioma.ArchivosAsociados & "(" & My.Resources.Idioma.todos & ")"
            BtnAsociar.Enabled = False
        Else
            Me.Text = My.Resources.Idioma.ArchivosAsociados
        End If

        CargarAsociados()

        ' Centres the panel horizontally and places it 10 pixels above the bottom of the client
        ' area. For example, a client width of 600 and a panel width of 400 give Left 100. The
        ' form is then centred on the primary screen's working area.
        PanNuevaAsociacion.Left = (Me.ClientRectangle.Width - PanNuevaAsociacion.Width) / 2
        PanNuevaAsociacion.Top = Me.ClientRectangle.Height - PanNuevaAsociacion.Height - 10
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

    End Sub


    Private Sub CargarAsociados()

        ' OleDb binds ? placeholders by position, so the parameters below are added in the same
        ' order as the clauses: cp first, then tabla only when Tabla is non-empty.
        Dim sql As String = "SELECT * FROM asociados WHERE cp=?"

        If Tabla <> "" Then

            sql = sql & " AND tabla=?"

        End If

        ' When ID is zero or negative no id filter is added, so every row for cp (and tabla) is
        ' shown.
        If ID > 0 Then
            sql = sql & " AND ID = " & ID.ToString

        End If

        sql = sql & " ORDER BY fecha"

        Dim cms As New OleDb.OleDbCommand(sql, pConexion)
        cms.Parameters.AddWithValue("@cp", cp)
        If Tabla <> "" Then
            cms.Parameters.AddWithValue("@tabla", Tabla)
        End If

        Dim adp As New OleDb.OleDbDataAdapter(cms)
        Dim dta As New DataTable

        ' Clearing the columns first removes the Ver image column from any earlier load, so
        ' reloading does not add a second one.
        DGV.Columns.Clear()

        adp.Fill(dta)

        DGV.DataSource = dta
        DGV.Columns("id_asociado").Visible = False
        DGV.Columns("ruta").Visible = False
        DGV.Columns("tabla").Visible = False
        DGV.Columns("id").Visible = False
        DGV.Columns("cp").Visible = False

        Dim colBotonesMostrar As New DataGridViewImageColumn
        colBotonesMostrar.HeaderText = "Ver"
        colBotonesMostrar.Name = "ver"
        colBotonesMostrar.Image = PicVer.Image
        colBotonesMostrar.Width = 40
        DGV.Columns.Add(colBotonesMostrar)


        DGV.Columns("fecha").Width = 120
        ' The description column takes the width that is left: grid width minus the row headers,
        ' the 120-pixel date column, the 40-pixel Ver column and 22 pixels of slack.
        DGV.Columns("descripcion").Width = DGV.Width - DGV.RowHeadersWidth - DGV.Columns("fecha").Width - colBotonesMostrar.Width - 22

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        PanNuevaAsociacion.Visible = False
    End Sub

    Private Sub BtnAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociar.Click
        TexDescripcion.Text = ""
        PanNuevaAsociacion.Show()
        System.Windows.Forms.Application.DoEvents()
        PanNuevaAsociacion.BringToFront()
        System.Windows.Forms.Application.DoEvents()

        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.InitialDirectory = pConfiguracion.VerticalClave("RUTA DOCUMENTOS ASOCIADOS", pRutaBD & "\DOCUMENTOS\")
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Opening and closing a reader makes a file that cannot be opened throw here, before
            ' its path is copied to LabRuta.
            Dim A As New System.IO.StreamReader(OpenFileDialog1.FileName)
            A.Close()
            LabRuta.Text = OpenFileDialog1.FileName
        End If
    End Sub


    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        Dim sql As String
        ' If LabRuta still shows its placeholder text, no file was picked, so the picker is
        ' reopened instead of inserting.
        If LabRuta.Text = "[Ruta al archivo]" Then
            MsgBox(My.Resources.Idioma.FaltaIndicarRutaArchivoAsociar, MsgBoxStyle.Critical)
            BtnAsociar.PerformClick()
            Exit Sub
        End If

        If TexDescripcion.Text.Trim = "" Then
            MsgBox("Falta la descripción de la asociación", MsgBoxStyle.Critical)
            TexDescripcion.Focus()
            Exit Sub
        End If

        ' The date is written as the text of Now in the current culture, and the id as a literal.
        ' The four ? values must follow the column order ruta, tabla, descripcion, cp.
        sql = "INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES ('" & Now.ToString & "',?,?,?, ?,  " & ID & " )"

        Dim cms As New OleDb.OleDbCommand(sql, pConexion)
        cms.Parameters.AddWithValue("@ruta", LabRuta.Text)
        ' When Tabla is Nothing, an empty string is stored instead.
        cms.Parameters.AddWithValue("@tabla", If(Tabla, ""))
        cms.Parameters.AddWithValue("@descripcion", TexDescripcion.Text)
        cms.Parameters.AddWithValue("@cp", cp)

        cms.ExecuteNonQuery()

        CargarAsociados()

        PanNuevaAsociacion.Visible = False


    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        If Not IsNothing(DGV.CurrentRow) Then
            If MsgBox(My.Resources.Idioma.QuitarAsociacion & ": " & DGV.CurrentRow.Cells("descripcion").Value & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The row is removed by its hidden id_asociado value, and the grid is then
                ' reloaded.
                Dim cms As New OleDb.OleDbCommand("DELETE FROM asociados WHERE id_asociado=" & _
                                                  DGV.CurrentRow.Cells("id_asociado").Value, pConexion)
                cms.ExecuteNonQuery()

                CargarAsociados()

            End If
        End If
    End Sub

    Private Sub MostrarArchivo(ByVal indice As Integer)
        ' indice only gates the call. The path itself is read from the current row, which the
        ' double-click handler has already set to the clicked row.
        If indice > -1 Then

            If Not IsNothing(DGV.CurrentRow) Then


                Try

                    Me.Cursor = Cursors.WaitCursor

                    System.Diagnostics.Process.Start(DGV.CurrentRow.Cells("ruta").Value)

                Catch ex As Exception
                    ' The cursor is reset before the message box so the wait cursor does not stay
                    ' up while the box is open. The reset after the Try covers the success path.
                    Me.Cursor = Cursors.Default
                    MsgBox(ex.Message & vbCrLf & DGV.CurrentRow.Cells("ruta").Value, MsgBoxStyle.Information)
                End Try


                Me.Cursor = Cursors.Default

            End If

        End If

    End Sub

    Private Sub FrmAsociados_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnListaOpciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaOpciones.Click

        MostarVentanaOpciones(TexDescripcion, "Descripción archivo asociado", Me, False)

    End Sub

    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        ' Mono's grid leaves the current row where it was when a row header is pressed: the row double-clicked is made current.
        Dim raton As MouseEventArgs = TryCast(e, MouseEventArgs)
        If raton IsNot Nothing AndAlso DGV.HitTest(raton.X, raton.Y).RowIndex >= 0 Then DGV.CurrentCell = DGV.Rows(DGV.HitTest(raton.X, raton.Y).RowIndex).Cells("descripcion")
        ' A double-click outside any row leaves the earlier current cell in place, so that row's
        ' file is opened.
        If Not IsNothing(DGV.CurrentCell) Then MostrarArchivo(DGV.CurrentCell.RowIndex)
    End Sub
End Class
