' Shows a patient's billing details, saves any edits back to the paciente table, and launches
' NorbeBex.exe to produce the invoice. On load, CargarDatos fills the text boxes from the row
' whose cp matches the cp field, so the caller must set cp (and IDcita and C_Medico for the
' launch) before showing the form. Every close, including the one after billing, runs
' SalvarCambios, which writes all seven boxes back to that same row. SeleccionOK tells the caller
' whether the external program was started.
Imports System.Data.OleDb
Imports MyConsulta.BasMyConsulta
Public Class FrmFacturar
    Public IDcita As Long
    ''' <summary>
    ''' Key of the paciente row, used in both the SELECT and the UPDATE and passed as /cp.
    ''' </summary>
    Public cp As Long
    Public C_Medico As Integer
    Private HayCambios As Boolean = False
    ''' <summary>
    ''' Set to True only when Process.Start did not throw, and to False by the close button.
    ''' </summary>
    Public SeleccionOK As Boolean
    Public DNI As String = ""

    Private Sub BtnFacturar_Click(sender As Object, e As EventArgs) Handles BtnFacturar.Click

        ' A blank NIF is replaced with "0", the user is warned, and billing stops so the user can
        ' review the value.
        If Trim(TexNIF.Text) = "" Then
            TexNIF.Text = "0"
            MsgBox(My.Resources.Idioma.DNIobligatorio, MsgBoxStyle.Critical)
            TexNIF.Focus()
            Exit Sub
        End If
        If Trim(TexTelefono.Text) = "" Then

        End If
        Dim StrParam As String = "/comando=3"
        StrParam &= " /codoper=" & C_Medico
        StrParam &= " /cp=" & cp
        StrParam &= " /idcita=" & IDcita
        ' Without a name, /c_cuenta=1 is sent instead of /nombre.
        If TexNombre.Text <> "" Then
            StrParam &= " /nombre=" & ValorArgumento(TexNombre.Text)
        Else
            StrParam &= " /c_cuenta=1"
        End If
        StrParam &= " /telefono=" & ValorArgumento(TexTelefono.Text)
        If Texdireccion.Text <> "" Then StrParam &= " /direccion=" & ValorArgumento(Texdireccion.Text)
        If TexLocalidad.Text <> "" Then StrParam &= " /localidad=" & ValorArgumento(TexLocalidad.Text)
        If TexCpostal.Text <> "" Then StrParam &= " /cpostal=" & ValorArgumento(TexCpostal.Text)

        If TexProvincia.Text <> "" Then StrParam &= " /provincia=" & ValorArgumento(TexProvincia.Text)
        If TexNIF.Text <> "" Then StrParam &= " /dni=" & ValorArgumento(TexNIF.Text)

        Try
            ' The program is looked up in the application's startup folder. The two-second pause
            ' runs before this form closes.
            Process.Start(IO.Path.Combine(Application.StartupPath, "NorbeBex.exe"), StrParam)
            System.Threading.Thread.Sleep(2000)
            SeleccionOK = True
        Catch ex As Exception
            MsgBox("NorbeBex.exe: " & ex.Message)
        End Try
        Try
            ' Closing raises FormClosing, which saves the edited fields to the database.
            Me.Close()
        Catch ex As Exception
            'Error al cerrar
        End Try
    End Sub


    ''' <summary>
    ''' Prepares a value as a single command-line token. Each quote gets one backslash more than the
    ''' run of backslashes before it, and any whitespace becomes '@', so no quoting is needed.
    ''' Example: Juan "Pepe" becomes Juan@\"Pepe\" and a\" becomes a\\\".
    ''' </summary>
    Private Function ValorArgumento(ByVal valor As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim barras As Integer = 0
        For Each c As Char In valor
            If c = "\"c Then
                barras += 1
                sb.Append(c)
            ElseIf c = """"c Then
                ' Appends barras+1 backslashes. With barras=1, the input \" becomes \\\".
                sb.Append("\"c, barras + 1)
                sb.Append(c)
                barras = 0
            ElseIf Char.IsWhiteSpace(c) Then
                sb.Append("@"c)
                barras = 0
            Else
                sb.Append(c)
                barras = 0
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub FrmFacturar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SalvarCambios(False)
    End Sub

    Private Sub FrmFacturar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' Ctrl+F acts like pressing the Facturar button.
            Case Keys.F
                If e.Control Then
                    BtnFacturar.PerformClick()
                End If
        End Select
    End Sub

    Private Sub FrmFacturar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.Facturar
        LabDatosFactura.Text = My.Resources.Idioma.DatosParaFactura
        LabDNI.Text = My.Resources.Idioma.DNI
        LabNombre.Text = My.Resources.Idioma.Nombre
        LabTelefonos.Text = My.Resources.Idioma.Telefonos
        LabDireccion.Text = My.Resources.Idioma.Direccion
        LabLocalidad.Text = My.Resources.Idioma.Localidad
        LabCodigoPostal.Text = My.Resources.Idioma.CodigoPostal
        LabProvincia.Text = My.Resources.Idioma.Provincia
        Dim OleCon As New OleDbConnection(pCadenaConexion)
        CargarDatos()
    End Sub

    Private Sub CargarDatos()
        ' Only the first matching row is read.
        Dim Sql As String = "SELECT * FROM paciente WHERE cp=" & cp
        Dim Ocon As New OleDbConnection(pCadenaConexion)
        Dim Ocmd As New OleDbCommand
        Ocmd.Connection = Ocon
        Ocmd.CommandText = Sql
        Ocon.Open()
        Dim myLector As OleDbDataReader
        Try
            myLector = Ocmd.ExecuteReader()
        Catch ex As Exception
            SalvarError(ex, "FrmFacturar")
            Exit Sub
        End Try
        If myLector.HasRows Then
            myLector.Read()
            Try
                ' VB's & turns a DBNull field into an empty string, so null columns show as blank
                ' boxes.
                TexNIF.Text = "" & myLector.Item("nif")
                TexNombre.Text = "" & myLector.Item("nombre")
                Texdireccion.Text = "" & myLector.Item("direccion")
                TexCpostal.Text = "" & myLector.Item("cPostal")
                TexLocalidad.Text = "" & myLector.Item("localidad")
                TexProvincia.Text = "" & myLector.Item("provincia")
                TexTelefono.Text = "" & myLector.Item("telefono")

            Catch exje As Exception
                MsgBox("Error CargarDatos: " & exje.Message, MsgBoxStyle.Critical)
            End Try

        End If
        ' Filling the boxes fired TextChanged, so the flag is cleared afterwards.
        HayCambios = False
        Ocon.Close()
    End Sub

    Private Function SalvarCambios(ByVal mensaje As Boolean)
        ' OleDb binds ? placeholders by position, so the AddWithValue calls must stay in this
        ' column order; the parameter names are ignored.
        Dim Sql As String = "UPDATE paciente SET nif=?,nombre=?,direccion=?,cpostal=?,localidad=?,provincia=?, telefono=?  WHERE CP = " & cp
        Dim Pcon As New OleDbConnection(pCadenaConexion)
        Dim Pcmd As New OleDbCommand
        Pcmd.Connection = Pcon
        Pcmd.CommandText = Sql
        Pcmd.Parameters.AddWithValue("@nif", TexNIF.Text)
        Pcmd.Parameters.AddWithValue("@nombre", TexNombre.Text)
        Pcmd.Parameters.AddWithValue("@direccion", Texdireccion.Text)
        Pcmd.Parameters.AddWithValue("@cpostal", TexCpostal.Text)
        Pcmd.Parameters.AddWithValue("@localidad", TexLocalidad.Text)
        Pcmd.Parameters.AddWithValue("@provincia", TexProvincia.Text)
        Pcmd.Parameters.AddWithValue("@telefono", TexTelefono.Text)
        Pcon.Open()
        Try
            Pcmd.ExecuteNonQuery()
        Catch ex As Exception
            SalvarError(ex, "Salvar Cambios Facturar")

        End Try
        Pcon.Close()
        HayCambios = False
        ' Returns True in every case; a failed update is only recorded through SalvarError.
        Return True
    End Function

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub BtnFacturar_Paint(sender As Object, e As PaintEventArgs) Handles BtnFacturar.Paint
        ' Draws the shortcut hint in the button's top-left corner.
        e.Graphics.DrawString("Ctrl+F", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    Private Sub BtnCerrar_Paint(sender As Object, e As PaintEventArgs) Handles BtnCerrar.Paint
        e.Graphics.DrawString("ESc", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    ''' <summary>
    ''' An edit in any of the seven boxes sets HayCambios.
    ''' </summary>
    Private Sub Cambios_TextChanged(sender As Object, e As EventArgs) Handles TexLocalidad.TextChanged, TexProvincia.TextChanged, TexCpostal.TextChanged, Texdireccion.TextChanged, TexNombre.TextChanged, TexNIF.TextChanged, TexTelefono.TextChanged
        HayCambios = True
    End Sub

    Private Sub FrmFacturar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Moves the caret past the loaded NIF so typing continues after it. Any exception is
            ' ignored.
            TexNIF.SelectionStart = TexNIF.Text.Length + 1
        Catch ex As Exception
        End Try
    End Sub
End Class
