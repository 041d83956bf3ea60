' Edits one patient record from the paciente table and launches the related windows for that
' patient (treatments, photos, history, receipts, billing). The CP field drives everything: 0
' means a new patient, so saving inserts a row, and any other value loads that row on Load and
' makes saving an update. HayCambios is set by the text and date change events and cleared after a
' load or a save. FormClosing reads it to decide whether to save. CajaTextoConFoco remembers the
' last focused text box, so the F1 and F2 toolbar actions know where to append text.
Imports System.Data.OleDb

Public Class FrmPaciente

    ''' <summary>
    ''' Patient key. It is 0 while the form holds a new patient, and SalvarCambios replaces it with
    ''' the new key after the first insert.
    ''' </summary>
    Public CP As Long = 0
    Public Nombre As String = ""
    Public Telefono As String = ""
    Public Movil As String = ""
    Public Aseguradora As String = ""
    ''' <summary>
    ''' Set by the shared GotFocus handler, so it stays Nothing until one of the boxes listed there
    ''' has received focus. BtnLista and BtnHoy read it without checking.
    ''' </summary>
    Dim CajaTextoConFoco As TextBox
    ''' <summary>
    ''' Set only by the Escape key path, so that FormClosing asks before saving instead of saving
    ''' silently.
    ''' </summary>
    Dim SaleConEscape As Boolean = False
    ''' <summary>
    ''' Dirty flag. Filling the controls from code also raises their change events, so CargarDatos
    ''' has to clear it after loading.
    ''' </summary>
    Dim HayCambios As Boolean = False
    Dim ErrorAlCargarPaciente As Boolean = False

    '*************************************************************************************
    ' Si se cambia la fecha calcula la edad del paciente
    '*************************************************************************************
    Private Sub DTPfechaN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPfechaN.ValueChanged
        ' The age box is recalculated on every date change, including the one CargarDatos causes
        ' when it loads the record.
        TexEdad.Text = BasMyConsulta.calculaEdad(DTPfechaN.Value)
        HayCambios = True
    End Sub

    ''' <summary>
    ''' The close path depends on how the form is being closed. After Escape, the user is asked
    ''' first, and answering No skips the save and lets the form close. Any other close (title bar,
    ''' Me.Close from code) saves without asking. If SalvarCambios refuses because the name or NIF
    ''' is empty, the close is cancelled and the form stays open with focus on the missing field.
    ''' </summary>
    Private Sub FrmPaciente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If HayCambios = True Then
            If SaleConEscape = True Then ' Pregunta si quiere salvar los cambios
                Dim m As String = My.Resources.Idioma.SalvarCambios
                If MsgBox(m, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' SalvarCambios returns False only when validation fails. A database error inside it
            ' is not caught here.
            If SalvarCambios(False) = False Then
                e.Cancel = True 'Cancelar el cierre del formulario
            End If
        End If

    End Sub

    Private Sub FrmPaciente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            ' F1 and F2 are routed to the toolbar buttons so the keyboard and the mouse share one
            ' code path.
            Case Keys.F1 ' Presenta las opciones predefinidas
                BtnLista.PerformClick()

            Case Keys.F2 'Ofrece la fecha de hoy
                BtnHoy.PerformClick()

            ' Escape closes things from the innermost outward: first the billing panel, then the
            ' photo panel, and the window itself only when neither panel is open.
            Case Keys.Escape 'Sale de la ventana de paciente
                If PanCobrado.Visible = True Then
                    PanCobrado.Visible = False
                ElseIf PanFotos.Visible Then
                    PanFotos.Visible = False
                Else
                    SaleConEscape = True
                    Me.Close()
                End If

            Case Keys.F5 'Deshacer todos los cambios
                BtnDeshacer.PerformClick()

        End Select
    End Sub

#Region "Toolstrip Superior"

    ''' <summary>
    ''' The SQL uses the form's CP field, not the codigoPaciente argument. The static flag is kept
    ''' per form instance, so the grid is filled the first time only. Later calls return at once and
    ''' leave the rows and total as they were first loaded.
    ''' </summary>
    Private Sub DatosDeFacturacion(ByVal codigoPaciente As String)
        'carga los datos de facturación del paciente
        'SQL   Ordenar por fecha de mas reciente a más antiguo 
        ' ****  MISMO FORMULARIO DE CONSULTA****
        Static FacturacionCargada As Boolean = False

        If FacturacionCargada = True Then Exit Sub

        ' ********************** DECLARACION DE VARIABLES
        Dim sql As String
        Dim da As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dr As OleDbDataReader
        Dim fila As Integer
        Dim suma As Single
        ' Rows come newest first, because the grid is meant to show recent charges at the top.
        sql = "SELECT * FROM medidas WHERE cp=" & CP & " ORDER BY fecha DESC"

        ' ********************** CARGAR RECORDSET
        cnn = New OleDbConnection(pCadenaConexion)
        da = New OleDbCommand
        da.Connection = cnn
        da.CommandText = sql
        cnn.Open()


        ' If the query fails, the error is logged, the connection closed, and the grid left
        ' untouched. The flag stays False, so the next click tries again.
        Try     'Ejecutamos la consulta (cargamos el datareader
            dr = da.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "FrmPaciente CargarDatosEconomicos")
            cnn.Close()
            Exit Sub
        End Try
        ' ********************** CARGAR DATAGRID
        DGV2.Rows.Clear()

        suma = 0
        fila = 0

        ' fila tracks the index of the row just added, since Rows.Add() here is called without
        ' values. Each amount goes into the grid as currency and is also added to suma. Example:
        ' medida values of 20.5 and 30 give two rows and a total of 50.5, shown as currency with
        ' two decimals.
        While dr.Read = True
            DGV2.Rows.Add()
            DGV2.Rows(fila).Cells("fecha").Value = Format(dr("fecha"), "dd/MM/yyyy")

            DGV2.Rows(fila).Cells("importe").Value = Format(dr("medida"), "C2")
            suma = suma + dr("medida")

            fila = fila + 1
        End While
        dr.Close()
        cnn.Close()

        'TOTALES
        LabTotal2.Text = Format(suma, "C2")
        ' The flag is set only after a complete, successful read.
        FacturacionCargada = True
    End Sub

#End Region

    '****************************************************
    '*       Al cargar el formulario
    '****************************************************
    Private Sub FrmPaciente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AppStarting stays in place until the Shown event resets it.
        Me.Cursor = Cursors.AppStarting

        Me.Text = My.Resources.Idioma.Paciente
        LabCodigo.Text = My.Resources.Idioma.Codigo
        LabHC.Text = My.Resources.Idioma.NHC
        LabDNI.Text = My.Resources.Idioma.DNI
        LabNombre.Text = My.Resources.Idioma.ApellidosYnombre
        LabFechaN.Text = My.Resources.Idioma.Fnacimiento
        LabEdad.Text = My.Resources.Idioma.Edad
        LabDireccion.Text = My.Resources.Idioma.Direccion
        LabLocalidad.Text = My.Resources.Idioma.Localidad
        LabCpostal.Text = My.Resources.Idioma.cPostal
        LabProvincia.Text = My.Resources.Idioma.Provincia
        LabTelefonos.Text = My.Resources.Idioma.Telefonos
        LabMovilSMS.Text = My.Resources.Idioma.MovilSMS
        LabCorrreoE.Text = My.Resources.Idioma.CorreoElectronico
        LabProfesion.Text = My.Resources.Idioma.Profesion
        LabAseguradora.Text = My.Resources.Idioma.Aseguradora
        LabNotas.Text = My.Resources.Idioma.Notas

        LabImportesFacturados.Text = My.Resources.Idioma.ImportesFacturados
        LabTotalFacturado.Text = My.Resources.Idioma.TotalFacturado
        ' The later Top and Left assignments override this, so the panel finally sits at (200, 0).
        PanCobrado.Location = New Point(101, 29)


        Dim cnn As OleDbConnection = New OleDbConnection(pCadenaConexion)


        '*********************************************************************************
        ' POSICIONA LA VENTANA EN LA ESQUINA SUPERIOR IZQUIERDA
        '*********************************************************************************
        Me.Left = 0
        Me.Top = 0

        PanCobrado.Top = 0
        PanCobrado.Left = 200

        '*********************************************************************************
        ' Comprueba si hay medico o secretaria seleccionado
        '*********************************************************************************
        Dim medico As String
        ' PrimeraTabla is lowered here, so the second ToLower on the next line does not change the
        ' result. Only the value "visitasg" keeps the Visitas button visible.
        medico = pMedicos.UsuarioSeleccionado.PrimeraTabla.ToLower

        If medico.ToLower = "visitasg" Then
            BtnVisitas.Text = "Visitas"
        Else
            BtnVisitas.Visible = False
        End If
        BtnVisitas.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText

        'Posiciona el panel flotante 
        PanFotos.Top = BtnFotos.Top
        ' The photo panel opens just to the left of its button with a 4 pixel gap. Example: with
        ' BtnFotos.Left = 500 and a panel 300 wide, Left = 500 − 300 − 4 = 196.
        PanFotos.Left = BtnFotos.Left - PanFotos.Width - 4
        PanFotos.Visible = False

        ' A new patient starts with focus on the NIF box. An existing one is loaded, and the MDI
        ' parent is told which patient is on screen, using the key that CargarDatos stores in
        ' TexNombre.Tag.
        If CP = 0 Then
            TexNIF.Focus()
            Me.Text = "Añadiendo nuevo paciente"
        Else
            Call CargarDatos()
            MDI.PacienteEnPantalla(TexNombre.Tag, "")
        End If

        '******************** Si el usuario es solo filiación actva o desactiva las fotos y antecedentes
        If pMedicos.UsuarioSeleccionado.SoloFiliacion Then
            BtnAntecedentes.Enabled = False 'Los antecedentes de paciente
            BtnFotos.Enabled = False            'Fotos del paciente
        Else
            BtnAntecedentes.Enabled = True 'Los antecedentes de paciente
            BtnFotos.Enabled = True            'Fotos del paciente
        End If
    End Sub


    ''' <summary>
    ''' Fills every control from the paciente row that matches CP. It returns True on success, and
    ''' returns False after showing a message when the row is missing or a field cannot be read.
    ''' Concatenating with "" turns database nulls into empty text. The reader and the connection
    ''' are closed on every path.
    ''' </summary>
    Private Function CargarDatos() As Boolean
        Dim cmdM As OleDbCommand
        Dim myCon As OleDbConnection
        Dim dr_Paciente As OleDbDataReader
        Dim sql As String
        '******************************************************************************************
        'EXTRAER EL REGISTRO DEL PACIENTE PARA MODIFICAR 
        '******************************************************************************************
        sql = "SELECT * FROM paciente WHERE cp=" & CP
        myCon = New OleDbConnection(pCadenaConexion)
        cmdM = New OleDbCommand

        cmdM.Connection = myCon
        cmdM.CommandText = sql
        myCon.Open()
        dr_Paciente = cmdM.ExecuteReader
        '-----------------------------------------------------------------------------------------
        If dr_Paciente.HasRows Then
            dr_Paciente.Read()
            Try
                '---------------------------------------------
                TexCP.Text = "" & dr_Paciente("cp")
                TexHC.Text = "" & dr_Paciente("HC")
                TexNIF.Text = "" & dr_Paciente("nif")
                TexNombre.Text = "" & dr_Paciente("nombre")
                ' The key is also kept in the name box's Tag, because other windows (treatments,
                ' MDI) take it from there.
                TexNombre.Tag = "" & dr_Paciente("cp")

                '---------------------------------------------
                Texdireccion.Text = "" & dr_Paciente("direccion")
                TexCpostal.Text = "" & dr_Paciente("cPostal")
                TexLocalidad.Text = "" & dr_Paciente("localidad")
                TexProvincia.Text = "" & dr_Paciente("provincia")
                TexProfesion.Text = "" & dr_Paciente("profesion")
                TexCorreoE.Text = "" & dr_Paciente("correoe")
                TexTelefono.Text = "" & dr_Paciente("telefono")
                TexMovil.Text = "" & dr_Paciente("movil")
                TexNotas.Text = "" & dr_Paciente("notas")
                TexAseguradora.Text = "" & dr_Paciente("aseguradora")

                ' A missing or invalid birth date falls back to 01/01/1900, the same value
                ' BorrarCajasTexto uses for an empty form.
                If IsDate(dr_Paciente("fechaN")) Then
                    DTPfechaN.Value = dr_Paciente("fechaN")
                Else
                    DTPfechaN.Value = "01/01/1900"
                End If
                ' Must come after all the assignments above, because each of them raised a change
                ' event that set the flag.
                HayCambios = False
                dr_Paciente.Close()
                myCon.Close()
                Return True
            Catch ex As Exception
                ' Podemos recoger el error aquí y dar un Mensaje
                dr_Paciente.Close()
                myCon.Close()
                SalvarError(ex, "Error CargarDatos frmpaciente")
                MsgBox("Error CargarDatos: " & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        Else
            myCon.Close()
            MsgBox(My.Resources.Idioma.ElPacienteNoExisteOhaSidoBorrado, MsgBoxStyle.Critical)
            Return False

        End If
    End Function

    ''' <summary>
    ''' Requires a name and then a NIF; the first empty one gets the message and the focus. It then
    ''' writes all 14 fields, as an INSERT when CP is 0 and otherwise an UPDATE on CP. Apostrophes
    ''' are stripped from every text value. The mensaje argument is not read. The cursor changes to
    ''' WaitCursor only after validation, so the early returns leave it as it was.
    ''' </summary>
    Private Function SalvarCambios(ByVal mensaje As Boolean) As Boolean

        If TexNombre.Text.Trim = "" Then
            MsgBox(My.Resources.Idioma.FaltaApellidosYnombre, MsgBoxStyle.Critical)
            TexNombre.Focus()
            Return False
        End If

        If TexNIF.Text.Trim = "" Then
            MsgBox(My.Resources.Idioma.FaltaDNIpaciente, MsgBoxStyle.Critical)
            TexNIF.Focus()
            Return False
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim sql As String = ""
        ' *********************************************************************************************************
        ' PARA NUEVO PACIENTE INSERT
        ' *********************************************************************************************************
        If CP = 0 Then
            sql = "INSERT INTO paciente(HC,nif,nombre,direccion,cpostal,localidad,provincia,profesion,correoe,telefono,movil,aseguradora,notas,fechaN) VALUES ("
            sql = sql & Val(TexHC.Text) & ","
            sql = sql & "'" & TexNIF.Text.Replace("'", "") & "',"
            '----------------------------------------------------------------------------------------------------------------------
            sql = sql & "'" & TexNombre.Text.Replace("'", "") & "',"
            sql = sql & "'" & Texdireccion.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexCpostal.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexLocalidad.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexProvincia.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexProfesion.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexCorreoE.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexTelefono.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexMovil.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexAseguradora.Text.Replace("'", "") & "',"
            sql = sql & "'" & TexNotas.Text.Replace("'", "") & "',"
            '----------------------------------------------------------------------------------------------------------------------
            sql = sql & "'" & DTPfechaN.Text & "' "
            '----------------------------------------------------------------------------------------------------------------------
            sql = sql & ")"
        Else
            '*********************************************************************************************************
            ' PARA REGISTROS EXISTENTES SE HACE UPDATE
            '*********************************************************************************************************
            sql = "UPDATE paciente SET " _
                & "HC=" & Val(TexHC.Text) & "," _
                & "nif='" & TexNIF.Text.Replace("'", "") & "'," _
                & "nombre='" & TexNombre.Text.Replace("'", "") & "'," _
                & "direccion='" & Texdireccion.Text.Replace("'", "") & "'," _
                & "cpostal='" & TexCpostal.Text.Replace("'", "") & "'," _
                & "localidad='" & TexLocalidad.Text.Replace("'", "") & "'," _
                & "provincia='" & TexProvincia.Text.Replace("'", "") & "'," _
                & "profesion='" & TexProfesion.Text.Replace("'", "") & "'," _
                & "correoe='" & TexCorreoE.Text.Replace("'", "") & "'," _
                & "telefono='" & TexTelefono.Text.Replace("'", "") & "'," _
                & "movil='" & TexMovil.Text.Replace("'", "") & "'," _
                & "aseguradora='" & TexAseguradora.Text.Replace("'", "") & "', " _
                & "notas='" & TexNotas.Text.Replace("'", "") & "', " _
                & "fechaN='" & DTPfechaN.Text & "'  " _
                & "WHERE CP = " & CP & ";"
        End If

        ' The order of campos must match the order of valores. OleDb binds "?" placeholders by
        ' position, not by name, so swapping two entries would store each value in the other's
        ' column.
        Dim campos As String = "HC,nif,nombre,direccion,cpostal,localidad,provincia,profesion,correoe,telefono,movil,aseguradora,notas,fechaN"
        ' Val(TexHC.Text) yields a number, which is stored in this String array as text.
        ' Non-numeric input gives 0.
        Dim valores As String() = {Val(TexHC.Text), TexNIF.Text.Replace("'", ""),
                                   TexNombre.Text.Replace("'", ""), Texdireccion.Text.Replace("'", ""),
                                   TexCpostal.Text.Replace("'", ""), TexLocalidad.Text.Replace("'", ""),
                                   TexProvincia.Text.Replace("'", ""), TexProfesion.Text.Replace("'", ""),
                                   TexCorreoE.Text.Replace("'", ""), TexTelefono.Text.Replace("'", ""),
                                   TexMovil.Text.Replace("'", ""), TexAseguradora.Text.Replace("'", ""),
                                   TexNotas.Text.Replace("'", ""), DTPfechaN.Text}
        Dim sqlComando As String
        If CP = 0 Then
            sqlComando = "INSERT INTO paciente(" & campos & ") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Else
            ' Builds "HC=?,nif=?,…,fechaN=?". Join puts "=?," between names and the last
            ' "=?" closes the list, so "a,b" becomes "a=?,b=?".
            sqlComando = "UPDATE paciente SET " & String.Join("=?,", campos.Split(","c)) & "=? WHERE CP = " & CP & ";"
        End If

        ' Runs on the shared pConexion rather than a connection opened here.
        Dim cmdM As OleDbCommand = New OleDbCommand(sqlComando, pConexion)
        For Each valor As String In valores
            cmdM.Parameters.AddWithValue("?", valor)
        Next
        cmdM.ExecuteNonQuery()

        Call SalvarSQL(sql)

        ' The new key is taken as the highest cp in the table. Storing it in CP and in the Tag
        ' makes the next save an UPDATE of this row instead of a second INSERT.
        If CP = 0 Then 'Extrae el campo autonumerico de paciente_cp
            sql = "SELECT MAX (cp) AS ultimo FROM paciente"
            cmdM = New OleDbCommand(sql, pConexion)
            CP = cmdM.ExecuteScalar
            TexNombre.Tag = "" & CP
        End If

        ' Cleared only after a successful write, so FormClosing does not save again.
        HayCambios = False
        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Both branches end the same way, replacing the AppStarting cursor set in Load.
    ''' </summary>
    Private Sub FrmPaciente_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        '*******************************************************************************
        ' EN MODO AGREGAR POSICIONA EN EL DNI  --> con el cursor de flechas
        '*******************************************************************************
        If CP = 0 Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for buttons whose Click is attached to it at run
    ''' time. The button's Tag names the table. Example: Tag "X" looks for an MDI child named
    ''' "FrmX", brings it forward if it exists, and otherwise opens a new FrmTratamiento under that
    ''' name for this patient's key.
    ''' </summary>
    Private Sub Click_Tratamiento(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim botonClickado As ToolStripButton
        Dim ventanaEnPantalla As Form
        Dim ventanaNueva As FrmTratamiento

        botonClickado = CType(sender, ToolStripButton)
        For Each ventanaEnPantalla In MDI.MdiChildren
            If ventanaEnPantalla.Name = "Frm" & botonClickado.Tag Then
                ventanaEnPantalla.BringToFront()
                Exit Sub
            End If
        Next

        ventanaNueva = New FrmTratamiento
        ventanaNueva.Name = "Frm" & botonClickado.Tag
        ventanaNueva.Titulo = botonClickado.Text
        ventanaNueva.Paciente = TexNombre.Text
        ventanaNueva.MdiParent = MDI
        ventanaNueva.NombreTabla = botonClickado.Tag
        ventanaNueva.ValorCampoClave = TexNombre.Tag
        ventanaNueva.Show()
    End Sub

    ''' <summary>
    ''' Opens the predefined-options window at the screen position of the focused box. Mid(Name, 4)
    ''' drops the three-letter prefix, so "TexNotas" gives the field name "Notas". The DoEvents loop
    ''' keeps the UI responsive while blocking this handler until the window clears Presente. Any
    ''' returned text is then appended, never replacing what is already there.
    ''' </summary>
    Private Sub BtnLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLista.Click
        ' Desplega el menú de opciones predefinidas

        Dim ubicacion As Point
        Dim pantalla As Point
        ubicacion = New Point(CajaTextoConFoco.Left, CajaTextoConFoco.Top)
        pantalla = Me.PointToScreen(ubicacion)

        Dim ventanaOpc As New FrmOpciones
        ventanaOpc.Ventana = Me.Name
        ventanaOpc.Campo = Mid(CajaTextoConFoco.Name, 4)
        ventanaOpc.X = pantalla.X
        ventanaOpc.Y = pantalla.Y
        ventanaOpc.Titulo = Mid(CajaTextoConFoco.Name, 4)

        ventanaOpc.Show()
        While ventanaOpc.Presente ' Espera hasta que cierre la ventana de opciones
            Application.DoEvents()
        End While

        If ventanaOpc.ValorRetornado <> "" Then
            CajaTextoConFoco.Text = CajaTextoConFoco.Text & ventanaOpc.ValorRetornado
            ' SelectionStart past the end of the text places the caret at the end.
            CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1 ' Posiciona el cursor al final del texto
        End If
    End Sub

    ''' <summary>
    ''' Appends today's short date, then the name shown in the MDI status label, each followed by ":
    ''' ", as a dated note header in the focused box.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHoy.Click
        'Inserta el texto de la fecha actual
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1 ' Posiciona el cursor al final del texto
        CajaTextoConFoco.Text = CajaTextoConFoco.Text & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1 ' Posiciona el cursor al final del texto
    End Sub

    ''' <summary>
    ''' TexTelefono, TexMovil and TexProvincia are not in this list, so F1 and F2 never target them.
    ''' </summary>
    Private Sub TexHC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles TexLocalidad.GotFocus, TexAseguradora.GotFocus, TexProfesion.GotFocus,
                Texdireccion.GotFocus, TexCpostal.GotFocus, TexCorreoE.GotFocus,
                TexHC.GotFocus, TexNIF.GotFocus, TexNombre.GotFocus, TexNotas.GotFocus
        ' Guarda la caja de texto con foco en la variable del formulario
        CajaTextoConFoco = CType(sender, TextBox)
        CajaTextoConFoco.SelectionStart = CajaTextoConFoco.Text.Length + 1 ' Posiciona el cursor al final del texto
    End Sub

    ''' <summary>
    ''' Resets the form for a new patient. The Tag goes to 0 to match CP = 0. Each cleared box
    ''' raises TextChanged, so HayCambios ends up True.
    ''' </summary>
    Private Sub BorrarCajasTexto()
        TexCP.Text = ""
        TexHC.Text = ""
        TexNIF.Text = ""
        TexNombre.Text = ""
        TexNombre.Tag = 0
        Texdireccion.Text = ""
        TexCpostal.Text = ""
        TexLocalidad.Text = ""
        TexProvincia.Text = ""
        TexProfesion.Text = ""
        TexCorreoE.Text = ""
        TexTelefono.Text = ""
        TexMovil.Text = ""
        TexNotas.Text = ""
        DTPfechaN.Value = "01/01/1900"
    End Sub

    ''' <summary>
    ''' The button works as a toggle. A second click hides the panel without querying again.
    ''' </summary>
    Private Sub BtnDinero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDinero.Click
        'Muestra el historico de pagos
        If PanCobrado.Visible = True Then
            PanCobrado.Visible = False
            Exit Sub
        End If

        Call DatosDeFacturacion(CP)
        PanCobrado.Visible = True
        PanCobrado.BringToFront()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        PanCobrado.Visible = False
    End Sub

    Private Sub BtnNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNumero.Click
        Dim sql As String
        Dim cmdM As OleDbCommand
        Dim MyCon As OleDbConnection
        Dim dr_Paciente As OleDbDataReader

        ' The question is asked only when the box already holds a number; an empty box gets a
        ' number without any prompt.
        If IsNumeric(TexHC.Text) Or Val(TexHC.Text) > 0 Then
            If MsgBox(My.Resources.Idioma.QuiereHCautomatico, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        sql = "SELECT max(HC) as ultimo FROM paciente"
        MyCon = New OleDbConnection(pCadenaConexion)
        cmdM = New OleDbCommand

        cmdM.Connection = MyCon
        cmdM.CommandText = sql
        MyCon.Open()
        Try
            dr_Paciente = cmdM.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "BtnNumero.click")
            MyCon.Close()
            Exit Sub
        End Try

        If dr_Paciente.HasRows Then
            dr_Paciente.Read()
            Try
                ' The next history number is the current maximum plus one, for example 125 becomes
                ' 126. If that addition fails, the error is logged and the box is set to 0.
                TexHC.Text = dr_Paciente("ultimo") + 1
            Catch ex As Exception
                SalvarError(ex, "numero de Historia Clínica")
                MsgBox("Hay un problema para generar el numero de Historia Clínica", MsgBoxStyle.Critical)
                TexHC.Text = 0
            End Try
        End If
        MyCon.Close()
    End Sub

    '****************************************************************************************
    ' Marca como modificados la ficha si se cambia el valor de una caja de texto
    '****************************************************************************************
    Private Sub CajasTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles TexTelefono.TextChanged, TexNotas.TextChanged, TexAseguradora.TextChanged,
                TexProfesion.TextChanged, Texdireccion.TextChanged, TexCpostal.TextChanged, TexLocalidad.TextChanged,
                TexProvincia.TextChanged, TexCorreoE.TextChanged, TexNIF.TextChanged, TexHC.TextChanged,
                TexNombre.TextChanged, TexMovil.TextChanged

        HayCambios = True
    End Sub

    ''' <summary>
    ''' Undoing means reloading the stored row, which also clears HayCambios. On a new patient (CP =
    ''' 0) no row is found and the not-found message is shown.
    ''' </summary>
    Private Sub BtnDeshacer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDeshacer.Click
        'Deshacer todos los cambios
        MVcursor(Me, Cursors.WaitCursor)
        CargarDatos()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub LabPaciente_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabNombre.MouseClick
        MsgBox("Codigo de paciente: " & CP)
    End Sub

    Private Sub ToolStripButtonBorrarPaciente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonBorrarPaciente.Click

        ' Both confirmations use DefaultButton2, so pressing Enter answers No. The delete runs
        ' only after two Yes answers.
        If MsgBox("¿Desea borrar, definitivamente,  el paciente seleccionado: " & TexNombre.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Atención") = MsgBoxResult.No Then
            Exit Sub
        End If

        If MsgBox("¿Confirma que desea borrar el paciente seleccionado: " & TexNombre.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Atención") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim cnn As OleDbConnection = New OleDbConnection(pCadenaConexion)
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.Connection = cnn
        cnn.Open()
        cmd.CommandText = "DELETE * FROM paciente WHERE cp=" & CP
        cmd.ExecuteNonQuery()
        cnn.Close()

        Me.Cursor = Cursors.Default
        ' Clears the MDI title and its current-patient key before closing, so the parent no longer
        ' points at the deleted row.
        MDI.Text = ""
        MDI.mdiPaciente.CP = 0
        MsgBox("Atención: Paciente borrado. Pulse Aceptar para cerrar la ventana de paciente.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub BtnFotos_Click(sender As System.Object, e As System.EventArgs) Handles BtnFotos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim cmdI As OleDbCommand
        Dim dr_Imagenes As OleDbDataReader
        Dim CnnI As OleDbConnection
        Dim sql As String
        Dim Multimedia As Control

        '******************************************************************************************
        ' Busca en la tabla imágenes que ventanas de fotos hay y coloca el fondo azul a los botones
        '******************************************************************************************
        sql = "SELECT tabla FROM imagenes WHERE cp=" & CP & " GROUP BY tabla;"
        CnnI = New OleDbConnection(pCadenaConexion)
        cmdI = New OleDbCommand

        cmdI.Connection = CnnI
        cmdI.CommandText = sql
        CnnI.Open()
        dr_Imagenes = cmdI.ExecuteReader

        While dr_Imagenes.Read
            For Each Multimedia In PanFotos.Controls
                If Multimedia.Tag = dr_Imagenes("tabla") Then
                    Multimedia.BackColor = Color.LightSkyBlue
                End If
            Next
        End While
        dr_Imagenes.Close()
        CnnI.Close()

        PanFotos.Visible = True
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub Click_BotonFotos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MVcursor(Me, Cursors.WaitCursor)
        Dim botonClickado As Button

        botonClickado = CType(sender, Button)

        ' Resetting the variable and assigning the form's default instance makes this window work
        ' on the shared FrmImagenes. The button's Tag selects the image table, and its text
        ' becomes the description.
        FrmImagenesI = Nothing ' Si ya estaba cargada la descarga
        FrmImagenesI = FrmImagenes

        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = CP
        FrmImagenesI.NombrPaciente = TexNombre.Text
        FrmImagenesI.TABLA = botonClickado.Tag
        FrmImagenesI.TablaDescripcion = botonClickado.Text
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        PanFotos.Visible = False
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnCancelarFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarFotos.Click
        PanFotos.Visible = False
    End Sub

    Private Sub BtnImagenesDerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImagenesDerma.Click
        Call Click_BotonFotos(sender, e)
    End Sub

    Private Sub BtnAntecedentes_Click(sender As System.Object, e As System.EventArgs) Handles BtnAntecedentes.Click
        ' Requires a saved patient. Disposing first means the following lines work on a fresh
        ' default instance instead of one left from an earlier patient.
        If CP <= 0 Then Exit Sub
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()
    End Sub

    Private Sub BtnAseguradora_Click(sender As System.Object, e As System.EventArgs) Handles BtnAseguradora.Click
        MostarVentanaOpciones(TexAseguradora, LabAseguradora.Text, Me, False)
    End Sub

    Private Sub BtnRecetas_Click(sender As System.Object, e As System.EventArgs) Handles BtnRecetas.Click

        Dim ventana As New FrmReceta
        ventana.Nombre = TexNombre.Text

        ' FrmOpaca shows the prescription window, and the DoEvents loop blocks this handler until
        ' it clears Presente. The overlay is then closed.
        FrmOpaca.Mostrar(ventana)
        While ventana.Presente ' Espera hasta que cierre la ventana de opciones
            Application.DoEvents()
        End While

        FrmOpaca.Close()
    End Sub

    Private Sub ToolStripBtnNuevoPaciente_Click(ByVal sender As Object, e As System.EventArgs) Handles ToolStripBtnNuevoPaciente.Click
        ' Setting CP to 0 makes the next save an INSERT. The fields cleared next leave HayCambios
        ' True, so closing will try to save the new patient.
        CP = 0
        BorrarCajasTexto()
        TexNIF.Focus()
    End Sub

    Private Sub BtnAsociados_Click(sender As System.Object, e As System.EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' Dispose gives a fresh default instance, which is configured for this patient's key with
        ' table "PACIENTE" and shown modally.
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = -1
        FrmAsociados.Tabla = "PACIENTE"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnNotas_Click(sender As System.Object, e As System.EventArgs) Handles BtnNotas.Click
        MostarVentanaOpciones(TexNotas, LabNotas.Text, Me, False)
    End Sub
End Class
