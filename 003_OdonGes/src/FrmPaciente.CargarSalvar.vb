' Drives the patient record form: loading an existing patient or preparing a blank one, validating
' input, and saving on close, plus window snapping, keyboard shortcuts, alerts, a photo and
' invoice/payment grids. pPaciente.CP decides the mode: 0 means a new patient, so closing inserts
' a row; otherwise closing updates the existing row when HayCambios is set. VerificarDatos runs
' before both the insert and the update and can change the text boxes. After an insert, the new
' key is read back, an accounting account is found or created on the second connection, and its ID
' is written into the patient row. SaleConEscape, set by the Escape key, decides whether
' FormClosing asks before saving or saves silently.
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.Common

Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snaps the form back inside the parent's client area after a drag and stretches it to full
    ''' height minus 4. Example: client width 1200, PanLeft width 200, form width 400 dropped at
    ''' Left 700 gives 1100 &gt; 1000, so Left becomes 1200 - 200 - 400 - 4 = 596.
    ''' </summary>
    Private Sub Formulario_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Me.Left < 0 Then
            Me.Left = MDI.PanLeft.Left
            Me.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        Else
            If Me.Left + Me.Width > MDI.ClientRectangle.Width - MDI.PanLeft.Width Then
                Me.Left = MDI.ClientRectangle.Width - MDI.PanLeft.Width - Me.Width - 4
                Me.Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first failing check, focuses that box, shows a transient label and returns
    ''' False. The checks run in order: NIF, name, birth date, then duplicate lookups for new
    ''' patients only. It changes field text as a side effect, so callers save whatever it leaves in
    ''' the boxes.
    ''' </summary>
    Private Function VerificarDatos() As Boolean
        Static VerificarDatos_Cancel As Boolean = False

        Dim mic As Control
        ' Me.Controls holds only the form's direct children, so text boxes placed inside panels
        ' are not touched by this replacement.
        For Each mic In Me.Controls
            If TypeOf mic Is TextBox Then
                mic.Text = mic.Text.Replace("'", "´")
            End If
        Next

        ' A non-numeric discount becomes "0" because later SQL pastes TexDto.Text straight into
        ' the statement as a number.
        If Not IsNumeric(TexDto.Text) Then
            TexDto.Text = "0"
        End If

        ' Length is measured on the untrimmed text, so spaces count. "123456" has 6 characters and
        ' fails; "1234567" passes.
        If TexNIF.Text.Trim = "" Or TexNIF.Text.Length < 7 Then
            TexNIF.Focus()
            MsgBoxConLabel("El DNI es nesesario para las nuevas recetas. Debe tener al menos 7 dígitos", TexNIF.Left, TexNIF.Top)
            Return False
        End If

        ' The same rule applies with a minimum of 6 characters, so "Pérez" (5) is rejected.
        If TexNombre.Text.Trim = "" Or TexNombre.Text.Length < 6 Then
            TexNombre.Focus()
            MsgBoxConLabel("Falta apellidos y nombre", TexNombre.Left, TexNombre.Top)
            Return False
        End If

        ' The date must pass compruebaFecha with "-" as separator and lie between a fixed early
        ' date and Now.
        If Not compruebaFecha(TexFechaN, "-", False, CDate("01/02/1903"), Now) Then
            TexFechaN.Focus()
            MsgBoxConLabel("Falta fecha nacimiento", TexFechaN.Left, TexFechaN.Top)
            Return False
        End If

        If Not IsNumeric(TexDto.Text) Then
            TexDto.Text = "0"
        End If
        Dim Comando As OleDbCommand
        Dim consulta As String
        Dim resultado As Long
        ' Duplicate checks run only when inserting, so editing an existing patient never compares
        ' the name, date or NIF against other rows.
        If pPaciente.CP = 0 Then

            ' The name is bound through the positional ? parameter, while the birth date is
            ' embedded as a #...# Access date literal produced by fechaUSA.
            consulta = "SELECT count(CP) AS TOTAL FROM paciente WHERE nombre=? AND fechaN=#" & fechaUSA(CDate(TexFechaN.Text)) & "#"
            Comando = New OleDbCommand(consulta, pConexion)
            Comando.Parameters.AddWithValue("@nombre", TexNombre.Text)
            resultado = CLng(Comando.ExecuteScalar())
            ' Any existing row with the same name and birth date blocks the insert, even when the
            ' NIF differs.
            If resultado > 0 Then
                MsgBox("Ya existe un paciente con el mismo nombre y fecha de nacimiento." & vbCrLf & "No se permite un paciente con el mismo nombre y fecha de nacimiento", MsgBoxStyle.Information, "Atención")
                Return False
            End If
            consulta = "SELECT count(NIF) AS TOTAL FROM paciente WHERE NIF=?"
            Comando = New OleDbCommand(consulta, pConexion)
            Comando.Parameters.AddWithValue("@nif", TexNIF.Text)
            resultado = CLng(Comando.ExecuteScalar())
            If resultado > 0 Then
                MsgBox("Ya existe un paciente con el mismo DNI." & vbCrLf & "No se permite NIF duplicado.", MsgBoxStyle.Information, "Atención")
                Return False
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' Closing is never blocked for a deleted patient or after the trial period. A new patient is
    ''' saved only when the user answers Yes; a validation or insert failure cancels the close. An
    ''' existing patient is saved only when HayCambios is set.
    ''' </summary>
    Private Sub FrmPaciente_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.PacienteBorrado Then
            Exit Sub
        End If
        If pPeriodoPruebasFinalizado Then
            Exit Sub
        End If

        If pPaciente.CP = 0 Then
            Timer400.Enabled = False

            ' Answering No closes the form without inserting anything.
            If MsgBox("¿Salvar nuevo paciente en la base de datos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                If VerificarDatos() Then
                    If Not InsertarPaciente() Then
                        e.Cancel = True
                    End If
                Else
                    e.Cancel = True
                End If
            End If

        ElseIf Me.HayCambios Then
            ' When closing with Escape, the user is asked first. Answering No reloads the stored
            ' values and cancels the close, so the form stays open showing the original data
            ' instead of closing.
            If SaleConEscape Then
                If MsgBox("Ha habido cambios." & vbCrLf & "¿Desea guardar los cambios?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    If Not SalvarCambios(False) Then
                        e.Cancel = True
                    End If
                Else
                    Me.HayCambios = False
                    Me.CargarDatos()
                    e.Cancel = True
                End If
            Else
                ' Closing any other way saves without asking. A failed save keeps the form open
                ' and shows an error.
                If Not SalvarCambios(False) Then
                    e.Cancel = True
                    MsgBox("Hay errores al salvar", MsgBoxStyle.Critical)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' F1, F2 and F5 press the matching toolbar buttons. Each Escape press first hides one open
    ''' panel (the payments panel before the photos panel); only when both are hidden does it mark
    ''' SaleConEscape and close the form.
    ''' </summary>
    Private Sub FrmPaciente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                BtnLista.PerformClick()
            Case Keys.F2
                BtnHoy.PerformClick()
            Case Keys.Escape

                If PanCobrado.Visible Then
                    PanCobrado.Visible = False
                    Exit Sub
                End If
                If PanFotos.Visible Then
                    PanFotos.Visible = False
                    Exit Sub
                End If

                SaleConEscape = True
                Me.Close()
            Case Keys.F5
                BtnDeshacer.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' Fills two grids for the patient's account, pPaciente.ID_cuenta. Invoices go through a
    ''' DataAdapter into a DataTable bound to DGV. Payments are read row by row into DGV2 and summed
    ''' in code.
    ''' </summary>
    Private Sub DatosDeFacturacion(cp As String)
        Static GeneraTextoFactura_Cancel As Boolean = False

        If GeneraTextoFactura_Cancel Then
            Exit Sub
        End If

        ' Facturas (DGV) y cobros (DGV2) de la cuenta contable del paciente en BrinoLix, con sus totales.
        Dim Cuenta As Common.DbParameter
        Dim Cmd As Common.DbCommand = pConexionBrinoLix.CreateCommand
        ' Only documents of type 'F' that are not cancelled are listed, ordered by date.
        Cmd.CommandText = "SELECT fecha, NumDoc, Importe FROM documentos WHERE id_cuenta=? AND TipoD='F' AND Anulado=0 ORDER BY fecha"
        Cuenta = Cmd.CreateParameter
        Cuenta.Value = pPaciente.ID_cuenta
        Cmd.Parameters.Add(Cuenta)
        Dim Da As Common.DbDataAdapter = pFabricaBrinoLix.CreateDataAdapter
        Da.SelectCommand = Cmd
        Dim Dt As New DataTable
        Da.Fill(Dt)
        DGV.DataSource = Dt
        ' Compute returns DBNull when the table has no rows, so the total falls back to 0.
        ' Example: amounts 100.5 and 20 show "120.50", using the current culture's separators.
        Dim Total As Object = Dt.Compute("SUM(Importe)", "")
        LabTotal.Text = Format(If(IsDBNull(Total), 0, Total), "#,##0.00")

        Cmd = pConexionBrinoLix.CreateCommand
        Cmd.CommandText = "SELECT MOVIMIENTOS.Fecha, MOVIMIENTOS.Importe FROM MOVIMIENTOS INNER JOIN DOCUMENTOS ON MOVIMIENTOS.Id_documento = DOCUMENTOS.ID_Documento WHERE DOCUMENTOS.id_cuenta=? ORDER BY MOVIMIENTOS.Fecha"
        Cuenta = Cmd.CreateParameter
        Cuenta.Value = pPaciente.ID_cuenta
        Cmd.Parameters.Add(Cuenta)
        Dim Cobrado As Double = 0
        ' DGV2 rows are added by hand rather than bound, so they are cleared first; otherwise
        ' repeated calls would stack duplicate rows.
        DGV2.Rows.Clear()
        Using Dr As Common.DbDataReader = Cmd.ExecuteReader
            Do While Dr.Read
                DGV2.Rows.Add(Format(Dr("Fecha"), "dd/MM/yyyy"), Dr("Importe"))
                Cobrado += Dr("Importe")
            Loop
        End Using
        LabTotal2.Text = Format(Cobrado, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Shows the message in LabMsg near the given field and pulls it left when it would overflow.
    ''' Example: X 500, label width 300, client width 700 gives 502 + 300 = 802 &gt; 700, so Left
    ''' becomes 400.
    ''' </summary>
    Private Sub MsgBoxConLabel(ByVal texto As String, ByVal X As Integer, ByVal Y As Integer)
        ' Saca el msgbox en una zona libre de la pantalla en vez de en el centro
        LabMsg.Text = texto
        LabMsg.TextAlign = ContentAlignment.MiddleCenter
        LabMsg.Top = Y + 1
        LabMsg.Left = X + 2
        If LabMsg.Left + LabMsg.Width > Me.ClientRectangle.Width Then
            LabMsg.Left = Me.ClientRectangle.Width - LabMsg.Width
        End If
        LabMsg.Visible = True
        LabMsg.BringToFront()
        ' DoEvents lets the label paint before Sleep blocks the UI thread for 1.6 seconds; the
        ' form does not respond during that time.
        Application.DoEvents()

        System.Threading.Thread.Sleep(1600)
        LabMsg.Visible = False
    End Sub

    ''' <summary>
    ''' Positions the form and its panels, adapts the toolbar to the selected doctor's settings, and
    ''' either hides record-only controls for a new patient or loads the stored data.
    ''' </summary>
    Private Sub FrmPaciente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.AppStarting

        PanCobrado.Location = New System.Drawing.Point(101, 29)
        Dim Conexion As New OleDbConnection(pCadenaConexion)

        Me.Left = 0
        ' "/" yields a Double that is rounded into Top. Example: client height 700 and form height
        ' 500 give 100, which centres the form vertically.
        Me.Top = (MDI.ClientRectangle.Height - Me.Height) / 2
        PanCobrado.Top = 0
        PanCobrado.Left = 200

        Me.LoadDeviceList()
        ' The preview box is sized to 2.5 times the capture box. For example, 120 x 90 becomes 300
        ' x 225.
        PicPaciente.Width = picCapture.Width * 2.5
        PicPaciente.Height = picCapture.Height * 2.5

        ' Doctors set to registration data only get no antecedents box; notes then stretch down to
        ' 32 px above the form's bottom edge, below the toolbar.
        If pMedicos.Seleccionado_SoloFiliacion Then
            TexAntecedentes.Visible = False
            LabAntecedentes.Visible = False
            TexNotas.Height = (Me.Height - ToolStrip1.Height - TexNotas.Top - 32)
            TexNotas.BringToFront()
        End If

        ' The button is shown, relabelled, only when the doctor's first table is "visitasg"; the
        ' comparison ignores case.
        Dim primeta As String = pMedicos.Seleccionado_PrimeraTabla.ToLower
        If primeta.ToLower = "visitasg" Then
            BtnVisitas.Text = "Odontología"
        Else
            BtnVisitas.Visible = False
        End If
        BtnVisitas.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText

        ' A patient without a CP has no stored record yet, so actions that need one are hidden
        ' until the insert.
        If pPaciente.CP = 0 Then
            BtnNuevo.Visible = False
            BtnRecetas.Visible = False
            BtnOdontograma.Visible = False
            BtnBorrarPaciente.Visible = False
            TexBuscarPaciente.Visible = False
            LabBuscarOtroPaciente.Visible = False
            LabID_cuenta.Visible = False
            Panel1.Visible = False

        Else

            ' A load failure is only recorded in ErrorAlCargarPaciente; the form still opens.
            If Not CargarDatos() Then
                ErrorAlCargarPaciente = True
            End If
        End If

        ' The photos panel sits 4 px to the left of BtnFotos, at the same height, and starts
        ' hidden.
        PanFotos.Top = BtnFotos.Top
        PanFotos.Left = BtnFotos.Left - PanFotos.Width - 4
        PanFotos.Visible = False

    End Sub

    ''' <summary>
    ''' Reads the row whose cp equals pPaciente.CP on a connection opened and closed here, copies
    ''' the columns into the boxes, and refreshes the alerts. It returns True only when a row exists
    ''' and every field was read.
    ''' </summary>
    Private Function CargarDatos() As Boolean
        Dim texto As String
        texto = "SELECT * FROM paciente WHERE cp=" & pPaciente.CP

        Dim Conexion As New OleDbConnection(pCadenaConexion)
        Dim myCommand As New OleDbCommand
        myCommand.Connection = Conexion
        myCommand.CommandText = texto
        Dim dr As OleDbDataReader

        Conexion.Open()
        Try
            dr = myCommand.ExecuteReader
        Catch ex As Exception
            Conexion.Close()
            SalvarError(ex, "FrmPaciente CargarDatos")
            Return False
        End Try

        ' Only the first row is read, because cp identifies a single patient.
        If dr.HasRows Then
            dr.Read()
            Try
                ' Prefixing with "" turns DBNull into an empty string instead of raising a
                ' conversion error.
                TexHC.Text = "" & dr("hc")
                TexNIF.Text = "" & dr("nif")
                TexNombre.Text = "" & dr("nombre")
                TexCP.Text = "" & dr("cp")
                Texdireccion.Text = "" & dr("direccion")
                TexCpostal.Text = "" & dr("cPostal")
                TexLocalidad.Text = "" & dr("localidad")
                TexProvincia.Text = "" & dr("provincia")
                TexProfesion.Text = "" & dr("profesion")
                TexCorreoE.Text = "" & dr("correoe")
                TexTelefono.Text = "" & dr("telefono")
                TexMovil.Text = "" & dr("movil")
                TexNotas.Text = "" & dr("notas")
                TexAntecedentes.Text = "" & dr("antecedentes")
                TexAseguradora.Text = "" & dr("aseguradora")

                If IsDBNull(dr("fechaN")) Then
                    TexFechaN.Text = ""
                Else
                    ' The stored date is converted to text with the current culture's date format.
                    TexFechaN.Text = dr("fechaN")
                End If
                TexDto.Text = "" & dr("dto")
                LabID_cuenta.Text = "" & dr("ID_cuenta")

                ' Empty alert fields leave extra spaces that Trim removes only at the ends.
                ' Example: "A", "", "B", "" gives "A  B", and four empty fields give "".
                Dim alertasStr As String = "" & dr("alerta1") & " " & dr("alerta2") & " " & dr("alerta3") & " " & dr("alerta4")
                alertasStr = alertasStr.Trim

                MostrarAlertas(alertasStr)

                ' Reset after filling the boxes so the loaded values count as unchanged.
                HayCambios = False

                dr.Close()
                Conexion.Close()
                Return True
            Catch ex As Exception
                dr.Close()
                Conexion.Close()
                SalvarError(ex, "Error CargarDatos frmpaciente")
                MsgBox("Error CargarDatos: " & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try

        Else
            Conexion.Close()
            MsgBox("El paciente no existe o ha sido borrado.", MsgBoxStyle.Critical)
            Return False
        End If

    End Function

    Private Sub CargarFoto()
        Dim rutaimagenes As String = pConfiguracion.VerticalClave("RUTA IMAGENES PACIENTES", Application.StartupPath & "\odontograma\FotosFiliacion\")

        ' The photo file is named after the patient's CP. Dir returns "" when that file is
        ' missing, leaving the current image unchanged.
        If Dir(rutaimagenes & pPaciente.CP & ".png") <> "" Then
            Dim rutatemporal As String = System.IO.Path.GetTempPath
            Dim archivoTMP As String = "odonges_tmp_" & Now.Ticks & "_" & pPaciente.CP & ".png"

            FileSystem.FileCopy(rutaimagenes & pPaciente.CP & ".png", rutatemporal & archivoTMP)
            ' The temporary copy is read into memory and then deleted, so neither it nor the
            ' stored photo stays locked; the ticks in the name give each load a different file.
            Using img As Image = Image.FromFile(rutatemporal & archivoTMP)
                Me.picCapture.Image = New Bitmap(img)
            End Using
            System.IO.File.Delete(rutatemporal & archivoTMP)
        End If
    End Sub

    ''' <summary>
    ''' Any non-empty text turns the parent's alert timer on and shows the text in yellow; empty
    ''' text turns the timer off and shows a grey placeholder. Either way the label's right edge
    ''' ends 32 px left of BtnSalvarDatos. Example: button at 900 and label width 120 give Left 748.
    ''' </summary>
    Private Sub MostrarAlertas(ByVal alertasStr As String)
        ' muestra las alertas en la parte derecha del menú de herramientas
        ' alertasStr debe tener las alertas limpias, sin valores que no sean alertas
        If alertasStr = "" Then
            MDI.ActivarTemporizadorAlertas(False)
            LabAlertas.Text = "[SIN ALERTAS]"
            LabAlertas.Left = BtnSalvarDatos.Left - 32 - LabAlertas.Width
            LabAlertas.ForeColor = Color.Gray
        Else
            MDI.ActivarTemporizadorAlertas(True)
            LabAlertas.Text = alertasStr
            LabAlertas.Left = BtnSalvarDatos.Left - 32 - LabAlertas.Width
            LabAlertas.ForeColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Inserts the form's values as a new patient row, reads back the generated CP, and links the
    ''' patient to an accounting account. It returns True even when account creation returns 0.
    ''' </summary>
    Private Function InsertarPaciente() As Boolean
        If pPeriodoPruebasFinalizado Then
            MsgBox("El periodo de pruebas ha finalizado. No se permite insertar nuevos pacientes", MsgBoxStyle.Information)
            Return False
        End If

        Dim myCommand As OleDbCommand
        Dim textSQL As String

        ' ID_cuenta and dto are pasted as literals; the other 15 columns map to the 15 ? markers.
        ' OleDb binds them by position, so the AddWithValue calls below must keep this column
        ' order.
        textSQL = "INSERT INTO paciente (ID_cuenta,dto,hc,nif,nombre,direccion,cpostal,localidad,provincia,profesion,correoe,telefono,movil,aseguradora,fechaN,antecedentes,notas)"
        textSQL &= " VALUES ("
        textSQL = textSQL & " " & LabID_cuenta.Text & ","
        textSQL = textSQL & " " & TexDto.Text & ","
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "?,"
        textSQL = textSQL & "? "
        textSQL &= ")"

        myCommand = New OleDbCommand(textSQL, pConexion)
        myCommand.Parameters.AddWithValue("@hc", TexHC.Text)
        myCommand.Parameters.AddWithValue("@nif", TexNIF.Text)
        myCommand.Parameters.AddWithValue("@nombre", TexNombre.Text)
        myCommand.Parameters.AddWithValue("@direccion", Texdireccion.Text)
        myCommand.Parameters.AddWithValue("@cpostal", TexCpostal.Text)
        myCommand.Parameters.AddWithValue("@localidad", TexLocalidad.Text)
        myCommand.Parameters.AddWithValue("@provincia", TexProvincia.Text)
        myCommand.Parameters.AddWithValue("@profesion", TexProfesion.Text)
        myCommand.Parameters.AddWithValue("@correoe", TexCorreoE.Text)
        myCommand.Parameters.AddWithValue("@telefono", TexTelefono.Text)
        myCommand.Parameters.AddWithValue("@movil", TexMovil.Text)
        myCommand.Parameters.AddWithValue("@aseguradora", TexAseguradora.Text)
        myCommand.Parameters.AddWithValue("@fechaN", TexFechaN.Text)
        myCommand.Parameters.AddWithValue("@antecedentes", TexAntecedentes.Text)
        myCommand.Parameters.AddWithValue("@notas", TexNotas.Text)
        myCommand.ExecuteNonQuery()
        ' @@IDENTITY reports the last autonumber generated on this connection, so it must run on
        ' the same pConexion as the INSERT.
        myCommand = New OleDbCommand("SELECT @@IDENTITY", pConexion)
        pPaciente.CP = myCommand.ExecuteScalar
        TexCP.Text = pPaciente.CP

        ' A new patient has no alerts yet.
        MostrarAlertas("")

        pPaciente.ID_cuenta = InsertarCuentaContableBrinoLix()
        LabID_cuenta.Text = pPaciente.ID_cuenta

        Return True
    End Function

    ''' <summary>
    ''' Returns 0 without touching either database when the accounting connection is closed. It
    ''' reuses an account that matches both the name and the NIF, or inserts one, then stores its ID
    ''' in the patient row.
    ''' </summary>
    Public Function InsertarCuentaContableBrinoLix() As Long
        If pConexionBrinoLix.State = ConnectionState.Closed Then
            MsgBox("No tiene conexión al programa BrinoLix. No se puede crear el cliente", MsgBoxStyle.Critical)
            Return 0
        End If

        Dim myCommand As OleDbCommand
        Dim myCommand2 As DbCommand
        myCommand2 = pFabricaBrinoLix.CreateCommand
        myCommand2.Connection = pConexionBrinoLix

        Dim textSQL As String
        Dim resultado As Long
        textSQL = "SELECT id_cuenta FROM cuentas WHERE nombre1=? AND nif=?"
        myCommand2.CommandText = textSQL
        myCommand2.Parameters.Clear()
        AgregarParametro(myCommand2, "@nombre1", TexNombre.Text)
        AgregarParametro(myCommand2, "@nif", TexNIF.Text)
        ' When no account matches, ExecuteScalar returns Nothing, which converts to 0 and sends
        ' control to the insert branch.
        resultado = myCommand2.ExecuteScalar()
        If resultado = 0 Then
            ' tipo is fixed to 'C', movil is an empty literal and cp is pasted in. The seven ?
            ' markers follow the column list with movil skipped, which is the order of the
            ' AgregarParametro calls.
            textSQL = "INSERT INTO cuentas (tipo,nombre1,telefono,movil,nif,direccion,localidad,cpostal,provincia,cp) VALUES("
            textSQL = textSQL & "'C', "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "'', "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "?, "
            textSQL = textSQL & "?, "
            textSQL = textSQL & " " & pPaciente.CP & ") "
            myCommand2.CommandText = textSQL
            myCommand2.Parameters.Clear()
            AgregarParametro(myCommand2, "@nombre1", TexNombre.Text)
            AgregarParametro(myCommand2, "@telefono", TexTelefono.Text)
            AgregarParametro(myCommand2, "@nif", TexNIF.Text)
            AgregarParametro(myCommand2, "@direccion", Texdireccion.Text)
            AgregarParametro(myCommand2, "@localidad", TexLocalidad.Text)
            AgregarParametro(myCommand2, "@cpostal", TexCpostal.Text)
            AgregarParametro(myCommand2, "@provincia", TexProvincia.Text)
            myCommand2.ExecuteNonQuery()

            ' Polls every 200 ms until the new account row can be read back with a non-zero ID;
            ' each empty read is logged and after 25 attempts the function returns 0.
            Dim intentos As Integer = 0
            Do
                Thread.Sleep(200)
                textSQL = "SELECT TOP 1 ID_Cuenta FROM cuentas WHERE nombre1=? AND nif =?  ORDER BY ID_Cuenta DESC"
                myCommand2.CommandText = textSQL
                myCommand2.Parameters.Clear()
                AgregarParametro(myCommand2, "@nombre1", TexNombre.Text)
                AgregarParametro(myCommand2, "@nif", TexNIF.Text)
                pPaciente.ID_cuenta = myCommand2.ExecuteScalar
                If pPaciente.ID_cuenta <> 0 Then
                    Exit Do
                End If
                SalvarError("Repitiendo...:")
                intentos += 1
                If intentos >= 25 Then
                    Return 0
                End If
            Loop
        Else
            pPaciente.ID_cuenta = resultado
        End If

        ' Links the patient row to the account on pConexion. This is reached only when an ID was
        ' found, because a failed poll has already returned 0.
        textSQL = "UPDATE paciente SET id_cuenta=" & pPaciente.ID_cuenta & " WHERE cp=" & pPaciente.CP
        myCommand = New OleDbCommand(textSQL, pConexion)
        myCommand.ExecuteNonQuery()
        LabID_cuenta.Text = pPaciente.ID_cuenta
        Return pPaciente.ID_cuenta

    End Function

    ''' <summary>
    ''' Builds parameters through DbCommand so that they work with whatever provider
    ''' pFabricaBrinoLix creates.
    ''' </summary>
    Private Sub AgregarParametro(ByVal comando As DbCommand, ByVal nombre As String, ByVal valor As Object)
        ' Providers that bind ? markers by position ignore the name, so callers clear the
        ' collection and add parameters in SQL order.
        Dim parametro As DbParameter = comando.CreateParameter()
        parametro.ParameterName = nombre
        parametro.Value = valor
        comando.Parameters.Add(parametro)
    End Sub

    ''' <summary>
    ''' Validates first, then writes the changes in two UPDATE statements on a fresh connection. The
    ''' two are separate commands, so when the second fails the first has already been written. Any
    ''' failure resets the cursor and returns False.
    ''' </summary>
    Private Function SalvarCambios(ByVal mensaje As Boolean) As Boolean
        If Not VerificarDatos() Then
            Return False
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim texto As String
        ' Discount and account ID are pasted in, and an empty account label becomes Null. Example:
        ' "" gives "ID_cuenta=Null", and "57" gives "ID_cuenta=57". The 13 ? markers match the
        ' AddWithValue calls by position.
        texto = "UPDATE paciente SET hc=?,nif=?,nombre=?,direccion=?,cpostal=?,localidad=?,provincia=?,profesion=?,correoe=?,telefono=?,movil=?,aseguradora=?, fechaN=?, Dto=" & TexDto.Text & ", ID_cuenta=" & If(LabID_cuenta.Text = "", "Null", LabID_cuenta.Text)
        texto &= "  WHERE CP = " & pPaciente.CP & ";"
        Dim Conexion As New OleDbConnection(pCadenaConexion)
        Dim myCommand As New OleDbCommand
        myCommand.Connection = Conexion
        myCommand.CommandText = texto
        myCommand.Parameters.AddWithValue("@hc", TexHC.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@nif", TexNIF.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@nombre", TexNombre.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@direccion", Texdireccion.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@cpostal", TexCpostal.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@localidad", TexLocalidad.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@provincia", TexProvincia.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@profesion", TexProfesion.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@correoe", TexCorreoE.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@telefono", TexTelefono.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@movil", TexMovil.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@aseguradora", TexAseguradora.Text.Replace("'", ""))
        ' The birth date is passed as entered, without removing apostrophes, since VerificarDatos
        ' has already checked it.
        myCommand.Parameters.AddWithValue("@fechaN", TexFechaN.Text)
        Conexion.Open()
        Try
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            SalvarError(ex, "Salvar cambios FrmPaciente 1")
            Me.Cursor = Cursors.Default
            Conexion.Close()
            Return False
        End Try

        ' Notes and antecedents are written by a second statement that reuses the same open
        ' connection.
        texto = "UPDATE paciente SET notas=?,antecedentes=?  WHERE CP = " & pPaciente.CP & ";"
        myCommand = New OleDbCommand(texto, Conexion)
        myCommand.Parameters.AddWithValue("@notas", TexNotas.Text.Replace("'", ""))
        myCommand.Parameters.AddWithValue("@antecedentes", TexAntecedentes.Text.Replace("'", ""))
        Try
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SalvarError(ex, "Salvar cambios FrmPaciente:" & pPaciente.CP)
            Conexion.Close()
            Return False
        End Try

        Conexion.Close()

        ' Cleared only after both updates succeed, so a failed save leaves HayCambios set and
        ' FormClosing tries again on the next close.
        HayCambios = False
        Me.Cursor = Cursors.Default

        Return True
    End Function

End Class
