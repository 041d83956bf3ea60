' Manages a patient window whose title label and panel act as a drag handle, and on release it
' snaps to the left or right edge of the MDI container. Dragging depends on MouseDown storing the
' grab point in Me.Tag before any MouseMove reads it back. On closing, it offers to save, then
' restores the MDI background colour. BuscarPaciente turns the search text into a parameterised
' OleDb query on pConexion and fills LabCP and TexNombre, passing several matches to
' FrmBuscarPacientes. NumeroRaicesPieza maps tooth numbers to root counts.
Imports System.Data.OleDb

Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

#Region "Arrastre del form"

    ''' <summary>
    ''' Remembers where inside the control the left button went down, so later moves keep that point
    ''' under the cursor.
    ''' </summary>
    Private Sub LabTitulo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabTitulo.MouseDown, PanTitulos.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tag = New Drawing.Point(e.X, e.Y)
        Else
        End If
    End Sub


    Private Sub LabTitulo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabTitulo.MouseMove, PanTitulos.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim loc As Drawing.Point, aa As New Drawing.Point()
            loc = CType(Me.Tag, Drawing.Point)
            ' The difference between the cursor and the grab point shifts the form, e.g. grabbed
            ' at X=10 with the cursor now at X=25 moves it 15 pixels right.
            If e.X <> loc.X Then
                Me.Left += e.X - loc.X
            End If
            If e.Y <> loc.Y Then
                Me.Top += e.Y - loc.Y
                End If
        Else
        End If
        
    End Sub

    Private Sub LabTitulo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabTitulo.MouseUp, PanTitulos.MouseUp
        Me.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip.Show() 'se podran multiplicar varias ventanas
        Else
            ' A left edge inside PanLeft's width snaps the form to PanLeft.Left at the top,
            ' stretched to the client height minus 4.
            If Me.Left < MDI.PanLeft.Width Then
                Me.Left = MDI.PanLeft.Left
                Me.Top = 0
                Me.Height = MDI.ClientRectangle.Height - 4
            Else
                ' A right edge past the client width minus PanLeft's width snaps it inside that
                ' limit, e.g. client 1000, PanLeft 150, form 300 gives Left = 1000 - 150 - 300 - 4
                ' = 546.
                If (Me.Left + Me.Width) > MDI.ClientRectangle.Width - MDI.PanLeft.Width Then
                    Me.Left = MDI.ClientRectangle.Width - MDI.PanLeft.Width - Me.Width - 4
                    Me.Top = 0
                    Me.Height = MDI.ClientRectangle.Height - 4
                End If
            End If
        End If
    End Sub

#End Region


#Region "TratamientoDePiezas"
    Private Function NumeroRaicesPieza(ByVal NumeroPieza As Integer) As Integer
        ' Numbers 51 to 88 are shifted down by 40, so 55 is treated as 15 and returns 1; any
        ' number matching no case returns 0, the Integer default.
        If NumeroPieza > 50 Then NumeroPieza -= 40
        Select Case NumeroPieza
            Case 16, 17, 18, 26, 27, 28 ''Molares superiores Primer molar superior, segundo molar superior, tercer molar superior
                Return 3
            Case 11, 12, 13, 15, 21, 22, 23, 25, 41, 42, 43, 44, 45, _
                    31, 32, 33, 34, 35 ''Incisivos, caninos y premolares
                Return 1
            Case 14, 24, 36, 37, 38, 46, 47, 48
                Return 2
        End Select
    End Function

#End Region

#Region "Eventos del form"
    ''' <summary>
    ''' Clicking the form background closes either pop-up panel that is open.
    ''' </summary>
    Private Sub FrmOdon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If PanSubGrupos.Visible Then
            PanSubGrupos.Visible = False
        End If
        If PanDiente3X.Visible Then
            PanDiente3X.Visible = False
        End If
    End Sub

    Private Sub FrmOdon_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CambiarColorFondoMDI(RecordarColor)
    End Sub

    Private Sub FrmOdon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim res As Object
        ' An enabled save button counts as unsaved changes: Cancel keeps the form open, Yes runs
        ' the save click first, No closes without saving.
        If Btnsalvar.Enabled Then
            res = MsgBox("¿Desea salvar los cambios?", _
                     MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If res = MsgBoxResult.Cancel Then
                e.Cancel = True
            ElseIf res = MsgBoxResult.Yes Then
                Btnsalvar.PerformClick()
            End If
        End If
    End Sub

    Private Sub FrmOdon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                TexBuscar.Focus()
        End Select
   End Sub

    Private Sub FrmOdon_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub FrmOdon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when one patient ends up chosen, either as the sole match or from the
    ''' dialog; no match sets LabCP to 0.
    ''' </summary>
    Private Function BuscarPaciente(ByVal texto As String) As Boolean
        Dim Consulta As New OleDbCommand()
        Dim Comando As String = "SELECT cp,Nombre,FechaN,Telefono,Movil, Direccion FROM paciente "
        Dim PorcentajeDelante As String, Cadena As String
        Dim PorcentajeRemplazo As String = Strings.Mid(texto, 1, 3).ToUpper
        If texto <> "" Then
            ' A leading "%" lets the match occur anywhere in the field and is stripped before the
            ' numeric test, so "%555" still becomes the code lookup cp=555.
            If (Strings.Mid(texto, 1, 1) = "%") Then 'para buscar en cualquier lugar
                PorcentajeDelante = "%"
                Cadena = Strings.Mid(texto, 2)
            Else
                PorcentajeDelante = ""
                Cadena = texto
            End If
            If IsNumeric(Cadena) Then
                ' Numeric text under 6 characters is a patient code; longer text is matched as a
                ' phone, mobile or NIF prefix, and only the phone search uses the leading "%".
                If Cadena.Length < 6 Then
                    Comando &= " WHERE cp=?"
                    Consulta.Parameters.AddWithValue("cp", CDbl(Cadena))
                Else
                    Comando &= " WHERE (telefono LIKE ? OR movil LIKE ? OR NIF LIKE ?)"
                    ' OleDb binds "?" placeholders by position, so parameters must be added in
                    ' placeholder order.
                    Consulta.Parameters.AddWithValue("telefono", PorcentajeDelante & Cadena & "%")
                    Consulta.Parameters.AddWithValue("movil", Cadena & "%")
                    Consulta.Parameters.AddWithValue("nif", Cadena & "%")
                End If

            Else
                Comando &= " WHERE nombre LIKE ?"
                Consulta.Parameters.AddWithValue("nombre", PorcentajeDelante & Cadena & "%")
            End If
        End If
        ''para que no salga disponible
        Comando &= If(texto <> "", " AND", " WHERE") & " nombre <> 'DISPONIBLE' "
        Comando &= " ORDER BY nombre"
        ' With empty text no parameters are added and every patient not named DISPONIBLE is
        ' listed.
        Consulta.CommandText = Comando
        Consulta.Connection = pConexion
        Dim ada As New OleDbDataAdapter(Consulta)
        Dim dts As Object = New DataTable
        ' Fill opens pConexion if it is closed and returns it to that state afterwards.
        ada.Fill(dts)
        Select Case dts.rows.count
            Case 0
                MsgBox("Paciente no encontrado")
                LabCP.Text = CStr(0)
                Return (False)
            Case 1
                TexNombre.Text = CStr(dts.rows(0).item("nombre"))
                LabCP.Text = CStr(dts.rows(0).item("cp"))
                Return (True)
            Case Else
                ' Several matches hand the original text to the search dialog, and its
                ' filaRetornada is read after the modal dialog closes.
                FrmBuscarPacientes.CadenaBusquedaPrevia = texto
                FrmBuscarPacientes.ShowDialog()
                If Not IsNothing(FrmBuscarPacientes.filaRetornada) Then
                    LabCP.Text = CStr(FrmBuscarPacientes.filaRetornada("cp"))
                    TexNombre.Text = CStr(FrmBuscarPacientes.filaRetornada("nombre"))
                    Return (True)
                Else
                    Return (False)
                End If
        End Select
    End Function
End Class
