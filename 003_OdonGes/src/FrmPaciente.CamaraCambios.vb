' Shows a live webcam preview inside picCapture through the Windows video capture window messages,
' and saves a snapshot as the patient's photo. btnStart opens the preview, btnSave copies a frame
' through the clipboard and then closes the preview, and btnStop closes it without saving. The
' hHwnd and iDevice fields tie these calls together. The file also tracks unsaved changes through
' HayCambios, notifies the MDI form when the form closes, and lets the user drag the borderless
' area to move the form.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports BasOdonGes

Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form

    Private Sub LoadDeviceList()
        ' Space-filled buffers give the API room to write the name and version; 100 is passed as
        ' their length.
        Dim strName As String = Space(100)
        Dim strVer As String = Space(100)
        Dim bReturn As Boolean
        Dim x As Integer = 0

        'Load every device the driver reports
        Do
            ' Driver indices are probed from 0 upward, and the loop stops at the first index that
            ' returns False, so list position matches driver index.
            bReturn = capGetDriverDescriptionA(x, strName, 100, strVer, 100)
            If bReturn Then
                lstDevices.Items.Add(strName.Trim)
            End If
            x += 1
        Loop Until bReturn = False
    End Sub

    Private Sub OpenPreviewWindow()
        Dim iHeight As Integer
        Dim iWidth As Integer

        iHeight = picCapture.Height
        iWidth = picCapture.Width

        'Open Preview window in picturebox
        hHwnd = capCreateCaptureWindowA(iDevice, WS_VISIBLE Or WS_CHILD, 0, 0, 640, 480, picCapture.Handle.ToInt32, 0)

        'Connect to device
        If SendMessage(hHwnd, WM_CAP_DRIVER_CONNECT, iDevice, 0) Then
            'Set the preview scale
            SendMessage(hHwnd, WM_CAP_SET_SCALE, True, 0)
            'Set the preview rate (ms)
            SendMessage(hHwnd, WM_CAP_SET_PREVIEWRATE, 66, 0)
            'Start previewing the image
            SendMessage(hHwnd, WM_CAP_SET_PREVIEW, True, 0)
            'Resize window to fit in picturebox
            SetWindowPos(hHwnd, 1, 0, 0, picCapture.Width, picCapture.Height, SWP_NOMOVE Or SWP_NOZORDER)

            ' These buttons change only when the connect succeeds.
            btnSave.Enabled = True
            btnStop.Enabled = True
            btnStart.Enabled = False
        Else
            'Error connecting to device close window
            DestroyWindow(hHwnd)
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim img As Image
        Dim odata As IDataObject

        'Copy image to clipboard
        SendMessage(hHwnd, WM_CAP_EDIT_COPY, 0, 0)

        'Get image from clipboard and convert it to a bitmap
        odata = Clipboard.GetDataObject()

        ' WM_CAP_EDIT_COPY puts the current frame on the clipboard; if no bitmap is found there,
        ' nothing else happens and the preview stays open.
        If odata.GetDataPresent(GetType(System.Drawing.Bitmap)) Then
            img = CType(odata.GetData(GetType(System.Drawing.Bitmap)), Image)


            picCapture.Image = img

            'Close preview window
            ClosePreviewWindow()

            btnSave.Enabled = False
            btnStop.Enabled = False
            btnStart.Enabled = True

            Dim ruta As String
            ' The folder comes from configuration, with a subfolder of the startup path as
            ' default. The file is named after the patient CP, so CP "123" saves "123.png" and
            ' replaces any earlier photo.
            ruta = pConfiguracion.VerticalClave("RUTA IMAGENES PACIENTES", Application.StartupPath & "\odontograma\FotosFiliacion\")

            'Save the image as a PNG file in the patients' photo folder
            Try
                img.Save(ruta & pPaciente.CP & ".png", System.Drawing.Imaging.ImageFormat.Png)
                btnSave.Visible = False
            Catch ex As Exception
                ' On failure the Save button stays visible, so the user can see the error and
                ' start again.
                btnStart.Enabled = True
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The driver is disconnected before its window is destroyed.
    ''' </summary>
    Private Sub ClosePreviewWindow()
        'Disconnect from device
        SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, iDevice, 0)
        'close window
        DestroyWindow(hHwnd)
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        OpenPreviewWindow()
        btnStart.Enabled = False
        btnStop.Enabled = True
        btnSave.Visible = True
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ClosePreviewWindow()
        btnStart.Enabled = True
        btnStop.Enabled = False
        btnSave.Visible = False

    End Sub


    ''' <summary>
    ''' Setting True starts Timer400 and shows the save button, while hiding new, delete, search,
    ''' prescriptions and odontogram until the flag is cleared.
    ''' </summary>
    Private Property HayCambios() As Boolean
        Get
            Return (_hayCambios)
        End Get
        Set(ByVal value As Boolean)
            _hayCambios = value
            Me.Timer400.Enabled = value
            Me.BtnSalvarDatos.Visible = value
            Me.BtnNuevo.Visible = Not value
            Me.BtnBorrarPaciente.Visible = Not value
            Me.TexBuscarPaciente.Visible = Not value
            Me.LabBuscarOtroPaciente.Visible = Not value
            Me.BtnRecetas.Visible = Not value
            Me.BtnOdontograma.Visible = Not value
        End Set
    End Property


    Private Sub FrmPaciente_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Timer400.Enabled = False
        ' The MDI form is told about this patient CP with an empty second value, and its left
        ' panel is re-enabled.
        MDI.PacienteEnPantalla(pPaciente.CP, "")
        MDI.PanLeft.Enabled = True
    End Sub


    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        If e.Button = MouseButtons.Left Then
            Dim f As Form = DirectCast(sender, Form)
            ' The press point, in client coordinates, is kept in Tag for the drag.
            f.Tag = New Point(e.X, e.Y)
        End If

    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If e.Button = MouseButtons.Left Then

            Dim f As Form = DirectCast(sender, Form)
            ' If Tag was never set, the anchor defaults to (0,0).
            Dim ptAnterior As Point = DirectCast(IIf(f.Tag IsNot Nothing, f.Tag, New Point()), Point)

            ' Anchor (10,10) and cursor at (15,12) move the form 5 right and 2 down. Because the
            ' form follows the cursor, the cursor returns to client point (10,10).
            If e.X <> ptAnterior.X Then f.Left += e.X - ptAnterior.X
            If e.Y <> ptAnterior.Y Then f.Top += e.Y - ptAnterior.Y

        Else

        End If

    End Sub

End Class
