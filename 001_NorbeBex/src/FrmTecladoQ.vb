''' <summary>
''' An on-screen keyboard dialog that edits the text of a control supplied by the caller.
''' MostrarTeclado stores the target and options, shows FrmOpaca, blocks on ShowDialog, and closes
''' FrmOpaca only after this dialog closes. On load the target's current text is copied into
''' TexTexto, the caption and password mask are applied, and the listed keys are hidden. Key buttons
''' append to TexTexto. Intro writes the result back and sets SeleccionOK to True, while Esc sets it
''' to False. The caller reads SeleccionOK after MostrarTeclado returns.
''' </summary>
Public Class FrmTecladoQ
    ''' <summary>
    ''' Declared without a type, so Text and value are resolved late at run time. A target lacking
    ''' both members throws, and the Try blocks below catch that.
    ''' </summary>
    Public Caja
    Public Descripcion As String = ""
    Public ModoContraseña As Boolean = False
    Public MostrarTeclaMayusculas As Boolean = True
    ''' <summary>
    ''' A "~"-separated list of key captions to hide. Load reads it, so it must be set before
    ''' MostrarTeclado is called. For example, "Ñ~," hides the keys captioned "Ñ" and ",".
    ''' </summary>
    Public BloquearLasTeclas As String = ""
    ''' <summary>
    ''' MostrarTeclado never resets this. It keeps its last value unless Esc or Intro runs before
    ''' the form closes.
    ''' </summary>
    Public SeleccionOK As Boolean

    ''' <summary>
    ''' Only the reference from LaCaja is kept in Caja, and the write-back goes through that
    ''' reference. teclaShit only controls whether the caps checkbox is visible.
    ''' </summary>
    Public Sub MostrarTeclado(ByRef LaCaja As Object, ByVal EsContraseña As Boolean, ByVal Titulo As String, ByVal teclaShit As Boolean)
        Caja = LaCaja
        ModoContraseña = EsContraseña
        Descripcion = Titulo
        MostrarTeclaMayusculas = teclaShit
        FrmOpaca.Show()
        ShowDialog()
        FrmOpaca.Close()
    End Sub

    Private Sub FrmTecladoQ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the dialog in the primary screen's working area. For example, with a work area
        ' 1024 wide and a form 800 wide, X is (1024-800)/2 = 112.
        Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)

        ' Reads Text first and falls back to value for targets without a Text member. The message
        ' appears only if both reads fail, and loading then continues.
        Try
            TexTexto.Text = Caja.Text
        Catch ex As Exception

            Try
                TexTexto.Text = Caja.value
            Catch ex2 As Exception
                MsgBox("No se ha seleccionado caja de texto")
            End Try
        End Try
        CheMayusculas.Visible = MostrarTeclaMayusculas
        LabDescripcion.Text = Descripcion

        If ModoContraseña Then
            TexTexto.PasswordChar = "*"
        Else
            TexTexto.PasswordChar = ""
        End If

        ' An empty list skips this block entirely.
        If BloquearLasTeclas.Length > 0 Then
            Dim str_arr() As String = BloquearLasTeclas.Split("~")
            For i As Integer = 0 To str_arr.Length - 1
                For Each ctl As Control In Me.Controls
                    ' Checks only the form's top-level controls for an exact caption match.
                    ' Because of Exit For, each entry hides at most one control.
                    If ctl.Text = str_arr(i) Then
                        ctl.Visible = False
                        Exit For
                    End If
                Next
            Next
        End If
        ' Setting SelectionStart past the end puts the caret at the end, so typed keys continue
        ' from there.
        TexTexto.SelectionStart = TexTexto.Text.Length + 1
        TexTexto.Focus()
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        ' Asks for confirmation only when the text has more than 5 characters. A 6-character text
        ' prompts first, while a 5-character text is cleared at once. Only button index 1 ("Si")
        ' clears.
        If TexTexto.Text.Length > 5 Then
            FrmMsgBox.TextoBoton1 = "Si"
            FrmMsgBox.TextoBoton3 = "No"
            FrmMsgBox.Mensaje("¿Desea borrar la descrición del artículo?", "0", "Atención")
            If FrmMsgBox.RetornoIndiceBotonPulsado = 1 Then
                TexTexto.Text = ""
            End If
        Else
            TexTexto.Text = ""
        End If
        TexTexto.Focus()
    End Sub

    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
        SeleccionOK = False
        Me.Close()
    End Sub


    Private Sub BtnIntro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIntro.Click

        ' Set before the write-back, so it stays True even if both writes fail.
        SeleccionOK = True
        Try
            Caja.Text = TexTexto.Text
        Catch ex As Exception
            Try
                Caja.value = TexTexto.Text
            Catch ex2 As Exception
                MsgBox("No se ha seleccionado caja de texto")
            End Try
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves every character key. It appends the caption of the key that raised the
    ''' event.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, _
         Button9.Click, Button10.Click, _
        ButtonA.Click, ButtonB.Click, ButtonC.Click, ButtonD.Click, _
        ButtonE.Click, ButtonF.Click, ButtonG.Click, ButtonH.Click, ButtonI.Click, ButtonJ.Click, ButtonK.Click, ButtonL.Click, _
        ButtonM.Click, ButtonN.Click, ButtonÑ.Click, ButtonO.Click, ButtonP.Click, ButtonQ.Click, ButtonR.Click, ButtonS.Click, _
        ButtonT.Click, ButtonU.Click, ButtonV.Click, ButtonW.Click, ButtonX.Click, ButtonY.Click, ButtonZ.Click, _
        ButtonComa.Click, ButtonPunto.Click, ButtonPrimera.Click, ButtonPrimero.Click, ButtonBarra7.Click, ButtonBarraEspaciadora.Click, _
        ButtonDosPuntos.Click

        Dim bto As Button
        bto = sender
        ' The checkbox state, not the caption, decides the case. Captions without letters, such as
        ' "," or ":", append the same either way.
        If CheMayusculas.Checked Then
            TexTexto.Text = TexTexto.Text & bto.Text.ToUpper
        Else
            TexTexto.Text = TexTexto.Text & bto.Text.ToLower
        End If
        TexTexto.SelectionStart = TexTexto.Text.Length + 1
        TexTexto.Focus()
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        If TexTexto.Text.Length > 0 Then
            ' Drops the last character, so "abc" becomes "ab". The Length > 0 guard avoids calling
            ' Mid with a negative length.
            TexTexto.Text = Mid(TexTexto.Text, 1, Len(TexTexto.Text) - 1)
            TexTexto.SelectionStart = TexTexto.Text.Length + 1
        End If
        TexTexto.Focus()
    End Sub

    Private Sub CheMayusculas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheMayusculas.CheckedChanged

        ' Only the captions of A–Z and Ñ are re-cased here. This is for display only, because the
        ' click handler applies case from the checkbox itself.
        If CheMayusculas.Checked Then
            CheMayusculas.Text = "ABC..."
            ButtonA.Text = ButtonA.Text.ToUpper
            ButtonB.Text = ButtonB.Text.ToUpper
            ButtonC.Text = ButtonC.Text.ToUpper
            ButtonD.Text = ButtonD.Text.ToUpper
            ButtonE.Text = ButtonE.Text.ToUpper
            ButtonF.Text = ButtonF.Text.ToUpper
            ButtonG.Text = ButtonG.Text.ToUpper
            ButtonH.Text = ButtonH.Text.ToUpper
            ButtonI.Text = ButtonI.Text.ToUpper
            ButtonJ.Text = ButtonJ.Text.ToUpper
            ButtonK.Text = ButtonK.Text.ToUpper
            ButtonL.Text = ButtonL.Text.ToUpper
            ButtonM.Text = ButtonM.Text.ToUpper
            ButtonN.Text = ButtonN.Text.ToUpper
            ButtonÑ.Text = ButtonÑ.Text.ToUpper
            ButtonO.Text = ButtonO.Text.ToUpper
            ButtonP.Text = ButtonP.Text.ToUpper
            ButtonQ.Text = ButtonQ.Text.ToUpper
            ButtonR.Text = ButtonR.Text.ToUpper
            ButtonS.Text = ButtonS.Text.ToUpper
            ButtonT.Text = ButtonT.Text.ToUpper
            ButtonU.Text = ButtonU.Text.ToUpper
            ButtonV.Text = ButtonV.Text.ToUpper
            ButtonW.Text = ButtonW.Text.ToUpper
            ButtonX.Text = ButtonX.Text.ToUpper
            ButtonY.Text = ButtonY.Text.ToUpper
            ButtonZ.Text = ButtonZ.Text.ToUpper
        Else
            CheMayusculas.Text = "abc..."
            ButtonA.Text = ButtonA.Text.ToLower
            ButtonB.Text = ButtonB.Text.ToLower
            ButtonC.Text = ButtonC.Text.ToLower
            ButtonD.Text = ButtonD.Text.ToLower
            ButtonE.Text = ButtonE.Text.ToLower
            ButtonF.Text = ButtonF.Text.ToLower
            ButtonG.Text = ButtonG.Text.ToLower
            ButtonH.Text = ButtonH.Text.ToLower
            ButtonI.Text = ButtonI.Text.ToLower
            ButtonJ.Text = ButtonJ.Text.ToLower
            ButtonK.Text = ButtonK.Text.ToLower
            ButtonL.Text = ButtonL.Text.ToLower
            ButtonM.Text = ButtonM.Text.ToLower
            ButtonN.Text = ButtonN.Text.ToLower
            ButtonÑ.Text = ButtonÑ.Text.ToLower
            ButtonO.Text = ButtonO.Text.ToLower
            ButtonP.Text = ButtonP.Text.ToLower
            ButtonQ.Text = ButtonQ.Text.ToLower
            ButtonR.Text = ButtonR.Text.ToLower
            ButtonS.Text = ButtonS.Text.ToLower
            ButtonT.Text = ButtonT.Text.ToLower
            ButtonU.Text = ButtonU.Text.ToLower
            ButtonV.Text = ButtonV.Text.ToLower
            ButtonW.Text = ButtonW.Text.ToLower
            ButtonX.Text = ButtonX.Text.ToLower
            ButtonY.Text = ButtonY.Text.ToLower
            ButtonZ.Text = ButtonZ.Text.ToLower
        End If

    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' Aceptar and Cancelar reuse the Intro and Esc handlers, so both routes set SeleccionOK
        ' and close the form the same way.
        BtnIntro.PerformClick()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        BtnEsc.PerformClick()
    End Sub

    Private Sub FrmTecladoQ_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Once the dialog is visible, this passes the default cursor to MVcursor for this form.
        MVcursor(Me, Cursors.Default)
    End Sub
End Class
