' Resets an OLE DB database by emptying groups of tables, with one button for each group and test
' rows put back in a few tables. The form opens one connection when it loads, and every button
' handler shares it through the cn field. Each handler swaps cmd for a new command on that
' connection, runs its statements in order and then disables a button. Closing the form disposes
' the connection, and the configuration button ends the whole application.
Imports System.Data.OleDb
Public Class FrmBorradoBD
    ''' <summary>
    ''' Opened once in Load and kept open while the form lives, so the handlers depend on Load
    ''' having run first.
    ''' </summary>
    Dim cn As OleDbConnection
    ''' <summary>
    ''' Load gives this first instance its connection, but every handler replaces it with a new
    ''' command.
    ''' </summary>
    Dim cmd As New OleDbCommand

    Private Sub FrmBorradoBD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cn = New OleDbConnection(pCadenaConexion)
        cmd.Connection = cn
        cn.Open()
    End Sub

    Private Sub FrmBorradoBD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The check covers the case where building the connection failed in Load and cn was never
        ' assigned.
        If cn IsNot Nothing Then cn.Dispose()
    End Sub

    Private Sub BtnBorrarAgenda_Citacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarAgenda_Citacion.Click
        ' The statements run one after another with no transaction, so an exception partway leaves
        ' the earlier tables already emptied and the button still enabled.
        cmd = New OleDbCommand("DELETE * FROM agenda_citacion;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM agenda_festivos;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM agenda_listaEspera;", cn)
        cmd.ExecuteNonQuery()


        'actualizar agenda medicos
        cmd = New OleDbCommand("UPDATE agenda_medicos SET nombre='Dr. Julio Ferrer Ejemplo', nombrecorto='JF',  colegiado='9900001' WHERE id_medico=1;", cn)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("UPDATE agenda_medicos SET nombre='Dr. Pablo Ortiz Ejemplo', nombrecorto='PO',  colegiado='9900002' WHERE id_medico=2;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("UPDATE agenda_medicos SET nombre='Dr. Hugo Vidal Ejemplo', nombrecorto='HV',  colegiado='9900003' WHERE id_medico=7;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("UPDATE agenda_medicos SET nombre='Dr. Mario Soler Ejemplo', nombrecorto='MS',  colegiado='9900004' WHERE id_medico=8;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("UPDATE agenda_medicos SET nombre='Dr. Ivan Rey Ejemplo', nombrecorto='IR',  colegiado='9900005', Especialidad='Medicina General' WHERE id_medico=9;", cn)
        cmd.ExecuteNonQuery()
        ' Disabling stops the same reset from running twice during this session.
        BtnBorrarAgenda_Citacion.Enabled = False
    End Sub

    Private Sub BtnBorrarPacientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarPacientes.Click
        ' The table is emptied and then one test patient is inserted, so it is not left empty.
        cmd = New OleDbCommand("DELETE * FROM paciente;", cn)
        cmd.ExecuteNonQuery()

        'creamos un paciente de pruebas
        cmd = New OleDbCommand("INSERT INTO paciente (nombre,nif,fechan) VALUES('AAAAAAA PACIENTE DE PRUEBAS','00000000T','26-11-1960');", cn)
        cmd.ExecuteNonQuery()


        cmd = New OleDbCommand("DELETE * FROM medicinaG;", cn)
        cmd.ExecuteNonQuery()


        cmd = New OleDbCommand("DELETE * FROM medicinaG_evolucion;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM psiquiatria;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM psiquiatria_evolucion;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM ecografia;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM radiologia;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM imagenes;", cn)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("DELETE * FROM medidas;", cn)
        cmd.ExecuteNonQuery()

        ' Each of these four deletes has its own Try with an empty Catch, so a failure on one is
        ' ignored and the rest still run; the earlier deletes have no such guard.
        Try
            cmd = New OleDbCommand("DELETE * FROM t_ats;", cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmd = New OleDbCommand("DELETE * FROM t_estetica;", cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' The brackets are needed because the table name contains a space.
            cmd = New OleDbCommand("DELETE * FROM [t_lase alejandrita];", cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmd = New OleDbCommand("DELETE * FROM [t_lase neodimio];", cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        BtnBorrarPacientes.Enabled = False
    End Sub

    Private Sub BtnBorra_Opciones_predefinidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorra_Opciones_predefinidas.Click
        cmd = New OleDbCommand("DELETE * FROM opciones_predefinidas;", cn)
        cmd.ExecuteNonQuery()
        BtnBorra_Opciones_predefinidas.Enabled = False
    End Sub

    Private Sub BtnBorrarmedicamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarmedicamentos.Click

        cmd = New OleDbCommand("DELETE * FROM medicamentos;", cn)
        cmd.ExecuteNonQuery()

        ' After the table is emptied, one test medication row is inserted, and the column name
        ' with a space is bracketed.
        cmd = New OleDbCommand("INSERT INTO medicamentos([nombre comercial],posologia,RMO) VALUES('MEDICAMENTO DE PRUEBAS','1-0-1',1);", cn)
        cmd.ExecuteNonQuery()
        BtnBorrarmedicamentos.Enabled = False
    End Sub

    Private Sub BtnBorrarConf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarConf.Click
        cmd = New OleDbCommand("DELETE * FROM confi_vertical;", cn)
        cmd.ExecuteNonQuery()

        BtnBorrarmedicamentos.Enabled = False
        ' Once the message is dismissed, End stops the process at once, so the FormClosed handler
        ' that disposes the connection does not run.
        MsgBox("Ahora se va a cerrar el programa")
        End
    End Sub
End Class
