''' <summary>
''' A modal message dialog that returns which button the user pressed. The caller sets the public
''' button and checkbox texts, then calls Mensaje, which fills the text and title labels, blocks in
''' ShowDialog and returns the index the button handlers stored. On Load, a button or the checkbox
''' is shown only if its text is not empty, and the returned index is reset to -1. Each button click
''' stores 1, 2 or 3 and closes the form. Each checkbox change is copied into RetornoEstadoCheckBox
''' so the caller can read it after Mensaje returns.
''' </summary>
Public Class FrmMsgBox
    ''    TAMBIEN DISPONE DE HASTA TRES BOTONES PERSONALIZABLES en TEXTO
    ''    TAMBIEN TIENE UN CHECKBOX PERSONALIZABLE EN NOMBRE Si no se da texto no se visibiliza
    ''    DEVUELVE EL INDICE DEL BOTONPULSADO: 1 , 2 O 3 
    Public TextoCheckBox As String
    Public TextoBoton1 As String
    Public TextoBoton2 As String
    Public TextoBoton3 As String
    Public RetornoIndiceBotonPulsado As Integer = 0
    Public RetornoEstadoCheckBox As Boolean = False

    Private Sub FrmMsgBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clears the checkbox text, the button captions and the title, so a reused instance does
        ' not show them unless they are set again.
        TextoCheckBox = ""
        Button1.Text = "" : Button2.Text = "" : Button3.Text = ""
        LabTitulo.Text = ""
    End Sub
    Private Sub FrmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form in the primary screen's working area; for example, a 1920-pixel-wide
        ' area and a 400-pixel form give a left edge of (1920 - 400) / 2 = 760.
        Me.Location = New System.Drawing.Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)

        ' Stays at -1 if the form is closed by any path other than a button handler, and Mensaje
        ' then returns -1.
        RetornoIndiceBotonPulsado = -1

        Button1.Visible = False : Button2.Visible = False : Button3.Visible = False
        If TextoBoton1 <> "" Then
            Button1.Text = TextoBoton1
            Button1.Visible = True
        End If
        If TextoBoton2 <> "" Then
            Button2.Text = TextoBoton2
            Button2.Visible = True
        End If
        If TextoBoton3 <> "" Then
            Button3.Text = TextoBoton3
            Button3.Visible = True
        End If
        ' Unchecking here means the box always opens unticked, even when the same instance is
        ' shown again.
        CheMensaje.Visible = False : CheMensaje.Checked = False
        If TextoCheckBox <> "" Then
            CheMensaje.Text = TextoCheckBox
            ' Centres the checkbox horizontally after its text has been set.
            CheMensaje.Left = (Me.Width - CheMensaje.Width) / 2
            CheMensaje.Visible = True
        End If
    End Sub

    Public Function Mensaje(ByVal Texto As String, ByVal Botones As String, ByVal Titulo As String) As Integer

        LabTexto.Text = Texto
        LabTitulo.Text = Titulo

        ' ShowDialog blocks until a button handler calls Close, so the next line reads the index
        ' that handler stored.
        ShowDialog()
        Return RetornoIndiceBotonPulsado
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RetornoIndiceBotonPulsado = 1
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RetornoIndiceBotonPulsado = 2
        Me.Close()
    End Sub
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RetornoIndiceBotonPulsado = 3
        Me.Close()
    End Sub
    Private Sub CheMensaje_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheMensaje.CheckedChanged
        RetornoEstadoCheckBox = CheMensaje.Checked
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RetornoIndiceBotonPulsado = 3
        Me.Close()
    End Sub
    Private Sub FrmMsgBox_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        MVcursor(Me, Cursors.Default)
    End Sub
    Private Sub LabTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabTexto.Click

    End Sub
End Class
