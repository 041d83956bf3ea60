<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTecladoNumerico
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TexNumero As System.Windows.Forms.TextBox
    Friend WithEvents BtnComa As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button

    ' Rejilla de 4 × 4 teclas de 70 × 60: 7 8 9 ← / 4 5 6 C / 1 2 3 , / 0 Aceptar Cancelar.
    Private Sub InitializeComponent()
        Me.TexNumero = New System.Windows.Forms.TextBox()
        Me.BtnComa = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnBorrar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim fuente As New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.TexNumero.Font = fuente
        Me.TexNumero.Location = New System.Drawing.Point(8, 8)
        Me.TexNumero.Size = New System.Drawing.Size(292, 35)
        Me.TexNumero.ReadOnly = True
        Me.TexNumero.TabStop = False
        Me.TexNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.TexNumero)
        Dim teclas() As String = {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0"}
        For i As Integer = 0 To teclas.Length - 1
            Dim b As New System.Windows.Forms.Button()
            b.Text = teclas(i)
            b.Font = fuente
            b.Size = New System.Drawing.Size(70, 60)
            b.Location = New System.Drawing.Point(8 + (i Mod 3) * 74, 50 + (i \ 3) * 64)
            b.TabStop = False
            AddHandler b.Click, AddressOf Tecla_Click
            Me.Controls.Add(b)
        Next
        Dim otros() As System.Windows.Forms.Button = {Me.BtnBack, Me.BtnBorrar, Me.BtnComa, Me.BtnAceptar, Me.BtnCancelar}
        Dim textos() As String = {"←", "C", ",", "Aceptar", "Cancelar"}
        Dim posiciones() As System.Drawing.Point = {New System.Drawing.Point(230, 50), New System.Drawing.Point(230, 114), New System.Drawing.Point(230, 178), New System.Drawing.Point(82, 242), New System.Drawing.Point(230, 242)}
        For i As Integer = 0 To otros.Length - 1
            otros(i).Text = textos(i)
            otros(i).Font = If(i < 3, fuente, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold))
            otros(i).Size = New System.Drawing.Size(70, 60)
            otros(i).Location = posiciones(i)
            otros(i).TabStop = False
            Me.Controls.Add(otros(i))
        Next
        Me.BtnAceptar.Size = New System.Drawing.Size(144, 60)
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(308, 310)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Teclado numérico"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
