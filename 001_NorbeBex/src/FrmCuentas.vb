' Shows a single account, either a client or a supplier, in a form that creates, edits, saves and
' browses rows of the cuentas table through the shared pFabrica/pCadenaConexion provider, and lets
' the user attach documents to it. Form state drives the flow: BtnNuevo disabled marks insert
' mode, HayCambios marks unsaved edits, and Id_cuenta names the row that CargarDatos reads and
' SalvarDatos updates. On Shown the form loads a row or enters insert mode. Closing, Cancel and
' Aceptar all decide between saving, reloading and closing from those flags. The
' associated-documents panel works through the ClaseCuenta object that CargarDatos builds for the
' loaded row.
Imports System.Data.Common

Public Class FrmCuentas

    ''' <summary>
    ''' Row to show or update; 0 means no row. A caller may set it before the form is shown, and a
    ''' successful insert replaces it with the new identity.
    ''' </summary>
    Public Id_cuenta As Long = 0
    ''' <summary>
    ''' Account kind read from the row's tipo column or preset by the caller; "C" selects the client
    ''' texts and colour, and any other value selects the supplier ones.
    ''' </summary>
    Public tipo As String
    ''' <summary>
    ''' Dirty flag raised by every edit handler and cleared after a load, a clear or a successful
    ''' save; it decides whether closing, Cancel or Aceptar must save or reload.
    ''' </summary>
    Dim HayCambios As Boolean
    ''' <summary>
    ''' Helper for the associated documents of the loaded row; it is built only when CargarDatos
    ''' finds the row and is set to Nothing when the lookup fails.
    ''' </summary>
    Dim EstaCuenta As ClaseCuenta

    Private Sub FrmCuentas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The form is hidden while the save prompt runs and shown again only when the save fails
        ' and the close is cancelled.
        Me.Visible = False

        If HayCambios Then
            Select Case MsgBox("¿Salvar cambios?", vbQuestion + vbYesNo)
                Case vbYes
                    ' SalvarDatos returns 0 on any validation or database failure, so the close is
                    ' cancelled and the user keeps the unsaved data.
                    If SalvarDatos() = 0 Then
                        e.Cancel = True
                        Me.Visible = True
                    End If
                Case vbNo
                    'No hay nada que hacer
            End Select
        End If

        ' Shown treats a positive Tag as the id to open, so Tag is reset on every close attempt,
        ' even a cancelled one.
        Me.Tag = 0

    End Sub

    Private Sub FrmClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BorrarCajasTexto()
        ' Los pacientes de OdonGes se muestran donde MDI muestra el botón Pacientes.
        BtnPacientesAsociados.Visible = pConfiguracion.VerticalClave("OCULTAR MENU EXPLOTACION PACIENTES", "1") <> "1"

        LabMsg.Width = Me.Width
        LabMsg.Top = 0
        LabMsg.Left = 0

        ' Places the message label between BtnNuevo and BtnCancelar. For example, with BtnNuevo at
        ' Left 10, both buttons 80 wide, and BtnCancelar at Left 500, the label gets Left 94 and
        ' Width 402, ending 4 pixels before BtnCancelar.
        LabMsg.Width = BtnCancelar.Left - BtnNuevo.Left - BtnCancelar.Width - 8
        LabMsg.Height = BtnNuevo.Height
        LabMsg.Location = New Point(BtnNuevo.Left + BtnNuevo.Width + 4, BtnNuevo.Top)
        LabMsg.BringToFront()

        ' The item order sets the TipoPVP value: the selected index (0 for PVP up to 3 for PVP3)
        ' is what gets stored and read back.
        CmbTipoPVP.Items.Add("PVP")
        CmbTipoPVP.Items.Add("PVP1")
        CmbTipoPVP.Items.Add("PVP2")
        CmbTipoPVP.Items.Add("PVP3")

        ' Centres the documents panel horizontally; a form 800 wide with a panel 500 wide gives
        ' Left 150.
        PanAsociados.Left = CInt((Me.Width - PanAsociados.Width) / 2)
        PanAsociados.Top = 87

        Me.Location = New Point(0, 0)

    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click

        ' A disabled BtnNuevo is the insert-mode flag that SalvarDatos, BtnCancelar and BtnAceptar
        ' all test; BtnAceptar enables it again after a successful save.
        BtnNuevo.Enabled = False
        Id_cuenta = 0
        PanLinks.Visible = False

        ' Clearing the boxes fires their TextChanged handlers, and BorrarCajasTexto then resets
        ' HayCambios, so a blank new form does not count as edited.
        BorrarCajasTexto()

        If tipo = "C" Then
            LabMsg.Text = "Introducir los datos del nuevo CLIENTE y pulsar Aceptar"
        Else
            LabMsg.Text = "Introducir los datos del nuevo PROVEEDOR y pulsar Aceptar"
        End If
        LabMsg.BackColor = Color.DarkRed
        LabMsg.Visible = True


    End Sub

    ''' <summary>
    ''' Empties every editable field and marks the account active. HayCambios is cleared last
    ''' because each cleared box has already set it through its TextChanged handler.
    ''' </summary>
    Private Sub BorrarCajasTexto()
        TexId_cuenta.Text = ""

        TexNombre1.Text = ""
        TexNombre2.Text = ""
        TexNombre3.Text = ""
        TexNombre4.Text = ""


        TexTelefono.Text = ""
        TexMovil.Text = ""
        TexFax.Text = ""

        TexNIF.Text = ""
        Texdireccion.Text = ""
        TexLocalidad.Text = ""
        TexCP.Text = ""
        TexProvincia.Text = ""

        TexEmail.Text = ""
        TexWww.Text = ""

        TexUsuario.Text = ""
        TexClave.Text = ""

        TexFormaPago.Text = ""
        TexCC.Text = ""

        TexObservaciones.Text = ""
        TexTextoDinA4.Text = ""

        LabFecha.Text = ""
        CheActivo.Checked = True
        HayCambios = False
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click


        ' While the documents panel is open, Cancel only closes the panel and leaves the account
        ' form as it is.
        If PanAsociados.Visible = True Then
            Me.BtnCancelarAsociar.PerformClick()
        Else

            ' In insert mode, Cancel drops the new record and closes the form.
            If BtnNuevo.Enabled = False Then
                Me.Close()
            Else
                ' With edits to an existing row, Cancel reloads that row from the database and
                ' discards the edits; otherwise it closes the form.
                If HayCambios And Id_cuenta > 0 Then
                    Me.CargarDatos(CStr(Id_cuenta))
                    Me.LabMsg.Visible = False
                Else
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from one cuentas row and returns Id_cuenta, or 0 when no row matches. The
    ''' query uses the Id_cuenta field, and sIdCuenta is only passed to ClaseCuenta, so every caller
    ''' sets Id_cuenta first.
    ''' </summary>
    Private Function CargarDatos(ByVal sIdCuenta As String) As Long


        Dim Cnn As DbConnection = pFabrica.CreateConnection
        Cnn.ConnectionString = pCadenaConexion
        Dim Cmd As DbCommand = pFabrica.CreateCommand

        Cmd.Connection = Cnn
        Cmd.CommandText = "SELECT * FROM cuentas WHERE id_cuenta=" & Id_cuenta

        Cnn.Open()

        Dim rs As DbDataReader = Cmd.ExecuteReader
        If rs.HasRows Then
            rs.Read()

            TexId_cuenta.Text = rs("id_cuenta")
            ' Prefixing with "" makes VB's & operator turn a DBNull column into an empty string
            ' instead of throwing.
            TexNombre1.Text = "" & rs("Nombre1")
            TexNombre2.Text = "" & rs("Nombre2")
            TexNombre3.Text = "" & rs("Nombre3")
            TexNombre4.Text = "" & rs("Nombre4")


            TexTelefono.Text = "" & rs("telefono")
            TexMovil.Text = "" & rs("movil")
            TexFax.Text = "" & rs("fax")

            TexNIF.Text = "" & rs("nif")
            Texdireccion.Text = "" & rs("direccion")
            TexLocalidad.Text = "" & rs("localidad")
            TexCP.Text = "" & rs("cPostal")
            TexProvincia.Text = "" & rs("provincia")


            TexEmail.Text = "" & rs("email")
            TexWww.Text = "" & rs("www")


            TexUsuario.Text = "" & rs("usuario")
            TexClave.Text = "" & rs("clave")

            TexFormaPago.Text = "" & rs("formapago")
            TexCC.Text = "" & rs("cc")

            TexObservaciones.Text = "" & rs("observaciones")
            TexTextoDinA4.Text = "" & rs("TextoDinA4")

            LabFecha.Text = "" & rs("fecha")
            CheActivo.Checked = rs("activo")

            ' The LabBaja label is shown only for inactive accounts.
            If CheActivo.Checked Then
                LabBaja.Visible = False
            Else
                LabBaja.Visible = True
            End If

            ' A null TipoPVP falls back to the first price list; any other value is used directly
            ' as the combo index, so stored values must stay between 0 and 3.
            If IsDBNull(rs("TipoPVP")) Then
                CmbTipoPVP.SelectedIndex = 0
            Else
                CmbTipoPVP.SelectedIndex = rs("TipoPVP")
            End If

            ' tipo comes from the row, so Shown applies the client or supplier appearance only
            ' after this load.
            tipo = rs("tipo")

            rs.Close()

            Cnn.Close()

            EstaCuenta = New ClaseCuenta(sIdCuenta)

            ' Reset after all fields are filled, because each assignment above fired a change
            ' handler that set HayCambios.
            HayCambios = False

            ' The links panel appears only when a real row id is loaded.
            If Id_cuenta = 0 Then
                PanLinks.Visible = False
            Else
                PanLinks.Visible = True
            End If

            Return Id_cuenta
        Else
            rs.Close()

            Cnn.Close()

            ' With no row found, the documents panel has no account to work on, and
            ' LabAsociados_Click only beeps.
            EstaCuenta = Nothing

            HayCambios = False

            If tipo = "C" Then
                LabMsg.Text = "No se ha encontrado cliente cuyo código sea " & Id_cuenta
            Else
                LabMsg.Text = "No se ha encontrado proveedor cuyo código sea " & Id_cuenta
            End If
            LabMsg.BackColor = Color.DarkRed
            ' Id_cuenta keeps the missing id, so the browse buttons continue stepping from it.
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Validates the form, then either inserts a new row (insert mode) or updates the row
    ''' Id_cuenta, using positional parameters for the text fields.
    ''' </summary>
    Private Function SalvarDatos() As Long
        'RETORNA (0) SI NO PUDO INSERTAR
        'Retorna el ID de la cuenta si la insertó o la actualizó.
        If Trim(TexNombre1.Text) = "" Then
            MsgBox("Hay que especificar al menos la primera línea del nombre", MsgBoxStyle.Critical, "Datos erróneos")
            TexNombre1.Focus()

            Return 0
        End If

        ' A blank NIF needs an explicit Yes; answering No or Cancel aborts the save and returns
        ' focus to the NIF box.
        If TexNIF.Text = "" Then
            If MsgBox("No has facilitado el C.I.F. ¿Continuar sin facilitar el C.I.F.?", vbQuestion + vbYesNoCancel) <> MsgBoxResult.Yes Then
                TexNIF.Focus()
                Return 0
            End If
        End If

        ' Validar_Email returns "OK" or the message text to show; an empty email skips the check.
        If TexEmail.Text.Trim <> "" Then
            Dim mmmm As String
            mmmm = Validar_Email(TexEmail.Text)
            If mmmm <> "OK" Then

                MsgBox(mmmm, MsgBoxStyle.Critical, "Error")
                Return 0
            End If
        End If


        ' Sets the default result, so any path below that does not assign a new value returns 0.
        SalvarDatos = 0

        ' Apostrophes in every text field are replaced by an acute accent before saving, and the
        ' boxes themselves are changed, so the user sees the stored text.
        TexNombre1.Text = TexNombre1.Text.Replace("'", "´")
        TexNombre2.Text = TexNombre2.Text.Replace("'", "´")
        TexNombre3.Text = TexNombre3.Text.Replace("'", "´")
        TexNombre4.Text = TexNombre4.Text.Replace("'", "´")


        TexTelefono.Text = TexTelefono.Text.Replace("'", "´")
        TexMovil.Text = TexMovil.Text.Replace("'", "´")
        TexFax.Text = TexFax.Text.Replace("'", "´")

        TexNIF.Text = TexNIF.Text.Replace("'", "´")
        Texdireccion.Text = Texdireccion.Text.Replace("'", "´")
        TexLocalidad.Text = TexLocalidad.Text.Replace("'", "´")
        TexCP.Text = TexCP.Text.Replace("'", "´")
        TexProvincia.Text = TexProvincia.Text.Replace("'", "´")


        TexEmail.Text = TexEmail.Text.Replace("'", "´")
        TexWww.Text = TexWww.Text.Replace("'", "´")


        TexUsuario.Text = TexUsuario.Text.Replace("'", "´")
        TexClave.Text = TexClave.Text.Replace("'", "´")

        TexFormaPago.Text = TexFormaPago.Text.Replace("'", "´")
        TexCC.Text = TexCC.Text.Replace("'", "´")

        TexObservaciones.Text = TexObservaciones.Text.Replace("'", "´")
        TexTextoDinA4.Text = TexTextoDinA4.Text.Replace("'", "´")

        Dim iTPVP As Integer

        ' A combo with no selection is forced to index 0, so the TipoPVP value written into the
        ' SQL below is always 0 to 3; this also fires the combo's change handler.
        iTPVP = CmbTipoPVP.SelectedIndex
        If iTPVP < 0 Then CmbTipoPVP.SelectedIndex = 0

        Dim Cnn As DbConnection = pFabrica.CreateConnection
        Cnn.ConnectionString = pCadenaConexion
        Dim Cmd As DbCommand = pFabrica.CreateCommand

        Cmd.Connection = Cnn

        Dim sSql As String = ""
        ' Insert mode; only here are duplicates checked, first by NIF and then by name plus NIF.
        If Not BtnNuevo.Enabled Then

            ' Rejects a new account whose non-blank NIF already appears on any row, of any tipo.
            If TexNIF.Text <> "" Then
                sSql = "SELECT count (ID_cuenta) FROM cuentas WHERE  nif=?"
                Cmd.CommandText = sSql
                Cmd.Parameters.Clear()
                AgregarParametro(Cmd, TexNIF.Text)
                Cnn.Open()
                Dim numero As Long = Cmd.ExecuteScalar
                Cnn.Close()
                If numero > 0 Then
                    MsgBox("Ya existe una cuenta a  con NIF " & TexNIF.Text, MsgBoxStyle.Critical)
                    Return 0
                End If
            End If

            ' This second check also covers blank NIFs: a new "Pérez" with an empty NIF is
            ' rejected when a "Pérez" with an empty NIF already exists.
            sSql = "SELECT count (ID_cuenta) FROM cuentas WHERE nombre1=? AND nif=?"
            Cmd.CommandText = sSql
            Cmd.Parameters.Clear()
            AgregarParametro(Cmd, TexNombre1.Text)
            AgregarParametro(Cmd, TexNIF.Text)
            Cnn.Open()
            Dim lnumeromod As Long = Cmd.ExecuteScalar
            Cnn.Close()

            If lnumeromod > 0 Then
                If TexNIF.Text = "" Then
                    MsgBox("Ya existe una cuenta a nombre de  " & TexNombre1.Text & " con NIF  en blanco.", MsgBoxStyle.Critical)
                Else
                    MsgBox("Ya existe una cuenta a nombre de  " & TexNombre1.Text & " con NIF " & TexNIF.Text, MsgBoxStyle.Critical)
                End If
                Return 0
            End If

            ' The ? placeholders are bound by position, so each AgregarParametro call must follow
            ' the same order as the column list; TipoPVP, fecha and activo are written into the
            ' text and have no parameter.
            sSql = "INSERT INTO cuentas ("
            sSql = sSql & "tipo,TipoPVP, nombre1,nombre2,nombre3,nombre4,telefono,movil,fax,nif,direccion,localidad,cPostal,provincia,email,www,usuario,clave,formapago,cc,observaciones,TextoDinA4,fecha,activo"
            sSql = sSql & ") VALUES ("
            Cmd.Parameters.Clear()
            sSql = sSql & "?,"
            AgregarParametro(Cmd, tipo)
            sSql = sSql & " " & CmbTipoPVP.SelectedIndex & " ,"
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexNombre1.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexNombre2.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexNombre3.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexNombre4.Text)

            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexTelefono.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexMovil.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexFax.Text)

            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexNIF.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, Texdireccion.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexLocalidad.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexCP.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexProvincia.Text)

            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexEmail.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexWww.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexUsuario.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexClave.Text)

            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexFormaPago.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexCC.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexObservaciones.Text)
            sSql = sSql & "?,"
            AgregarParametro(Cmd, TexTextoDinA4.Text)
            ' The date text returned by fechaUSA is wrapped in # delimiters as a date literal.
            sSql = sSql & "#" & fechaUSA(Now) & "#,"
            ' Converts the checkbox state into the number stored in activo.
            sSql = sSql & " " & Math.Abs(Val(CheActivo.Checked)) & ")"


            Cmd.CommandText = sSql
            Cnn.Open()
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Cnn.Close()
                Return 0
            End Try

            Cmd.Parameters.Clear()
            ' @@IDENTITY is read on the same still-open connection as the INSERT, which is what
            ' ties it to the row just added, so Cnn must not be closed in between.
            Cmd.CommandText = "SELECT @@IDENTITY AS ultimo"

            Dim rs As DbDataReader = Cmd.ExecuteReader

            If rs.HasRows Then
                rs.Read()
                Me.Id_cuenta = rs("ultimo")
                SalvarDatos = Id_cuenta
                PanLinks.Visible = True

                HayCambios = False

            Else
                ' When no identity row comes back, the insert is reported as failed, and the form
                ' stays in insert mode.
                SalvarDatos = 0
            End If

            Cnn.Close()

        Else

            ' Updates every editable column of the row Id_cuenta, with the same positional binding
            ' rule as the insert; tipo is never changed here.
            sSql = "UPDATE cuentas SET "
            Cmd.Parameters.Clear()
            sSql = sSql & "TipoPVP= " & CmbTipoPVP.SelectedIndex & ","
            sSql = sSql & "Nombre1=?,"
            AgregarParametro(Cmd, TexNombre1.Text)
            sSql = sSql & "Nombre2=?,"
            AgregarParametro(Cmd, TexNombre2.Text)
            sSql = sSql & "Nombre3=?,"
            AgregarParametro(Cmd, TexNombre3.Text)
            sSql = sSql & "Nombre4=?,"
            AgregarParametro(Cmd, TexNombre4.Text)
            sSql = sSql & "telefono=?,"
            AgregarParametro(Cmd, TexTelefono.Text)
            sSql = sSql & "movil=?,"
            AgregarParametro(Cmd, TexMovil.Text)
            sSql = sSql & "fax=?,"
            AgregarParametro(Cmd, TexFax.Text)
            sSql = sSql & "nif=?,"
            AgregarParametro(Cmd, TexNIF.Text)
            sSql = sSql & "direccion=?,"
            AgregarParametro(Cmd, Texdireccion.Text)
            sSql = sSql & "localidad=?,"
            AgregarParametro(Cmd, TexLocalidad.Text)
            sSql = sSql & "cPostal=?,"
            AgregarParametro(Cmd, TexCP.Text)
            sSql = sSql & "Provincia=?,"
            AgregarParametro(Cmd, TexProvincia.Text)
            sSql = sSql & "email=?,"
            AgregarParametro(Cmd, TexEmail.Text)
            sSql = sSql & "www=?,"
            AgregarParametro(Cmd, TexWww.Text)
            sSql = sSql & "usuario=?,"
            AgregarParametro(Cmd, TexUsuario.Text)
            sSql = sSql & "clave=?,"
            AgregarParametro(Cmd, TexClave.Text)

            sSql = sSql & "formapago=?,"
            AgregarParametro(Cmd, TexFormaPago.Text)
            sSql = sSql & "cc=?,"
            AgregarParametro(Cmd, TexCC.Text)
            sSql = sSql & "observaciones=?,"
            AgregarParametro(Cmd, TexObservaciones.Text)
            sSql = sSql & "TextoDinA4=?,"
            AgregarParametro(Cmd, TexTextoDinA4.Text)

            sSql = sSql & "fecha=#" & fechaUSA(Now) & "#,"
            sSql = sSql & "activo=" & Math.Abs(Val(CheActivo.Checked)) & " "

            sSql = sSql & " WHERE Id_cuenta=" & Id_cuenta
            Cmd.CommandText = sSql
            Try
                Cnn.Open()
                Cmd.ExecuteNonQuery()
                Cnn.Close()
                HayCambios = False
                ' Shows the same save time that the UPDATE wrote into fecha.
                LabFecha.Text = Now.ToShortDateString

                PanLinks.Visible = True

                SalvarDatos = Id_cuenta
            Catch ex As Exception
                MsgBox(ex.Message)
                Cnn.Close()
                SalvarDatos = 0
            End Try

        End If

        ' On every path that reaches here, pending-change state is cleared only if the save
        ' worked.
        If SalvarDatos <> 0 Then HayCambios = False

    End Function

    ''' <summary>
    ''' Appends an unnamed parameter; only its position among the ? markers decides which
    ''' placeholder it fills.
    ''' </summary>
    Private Shared Sub AgregarParametro(ByVal Cmd As DbCommand, ByVal valor As Object)
        Dim p As DbParameter = Cmd.CreateParameter()
        p.Value = valor
        Cmd.Parameters.Add(p)
    End Sub

    Private Sub LabAsociados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabAsociados.Click

        ' No documents can be managed until CargarDatos has found the row.
        If IsNothing(EstaCuenta) Then

            Beep()
            Exit Sub
        End If

        ' Lists the descriptions of the associated documents. The description is the key that the
        ' delete and view buttons later use, and delete is disabled when the list is empty.
        Dim losAsociados As DataTable = EstaCuenta.DocumentosAociados

        LisAsociados.Items.Clear()

        If losAsociados.Rows.Count = 0 Then
            BtnBorrarAsociado.Enabled = False
        Else
            BtnBorrarAsociado.Enabled = True
            For i As Integer = 0 To losAsociados.Rows.Count - 1
                LisAsociados.Items.Add(losAsociados.Rows(i)("descripcion"))
            Next

        End If

        ' Paste is offered only when the clipboard holds text, which BtnPegarDoc copies in as the
        ' document path.
        If System.Windows.Forms.Clipboard.ContainsText Then
            BtnPegarDoc.Enabled = True
        Else
            BtnPegarDoc.Enabled = False
        End If

        Me.TexRuta.Text = ""
        Me.TexDescripcion.Text = ""
        Me.BtnAsociar.Enabled = False

        Me.PanAsociados.Visible = True

        TexRuta.Focus()

    End Sub

    ''' <summary>
    ''' Picks what to show: an Id_cuenta preset by the caller, otherwise a positive Tag used as the
    ''' id, otherwise a blank form in insert mode.
    ''' </summary>
    Private Sub FrmCuentas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If Id_cuenta = 0 Then
            If Me.Tag > 0 Then
                Id_cuenta = Me.Tag
                CargarDatos(CStr(Id_cuenta))
            Else
                BtnNuevo.PerformClick()
            End If
        Else
            CargarDatos(CStr(Id_cuenta))
        End If


        ' Applied after loading, because CargarDatos may replace tipo with the value stored in the
        ' row.
        If tipo = "C" Then
            Me.BackColor = pCOLOR_CLIENTE
            Me.LabCodigoDesc.Text = "Código de cliente"
            Me.Text = "Clientes"
        Else
            Me.BackColor = pCOLOR_PROVEEDOR
            Me.LabCodigoDesc.Text = "Código de proveedor"
            Me.Text = "Proveedores"
        End If

        MVcursor(Me, Windows.Forms.Cursors.Default)

    End Sub

    ''' <summary>
    ''' Steps to the next id, without checking whether the current edits are saved; gaps in the ids
    ''' show the not-found message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Id_cuenta = Id_cuenta + 1
        BorrarCajasTexto()
        CargarDatos(CStr(Id_cuenta))
    End Sub

    ''' <summary>
    ''' Steps to the previous id; the same rules apply as for the next-id button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Id_cuenta = Id_cuenta - 1

        BorrarCajasTexto()

        CargarDatos(CStr(Id_cuenta))

    End Sub

    ''' <summary>
    ''' Handles both boxes, so Asociar is enabled only while both the path and the description
    ''' contain non-blank text.
    ''' </summary>
    Private Sub TexDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexRuta.TextChanged, TexDescripcion.TextChanged

        If TexDescripcion.Text.Trim() <> "" And TexRuta.Text.Trim() <> "" Then
            BtnAsociar.Enabled = True
        Else
            BtnAsociar.Enabled = False
        End If

    End Sub

    Private Sub LisAsociados_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisAsociados.DoubleClick

        BtnVerDor.PerformClick()

    End Sub

    ''' <summary>
    ''' With no row loaded and the form not in insert mode, Aceptar just closes the form.
    ''' </summary>
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        If BtnNuevo.Enabled And Id_cuenta = 0 Then
            HayCambios = False
            Me.BtnCancelar.PerformClick()
        Else
            ' A successful save enables BtnNuevo again, so the next save of the same row runs as
            ' an UPDATE rather than a second INSERT.
            If HayCambios Then
                If SalvarDatos() <> 0 Then
                    BtnNuevo.Enabled = True
                    LabMsg.Text = "¡Datos salvados correctamente!"
                    LabMsg.BackColor = Color.Green
                    LabMsg.Visible = True
                End If

            ElseIf Id_cuenta > 0 Then
                ' With no pending changes on a loaded row, Cancel closes the form.
                Me.BtnCancelar.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared handler that marks the form dirty on any data edit; TexWww and CmbTipoPVP have their
    ''' own handlers that do the same.
    ''' </summary>
    Private Sub TexBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TexNombre1.TextChanged, TexNombre2.TextChanged, TexNombre3.TextChanged, TexNombre4.TextChanged, TexNIF.TextChanged, Texdireccion.TextChanged, TexLocalidad.TextChanged, TexCP.TextChanged, TexProvincia.TextChanged, TexTelefono.TextChanged, TexFax.TextChanged, TexMovil.TextChanged, TexEmail.TextChanged, CheActivo.CheckedChanged, TexUsuario.TextChanged, TexClave.TextChanged, TexFormaPago.TextChanged, TexCC.TextChanged, TexObservaciones.TextChanged, TexTextoDinA4.TextChanged
        HayCambios = True
    End Sub
    Private Sub BtnAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociar.Click

        If Me.TexRuta.Text.Trim = "" Then
            Beep()
            MsgBox("Debe poner un documento a asociar.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' On success the panel is rebuilt through LabAsociados_Click, which reloads the list and
        ' clears the input boxes.
        If Not EstaCuenta.AsociarDocumento(Me.TexRuta.Text, Me.TexDescripcion.Text) Then
            MsgBox("no se ha podido asociar el documento", MsgBoxStyle.Critical)

        Else
            LabAsociados_Click(sender, e)

        End If
    End Sub
    ''' <summary>
    ''' Removes the association named by the selected description, after the user confirms it.
    ''' </summary>
    Private Sub BtnBorrarAsociado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarAsociado.Click

        If Me.LisAsociados.SelectedIndex < 0 Then
            MsgBox("Selccione un documento de la lista antes de pulsar este botón.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim EstaDescripcion As String = Me.LisAsociados.Items(Me.LisAsociados.SelectedIndex).ToString

        If MsgBox("¿ Borrar la asociación: " & EstaDescripcion & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then

            If Not EstaCuenta.EliminarAsociacionDocumentoByDescripcion(EstaDescripcion) Then
                MsgBox("no se ha podido eliminar la asocición del documento", MsgBoxStyle.Critical)

                Exit Sub
            Else

                ' On success the item is removed from the list directly instead of reloading it.
                Me.LisAsociados.Items.RemoveAt(Me.LisAsociados.SelectedIndex)
            End If
        End If
    End Sub
    Private Sub BtnCancelarAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarAsociar.Click
        Me.PanAsociados.Visible = False
    End Sub

    Private Sub BtnPegarDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPegarDoc.Click

        Try
            Me.TexRuta.Text = System.Windows.Forms.Clipboard.GetText
            Me.TexRuta.SelectionStart = Me.TexRuta.Text.Length
            Me.TexDescripcion.Focus()
        Catch error_cliente As Exception
            MsgBox(error_cliente.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user browse for a file to associate, starting in the configured documents folder
    ''' or, if none is set, in the application folder.
    ''' </summary>
    Private Sub BtnLocalizarAsociado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocalizarAsociado.Click

        ' The working directory is saved here and restored at the end, so browsing in the dialog
        ' does not change it for the rest of the program.
        Dim DIRECTORIOactual As String = My.Computer.FileSystem.CurrentDirectory

        Me.OpenFileDialog1.Filter = "Todos los documentos|*.*"
        Dim Ruta As String = pConfiguracion.VerticalClave("RUTA DOCUMENTOS ASOCIADOS", "")

        If Ruta <> "" Then
            OpenFileDialog1.InitialDirectory = Ruta
        Else
            OpenFileDialog1.InitialDirectory = Application.StartupPath
        End If
        ' FileName is cleared so that a cancelled dialog leaves it empty and TexRuta keeps its
        ' value.
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()

        If Me.OpenFileDialog1.FileName <> "" Then
            Me.TexRuta.Text = Me.OpenFileDialog1.FileName
            Me.TexRuta.SelectionStart = Me.TexRuta.Text.Length
            Me.TexDescripcion.Focus()
        End If

        My.Computer.FileSystem.CurrentDirectory = DIRECTORIOactual

    End Sub

    Private Sub BtnVerDor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerDor.Click

        Try
            ' Looks up the stored path for the selected description and opens it with its
            ' associated program; an empty result means no document was found, and any error is
            ' shown as a message.
            Dim ruta As String = EstaCuenta(Me.LisAsociados.Text)

            If ruta <> "" Then
                Process.Start(ruta)
            Else
                MsgBox("No existe el documento en la ruta para " & Me.LisAsociados.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try


    End Sub

    Private Sub BtnPaginaWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPaginaWeb.Click

        Try
            Dim ruta As String = TexWww.Text
            ' Opens whatever is typed in the web box through the shell; errors are shown as a
            ' message.
            Process.Start(ruta)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    Private Sub TexWww_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexWww.TextChanged

        HayCambios = True
        ' The web button is enabled only for text longer than 5 characters, so "a.com" (5) leaves
        ' it disabled.
        If TexWww.Text.Length > 5 Then
            BtnPaginaWeb.Enabled = True
        Else
            BtnPaginaWeb.Enabled = False
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also fires when CargarDatos or SalvarDatos set the index in code; CargarDatos resets the
    ''' flag afterwards.
    ''' </summary>
    Private Sub CmbTipoPVP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTipoPVP.SelectedIndexChanged

        HayCambios = True

    End Sub

    Private Sub BtnPacientesAsociados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPacientesAsociados.Click
        Dim f As New FrmPacientesAsociados
        ' Passes the current Id_cuenta, which is 0 for an account that has not been saved yet.
        f.Id_cuenta = Id_cuenta
        f.ShowDialog()
    End Sub
End Class
