''' <summary>
''' Collects a registration key, strips spaces, dots and hyphens, saves it in the configuration as a
''' hidden secondary key, then decrypts the saved value with claseRegistro and compares it with the
''' configured CIF to report success or failure. Both outcomes, and cancelling, end the program so
''' the next launch reads the stored key. The caller must set valorAcodificar, which feeds both the
''' web activation link and a Shift-click path that fills the box with claseRegistro's encryption of
''' it.
''' </summary>
Public Class FrmRegistro
    Public valorAcodificar As String
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        MsgBox("El programa se va a cerrar.", MsgBoxStyle.Information)
        End
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim Lic_CIF, Lic_Secundario As String
        If TexRegistro.Text.Trim = "" Then
            MsgBox("Debe introducir la clave de registro.", MsgBoxStyle.Information)
            TexRegistro.Focus()
            Exit Sub
        End If

        Dim textoMod As String
        textoMod = TexRegistro.Text
        ' Separators are removed so formatted input matches, e.g. "AB-12.3 4" becomes "AB1234"
        ' before it is stored.
        textoMod = textoMod.Replace(" ", "")
        textoMod = textoMod.Replace(".", "")
        textoMod = textoMod.Replace("-", "")
        ' The key is stored before it is checked, so a wrong key is saved too and replaces any
        ' earlier one.
        pConfiguracion.VerticalSet("CLAVE SECUNDARIA", "_OCULTO") = textoMod

        Lic_CIF = pConfiguracion.VerticalClave("CIF", "")
        Lic_Secundario = pConfiguracion.VerticalClave("CLAVE SECUNDARIA", "?")
        Dim licencia As New claseRegistro
        Lic_Secundario = licencia.Desencriptar(Lic_Secundario)
        ' The key is valid only when decrypting it yields the CIF, ignoring leading and trailing
        ' spaces on both sides.
        If Lic_Secundario.Trim <> Lic_CIF.Trim Then
            MsgBox("La clave introducida es errónea.", MsgBoxStyle.Critical)
        Else
            MsgBox("Ha activado correctamente el programa", MsgBoxStyle.Information)
        End If
        ' The End that follows stops the whole application at once, whichever message was shown.
        MsgBox("Ahora el programa se va a cerrar. A continuación ejecutelo de nuevo para que los cambios surtan efecto.", MsgBoxStyle.Information)
        End

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabPuedeAdquir.Click
        ' Concatenating with "" turns a Nothing value into an empty string, so one test covers
        ' both.
        If "" & valorAcodificar = "" Then
            MsgBox("No se puede activar por internet porque no ha definido el CIF de la empresa en la configuración", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim llamada As String
        llamada = "http://www.proveedor-software.example/proyectos/myconsulta/Default.aspx"
        ' Opens the activation page in the default browser, with the CIF appended as a query
        ' parameter without escaping.
        Process.Start(llamada & "?CIF=" & valorAcodificar)
    End Sub

    Private Sub FrmRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.RegistroPrograma
        LabIntroducir.Text = My.Resources.Idioma.IntroducirCodigoRegistro
        LabPuedeAdquir.Text = My.Resources.Idioma.PuedeAdquirir
    End Sub

    Private Sub FrmRegistro_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Only a click on the form while Shift is held asks for a passphrase; a case-insensitive
        ' match puts the encryption of valorAcodificar into TexRegistro, ready for BtnAceptar.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            Dim resp As String
            resp = InputBox("clave boniato")
            If resp.ToLower = "clave_placeholder" Then
                Dim miRegistro As New claseRegistro
                Dim codificado As String
                codificado = miRegistro.Encriptar(valorAcodificar)
                TexRegistro.Text = codificado
            End If
        End If
    End Sub

    Private Sub LabIntroducir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabIntroducir.Click

    End Sub
End Class
