Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.PrintPreviewDialog
''' <summary>
''' Callers must set PD, and optionally Impresora, before the form is shown, because Load reads
''' PD.PrinterSettings.
''' </summary>
Public Class FrmVisor
    'Nombre del procedimieto quye llama y creación de impresora PD.printersettings

    Public PD As PrintDocument
    Public Impresora As String

    Private tituloOriginaOcopia As String = "SIN DEFINIR"
    ''' <summary>
    ''' Starts at 1, so the first Load checks "Original + 2 copias". It keeps the last choice while
    ''' the form stays open.
    ''' </summary>
    Private indiceCopia As Integer = 1
    ' Le decimos a la impresora atendiendo a los indices de los Radio Botones para imprimir original o copia
    ' 1=>indica imprimir original más dos copias
    ' 2=>indica imprimir original más una copia
    ' 3=>indica imprimir original
    ' 4=>indica imprimira copia
    Private Sub Imprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ' If no radio button is checked, the previous indiceCopia is kept.
        If RadioButton1.Checked Then
            indiceCopia = 1
        ElseIf RadioButton2.Checked Then
            indiceCopia = 2
        ElseIf RadioButton3.Checked Then
            indiceCopia = 3
        ElseIf RadioButton4.Checked Then
            indiceCopia = 4
        End If
        Dim iIndice1 As Integer
        ' If the combo text matches no installed printer, PD keeps the printer it already had.
        For iIndice1 = 0 To PrinterSettings.InstalledPrinters.Count - 1
            If PrinterSettings.InstalledPrinters.Item(iIndice1).ToString = CmbImpresoras.Text Then
                PD.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters.Item(iIndice1).ToString
                Exit For
            End If
        Next
        ' Mono's PrintPreviewControl leaves the document printing to its preview: print to the printer.
        PD.PrintController = New StandardPrintController
        ' Each PD.Print() runs the whole document again as a separate job, so case 1 sends three
        ' full jobs. The title is set before each call, and drawn on each page.
        AddHandler PD.PrintPage, AddressOf PrintDocument1_PrintPage
        Select Case indiceCopia
            Case 1
                ' indica imprlmir original mas dos copias
                tituloOriginaOcopia = "ORIGINAL"
                PD.Print()
                tituloOriginaOcopia = "COPIA"
                PD.Print()
                tituloOriginaOcopia = "COPIA SEGUNDA"
                PD.Print()
            Case 2
                'indica imprimir original mas una copia
                tituloOriginaOcopia = "ORIGINAL"
                PD.Print()
                tituloOriginaOcopia = "COPIA"
                PD.Print()
            Case 3
                'indica imprlmir só un odcumento original
                tituloOriginaOcopia = "ORIGINAL"
                PD.Print()
            Case 4
                'indica imprlmir só un odcumento copia
                tituloOriginaOcopia = "COPIA"
                PD.Print()
        End Select
        RemoveHandler PD.PrintPage, AddressOf PrintDocument1_PrintPage

    End Sub

    Private Sub FrmVisor_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub BtnZoomMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMenos.Click
        Try
            ' Zoom must stay above zero and the setter throws otherwise. At 0.4, subtracting 0.5
            ' would give -0.1, so the zoom stays as it was and a beep sounds.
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
    Private Sub LLenarComboImpresoras()
        Dim sCad As String
        Dim I1 As Integer
        For I1 = 0 To PrinterSettings.InstalledPrinters.Count - 1
            sCad = PrinterSettings.InstalledPrinters.Item(I1)
            CmbImpresoras.Items.Add(sCad)
        Next
    End Sub


    Private Sub FrmVisor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Width = MDI.ClientSize.Width - 16
        Me.Height = MDI.ClientSize.Height - 80
        Me.Top = 0
        Me.Left = 0


        PrintPreviewControl1.Document = PD
        PrintPreviewControl1.AutoZoom = True
        PrintPreviewControl1.UseAntiAlias = True

        ' This overrides the Top and Left of 0 set above and centres the form on the primary
        ' screen. For a 1366-wide working area and a 1000-wide form, Left is 183.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

        'Paso 2
        LLenarComboImpresoras()

        ToolTip1.SetToolTip(CmbImpresoras, "Seleccion de impresoras")

        If Impresora <> "" Then
            Try
                If CmbImpresoras.FindStringExact(Impresora) < 0 Then
                    LabMsg.Text = "La impresora : " & Impresora & " no existe."
                Else
                    CmbImpresoras.Text = Impresora
                End If
            Catch ex As Exception
                LabMsg.Text = "La impresora : " & Impresora & " no existe."
            End Try
        End If

        PrintPreviewControl1.Document = PD
        PrintPreviewControl1.AutoZoom = True
        Me.Text = "Visor " & PD.PrinterSettings.PrinterName
        ' With no printer chosen yet, this shows PD's current printer, so Print keeps sending to
        ' it.
        If CmbImpresoras.Text = "" Then
            CmbImpresoras.Text = PD.PrinterSettings.PrinterName
        End If
        Select Case indiceCopia

            Case 1
                'indica imprlmir original mas dos copias
                RadioButton1.Checked = True
            Case 2
                'indica imprimir original mas una copia
                RadioButton2.Checked = True

            Case 3
                'indica imprlmir só un odcumento original
                RadioButton3.Checked = True

            Case 4
                'indica imprlmir só un odcumento copia
                RadioButton4.Checked = True

        End Select


    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub PrintPreviewControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewControl1.Click

    End Sub

    Private Sub PrintPreviewControl1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewControl1.SizeChanged

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The label goes in the top right corner, 150 mm from the left and 10 mm from the top.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.Graphics.DrawString(tituloOriginaOcopia, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 150, 10)
    End Sub

End Class
