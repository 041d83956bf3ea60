' Shows a login form that lists the users from tMedicos whose ControlUsuario flag is set and
' checks the typed password for the chosen one. Load fills the sorted list and the HTmedicos
' name-to-code map, then preselects the default user if there is one. Choosing a name stores its
' code in pC_UsuarioPorDefectoPrograma, which BtnAceptar uses to find the user's row. When the
' form closes, ClaveOK decides whether the program ends or FrmUDP opens.
Imports System.Data

Public Class FrmClave
    ''' <summary>
    ''' FormClosed reads this flag, and only a matching password in BtnAceptar sets it to True.
    ''' </summary>
    Public ClaveOK As Boolean = False

    ''' <summary>
    ''' Maps each listed name to its C_Medico, so the names of flagged rows must be unique, because
    ''' Hashtable.Add throws on a repeated key.
    ''' </summary>
    Dim HTmedicos As New Hashtable
    Private Sub Texclave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Texclave.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnAceptar.PerformClick()
        End If
    End Sub

    Private Sub FrmClave_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without a matching password, through Cancel or the window's close box, ends the
        ' whole application.
        If ClaveOK = False Then
            End
        Else
            FrmUDP.Show()
        End If
    End Sub
    Private Sub FrmClave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabUsuarios.Text = My.Resources.Idioma.Usuarios
        LabUsuario.Text = My.Resources.Idioma.Usuario
        LabClave.Text = My.Resources.Idioma.Clave


        TexUsuario.Text = ""


        ' The sorted view fills the list alphabetically and leaves the row order of tMedicos
        ' unchanged.
        Dim tmp As New DataView(tMedicos)
        tmp.Sort = "nombre"

        For Each Fila As DataRowView In tmp
            If Fila.Item("ControlUsuario") Then
                LisUsuarios.Items.Add(Fila.Item("nombre"))
                HTmedicos.Add(Fila.Item("nombre"), Fila.Item("C_Medico"))
            End If
        Next
        If LisUsuarios.Items.Count = 0 Then
            MsgBox(My.Resources.Idioma.NoHayNigunUsuarioEntrar, MsgBoxStyle.Critical, "Atención")
            End
        End If
        ' Preselects the default user only when its code is positive and matches one of the listed
        ' names; otherwise the user box stays empty.
        If pC_UsuarioPorDefectoPrograma > 0 Then
            For Contador As UInt16 = 0 To LisUsuarios.Items.Count - 1
                If HTmedicos.Item(LisUsuarios.Items(Contador).ToString) = pC_UsuarioPorDefectoPrograma Then
                    TexUsuario.Text = LisUsuarios.Items(Contador).ToString
                    pC_UsuarioPorDefectoPrograma = HTmedicos.Item(TexUsuario.Text)
                    LisUsuarios.Text = TexUsuario.Text
                    Exit For
                End If
            Next
        End If


        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2


    End Sub
    Private Sub LisUsuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisUsuarios.Click
        TexUsuario.Text = LisUsuarios.Text
        ' Keeps the shared code in step with the chosen name, because BtnAceptar searches by this
        ' code and not by the text.
        pC_UsuarioPorDefectoPrograma = HTmedicos.Item(TexUsuario.Text)
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ClaveOK = False
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim ClaveBD As String
        ' Passwords are compared in lowercase, so "Abc" matches a stored "aBC". If no row has the
        ' code or the password differs, the loop finishes and the error message is shown.
        For Each Fila As DataRow In tMedicos.Rows
            If Fila.Item("C_Medico") = pC_UsuarioPorDefectoPrograma Then
                ClaveBD = "" & Fila.Item("clave").ToString
                ClaveBD = ClaveBD.ToLower

                If ClaveBD = Texclave.Text.ToLower Then
                    MDI.ToolStripStatusLabMedico.Text = TexUsuario.Text
                    pConfiguracion.CodigoOperario = HTmedicos.Item(TexUsuario.Text)
                    ClaveOK = True
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next
        MsgBox(My.Resources.Idioma.ClaveErronea & "." & My.Resources.Idioma.IntentaloNuevo, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
        Texclave.Focus()
    End Sub
    Private Sub FrmClave_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Moves focus to the password box only when Load has already filled in a user.
        If TexUsuario.Text <> "" Then
            Texclave.Focus()
        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim fuente As New Font("arial", 28, FontStyle.Bold)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' The name is drawn in gray one pixel down and to the right first, then in steel blue on
        ' top, which gives a drop-shadow effect.
        e.Graphics.DrawString(NombreComercialPrograma, fuente, System.Drawing.Brushes.Gray, 3, 3)
        e.Graphics.DrawString(NombreComercialPrograma, fuente, System.Drawing.Brushes.SteelBlue, 2, 2)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        fuente.Dispose()
    End Sub
End Class
