''' <summary>
''' Lists the appointments whose `llego` value is 6, dated from a fixed lower bound up to yesterday,
''' in a grid that can be dragged around by the form body. Load fills the `dtCitas` table once and
''' binds it to `DGV`. The buttons then act on `DGV.CurrentRow`: cut and copy store that row's id
''' and data row in shared variables, and reset sets `llego` to 0 in the database and drops the row
''' from the table. SelectionChanged turns those buttons off when no row is current.
''' </summary>
Public Class FrmAcaAsa
    ''' <summary>
    ''' Set once on load to the current date and time minus one day, and used as the upper bound of
    ''' the query.
    ''' </summary>
    Dim ayer As Date
    Dim dtCitas As New DataTable
#Region "Botones formulario"
    Private Sub FrmAcaAsa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ayer = DateAdd(DateInterval.Day, -1, Now())
        CargarAcaAsa(fechaUSA(ayer))
    End Sub
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        ' The form-relative press point is kept in `Tag` so that MouseMove can measure how far the
        ' cursor has moved from it.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            'Empezamos a mover el control

            'Guardamos la posición inicial en el Tag del control

            CType(sender, Form).Tag = New Point(e.X, e.Y)

        End If

    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then

            'Ha hecho click y está moviendo el control

            'Obtenemos el control origen si es mediante otro control

            Dim ctr As Form = CType(sender, Form)

            'Recuperamos la posición inicial

            Dim posicionInicial As Point = CType(ctr.Tag, Point)

            ' Shifting the form by the cursor's offset from the stored point keeps that point
            ' under the cursor. For example, pressing at (10,10) and moving to (15,8) adds 5 to
            ' Left and subtracts 2 from Top.
            If e.X <> posicionInicial.X Then
                'Ha movido el control hacia la derecha o izquierda
                ctr.Left += (e.X - posicionInicial.X)

            End If

            If e.Y <> posicionInicial.Y Then
                'Ha movido el control hacia arriba o abajo
                ctr.Top += (e.Y - posicionInicial.Y)

            End If


        Else

            'Sólo está pasando por encima

        End If

    End Sub
    ''' <summary>
    ''' Builds an Access-style query with `#` date delimiters around the text from `fechaUSA`, then
    ''' fills `dtCitas` and binds it to the grid.
    ''' </summary>
    Private Sub CargarAcaAsa(ByVal fecha As String)
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand
        Dim Adaptador As OleDb.OleDbDataAdapter
        Sql = "SELECT * "
        Sql = Sql & " FROM Agenda_Citacion "
        Sql = Sql & " WHERE (llego = 6)"
        Sql = Sql & " AND fecha <=#" & fecha & "# AND fecha > #01/01/2013#;"
        Comando = New OleDb.OleDbCommand(Sql, pConexion)
        Adaptador = New System.Data.OleDb.OleDbDataAdapter(Comando)
        ' Fill adds rows to the existing table, so this relies on being called only once, from
        ' Load.
        Adaptador.Fill(dtCitas)
        DGV.DataSource = dtCitas
        ' These column names must exist in the result of `SELECT *`. Otherwise the indexer returns
        ' Nothing and setting Visible fails.
        DGV.Columns("idCita").Visible = False
        DGV.Columns("x").Visible = False
        DGV.Columns("y").Visible = False
        DGV.Columns("hora").Visible = False
        DGV.Columns("horai").Visible = False
        DGV.Columns("horaf").Visible = False
        DGV.Columns("c_medico").Visible = False
        DGV.Columns("c_agenda").Visible = False
        DGV.Columns("primeravez").Visible = False
        DGV.Columns("id_documento").Visible = False
        DGV.Columns("colorled").Visible = False
        DGV.Columns("tipoconsulta").Visible = False
        DGV.Columns("notas").Visible = False
        DGV.Columns("estadofinal").Visible = False
        DGV.Columns("aseguradora").Visible = False
        DGV.Columns("nombre").Width = 240
        DGV.Columns("motivoC").Width = 190
        DGV.Columns("cp").Width = 40
        DGV.Columns("llego").Width = 40
        DGV.Columns("telefono").Width = 90
        DGV.Columns("movil").Width = 80
        DGV.Columns("sms").Width = 50
    End Sub
    Private Sub FrmAcaAsa_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using fuente As New Font(Me.Font.Name, 14, FontStyle.Bold)
            e.Graphics.DrawString("Listado 6-ASA (Ausente Sin Avisar)", fuente, Brushes.Black, 10, 10)
        End Using
    End Sub
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    Private Sub BtnCortar_Click(sender As Object, e As EventArgs) Handles BtnCortar.Click

        ' Cut and copy clear each other's id, so only one of the two shared ids is nonzero at a
        ' time.
        pIdCitaCortar = DGV.CurrentRow.Cells("idCita").Value
        pIidCitaCopiar = 0

        ' Takes the first row in `dtCitas` whose `idcita` matches the current grid row, so other
        ' code can reach the whole record.
        Dim fila() As DataRow = dtCitas.Select("idcita=" & DGV.CurrentRow.Cells("idCita").Value)
        pDataRowsPorta = fila(0)


        ' Greys the cut row and switches to cell selection, so the whole row no longer shows
        ' highlighted.
        DGV.CurrentRow.DefaultCellStyle.BackColor = Color.Gray
        DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
    End Sub
#End Region

    Private Sub BtnBorrarCita_Click(sender As Object, e As EventArgs) Handles BtnBorrarCita.Click
        ' Only a Yes answer runs the update.
        If MsgBox("¿Poner cita de " & DGV.CurrentRow.Cells("nombre").Value & " como AUN NO HA LLEGADO (0)?", vbQuestion + vbYesNo) = vbYes Then
            Dim SQL As String = "UPDATE agenda_citacion SET llego=0 WHERE idCita=?"
            Dim Comando As New OleDb.OleDbCommand(SQL, pConexion)
            Comando.Parameters.AddWithValue("?", DGV.CurrentRow.Cells("idCita").Value)
            Comando.ExecuteNonQuery()
            ' Deleting the bound DataRow takes it off the grid without requerying. The database
            ' row was already changed by the UPDATE above.
            CType(DGV.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
        End If
    End Sub


    Private Sub BtnCopiar_Click(sender As Object, e As EventArgs) Handles BtnCopiar.Click
        ' Same as cut, but keeps the copy id and does not change the row's appearance.
        pIidCitaCopiar = DGV.CurrentRow.Cells("idCita").Value
        pIdCitaCortar = 0

        Dim fila() As DataRow = dtCitas.Select("idcita=" & DGV.CurrentRow.Cells("idCita").Value)
        pDataRowsPorta = fila(0)
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged

        ' CurrentRow is Nothing when the grid is empty or nothing is current. The row-based
        ' buttons are disabled then, because their handlers read `CurrentRow.Cells`.
        If IsNothing(DGV.CurrentRow) Then
            Me.BtnBorrarCita.Enabled = False
            Me.BtnCopiar.Enabled = False
            Me.BtnCortar.Enabled = False
        Else
            Me.BtnBorrarCita.Enabled = True
            Me.BtnCopiar.Enabled = True
            Me.BtnCortar.Enabled = True
        End If
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ' Sets the margins and landscape layout on the shared print helper before handing it the
        ' grid to print.
        ClasePrintDGV.MargenIzquierdo = 40.0
        ClasePrintDGV.MargenSuperior = 40.0
        ClasePrintDGV.MargenDerecho = 40.0
        ClasePrintDGV.MargenInferior = 40.0
        ClasePrintDGV.Apaisado = True
        ClasePrintDGV.ImprimirDataGridView(DGV, "Listado 6-ASA", False, "")
    End Sub

    Private Sub FrmAcaAsa_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub
End Class
