''' <summary>
''' Shows the accounting account linked to the current patient (pPaciente) and lets the user change
''' that link. On load it reads the account whose id is pPaciente.ID_cuenta through
''' pConexionBrinoLix. If no account is found, it offers to create a new one from the patient's
''' data. Otherwise the user searches type 'C' accounts by name prefix and links the selected one to
''' the patient in the clinic database. SeleccionOK reports the outcome to the caller, and the
''' borderless window can be dragged with the left mouse button.
''' </summary>
Public Class FrmCuentaContable
    ''' <summary>
    ''' Set to True only after BtnAsociar_Click writes a link, and to False by BtnCerrar. Creating a
    ''' new account leaves it unchanged.
    ''' </summary>
    Public SeleccionOK As Boolean
    Private Sub FrmCuentaContable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, whichever button caused it, also disposes FrmOdon.
        FrmOdon.Dispose()
    End Sub
    Private Sub FrmCuentaContable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabNombrePaciente.Text = pPaciente.CP & " - " & pPaciente.Nombre

        Dim cmd = pFabricaBrinoLix.CreateCommand
        cmd.CommandText = "SELECT id_cuenta, nombre1,telefono,movil,nif,direccion,localidad,cpostal,provincia,cp  FROM cuentas WHERE id_cuenta=" & pPaciente.ID_cuenta
        cmd.Connection = pConexionBrinoLix
        Dim rdr As Common.DbDataReader = cmd.ExecuteReader
        ' Only the first matching row is read. Prefixing "" makes a null column show as empty
        ' text.
        If rdr.HasRows Then
            rdr.Read()
            LabNombre.Text = "" & rdr("nombre1")
            LabNIF.Text = "" & rdr("nif")
            LabTelefono.Text = "" & rdr("telefono")
            LabMovil.Text = "" & rdr("movil")
            LabID_Cuenta.Text = "" & rdr("id_cuenta")
        Else

        ' No linked account exists, so the labels are cleared and BtnAsociarNueva becomes visible
        ' to offer creating one.
        LabMsg.Text = "No se ha encontrado cuenta contable asociada a este paciente"
        LabNombre.Text = ""
        LabNIF.Text = ""
        LabTelefono.Text = ""
        LabMovil.Text = ""
        LabID_Cuenta.Text = ""
            LabNombre.Tag = 0
            BtnAsociarNueva.Visible = True
        End If
        ' Closing the reader frees pConexionBrinoLix for the later search and adapter fill.
        rdr.Close()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        SeleccionOK = False
        Me.Close()
    End Sub


    Private Sub BtnAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociar.Click
        ' Without a selected row there is no id_cuenta to link, so the user is warned and nothing
        ' is written.
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("Seleccionar una fila en la tabla", MsgBoxStyle.Critical)
        ElseIf MsgBox("Asociar el paciente " & LabNombrePaciente.Text & vbNewLine & _
                       "a la cuenta contable " & DGV.CurrentRow.Cells("nombre").Value & "?", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The link is written to the clinic database through pConexion, while the accounts are
            ' read through pConexionBrinoLix.
            Dim Sql As New OleDb.OleDbCommand("UPDATE paciente SET Id_cuenta=" & DGV.CurrentRow.Cells("id_cuenta").Value & " WHERE cp=" & pPaciente.CP, pConexion)
            Sql.ExecuteNonQuery()
            ' The in-memory patient is updated to match the row just written, so the caller sees
            ' the new link without reloading.
            pPaciente.ID_cuenta = DGV.CurrentRow.Cells("id_cuenta").Value
            SeleccionOK = True
            Me.Close()
        End If

    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        Dim sql = pFabricaBrinoLix.CreateCommand
        ' Aliasing nombre1 as nombre creates the grid column that the width setting below and the
        ' confirmation in BtnAsociar_Click read as "nombre".
        sql.CommandText = "SELECT id_cuenta, nombre1 as nombre ,telefono,movil,nif,direccion,localidad,cpostal,provincia,cp  " & _
                         " FROM cuentas WHERE tipo='C' AND "
        ' This is a prefix match. Typing "Gar" finds names starting with Gar, and empty text lists
        ' every type 'C' account. Doubling quotes keeps a name like O'Neil inside the literal.
        sql.CommandText &= " nombre1 LIKE '" & TexBuscar.Text.Replace("'", "''") & "%'"
        sql.Connection = pConexionBrinoLix
        Dim adap = pFabricaBrinoLix.CreateDataAdapter
        adap.SelectCommand = sql
        Dim tabla As New DataTable
        adap.Fill(tabla)
        DGV.DataSource = tabla

        ' Hidden columns stay in the bound table, so BtnAsociar_Click can still read id_cuenta
        ' from the current row.
        DGV.Columns("id_cuenta").Visible = False
        DGV.Columns("localidad").Visible = False
        DGV.Columns("cpostal").Visible = False
        DGV.Columns("provincia").Visible = False
        DGV.Columns("cp").Visible = False

        DGV.Columns("nombre").Width = 300
    End Sub

    Private Sub BtnAsociarNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociarNueva.Click
        ' The labels are prefilled with the patient's data so the user sees what the new account
        ' will contain before confirming.
        LabNombre.Text = pPaciente.Nombre
        LabNIF.Text = pPaciente.DNI
        LabMovil.Text = pPaciente.Movil
        LabID_Cuenta.Text = ""
        LabNombre.Tag = 0

        If MsgBox("Crear nueva cuenta contable con los datos del paciente?" & vbNewLine & "NOMBRE: " & pPaciente.Nombre & vbNewLine & _
               "DNI: " & pPaciente.DNI, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The id returned for the newly inserted account becomes the patient's link.
            pPaciente.ID_cuenta = FrmPaciente.InsertarCuentaContableBrinoLix
            Me.Close()

        End If
    End Sub

    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp
        ' Pressing Enter in the search box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    Private Sub FrmCuentaContable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim frm As Form = CType(sender, Form)
            Dim loc As New Point(e.X, e.Y)
            ' Stores where the pointer was pressed, relative to the form, as the drag anchor.
            frm.Tag = loc
        End If
    End Sub

    Private Sub FrmCuentaContable_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim frm As Form = CType(sender, Form)
            Dim loc As Point = CType(frm.Tag, Point)
            If e.X <> loc.X Then
                ' The form shifts by the pointer's offset from the anchor, so it follows the
                ' mouse. For example, anchor (10,5) and pointer (14,5) give Left += 4.
                frm.Left += e.X - loc.X
            End If
            If e.Y <> loc.Y Then
                frm.Top += e.Y - loc.Y
            End If
        Else
        End If
    End Sub

    Private Sub FrmCuentaContable_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint


    End Sub
End Class
