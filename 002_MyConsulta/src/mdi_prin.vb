' Main MDI container window that arranges and closes its child forms, opens a single shared agenda
' child, and asks for confirmation before the program exits. The layout menu items pass an
' MdiLayout value to LayoutMdi. The agenda button looks for an existing child by its Name before
' creating a new FrmAgenda. On closing, a Yes answer sets a flag on FrmUDP and closes that form,
' while a No answer cancels the close. When RegistradoOK is false after a Yes, a random query
' string is built and handed to Process.Start before the window finishes closing.
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region "Declaraciones y variables"

#End Region

#Region "Menús de opciones"


    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()      'Esto no tiene marcha atrás

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        'Use My.Computer.Clipboard to insert the selected text or images into the clipboard
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Use My.Computer.Clipboard to insert the selected text or images into the clipboard
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        'Use My.Computer.Clipboard.getText() or My.Computer.Clipboard.GetData to retrieve information from the clipboard.
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        ' Sent cascade Message
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        ' Send vertical tile Message
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        ' Send horizontal tile Message
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        ' Send arrange all Message
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child windows 

        Dim ChildForm As Form

        ' MdiChildren returns an array snapshot, so closing children inside the loop does not
        ' disturb the enumeration.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

#End Region

#Region "Menús de Agendas"
    Private Sub ToolStripButtonAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ChildForm As Form
        Dim FrmAg1 As FrmAgenda
        'Si existe una agenda la sacamos al frente.
        For Each ChildForm In Me.MdiChildren
            ' The match is by Name, so the name assigned below is what makes a later click reuse
            ' this child instead of opening a second agenda.
            If ChildForm.Name = "FrmAgendaPrincipal" Then
                ChildForm.BringToFront()
                Return
            End If
        Next
        ' Name and MdiParent are set before Show, so the form appears inside this window and the
        ' loop above can find it on the next click.
        FrmAg1 = New FrmAgenda
        FrmAg1.Name = "FrmAgendaPrincipal"
        FrmAg1.MdiParent = Me
        FrmAg1.C_Agenda = 1            'En todas las agendas se asigna el 1 porque se debe utilizar el formulario para los médicos
        FrmAg1.C_Medico = pC_MedicoPorDefectoAgenda     'Para todos los médicos
        FrmAg1.Show()

    End Sub

#End Region

#Region "Cierre del programa"
    Private Sub MDI_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim ControlReg As String
        Dim k As Integer

        ' Any answer other than Yes falls to the Else branch and cancels the close.
        If MsgBox("¿Salir del programa?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
            ' The flag is set before Close, so it is already in place while FrmUDP runs its own
            ' closing.
            FrmUDP.OrdenCierreMDI = True
            FrmUDP.Close()

            ' A registered run leaves here with e.Cancel unset, so the window closes without
            ' building or opening anything.
            If RegistradoOK = True Then Exit Sub
            ' Randomize seeds Rnd from the system timer, so each exit yields a different string.
            Randomize()

            ' Builds four key=value pairs joined by "&" after a leading "?". Keys use codes
            ' CInt(Rnd()*25+97), from 97 to 122, and values use CInt(Rnd()*10+97), from 97 to 107.
            ' For example, Rnd()=0.5 gives 109.5 in a key, which CInt rounds to the even 110.
            ' Total length is 1 + 4*19 + 3 = 80 characters.
            ControlReg = "?"
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 25 + 97))
            Next
            ControlReg = ControlReg & "="
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 10 + 97))
            Next
            ControlReg = ControlReg & "&"
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 25 + 97))
            Next
            ControlReg = ControlReg & "="
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 10 + 97))
            Next
            ControlReg = ControlReg & "&"
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 25 + 97))
            Next
            ControlReg = ControlReg & "="
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 10 + 97))
            Next
            ControlReg = ControlReg & "&"
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 25 + 97))
            Next
            ControlReg = ControlReg & "="
            For k = 1 To 9
                ControlReg = ControlReg & Chr(CInt(Rnd() * 10 + 97))
            Next

            ' Any failure to start the process is swallowed, so the program still exits.
            Try
                Process.Start("http://www.software.example/proyectos/myconsulta/Default.aspx" & ControlReg)
            Catch ex As Exception
            End Try

        Else
            e.Cancel = True
        End If


    End Sub
#End Region

End Class
