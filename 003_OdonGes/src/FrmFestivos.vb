' Lists the holiday or non-working-day entries stored for the doctors and lets the user add or
' delete them. Rows are read from the Agenda_Festivos table into a DataSet whose festivos table
' feeds the read-only grid. Both the delete and the save handlers write straight to the database
' and then call CargarDGV again, the save doing so later from the timer tick. The form can also be
' dragged by its body: the press stores an anchor point that the move handler reads back.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Printing

Public Class FrmFestivos

    ''' <summary>
    ''' Initial value for both date pickers on load; it can be set before the form is shown.
    ''' </summary>
    Public Fecha As Date = Today
    Public NuevoRegistro As Boolean = False
    Dim ds As New DataSet
    Dim da As OleDbDataAdapter

    ''' <summary>
    ''' The saved point is client-relative, so it stays valid as the form moves and the same offset
    ''' can be reused on every move.
    ''' </summary>
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Si se presionó el botón izquierdo
            Dim frm As Form 'declara una variable de mi objeto
            frm = CType(sender, Form) 'le asigna mi objeto
            frm.Tag = New Point(e.X, e.Y) 'esta variable guardara las coordenadas de mi 
            'formulario
        End If
    End Sub

    ''' <summary>
    ''' Shifts the form by the cursor's distance from the anchor point saved on press, which keeps
    ''' that point under the pointer while dragging.
    ''' </summary>
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim frm As Form
        Dim pC As Point

        If e.Button = Windows.Forms.MouseButtons.Left Then
            'si estamos moviendo el mouse y presionamos el boton izquierdo del mouse, un click por supuesto

            frm = CType(sender, Form) 'asigna nuestro objeto
            ' If no press has stored a Point yet, Tag is Nothing and the conversion gives (0,0),
            ' so the form jumps by the full cursor position.
            pC = CType(frm.Tag, Point) ' asigna las coordenadas al objeto que declaramos arriba


            If e.X <> pC.X Then frm.Left += e.X - pC.X 'si la coordenada X ha cambiado, mover el formulario
            If e.Y <> pC.Y Then frm.Top += e.Y - pC.Y 'idem anterior pero con Y
        Else
            '  si no presionamos el botón izquierdo no hay nada que hacer.

        End If
        'fin de mover el formulario al presionar el BOTON IZQUIERDO DEL MOUSE
    End Sub

    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim frm As Form = CType(sender, Form) 'asignamos el objeto como con las anteriores
        frm.Cursor = Windows.Forms.Cursors.Default()
        ' Right-click release opens the form's context menu, if one is assigned.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso frm.ContextMenuStrip IsNot Nothing Then
            frm.ContextMenuStrip.Show()
        End If
    End Sub

    Private Sub FrmFestivos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Height = MDI.ClientRectangle.Height
        Me.Top = 0
        Me.Left = 0
        CargarDGV()
        ' This first entry is matched by its exact text in BtnAceptar_Click to mean every doctor
        ' in pMedicos.ConAgenda, so the two strings must stay identical.
        CmbNombre.Items.Add("0 - TODOS")
        Dim ROW As DataRow
        For Each ROW In pMedicos.ConAgenda.Rows
            ' Each item is "code - name"; the save handler splits this text at " - " to get both
            ' values back.
            CmbNombre.Items.Add(ROW.Item("c_medico") & " - " & ROW("nombre"))
        Next
        PanNuevo.Location = New Point((ClientSize.Width - PanNuevo.Width) / 2, ClientSize.Height - PanNuevo.Height - 1)
        PanNuevo.Visible = False
        DateTimePicker1.Value = Fecha
        DateTimePicker2.Value = Fecha
    End Sub
    ''' <summary>
    ''' Clearing the DataSet before Fill stops a reload from appending duplicate rows to the bound
    ''' table.
    ''' </summary>
    Private Sub CargarDGV()
        ds.Clear()
        Dim cn As New OleDbConnection(pCadenaConexion)
        cn.Open()
        Dim Sql As String
        Sql = "SELECT id_festivo, Fecha,c_medico, Nombre, Motivo FROM Agenda_Festivos ORDER BY fecha"
        da = New OleDbDataAdapter(Sql, cn)
        da.Fill(ds, "festivos")
        ' The adapter has already read all rows, so the connection can be released before binding.
        cn.Dispose()
        DGV.DataSource = ds.Tables("festivos")
        DGV.RowHeadersWidth = 24
        ' The id stays in the row cells although hidden, which is where the delete handler reads
        ' it.
        DGV.Columns("id_festivo").Visible = False
        DGV.Columns("motivo").Width = 170
        DGV.Columns("nombre").Width = 170
        DGV.Columns("c_medico").Width = 32
        DGV.Columns("c_medico").HeaderText = "DR"
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToResizeRows = False
        DGV.ReadOnly = True
    End Sub
    Private Sub BtnMotivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMotivo.Click
        MostarVentanaOpciones(TexMotivo, "Motivo festivo", Me, False)
    End Sub
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        PanNuevo.Visible = False
    End Sub
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    Private Sub BtnNuevo_Click(sender As System.Object, e As System.EventArgs) Handles BtnNuevo.Click
        LabTituloPanel.Text = "Nuevo día/s festivo/s o inhábil/es"
        PanNuevo.Top = Me.ClientRectangle.Height - PanNuevo.Height
        PanNuevo.Left = 0
        PanNuevo.Show()
        PanNuevo.BringToFront()
    End Sub
    ''' <summary>
    ''' Confirmation wording depends on how many rows are selected: one row is described by date,
    ''' name and motive, while three rows give "Se van a borrar 3 filas".
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles BtnBorrar.Click
        Dim mensaje As String = "Para borrar debe seleccionar al menos una fila."
        Dim DR As DataGridViewRow
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim sql As String
        If DGV.SelectedRows.Count = 0 Then
            MsgBox(mensaje, vbCritical, "Atención")
            Exit Sub
        ElseIf DGV.SelectedRows.Count = 1 Then
            mensaje = "¿Borrar la fila " & DGV.SelectedRows(0).Cells("fecha").Value & " " & DGV.SelectedRows(0).Cells("nombre").Value & " " & DGV.SelectedRows(0).Cells("motivo").Value & "?"
        Else
            mensaje = "Se van a borrar " + DGV.SelectedRows.Count.ToString + " filas. ¿Borrar?"
        End If
        If MsgBox(mensaje, vbQuestion + vbYesNo, "Confirmar") = vbYes Then
            MVcursor(Me, Cursors.WaitCursor)
            cn = New OleDbConnection(pCadenaConexion)
            cmd = New OleDbCommand
            cmd.Connection = cn
            cn.Open()
            ' One parameterised DELETE per selected row on the shared open connection, keyed by
            ' the hidden id, followed by a single reload.
            For Each DR In DGV.SelectedRows
                'Borrar
                sql = "DELETE   FROM Agenda_festivos WHERE Id_festivo=?"
                cmd = New OleDbCommand(sql, cn)
                cmd.Parameters.AddWithValue("?", DR.Cells("id_festivo").Value)
                cmd.ExecuteNonQuery()
            Next
            cn.Close()
            CargarDGV()
            MVcursor(Me, Cursors.Default)
        End If
    End Sub
    Private Sub _BorrarRegistro(Id As Long)

    End Sub

    Private Sub BtnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles BtnAceptar.Click

        ' A start date after the end date is collapsed to a single day by moving the end up to the
        ' start.
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
        If TexMotivo.Text = "" Then
            MsgBox("Hay que indicar un motivo por cual el dia es inhábil", MsgBoxStyle.Critical, "Atención error")
            TexMotivo.Focus()
            Exit Sub
        End If
        If CmbNombre.Text = "" Then
            MsgBox("Hay que indicar a quien afecta el dia inhábil", MsgBoxStyle.Critical, "Atención error")
            CmbNombre.Focus()
            Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)
        LabUnMomento.Visible = True
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As OleDbCommand
        Dim DR As DataRow
        cn.Open()
        Try
        ' The loop walks day by day from start to end inclusive; for days 1 to 3 it runs three
        ' times.
        Dim f As Date = DateTimePicker1.Value.ToShortDateString
        Do While f <= DateTimePicker2.Value.ToShortDateString
            If CmbNombre.Text = "0 - TODOS" Then

                'Insertar fila en agenda_festivos para cada doctor con agenda
                For Each DR In pMedicos.ConAgenda.Rows
                    cmd = New OleDbCommand("INSERT INTO agenda_festivos (c_medico,fecha,motivo,nombre) VALUES (" & DR.Item("c_medico") & "," & _
                                           "'" & f & "'," & _
                                           "?," & _
                                           "?)", cn)
                    ' OleDb parameters are positional, so they must be added in the order of the ?
                    ' marks: motive first, then name.
                    cmd.Parameters.AddWithValue("?", TexMotivo.Text)
                    cmd.Parameters.AddWithValue("?", DR.Item("nombre"))
                    cmd.ExecuteNonQuery()

                Next
            Else
                ' The doctor code and name are cut at the " - " separator from the item text built in Load as
                ' "code - name", so that format and this cut must change together.
                cmd = New OleDbCommand("INSERT INTO agenda_festivos (c_medico,fecha,motivo,nombre) VALUES (" & Mid(CmbNombre.Text, 1, InStr(CmbNombre.Text, " - ") - 1) & "," & _
                                       "'" & f & "'," & _
                                       "?," & _
                                       "?)", cn)
                cmd.Parameters.AddWithValue("?", TexMotivo.Text)
                ' Skipping InStr plus 3 characters drops the separator, so "12 - X" gives code 12
                ' and name X.
                cmd.Parameters.AddWithValue("?", Mid(CmbNombre.Text, InStr(CmbNombre.Text, " - ") + 3))
                cmd.ExecuteNonQuery()
            End If
            f = DateAdd(DateInterval.Day, 1, f)
        Loop
        Finally
            ' The connection is closed even if an insert fails; in that case the exception
            ' continues upward and the timer is never started.
            cn.Close()
        End Try
        ' The reload and closing of the panel are left to the timer's tick instead of running
        ' here.
        Timer1.Enabled = True

    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the tick act once per save.
        Timer1.Enabled = False
        CargarDGV()
        LabUnMomento.Visible = False
        PanNuevo.Visible = False
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub FrmFestivos_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub PanNuevo_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PanNuevo.Paint

    End Sub
End Class
