Imports System.Data.OleDb
Public Class FrmVistaV
    ''' <summary>
    ''' Query that Load runs to fill DT; every column it returns becomes one title label and one
    ''' editing control, in the order the query gives them.
    ''' </summary>
    Public SqlString As String
    ''' <summary>
    ''' Table name placed in brackets in the INSERT and UPDATE statements that _Insertar and _Update
    ''' build.
    ''' </summary>
    Public NombreTabla As String
    ''' <summary>
    ''' Column named in the UPDATE's WHERE clause; after an insert, SalvarDatos also writes the new
    ''' identity value into this column of the current row.
    ''' </summary>
    Public CampoClave As String
    ''' <summary>
    ''' Appended verbatim after "=" in the UPDATE's WHERE clause, so it must already be text the
    ''' database reads as the key value; SalvarDatos replaces it with the identity of a newly
    ''' inserted row.
    ''' </summary>
    Public valorCampoClave As String
    ''' <summary>
    ''' Form whose Refrescar is called when this form closes.
    ''' </summary>
    Public FrmVistaHllamante As FrmVistaH = Nothing
    Public Titulo As String
    ''' <summary>
    ''' When False, Load hides BtnNuevo, and SalvarDatos keeps it hidden after an insert.
    ''' </summary>
    Public PermitirAñadir As Boolean = False
    ''' <summary>
    ''' Chooses between the read-only layout and the editing layout. In the read-only layout only
    ''' BtnAceptarSolo shows and every control is read-only or disabled. This flag also decides
    ''' whether FormClosing offers to save pending changes.
    ''' </summary>
    Public PermitirModificar As Boolean = False
    ''' <summary>
    ''' When True at load, the form opens directly on a blank new row through Nuevo; FormClosing
    ''' resets it to False.
    ''' </summary>
    Public NuevoRegistro As Boolean = False
    ''' <summary>
    ''' Load paints the form background with this; by default it is the form's own BackColor read
    ''' when the instance is created.
    ''' </summary>
    Public ColorFondo As Color = BackColor
    ''' <summary>
    ''' Fore color for the form and for every title label.
    ''' </summary>
    Public colorPrimerPlano As Color = Color.Black
    ''' <summary>
    ''' When True, a successful save from BtnAceptar leaves the form open for further edits.
    ''' </summary>
    Public NOcerrarFormularioBotonAceptar As Boolean = False
    ''' <summary>
    ''' Semicolon-separated column names that get no control, matched without regard to case. It is
    ''' split into mCamposOcultos only when PermitirModificar is True, so in read-only mode every
    ''' column is shown.
    ''' </summary>
    Public CamposOcultos As String = ""
    Private mCamposOcultos As String()
    ''' <summary>
    ''' Space-separated column names that are shown but not editable; blocked columns are also left
    ''' out of both INSERT and UPDATE.
    ''' </summary>
    Public CamposBloqueados As String = ""
    Private mCamposBloqueados As String()
    ''' <summary>
    ''' Optional map from column name, as the query returns it, to the title shown; a missing key
    ''' falls back to the column name itself.
    ''' </summary>
    Public TitulosColumnas As Collections.Hashtable
    ''' <summary>
    ''' Values that Nuevo writes into new rows and that _Insertar uses to decide which hidden
    ''' columns to insert. Keys must be lower-case column names, since both lookups lower-case the
    ''' name first. Load creates a one-entry table when none is given.
    ''' </summary>
    Public ValoresPredefinidos As Collections.Hashtable
    ''' <summary>
    ''' Shows the panel of first/previous/next/last buttons that move cm through DT's rows.
    ''' </summary>
    Public PanelBotonesMoveVisible As Boolean = False
    ''' <summary>
    ''' Set True only after BtnAceptar saves successfully; cancel and the read-only accept set it
    ''' False.
    ''' </summary>
    Public SeleccionOK As Boolean = False
    ''' <summary>
    ''' Row of DT at cm.Position, captured in FormClosing after any save, so the caller can read the
    ''' values shown last; Nothing when that lookup fails.
    ''' </summary>
    Public FilaDevuelta As DataRow

    Public Presente As Boolean = False
    ''' <summary>
    ''' Holds every row the query returned plus any row Nuevo adds; all bound controls and both SQL
    ''' builders read from it.
    ''' </summary>
    Dim DT As New DataTable
    Dim IndiceCampoClave As Integer = -1
    Private NoEjecutar_CheNuevo_CheckedChanged As Boolean = True

    ''' <summary>
    ''' Last control to gain or lose focus. Keeping it on LostFocus too means that after a click on
    ''' BtnLista or BtnHoy, which takes the focus, it still names the box the user just left.
    ''' </summary>
    Private ControlConFoco As Control
    ''' <summary>
    ''' Positional parameters for the '?' markers; OleDb binds by order, so they are added in the
    ''' same order the markers are written into the SQL.
    ''' </summary>
    Private ParametrosSql As New Collections.Generic.List(Of OleDbParameter)
    'Utilizos estos campos para mover a un control
    Private cm As CurrencyManager
    ''' <summary>
    ''' True from Nuevo until an insert succeeds. SalvarDatos uses it to choose INSERT over UPDATE.
    ''' While it is True, the HayCambios setter shows no "changes" notice, so the red prompt from
    ''' Nuevo stays.
    ''' </summary>
    Private Añadiendo As Boolean = False

#Region "propiedad HayCambios"
    'Propiedad HayCambios
    Dim _HayCambios As Boolean = False
    ''' <summary>
    ''' Setting True shows the orange notice only when the label's back color differs from PanTop's
    ''' and no insert is in progress. Setting False clears the label only when its back color equals
    ''' PanTop's, so a lime success or red error message set elsewhere survives the reset.
    ''' </summary>
    Public Property HayCambios() As Boolean
        Get
            Return _HayCambios
        End Get
        Set(ByVal Value As Boolean)
            _HayCambios = Value
            If _HayCambios Then
                If LabMsg.BackColor <> PanTop.BackColor Then
                    If Not Añadiendo Then
                        LabMsg.BackColor = Color.Orange
                        LabMsg.Text = "...Hay cambios..."
                    End If
                End If
            Else
                If LabMsg.BackColor = PanTop.BackColor Then
                    LabMsg.BackColor = Color.Transparent
                    LabMsg.Text = ""
                End If
            End If
        End Set
    End Property

#End Region

    Private Sub FrmVistaV_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' An exception from Refrescar, including the one raised when FrmVistaHllamante is Nothing,
        ' is swallowed so closing always completes.
        Try
            'Actualizo si hay algún Formulario de vista de detalles, H, siempre en el manejador FromClosing
            FrmVistaHllamante.Refrescar()
        Catch ex As Exception

        End Try
        MVcursor(Me, Cursors.Default)

        ' Marks the form as gone; Load set it True.
        Me.Presente = False

    End Sub

    Private Sub FrmVistaV_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = False ' Mono validates every box on closing, and an empty number box (a Null field) refused it
        ' Declining the question closes without saving. A failed save cancels the close so the
        ' user can correct the data, and FilaDevuelta is then not updated.
        If HayCambios Then
            If PermitirModificar Then
                If MsgBox("Ha habido cambios." & vbNewLine & "¿Desea guardar los cambios?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    If Not SalvarDatos() Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        Try
            ' Read after the optional save, so an inserted row already carries its new key; an
            ' out-of-range position or a missing cm lands in the Catch.
            FilaDevuelta = DT.Rows.Item(cm.Position)
        Catch ex As Exception
            FilaDevuelta = Nothing
        End Try


        NuevoRegistro = False

    End Sub

    Private Sub FrmVistaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes through FormClosing, so unsaved changes still get the save question. F5 is
        ' suppressed so it reaches no box, and runs BtnRefrescar instead.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F5
                e.SuppressKeyPress = True
                BtnRefrescar.PerformClick()
            Case Keys.PageDown
                ' Page keys move the scroll bar by LargeChange only while it stays within
                ' 0..Maximum, then shift PanDatos up 22 pixels per unit; for example, Value 5 puts
                ' the panel's top 110 pixels above PanTop's height.
                If VScrollBar1.Value + VScrollBar1.LargeChange <= VScrollBar1.Maximum Then
                    VScrollBar1.Value += VScrollBar1.LargeChange
                    PanDatos.Top = PanTop.Height - VScrollBar1.Value * 22
                End If
            Case Keys.PageUp
                If VScrollBar1.Value - VScrollBar1.LargeChange >= 0 Then
                    VScrollBar1.Value -= VScrollBar1.LargeChange
                    PanDatos.Top = PanTop.Height - VScrollBar1.Value * 22
                End If
            Case Else

        End Select

    End Sub

    Private Sub FrmVistaV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Presente sirve para controlar si está abierto el formulario al cerrar la aplicación
        Me.Presente = True
        ' PanMaxi sits at the form's top-left corner; Resize stretches it over the whole form as
        ' the enlarged-text overlay.
        PanMaxi.Left = 0
        PanMaxi.Top = 0
        TexMaxi.Left = 3
        TexMaxi.Top = 0
        ' Both accept buttons share one spot, and the layout below makes only one of them visible.
        BtnAceptarSolo.Location = BtnAceptar.Location

        Dim I As Integer
        Dim dbcon As New OleDbConnection(pCadenaConexion)
        Dim Da1 As New OleDbDataAdapter(SqlString, dbcon)

        dbcon.Open()
        DT.Clear()  'La primera vez estaría de más
        Da1.Fill(DT)
        MenuStrip1.Visible = False

        ' FillSchema on the already filled table adds column metadata such as MaxLength and
        ' AutoIncrement. The control sizes, the AutoIncrement loop and _Insertar all read that
        ' metadata.
        DT = Da1.FillSchema(DT, SchemaType.Mapped)
        dbcon.Close()
        ' A key that the database makes (AutoIncrement) counts down from -1 in new rows, until SalvarDatos
        ' reads the stored one back: counting from 0 it clashed with a loaded record 0 (CAJA CENTRAL).
        For Each Col As DataColumn In DT.Columns
            If Col.AutoIncrement Then Col.AutoIncrementSeed = -1 : Col.AutoIncrementStep = -1
        Next

        I = 0
        Dim GH As Graphics = CreateGraphics()

        Dim AnchoTitulo As Integer = 50

        ' In read-only mode BtnAceptarSolo becomes the CancelButton. The hidden and blocked lists
        ' are not split here, so mCamposOcultos and mCamposBloqueados stay Nothing.
        If PermitirModificar = False Then
            BtnAceptar.Visible = False
            BtnNuevo.Visible = False
            BtnCancelar.Visible = False
            BtnAceptarSolo.Visible = True
            BtnLista.Visible = False
            BtnHoy.Visible = False
            CancelButton = BtnAceptarSolo
        Else
            PanDatos.Enabled = True
            BtnAceptarSolo.Visible = False
            BtnAceptar.Visible = True
            BtnLista.Visible = True
            BtnHoy.Visible = True
            LabMsg.Text = "Puede modificar los valores y luego pulsar el botón Aceptar"
            mCamposOcultos = Split(CamposOcultos, ";")
            ' A trailing space is added before splitting; for example, "A B" becomes "A B " and
            ' splits into "A", "B" and an empty entry.
            If CamposBloqueados.Length > 0 Then
                If Mid(CamposBloqueados, CamposBloqueados.Length, 1) <> " " Then
                    CamposBloqueados &= " "
                End If
            End If
            mCamposBloqueados = Split(CamposBloqueados, " ")
        End If

        ' A one-entry table keeps ValoresPredefinidos non-Nothing, so Nuevo and _Insertar can look
        ' keys up in it directly.
        If IsNothing(ValoresPredefinidos) Then
            ValoresPredefinidos = New Collections.Hashtable
            ValoresPredefinidos.Add("NADA", 0)
        End If

        If PanelBotonesMoveVisible Then
            PanBotonesMov.Visible = True
        Else
            PanBotonesMov.Visible = False
        End If

        NoEjecutar_CheNuevo_CheckedChanged = False

        ' E1 is the line count of a multiline text box, sepY the row pitch unit and sep the extra
        ' gap; each ordinary row advances PosY by 25 pixels from the starting 8.
        Dim E1 As Short = 3
        Dim sep As Byte = 3  'separacion entre lineas
        Dim sepY As Byte = 22
        Dim TextX As Integer = 0, PosY As Integer = 8
        Dim anchoMaxTitulos As Integer = 100

        'Calculo el ancho de los titulos
        For I = 0 To DT.Columns.Count - 1
            ' This first pass only measures. The title column is as wide as the longest title at
            ' 9.4 pixels per character, and never narrower than 100; a 15-character title gives
            ' 141 pixels.
            Dim Lab As New Label
            If (IsNothing(TitulosColumnas)) Then
                Lab.Text = DT.Columns.Item(I).ColumnName
            Else
                Lab.Text = TitulosColumnas(DT.Columns.Item(I).ColumnName)
                If Lab.Text = "" Then
                    Lab.Text = DT.Columns.Item(I).ColumnName
                End If

            End If
            If (Lab.Text.Length * 9.4) > anchoMaxTitulos Then
                anchoMaxTitulos = Lab.Text.Length * 9.4
            End If
        Next


        ' The second pass builds the controls; hidden columns are skipped entirely and do not
        ' advance PosY.
        For I = 0 To DT.Columns.Count - 1

            'Mirar si el campo es de los que tienen que mostrarse
            Dim Mostrar As Boolean = True
            If Not IsNothing(mCamposOcultos) Then
                For Each CamOc In mCamposOcultos
                    If CamOc.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                        Mostrar = False
                        Exit For
                    End If
                Next
            End If
            If Mostrar Then

                Dim Lab As New Label

                Lab.Location = New Point(TextX, PosY)
                ' Controls are named by a four-character prefix plus the column name with spaces
                ' turned into underscores. Focus handlers, BtnLista, BtnHoy and BtnRefrescar
                ' dispatch on that prefix, and FrmOpciones receives the text after it.
                Lab.Name = "_Lab" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")

                If (IsNothing(TitulosColumnas)) Then
                    Lab.Text = DT.Columns.Item(I).ColumnName
                Else
                    Lab.Text = TitulosColumnas(DT.Columns.Item(I).ColumnName)
                    If Lab.Text = "" Then
                        Lab.Text = DT.Columns.Item(I).ColumnName
                    End If

                End If


                ' Titles are right-aligned in the shared width, so every editing control starts at
                ' the same X.
                Lab.AutoSize = False
                Lab.Width = anchoMaxTitulos
                Lab.TextAlign = ContentAlignment.MiddleRight
                Lab.ForeColor = colorPrimerPlano
                Lab.Cursor = Cursors.Hand
                PanDatos.Controls.Add(Lab)


                ' Each listed .NET type gets its own kind of control; any other type only shows a
                ' message box with its name and leaves the title without a control.
                Select Case DT.Columns.Item(I).DataType.ToString.ToLower
                    Case "system.single", "system.double", "system.decimal"
                        ' Floating types get a length limit of 8, 16 or 32 characters and a width
                        ' of 9.5 pixels per character, so a Double box is 152 pixels wide.
                        Dim MaxLen As Byte = 0
                        Select Case DT.Columns.Item(I).DataType.ToString.ToLower
                            Case "system.single" : MaxLen = 8
                            Case "system.double" : MaxLen = 16
                            Case "system.decimal" : MaxLen = 32
                        End Select
                        Dim Txt As New TextBox
                        PanDatos.Controls.Add(Txt)
                        If PermitirModificar = False Then
                            Txt.ReadOnly = True
                        Else
                            ' Blocked columns become read-only with a grey background; the grey is
                            ' kept below, and every other box is forced to white.
                            For Each camBl In mCamposBloqueados
                                If camBl.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                                    Txt.ReadOnly = True
                                    Txt.BackColor = Color.LightGray
                                End If
                            Next
                        End If

                        If Txt.BackColor <> Color.LightGray Then
                            Txt.BackColor = Color.White
                        End If
                        Txt.ForeColor = Color.Black

                        Txt.Name = "_Num" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")
                        Txt.DataBindings.Add("text", DT, DT.Columns.Item(I).ColumnName)
                        ' New rows made by Nuevo start at 0 in numeric columns.
                        DT.Columns.Item(I).DefaultValue = 0
                        Txt.Location = New Point(TextX + anchoMaxTitulos + 2, PosY)

                        Txt.MaxLength = MaxLen
                        Txt.Width = Txt.MaxLength * 9.5
                        Try
                            ' Text is set from the first row explicitly; with no rows the lookup
                            ' throws and the box is left as bound.
                            Txt.Text = "" & DT.Rows(0).Item(I)
                        Catch ex As Exception

                        End Try
                        Txt.Tag = Lab.Text
                        If Txt.ReadOnly = True Then
                            Txt.TabStop = False
                        Else
                            ' Decimal boxes also turn typed dots into commas on each key release.
                            ' Read-only boxes get no handlers and are skipped by Tab.
                            AddHandler Txt.KeyUp, AddressOf KeyUPCajaTextoDecimales
                            AddHandler Txt.TextChanged, AddressOf TexBoxTextChange
                            AddHandler Txt.GotFocus, AddressOf ControlEnfocado
                            AddHandler Txt.LostFocus, AddressOf ControlDesenfocado
                            AddHandler Txt.Click, AddressOf ControlClick
                        End If

                    ' Integer-like types get fixed length limits of 2, 4, 5, 10 or 19 characters
                    ' and 10 pixels per character, so an Int32 box is 100 pixels wide.
                    Case "system.byte", "system.char", "system.int16", "system.int32", "system.int64"
                        Dim MaxLen As Byte = 0
                        Select Case DT.Columns.Item(I).DataType.ToString.ToLower
                            Case "system.byte" : MaxLen = 2
                            Case "system.char" : MaxLen = 4
                            Case "system.int16" : MaxLen = 5
                            Case "system.int32" : MaxLen = 10
                            Case "system.int64" : MaxLen = 19
                        End Select
                        Dim Txt As New TextBox
                        PanDatos.Controls.Add(Txt)
                        If PermitirModificar = False Then
                            Txt.ReadOnly = True
                        Else
                            For Each camBl In mCamposBloqueados
                                If camBl.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                                    Txt.ReadOnly = True
                                    Txt.BackColor = Color.LightGray
                                    Exit For
                                End If
                            Next
                        End If
                        Txt.Name = "_Num" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")
                        Txt.DataBindings.Add("text", DT, DT.Columns.Item(I).ColumnName)
                        Try
                            ' The default is set inside a Try, so a failure to assign 0 to this
                            ' column is ignored.
                            DT.Columns.Item(I).DefaultValue = 0
                        Catch ex As Exception
                        End Try
                        Txt.Location = New Point(TextX + anchoMaxTitulos + 2, PosY)
                        Txt.MaxLength = MaxLen
                        Txt.Width = Txt.MaxLength * 10
                        Txt.Tag = Lab.Text
                        If Txt.ReadOnly = True Then
                            Txt.TabStop = False
                        Else
                            AddHandler Txt.TextChanged, AddressOf TexBoxTextChange
                            AddHandler Txt.GotFocus, AddressOf ControlEnfocado
                            AddHandler Txt.LostFocus, AddressOf ControlDesenfocado
                            AddHandler Txt.Click, AddressOf ControlClick
                        End If
                    Case "system.datetime"
                        Dim Des As New DateTimePicker
                        PanDatos.Controls.Add(Des)
                        If PermitirModificar = False Then
                            Des.Enabled = False
                        Else
                            For Each camBl In mCamposBloqueados
                                If camBl.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                                    Des.Enabled = False
                                    Des.BackColor = Color.LightGray
                                    Exit For
                                End If
                            Next
                        End If
                        Des.Format = DateTimePickerFormat.Short
                        Des.Name = "_Dat" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")
                        Des.DataBindings.Add("text", DT, DT.Columns.Item(I).ColumnName, True, DataSourceUpdateMode.OnValidation, Nothing, "d") ' the date alone: Mono's picker takes no time in its text
                        DT.Columns.Item(I).DefaultValue = Nothing
                        Des.Width = 100
                        ' The picker sits two pixels further left than the text boxes and is
                        ' brought in front of the other controls in PanDatos.
                        Des.Location = New Point(TextX + anchoMaxTitulos, PosY)
                        Des.BringToFront()
                        Try
                            Des.Text = "" & DT.Rows(0).Item(I)
                        Catch ex As Exception
                        End Try
                        Des.Tag = Lab.Text
                        If Des.Enabled = False Then
                            Des.TabStop = False
                        End If
                    ' String boxes take the column's MaxLength from the schema. Above 255
                    ' characters the box becomes a three-line, word-wrapped field stretched to the
                    ' panel's right edge, and PosY moves down 44 extra pixels before the usual 25.
                    Case "system.string"
                        Dim Txt As New TextBox
                        PanDatos.Controls.Add(Txt)
                        If PermitirModificar = False Then
                            Txt.ReadOnly = True
                        Else
                            For Each camBl In mCamposBloqueados
                                If camBl.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                                    Txt.ReadOnly = True
                                    Txt.BackColor = Color.LightGray
                                    Exit For
                                End If
                            Next
                        End If

                        Txt.Name = "_Tex" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")

                        ' New rows start with an empty string here, which also makes _Insertar
                        ' write '' rather than Null for an empty value in this column.
                        DT.Columns.Item(I).DefaultValue = ""

                        Txt.DataBindings.Add("text", DT, DT.Columns.Item(I).ColumnName)
                        Txt.Location = New Point(TextX + anchoMaxTitulos + 2, PosY)
                        Txt.MaxLength = DT.Columns.Item(I).MaxLength
                        If Txt.MaxLength > 255 Then
                            Txt.Width = PanDatos.Width - Txt.Left
                            Txt.Height = sepY * E1
                            PosY += ((E1 - 1) * sepY)
                            Txt.Multiline = True
                            Txt.WordWrap = True
                            Txt.ScrollBars = ScrollBars.Vertical
                        Else
                            Txt.Width = Txt.MaxLength * 10
                        End If
                        Txt.Tag = Lab.Text
                        If Txt.ReadOnly = False Then
                            ' Editable string boxes get the date shortcut, the F1 option list and
                            ' Enter-to-next keys; a double click opens the enlarged view in
                            ' PanMaxi.
                            AddHandler Txt.KeyDown, AddressOf TeclaPulsadaCajaTexto
                            AddHandler Txt.GotFocus, AddressOf ControlEnfocado

                            AddHandler Txt.TextChanged, AddressOf TexBoxTextChange
                            AddHandler Txt.LostFocus, AddressOf ControlDesenfocado
                            AddHandler Txt.DoubleClick, AddressOf ControlDobleClcik

                        Else
                            Txt.TabStop = False
                        End If
                    ' Boolean columns use a check box that carries the title itself; the separate
                    ' label is blanked but keeps its place.
                    Case "system.boolean"
                        Dim Che As New CheckBox
                        If PermitirModificar = False Then
                            Che.Enabled = False
                        Else
                            For Each camBl In mCamposBloqueados
                                If camBl.ToLower = DT.Columns.Item(I).ColumnName.ToLower Then
                                    Che.Enabled = False
                                    Che.BackColor = Color.LightGray
                                    Exit For
                                End If
                            Next
                        End If
                        PanDatos.Controls.Add(Che)
                        Che.Name = "_Che" & Replace(DT.Columns.Item(I).ColumnName, " ", "_")
                        ' New rows start unchecked.
                        DT.Columns.Item(I).DefaultValue = False
                        Che.DataBindings.Add("checked", DT, DT.Columns.Item(I).ColumnName)
                        Che.Location = New Point(TextX + anchoMaxTitulos + 2, PosY)
                        Che.Text = "" & Lab.Text
                        Che.Tag = "" & Lab.Text

                        Lab.Text = ""

                        Che.AutoSize = True
                        If Che.Enabled Then
                            AddHandler Che.GotFocus, AddressOf ControlEnfocado
                            AddHandler Che.CheckedChanged, AddressOf TexBoxTextChange
                            AddHandler Che.Click, AddressOf ControlClick
                        Else
                            Che.TabStop = False
                        End If
                    Case Else
                        MsgBox(DT.Columns.Item(I).DataType.ToString)
                End Select

                ' Each shown column advances PosY by 25 pixels.
                PosY += sepY + sep
            End If
        Next
        ' cm is the binding manager shared by every control bound to DT above, so moving its
        ' Position changes the record all of them show.
        cm = BindingContext(DT)
        cm.Position = 0

        ' The panel height covers all rows, and the scroll bar counts it in 22-pixel units; a
        ' 500-pixel panel gives a Maximum of 23, since 22.7 is rounded.
        PanDatos.Height = PosY + sep
        VScrollBar1.Maximum = PanDatos.Height / 22


        ' The window is the panel plus 164 pixels. It is capped to the MDI parent's client area
        ' less its menu, or to the screen's working area, and centred in it; a capped MDI child is
        ' pinned to the top.
        Me.Height = PanDatos.Height + 140 + 24
        If IsMdiChild Then
            If Me.Height > MDI.ClientRectangle.Height - (MDI.MainMenuStrip.Height + 4) Then
                Me.Height = MDI.ClientRectangle.Height - (MDI.MainMenuStrip.Height + 4)
                Me.Left = (MDI.Width - Me.Width) / 2
                Me.Top = 0
            Else
                Me.Left = (MDI.Width - Me.Width) / 2
                Me.Top = (MDI.Height - Me.Height) / 2
            End If
        Else
            If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                Me.Height = Screen.PrimaryScreen.WorkingArea.Height
            End If
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        Text = Titulo

        LabMsg.Text = ""

        PanDatos.Top = PanTop.Height + 8

        ' Nuevo runs after the controls are bound, so the blank row and its preset values appear
        ' in them.
        If NuevoRegistro Then
            Nuevo()
        End If

        If PermitirAñadir = False Then
            BtnNuevo.Visible = False
        Else
            BtnNuevo.Visible = True
        End If

        Me.BackColor = ColorFondo
        Me.ForeColor = colorPrimerPlano
        ' The form is made visible and pending events are processed before the flag is cleared, so
        ' change notices raised by binding and by Nuevo are gone before the user edits anything.
        Me.Visible = True

        Application.DoEvents()
        HayCambios = False
    End Sub

    ''' <summary>
    ''' Cancel closes through FormClosing, which still asks about unsaved changes.
    ''' </summary>
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        BtnNuevo.PerformClick()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click
        BtnAceptar.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns True for every table: the loop reads each column's MaxLength but rejects nothing, so
    ''' SalvarDatos never stops here.
    ''' </summary>
    Private Function VerificarDatos() As Boolean
        Dim I As Integer
        For I = 0 To DT.Columns.Count - 1
            Dim Lon = DT.Columns(I).MaxLength
            If Lon >= 0 Then
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The name "?" is only a placeholder; OleDb matches parameters to markers by position.
    ''' </summary>
    Private Sub AñadirParametro(ByVal tipo As OleDbType, ByVal valor As Object)
        Dim p As New OleDbParameter("?", tipo)
        p.Value = valor
        ParametrosSql.Add(p)
    End Sub

    ''' <summary>
    ''' Builds the INSERT for the row at cm.Position into sql and refills ParametrosSql to match.
    ''' Blocked columns are never inserted. Hidden columns are inserted only when not AutoIncrement
    ''' and a preset exists under their lower-case name. Every other column always is. For "Ana" in
    ''' Nombre and an empty date in Alta, the result is INSERT INTO [T] ([Nombre], [Alta]) VALUES
    ''' (?, Null) with one parameter.
    ''' </summary>
    Private Sub _Insertar(ByRef sql As String)
        Dim E1 As Integer
        Dim sql2 As String = ") VALUES ("
        ParametrosSql.Clear()
        sql = "INSERT INTO [" & NombreTabla & "] ("
        For E1 = 0 To DT.Columns.Count - 1
            Dim MostrarCampo As Boolean

            'Mostrar el campo, es decir, añadirlo a la sqlInsert si no está en los campos NoMostrar
            MostrarCampo = False
            ' Despite its name, MostrarCampo becomes True for a blocked column, and that excludes
            ' the column below.
            For Each nom In mCamposBloqueados
                If nom.ToLower = DT.Columns(E1).ColumnName.ToLower Then
                    MostrarCampo = True
                    Exit For
                End If
            Next
            Dim Incl As Boolean = False
            For Each CampOc In mCamposOcultos
                If CampOc.ToLower = DT.Columns(E1).ColumnName.ToLower Then
                    Incl = True
                    Exit For
                End If
            Next

            Dim AñadirCampo As Boolean = False
            If MostrarCampo = False Then
                If Incl = False Then
                    sql &= "[" & DT.Columns(E1).ColumnName & "], "
                    AñadirCampo = True
                Else
                    If DT.Columns(E1).AutoIncrement = False Then
                        If Not IsNothing(ValoresPredefinidos(DT.Columns(E1).ColumnName.ToLower)) Then
                            sql &= "[" & DT.Columns(E1).ColumnName & "], "
                            AñadirCampo = True
                        End If
                    End If
                End If
            End If
            If AñadirCampo Then
                ' Int32 and Byte go as Integer parameters. Dates go as a Date parameter, or as the
                ' literal Null when not a date. Other types go as text, or as Null or '' when
                ' empty, depending on whether the column's default is DBNull.
                Select Case DT.Columns(E1).DataType.ToString.ToLower
                    Case "system.int32", "system.byte"
                        sql2 &= "?, "
                        AñadirParametro(OleDbType.Integer, DT.Rows(cm.Position).Item(E1))
                    Case "system.datetime"
                        Dim dato As String
                        If IsDate(DT.Rows(cm.Position).Item(E1)) Then
                            dato = "?"
                            AñadirParametro(OleDbType.Date, CDate(DT.Rows(cm.Position).Item(E1)))
                        Else
                            dato = "Null"
                        End If

                        sql2 &= dato & ", "
                    Case "system.boolean"
                        Dim dato As String
                        ' Booleans are read as text: "1", "-1", "si", "sí", "true" or "on", in any
                        ' case, become 1, and anything else 0. A DBNull fails the conversion and
                        ' also gives 0. A checked box yields "True", hence 1.
                        Try
                            dato = DT.Rows(cm.Position).Item(E1)
                            Select Case dato.Trim.ToLower
                                Case "1", "-1", "si", "sí", "true", "on"
                                    dato = "1"
                                Case Else
                                    dato = "0"
                            End Select
                        Catch ex As Exception
                            dato = "0"
                        End Try
                        sql2 &= "?, "
                        AñadirParametro(OleDbType.Integer, CInt(dato))
                    Case Else
                        If ("" & DT.Rows(cm.Position).Item(E1)) = "" Then
                            If IsDBNull(DT.Columns(E1).DefaultValue) Then
                                sql2 &= "Null, "
                            Else
                                sql2 &= "'', "
                            End If
                        Else
                            sql2 &= "?, "
                            AñadirParametro(OleDbType.VarWChar, "" & DT.Rows(cm.Position).Item(E1))
                        End If

                End Select
            End If
        Next
        ' Drops the trailing ", " from both halves before joining them.
        sql = sql.Remove(Len(sql) - 2, 2)
        sql2 = sql2.Remove(Len(sql2) - 2, 2)
        sql2 &= ")"
        sql &= sql2
    End Sub

    ''' <summary>
    ''' Builds the UPDATE for the row at cm.Position. Blocked and hidden columns are both left out,
    ''' so a hidden column keeps its stored value. For columns Nombre and Activo with key Id 7, the
    ''' result is UPDATE [T] SET [Nombre]=?, [Activo]=? WHERE [Id] = 7.
    ''' </summary>
    Private Sub _Update(ByRef sql As String)
        Dim E1 As UShort
        sql = "UPDATE [" & NombreTabla & "] SET "
        ParametrosSql.Clear()
        For E1 = 0 To DT.Columns.Count - 1
            Dim MostrarCampo As Boolean

            'Mostrar el campo, es decir, añadirlo a la sqlUpdate si no está en los campos ocultos
            MostrarCampo = False
            For Each nom In mCamposBloqueados
                If nom.ToLower = DT.Columns(E1).ColumnName.ToLower Then
                    MostrarCampo = True
                    Exit For
                End If
            Next

            Dim Incl As Boolean = False
            For Each CampOc In mCamposOcultos
                If CampOc.ToLower = DT.Columns(E1).ColumnName.ToLower Then
                    Incl = True
                    Exit For
                End If
            Next

            If MostrarCampo = False Then
                If Incl = False Then
                    Select Case DT.Columns(E1).DataType.ToString.ToLower
                        Case "system.int32", "system.byte"
                            sql &= "[" & DT.Columns(E1).ColumnName & "]=?, "
                            ' Values come from the row of DT that cm.Position points to.
                            AñadirParametro(OleDbType.Integer, DT.Rows(cm.Position).Item(E1))
                        Case "system.datetime"
                            Dim dato As String
                            If IsDate(DT.Rows(cm.Position).Item(E1)) Then
                                dato = "?"
                                AñadirParametro(OleDbType.Date, CDate(DT.Rows(cm.Position).Item(E1)))
                            Else
                                dato = "Null"
                            End If
                            sql &= "[" & DT.Columns(E1).ColumnName & "]=" & dato & ", "
                        Case "system.boolean"
                            Dim dato As String
                            Try
                                dato = DT.Rows(cm.Position).Item(E1)
                                Select Case dato.Trim.ToLower
                                    Case "1", "-1", "si", "sí", "true", "on"
                                        dato = "1"
                                    Case Else
                                        dato = "0"
                                End Select
                            Catch ex As Exception
                                dato = "0"
                            End Try
                            sql &= "[" & DT.Columns(E1).ColumnName & "]=?, "
                            AñadirParametro(OleDbType.Integer, CInt(dato))
                        ' Any other type, other numeric types included, is sent as its text, and
                        ' DBNull becomes an empty string.
                        Case Else
                            sql &= "[" & DT.Columns(E1).ColumnName & "]=?, "
                            AñadirParametro(OleDbType.VarWChar, "" & DT.Rows(cm.Position).Item(E1))
                    End Select
                End If
            End If
        Next
        sql = sql.Remove(Len(sql) - 2, 2)
        ' The key condition is built from CampoClave and valorCampoClave exactly as they are held.
        sql &= " WHERE [" & CampoClave & "] = " & valorCampoClave
    End Sub


    ''' <summary>
    ''' Keeps the PanMaxi overlay the size of the form, with TexMaxi inside it leaving room for
    ''' BtnAceptarMaxi; errors while sizing are ignored.
    ''' </summary>
    Private Sub FrmVistaV_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            PanMaxi.Width = Me.Width
            PanMaxi.Height = Me.Height
            TexMaxi.Width = PanMaxi.Width - 6
            TexMaxi.Height = PanMaxi.Height - BtnAceptarMaxi.Height - 6
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The read-only accept only closes, and SeleccionOK stays False, just as after a cancel.
    ''' </summary>
    Private Sub BtnAceptarSolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarSolo.Click
        SeleccionOK = False
        Close()
    End Sub

    ''' <summary>
    ''' With no pending changes, Accept behaves as Cancel; with changes, a failed save keeps the
    ''' form open.
    ''' </summary>
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        If HayCambios Then
            If SalvarDatos() Then
                SeleccionOK = True
                If NOcerrarFormularioBotonAceptar = False Then
                    Me.Close()
                End If
            End If
        Else
            BtnCancelar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs the INSERT or UPDATE built from the current row on a new connection and reports
    ''' success. The Finally closes the connection on every path once the statement has run. Any
    ''' exception from the statement shows its message and a red prompt, and returns False.
    ''' </summary>
    Public Function SalvarDatos() As Boolean

        ' Salvará los datos y devolverá un valor True o False si ha ido bien o mal
        If Not VerificarDatos() Then
            Return False
        End If
        Dim SQL = ""

        If Añadiendo Then
            Me._Insertar(SQL)
        Else
            Me._Update(SQL)
        End If

        Dim dbcon As New OleDbConnection(pCadenaConexion)

        Dim comm As New OleDbCommand

        comm.Connection = dbcon
        comm.CommandText = SQL
        ' Parameters are copied from ParametrosSql into the command in order, matching the '?'
        ' markers.
        For Each p As OleDbParameter In ParametrosSql
            comm.Parameters.Add(p)
        Next

        dbcon.Open()
        Dim Registros As Long = 0
        Try
            Registros = comm.ExecuteNonQuery()
            ' A statement that touches no row, such as an UPDATE whose key matches nothing, counts
            ' as a failure, and the SQL text is shown.
            If Registros = 0 Then
                MsgBox("Falló la operación")
                MsgBox(SQL)
                Return False
            End If

            If Añadiendo Then
                ' @@IDENTITY is asked on the same open connection, which is where it reports the
                ' key of the row just inserted.
                comm.Parameters.Clear()
                comm.CommandText = "SELECT @@IDENTITY AS maximo"
                Try
                    'Selecia al último registro introducido para visualizar para éste los datos que contenga actualmente
                    Dim Maximo As Long = comm.ExecuteScalar
                    ' The new key becomes valorCampoClave, so a later save from this form updates
                    ' the same record. It also replaces the negative temporary key in DT, and a
                    ' failure writing it there is ignored. A result that cannot become a Long ends
                    ' in the error messages below.
                    valorCampoClave = Maximo.ToString
                    Try
                        DT.Rows(cm.Position).Item(CampoClave) = Maximo
                    Catch ex As Exception

                    End Try

                    LabMsg.Text = "¡ Registro insertado correctamente !"
                    LabMsg.BackColor = Color.Lime
                    If PermitirAñadir = True Then
                        BtnNuevo.Visible = True
                    Else
                        BtnNuevo.Visible = False
                    End If

                    ' Leaving add mode before clearing HayCambios lets later edits show the orange
                    ' notice again.
                    Añadiendo = False

                    HayCambios = False
                    Return True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    MsgBox("Ha habido un error al recuperar el codigo clave del ultimo registro")

                    Return False
                End Try
            Else
                LabMsg.Text = "¡ Registro actualizado correctamente !"
                LabMsg.BackColor = Color.Lime
                HayCambios = False

                Return True
            End If
        Catch ex2 As Exception
            MsgBox(ex2.Message & vbNewLine)
            LabMsg.Text = "Corrija el error y pulse el botón Aceptar"
            LabMsg.BackColor = Color.Red
            Return False
        Finally
            dbcon.Close()
        End Try
    End Function
    ''' <summary>
    ''' Warns and returns focus when a non-empty text is not a date; an empty text is accepted.
    ''' </summary>
    Private Sub PerdidaFocoCajaFecha(ByVal sender As Object, ByVal e As EventArgs)
        Dim Caja As TextBox = sender
        If Caja.Text <> "" Then

            If Not IsDate(Caja.Text) Then
                MsgBox("No es fecha")
                Caja.Focus()
            Else
                Exit Sub

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared TextChanged and CheckedChanged handler: any edit in an editable control marks the
    ''' record as changed.
    ''' </summary>
    Private Sub TexBoxTextChange(ByVal sender As Object, ByVal e As EventArgs)
        HayCambios = True
    End Sub

    ''' <summary>
    ''' Remembers the focused control and, for text and number boxes, puts the caret at the end; a
    ''' SelectionStart past the text length is clamped by the TextBox.
    ''' </summary>
    Private Sub ControlEnfocado(ByVal sender As Object, ByVal e As EventArgs)
        ControlConFoco = sender
        Select Case Mid(ControlConFoco.Name, 1, 4)
            Case "_Tex", "_Num"
                Dim txt As TextBox = ControlConFoco
                txt.SelectionStart = txt.Text.Length + 1
                UltimoObjetoEnfocado(sender)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Opens the enlarged view: TexMaxi gets a copy of the box's text, and PanMaxi covers the form
    ''' until it is clicked.
    ''' </summary>
    Private Sub ControlDobleClcik(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim Caja As TextBox = sender
        TexMaxi.Text = Caja.Text
        PanMaxi.Visible = True
        PanMaxi.BringToFront()
    End Sub
    Private Sub ControlClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    ''' <summary>
    ''' Restores the box's colour on leaving it: grey when read-only, white otherwise.
    ''' </summary>
    Private Sub ControlDesenfocado(ByVal sender As Object, ByVal e As EventArgs)
        ControlConFoco = sender
        Select Case Mid(ControlConFoco.Name, 1, 4)
            Case "_Tex", "_Num"
                Dim txt As TextBox = sender
                If txt.ReadOnly = True Then
                    ControlConFoco.BackColor = Color.LightGray
                Else
                    ControlConFoco.BackColor = Color.White
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Each key release rewrites dots as commas and moves the caret to the end, so "3.5" becomes
    ''' "3,5"; when a dot was replaced, TextChanged fires and the record is marked changed.
    ''' </summary>
    Private Sub KeyUPCajaTextoDecimales(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim Caja As TextBox = sender

        Caja.Text = Replace(Caja.Text, ".", ",")
        Caja.SelectionStart = Caja.TextLength + 1

    End Sub
    Private Sub TeclaPulsadaCajaTexto(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim Caja As TextBox = sender
        Select Case e.KeyCode
            ' Keys.F And e.Control is Keys.F when Ctrl is held and Keys.None otherwise, so this
            ' case catches F2 and Ctrl+F; both append today's short date and ": " at the end.
            Case Keys.F2, Keys.F And e.Control
                Caja.SelectionStart = Caja.Text.Length + 1
                Caja.Text &= Now.ToShortDateString & ": "
                Caja.SelectionStart = Caja.Text.Length + 1
            Case Keys.F1
                ' F1 opens FrmOpciones next to the box and pumps events while its Presente is
                ' True, which waits like a modal dialog; a non-empty ValorRetornado is then
                ' appended to the box.
                Dim pto As Point = Me.PointToScreen(New Point(Caja.Left, Caja.Top))
                Dim Frm As New FrmOpciones
                Frm.Ventana = Me.Name
                Frm.Titulo = Caja.Tag
                Frm.Campo = Mid(Caja.Name, 5)

                Frm.X = pto.X
                Frm.Y = pto.Y
                Frm.Titulo = Caja.Tag
                Frm.Show()
                Do While Frm.Presente
                    Application.DoEvents()
                Loop
                If Frm.ValorRetornado <> "" Then
                    Caja.Text &= Frm.ValorRetornado
                    Caja.SelectionStart = Caja.Text.Length + 1
                End If
            Case Keys.Enter
                ' Enter moves to the next control in tab order, wrapping at the end.
                Me.SelectNextControl(Caja, True, True, True, True)
        End Select
    End Sub


    ''' <summary>
    ''' Draws Titulo twice, black one pixel down and right of white, giving a shadowed heading.
    ''' </summary>
    Private Sub PanTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanTop.Paint
        Using Fo As New Font("Microsoft Sans Serif", 18, FontStyle.Bold)
            e.Graphics.DrawString(Titulo, Fo, Brushes.Black, 5, 4)
            e.Graphics.DrawString(Titulo, Fo, Brushes.White, 4, 3)
        End Using

    End Sub

    ''' <summary>
    ''' Uses the same formula as the page keys, 22 pixels per scroll unit.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        PanDatos.Top = PanTop.Height - VScrollBar1.Value * 22
    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        Nuevo()
    End Sub
    ''' <summary>
    ''' Starts add mode: appends a blank row to DT, moves cm to it, fills preset values and shows
    ''' the red prompt; SalvarDatos then inserts the row. The previous position is kept in
    ''' BtnNuevo.Tag.
    ''' </summary>
    Private Sub Nuevo()
        BtnNuevo.Visible = False
        Añadiendo = True
        'por si quiere refrescar, guardamos momentaneamente la posicion actual
        BtnNuevo.Tag = cm.Position

        LabMsg.Text = "Introduzca los nuevos valores y pulse el botón Aceptar"
        LabMsg.BackColor = Color.Red
        Dim Fi As DataRow = DT.NewRow
        DT.Rows.Add(Fi)

        cm = BindingContext(DT)
        ' Setting Position to Count lands on the last row, the one just added, since the
        ' CurrencyManager keeps Position within the list.
        cm.Position = cm.Count

        If Not IsNothing(ValoresPredefinidos) Then
            For Each Col As DataColumn In DT.Columns
                Dim Mostrarcampo As Boolean
                ' Presets are looked up by lower-case column name; columns without one keep the
                ' DefaultValue set in Load.
                Mostrarcampo = Not IsNothing(ValoresPredefinidos.Item(Col.ColumnName.ToLower))
                If Mostrarcampo Then
                    Fi.Item(Col) = ValoresPredefinidos.Item(Col.ColumnName.ToLower)
                End If
            Next
        End If
        ' Mono's CurrencyManager passes a change of the current row to its boxes only while it holds an edit it began
        ' itself, and the move above ended it: the boxes are given the preset values, as Windows shows them.
        cm.Refresh()

    End Sub



    ''' <summary>
    ''' Resets every control in PanDatos by its name prefix, compared in upper case: numbers to 0,
    ''' text and dates to empty, and check boxes to unchecked.
    ''' </summary>
    Private Sub BorrarCajasTexto()
        Dim Ci As Control
        Dim Tex As String

        For Each Ci In PanDatos.Controls
            Tex = Mid(Ci.Name, 1, 4).ToUpper
            Select Case Tex
                Case "_NUM" : Ci.Text = 0
                Case "_TEX" : Ci.Text = ""
                Case "_CHE"
                    Dim Che As CheckBox = Ci
                    Che.Checked = False
                Case "_DAT" : Ci.Text = ""
                Case Else
            End Select
        Next


    End Sub

    ''' <summary>
    ''' LabPos shows the zero-based position; the CurrencyManager keeps it between the first and the
    ''' last row.
    ''' </summary>
    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSiguiente.Click
        cm.Position += 1
        LabPos.Text = cm.Position
    End Sub

    Private Sub BtnPrevio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevio.Click
        cm.Position -= 1
        LabPos.Text = cm.Position
    End Sub

    Private Sub BtnUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUltimo.Click
        ' Count is one past the end, so the position stops on the last row.
        cm.Position = cm.Count
        LabPos.Text = cm.Position

    End Sub

    Private Sub BtnPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrimero.Click
        cm.Position = 0
        LabPos.Text = cm.Position
    End Sub

    ''' <summary>
    ''' Needs a control that has had focus; otherwise nothing happens. The list form gets the column
    ''' name after the control's prefix, as both field and title, and its return value is appended
    ''' to the box.
    ''' </summary>
    Private Sub BtnLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLista.Click
        If IsNothing(ControlConFoco) Then
            Exit Sub
        End If
        Dim pto As Point = Me.PointToScreen(New Point(ControlConFoco.Left, ControlConFoco.Top))
        Dim Frm As New FrmOpciones

        Frm.Ventana = Me.Name
        Frm.Campo = Mid(ControlConFoco.Name, 5)
        Frm.X = pto.X
        Frm.Y = pto.Y
        Frm.Titulo = Mid(ControlConFoco.Name, 5)
        Frm.Show()
        Do While Frm.Presente
            Application.DoEvents()
        Loop
        If Frm.ValorRetornado <> "" Then
            Select Case Mid(ControlConFoco.Name, 1, 4)
                Case "_Tex", "_Num", "_Dat"
                    Dim Txt As TextBox = ControlConFoco
                    Txt.Text = ControlConFoco.Text & Frm.ValorRetornado
                    Txt.SelectionStart = Txt.Text.Length + 1
                    If Txt.ReadOnly = True Then
                    Else
                        Txt.Focus()
                    End If
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Writes today's short date into a date picker, or appends it with ": " to a text or number
    ''' box and moves the caret to the end.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHoy.Click
        If IsNothing(ControlConFoco) Then
            Exit Sub
        End If
        If Mid(ControlConFoco.Name, 1, 4) = "_Dat" Then
            ControlConFoco.Text = Now.ToShortDateString
        Else
            Select Case Mid(ControlConFoco.Name, 1, 4)
                Case "_Tex", "_Num"
                    Dim Txt As TextBox = ControlConFoco
                    Txt.SelectionStart = ControlConFoco.Text.Length + 1
                    Txt.Text = ControlConFoco.Text & Now.ToShortDateString & ": "
                    Txt.SelectionStart = ControlConFoco.Text.Length + 1
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears the change flag and calls Undo on every text box, which reverts only that box's last
    ''' edit; check boxes and date pickers are left as they are.
    ''' </summary>
    Private Sub BtnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefrescar.Click
        HayCambios = False
        For Each cl As Control In PanDatos.Controls
            Select Case Mid(cl.Name, 1, 4)
                Case "_Tex", "_Num", "_Dat"
                    If TypeOf cl Is TextBox Then
                        Dim x As TextBox
                        x = cl
                        x.Undo()
                    End If
                Case "_Che"
            End Select
        Next

    End Sub

    Private Sub FrmVistaV_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    ''' <summary>
    ''' Clears the flag once more after the first display, dropping change notices raised while the
    ''' form appeared.
    ''' </summary>
    Private Sub FrmVistaV_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        HayCambios = False
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Each button paints its keyboard shortcut in small type at its top-left corner.
    ''' </summary>
    Private Sub BtnNuevo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnNuevo.Paint
        e.Graphics.DrawString("Ctrl+N", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    Private Sub BtnCancelar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCancelar.Paint
        e.Graphics.DrawString("Esc", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    Private Sub BtnAceptar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptar.Paint
        e.Graphics.DrawString("Ctrl+S", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    Private Sub BtnAceptarSolo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptarSolo.Paint
        e.Graphics.DrawString("Alt+F4", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 2, 2)
    End Sub

    ''' <summary>
    ''' Opens the default FrmTecladoQ instance as a dialog on the box held in oCajaEnfocadaActual,
    ''' and beeps when there is none. Afterwards the box is turned white and refocused, ignoring any
    ''' errors.
    ''' </summary>
    Private Sub BtnTecladoQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoQ.Click
        If IsNothing(oCajaEnfocadaActual) Then
            Beep()
        Else
            FrmTecladoQ.Caja = oCajaEnfocadaActual
            FrmTecladoQ.ModoContraseña = False
            FrmTecladoQ.Descripcion = ""
            FrmTecladoQ.ShowDialog()
            If FrmTecladoQ.SeleccionOK Then

            End If
            Try
                oCajaEnfocadaActual.backcolor = Color.White

            Catch ex As Exception
            End Try
            Try
                oCajaEnfocadaActual.Focus()
            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' A click on the overlay hides it and shows the data panel again.
    ''' </summary>
    Private Sub PanMaxi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanMaxi.Click
        PanMaxi.Visible = False
    End Sub

    Private Sub PanMaxi_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanMaxi.Paint

    End Sub
End Class
