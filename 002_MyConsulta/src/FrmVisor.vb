''' <summary>
''' Print preview window that shows a document in its preview control, sizes itself on load to fill
''' the main window's client area beside the left panel, and lets the user zoom in half steps or
''' close it.
''' </summary>
Public Class FrmVisor
    Public PD As System.Drawing.Printing.PrintDocument
    Private Sub Imprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click

        ' The setting key ends with this machine's name in upper case, so each computer can be
        ' configured on its own; "1" is passed as the default value.
        If pConfiguracion.VerticalClave("CORTAR PAPEL IMPRESORA TICKETS " & My.Computer.Name.ToUpper, "1") > 0 Then
            Dim PD As PrintDialog = New PrintDialog()
            Dim sCortarPapel As String = Chr(27) & "i"    'ordenes ESC / POS
        End If

    End Sub

    Private Sub FrmVisor_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub BtnZoomMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMenos.Click
        Try
            ' If the new zoom is rejected, for example 0.5 minus 0.5 giving 0, the exception is
            ' swallowed and a beep is the only feedback.
            PrintPreviewControl1.Zoom -= 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub BtnZoomMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMas.Click
        Try
            PrintPreviewControl1.Zoom += 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub FrmVisor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For a client area 1200 wide with a 200-wide left panel, the form becomes 1200 - 200 - 16
        ' = 984 wide.
        Me.Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
        Me.Height = MDI.ClientSize.Height - 80
        Me.Top = 0
        Me.Left = 0

        ' AutoZoom fits the page to the control until a zoom button sets the zoom by hand.
        PrintPreviewControl1.AutoZoom = True
        PrintPreviewControl1.UseAntiAlias = True

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub PrintPreviewControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewControl1.Click

    End Sub

    Private Sub PrintPreviewControl1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewControl1.SizeChanged
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub

End Class
