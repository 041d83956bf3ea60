''' <summary>
''' A form that removes one document chosen by its number. The user types or pastes the number, or a
''' caller sets Documento before showing the form to prefill it. Accepting checks the number's
''' syntax, loads it into a ClaseDocumento, tints the form with that document's colour and asks for
''' confirmation. After confirmation it closes any open FrmTPV or FrmVistaH windows and calls
''' AnularDocumento with the two checkbox flags. Only on success does it clear the MDI document list
''' and number box and close itself.
''' </summary>
Public Class FrmAnularDocumento
    ''' <summary>
    ''' Read once in Load to prefill the box, and reset to empty when the form closes.
    ''' </summary>
    Public Documento As String = ""
    Private DocumentoAanular As ClaseDocumento
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim contador As Integer
        If SintaxisDocumento9digitos(TexDocDesde, False) = False Then
            MsgBox("Sintaxis del número de documento errónea", MsgBoxStyle.Critical)
            TexDocDesde.Focus()
            Exit Sub
        End If
        DocumentoAanular = New ClaseDocumento(TexDocDesde.Text)
        Me.BackColor = DocumentoAanular.ColorDocumento
        ' A Nothing NumDoc is how a document that was not found shows up here.
        If IsNothing(DocumentoAanular.NumDoc) Then
            MsgBox("No se encuentra el documento" & TexDocDesde.Text)
            Exit Sub
        End If
        If MsgBox("¿Borrar definitivamente el documento " & TexDocDesde.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "confirmar") = vbYes Then
            'cerrar formularios
            Dim nombreform$ = ""
            ' Closing a form removes it from OpenForms, so counting down keeps the remaining
            ' indices valid; counting up would skip the form after each one closed.
            For contador = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                nombreform = System.Windows.Forms.Application.OpenForms.Item(contador).GetType.ToString
                If nombreform = "NorbeBex.FrmTPV" OrElse nombreform = "NorbeBex.FrmVistaH" Then System.Windows.Forms.Application.OpenForms.Item(contador).Close()
            Next
            ' If this returns anything but True, the form stays open with its input intact.
            If DocumentoAanular.AnularDocumento(DocumentoAanular.NumDoc, CheAlmacen.Checked, CheFactura.Checked) = True Then
                MsgBox("Documento " & TexDocDesde.Text & " anulado.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                MDI.LisDocumentos.Items.Clear()
                MDI.TexNumDoc.Text = ""
                Me.Close()
            End If
        End If
    End Sub

    Private Sub FrmAnularDocumento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Documento = ""
    End Sub

    Private Sub FrmAnularDocumento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'verificar si el portapapeles tiene un posible número de documento
        If Clipboard.ContainsText() And Clipboard.GetText.Length < 10 Then
            BtnPegar.Visible = True
        Else
            BtnPegar.Visible = False
        End If
        TexDocDesde.Text = ""
        If Documento <> "" Then TexDocDesde.Text = Documento
        ' Only a prefilled number is looked up at load, just to set the colour; removal still
        ' needs Accept.
        If TexDocDesde.Text <> "" Then
            DocumentoAanular = New ClaseDocumento(TexDocDesde.Text)
            Me.BackColor = DocumentoAanular.ColorDocumento
        End If
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexDocDesde.KeyDown
        ' Enter runs the same validation and confirmation as clicking Accept.
        If e.KeyCode = Keys.Enter Then BtnAceptar.PerformClick()
    End Sub

    Private Sub FrmAnularDocumento_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPegar.Click
        TexDocDesde.Text = Clipboard.GetText
    End Sub

End Class
