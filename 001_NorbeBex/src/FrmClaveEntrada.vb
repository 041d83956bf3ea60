''' <summary>
''' Login form that loads the enabled operators from the database, lets the user pick one or type an
''' "id.key" combination, and checks the typed key against the key loaded for that operator. Load
''' fills the tOperarios table and a grid with hidden id and key columns from a single query. Grid
''' clicks or the configured default user set Id_OperarioRetornado, and the accept button then scans
''' tOperarios for that id and sets ClaveOK before closing. Callers read ClaveOK and
''' Id_OperarioRetornado after the form closes, and Cancel resets both. With OcultarBotonCancelar
''' set, closing without a valid key asks whether to end the whole program.
''' </summary>
Public Class FrmClaveEntrada
    Inherits System.Windows.Forms.Form

    Public PreSeleccionUsuario As Boolean = True 'Selecciona o no el usuario por defecto que hay en configuracion
    ''' <summary>
    ''' When True, Load hides the cancel button, and closing without a valid key asks whether to
    ''' terminate the application.
    ''' </summary>
    Public OcultarBotonCancelar As Boolean = False
    ''' <summary>
    ''' Set only by a matching key in BtnAceptar_Click; FormClosing reads it to decide whether to
    ''' ask about quitting.
    ''' </summary>
    Public ClaveOK As Boolean = False
    ''' <summary>
    ''' Also set from an "id." prefix typed in the key box, even when that id isn't in the grid;
    ''' Cancel resets it to 0.
    ''' </summary>
    Public Id_OperarioRetornado As Integer = 0 'se utiliza para conocer el ID del operario que se a permitido el acceso
    ''' <summary>
    ''' Declared As Object, so Rows is late-bound; it is filled once in Load and reused by every key
    ''' check.
    ''' </summary>
    Dim tOperarios As Object = New DataTable

    Private Sub Texclave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Texclave.KeyDown
        ' Enter in the key box acts as the accept button; KeyPress below marks the Enter character
        ' handled so the box doesn't receive it.
        If e.KeyCode = Keys.Enter Then
            ModuleBas.MVcursor(Me, Windows.Forms.Cursors.WaitCursor) 'Muestra el redoj de ESPERA
            BtnAceptar.PerformClick()
        End If
    End Sub

    Private Sub FrmClave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only guarded when the cancel button is hidden: No keeps the form open, while Yes ends
        ' the process with End, so control never returns to the caller.
        If OcultarBotonCancelar And ClaveOK = False Then
            If MsgBox("La clave no es válida. ¿Desea cerra el programa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                e.Cancel = True
            Else
                End
            End If
        End If
        Application.DoEvents()
    End Sub

    Private Sub FrmClave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModuleBas.MVcursor(Me, Windows.Forms.Cursors.WaitCursor) 'Muestra el redoj de ESPERA

        'Cargamos el tonuto de operarios dados de alta
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False 'esta propiedad oculta la ultima fila que anade cuando esta en estado edicion
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        DGV.ColumnHeadersVisible = False
        DGV.AllowUserToResizeColumns = False
        DGV.AllowUserToResizeRows = False
        DGV.BackgroundColor = Me.BackColor
        DGV.BorderStyle = BorderStyle.None

        Dim MiFont As New Font("MS San Seriff", 12, FontStyle.Regular)
        DGV.DefaultCellStyle.Font = MiFont


        Dim RowsHeigth As Integer = 28

        ' The Id_Operario and clave columns are hidden and only carry each row's data; the grid
        ' shows just the name, nearly at full width.
        DGV.Columns.Add("nombre", "nombre")
        DGV.Columns.Add("Id_Operario", "Id_Operario")
        DGV.Columns.Add("clave", "clave")
        DGV.Columns.Item("nombre").Width = DGV.Width - 2
        DGV.Columns.Item("Id_Operario").Visible = False
        DGV.Columns.Item("clave").Visible = False

        pConfiguracion = New ClaseSetup


        ' The connection stays open only for the single fill and the grid build, and is closed
        ' before the default user is looked up.
        Dim cnn As New OleDb.OleDbConnection(pCadenaConexion)
        With cnn
            .Open()

            '''Cargamos los datos de operarios habilitados
            Dim ad As New OleDb.OleDbDataAdapter("SELECT Id_Operario,nombre,clave FROM operarios WHERE controlUsuario AND nombre <>'' ORDER BY nombre", cnn)
            ' Only operators whose controlUsuario flag is true and whose name isn't empty are
            ' loaded, in name order; the key comes back with them, so checking a key needs no
            ' further query.
            ad.Fill(tOperarios)
            For Each dr As DataRow In tOperarios.Rows
                DGV.Rows.Add()
                ' Rows.Count - 1 addresses the row just added.
                DGV.Item("nombre", DGV.Rows.Count - 1).Value = dr("nombre")
                DGV.Item("Id_Operario", DGV.Rows.Count - 1).Value = dr("Id_Operario")
                DGV.Item("clave", DGV.Rows.Count - 1).Value = dr("clave")
                DGV.Rows.Item(DGV.Rows.Count - 1).Height = RowsHeigth
            Next

            'deselecionamos los datos del dataGrid
            DGV.ClearSelection()

            'Comprobamos que haya usuarios habilitados
            If DGV.Rows.Count = 0 Then
                'no hay ningun registro el programa debe cerrarse
                MsgBox("No hay ningun usuario habilitado para entrar en el programa.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Atención")
                End
            Else
                ' Height grows with the row count, e.g. 5 operators add 5*28 = 140 pixels to the
                ' grid's top offset, both panels and a 50 pixel margin; if that exceeds the
                ' primary working area it is capped at working height minus 100.
                Me.Height = DGV.Top + DGV.Rows.Count * RowsHeigth + Panel1.Height + Panel2.Height + 50
                If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 100
                    Me.Top = 50
                Else
                    Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
                End If
            End If

            .Close()
        End With

        TexUsuario.Text = ""
        If PreSeleccionUsuario Then
            ''''''stablecemos el usuario seleccionado para que acceda el que esta por defecto en CONFIGURACION
            If pC_UsuarioPorDefectoPrograma > 0 Then
                ' An empty grid has already ended the program above, so Count - 1 is never
                ' negative for this UInt16 index.
                For x As UInt16 = 0 To DGV.Rows.Count - 1
                    ' The first row whose id equals the configured default fills the user box and
                    ' the returned id, so the user only has to type the key.
                    If pC_UsuarioPorDefectoPrograma = DGV.Rows.Item(x).Cells("Id_Operario").Value Then
                        TexUsuario.Text = DGV.Rows.Item(x).Cells("nombre").Value.ToString
                        Id_OperarioRetornado = DGV.Rows.Item(x).Cells("Id_Operario").Value
                        DGV.Rows.Item(x).Cells("nombre").Selected = True
                        Exit For
                    End If
                Next
            End If
        End If


        If OcultarBotonCancelar Then
            BtnCancelar.Visible = False
        End If

        '222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222
        'L O C A L I Z A C I O N    D E   L A   V E N T A N A
        '2222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        ' Centring on the primary working area overrides the Top set after the height check.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
    End Sub


    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ModuleBas.MVcursor(Me, Windows.Forms.Cursors.WaitCursor) 'Muestra el redoj de ESPERA
        ' Cancel clears both results so the caller sees no operator.
        ClaveOK = False
        Id_OperarioRetornado = 0
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ModuleBas.MVcursor(Me, Windows.Forms.Cursors.WaitCursor) 'Muestra el redoj de ESPERA

        ' A key typed as "12.abc" splits at the first dot (p = 3): "12" becomes the operator id,
        ' "abc" the key, and the user box shows OPERARIO instead of a grid choice; if the text
        ' before the dot isn't an integer, the whole text is the key.
        Dim p As Integer = InStr(Texclave.Text, ".")
        Dim Clave As String = ""
        Dim IdTecleado As Integer
        If p > 0 AndAlso Integer.TryParse(Mid(Texclave.Text, 1, p - 1), IdTecleado) Then
            Id_OperarioRetornado = IdTecleado
            TexUsuario.Text = "OPERARIO"
            Clave = Mid(Texclave.Text, p + 1)
        Else
            Clave = Texclave.Text
        End If

        ' The box is still empty when there was no grid click, no default user and no id prefix.
        If TexUsuario.Text = "" Then
            ModuleBas.MVcursor(Me, Windows.Forms.Cursors.Default) 'Restaura el Cursos de la flecha
            MsgBox("Primero debe seleccionar el nombre de usuario", MsgBoxStyle.Critical)
            DGV.Focus()
            Exit Sub
        End If

        For Each dr As DataRow In tOperarios.Rows
            ' Only the row with the selected id is compared, and both sides are lowered, so the
            ' key check ignores case.
            If dr("Id_Operario") = Id_OperarioRetornado Then
                'buscamos si la clave de userio es la correcta
                Dim SiClave As String = "" & dr("clave").ToString
                SiClave = SiClave.ToLower

                'Posar clave 1 o 2 para USUARIO1 o USUARIO2
                If SiClave = Clave.ToLower Then

                    ClaveOK = True
                    ' Close raises FormClosing with ClaveOK already True, so no quit prompt
                    ' appears.
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next


        ' The message depends on whether the id came from the "id.key" form, which set the user
        ' box to OPERARIO.
        If Mid(TexUsuario.Text, 1, 8) = "OPERARIO" Then
            ModuleBas.MVcursor(Me, Windows.Forms.Cursors.Default) 'Restaura el Cursos de la flecha
            MsgBox("La clave es el número que aparece despues de la palabra OPERARIO...", MsgBoxStyle.Critical, "Atención")
        Else 'es el usuario ADMNISTRADOR
            ModuleBas.MVcursor(Me, Windows.Forms.Cursors.Default) 'Restaura el Cursos de la flecha
            MsgBox("Clave errónea. Inténtelo de nuevo." & vbCrLf & _
                   "Las clave por defecto son:" & vbCrLf & _
                   "api, para el ADMINISTRADOR" & vbCrLf & _
                   "1, para USUARIO1" & vbCrLf & _
                   "2, para USUARIO2" _
                   , MsgBoxStyle.Critical, "Atención")
        End If
        ' After a failed key the form stays open and focus returns to the key box for another try.
        Texclave.Focus()
        ModuleBas.MVcursor(Me, Windows.Forms.Cursors.Default) 'Restaura el Cursos de la flecha
    End Sub

    Private Sub FrmClave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim Ancho As Integer = 4
        Dim myPen As Pen = New Pen(Drawing.Color.Gray, Ancho)
        ' The pen is centred on the rectangle edge, so insetting by half the 4-pixel width keeps
        ' the whole border inside the form.
        Dim rect As Rectangle = New Rectangle(Ancho / 2, Ancho / 2, Me.Width - Ancho, Me.Height - Ancho)
        e.Graphics.DrawRectangle(myPen, rect)
        myPen.Dispose()
    End Sub

    Private Sub FrmClave_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Texclave.Focus()
        ModuleBas.MVcursor(Me, Windows.Forms.Cursors.Default)
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabUsuarioDesc.Click

    End Sub

    Private Sub BtnTeclado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTeclado.Click
        ' The on-screen keyboard writes straight into Texclave; confirming it runs the same accept
        ' path as Enter.
        FrmTecladoQ.Caja = Texclave
        FrmTecladoQ.ModoContraseña = True
        FrmTecladoQ.Descripcion = "Introduzca la contraseña"
        FrmTecladoQ.ShowDialog()
        If FrmTecladoQ.SeleccionOK Then
            BtnAceptar.PerformClick()
        End If
    End Sub

    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' The other columns are hidden, so the current cell is the name cell and its value is the
        ' operator name.
        TexUsuario.Text = DGV.CurrentCell.Value
        Id_OperarioRetornado = DGV.CurrentRow.Cells("Id_Operario").Value
        Texclave.Focus()
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        ' Repeats CellClick; both events can fire for one click, which only repeats the same
        ' assignments.
        TexUsuario.Text = DGV.CurrentCell.Value
        Id_OperarioRetornado = DGV.CurrentRow.Cells("Id_Operario").Value
        Texclave.Focus()
    End Sub

    Private Sub Texclave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Texclave.KeyPress
        ' KeyDown has already run the accept click, so the Enter character is just marked handled
        ' here.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub Texclave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texclave.TextChanged

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub LabUsuarioDesc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabUsuarioDesc.MouseDown

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub Picfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Picfondo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
End Class
