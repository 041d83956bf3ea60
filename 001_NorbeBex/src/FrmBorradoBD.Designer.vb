<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBorradoBD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBorradoBD))
        Me.BtnAgenda = New System.Windows.Forms.Button()
        Me.BtnArticulos = New System.Windows.Forms.Button()
        Me.BtnBancos = New System.Windows.Forms.Button()
        Me.BtnDocumentos = New System.Windows.Forms.Button()
        Me.BtnContadores = New System.Windows.Forms.Button()
        Me.BtnConfi_Horizontal = New System.Windows.Forms.Button()
        Me.BtnConfi_Vertical = New System.Windows.Forms.Button()
        Me.BtnClientesProveedores = New System.Windows.Forms.Button()
        Me.BtnOpcionesPredefinidas = New System.Windows.Forms.Button()
        Me.BtnOperarios = New System.Windows.Forms.Button()
        Me.BtnST = New System.Windows.Forms.Button()
        Me.BtnLIstados = New System.Windows.Forms.Button()
        Me.BtnEnviosSMS = New System.Windows.Forms.Button()
        Me.BtnAsuntosPendientes = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnBorrarTodo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnAgenda
        '
        Me.BtnAgenda.Location = New System.Drawing.Point(35, 36)
        Me.BtnAgenda.Name = "BtnAgenda"
        Me.BtnAgenda.Size = New System.Drawing.Size(201, 27)
        Me.BtnAgenda.TabIndex = 1
        Me.BtnAgenda.Text = "Borrar Agenda"
        Me.BtnAgenda.UseVisualStyleBackColor = True
        '
        'BtnArticulos
        '
        Me.BtnArticulos.Location = New System.Drawing.Point(35, 69)
        Me.BtnArticulos.Name = "BtnArticulos"
        Me.BtnArticulos.Size = New System.Drawing.Size(201, 27)
        Me.BtnArticulos.TabIndex = 3
        Me.BtnArticulos.Text = "Borrar Articulos"
        Me.BtnArticulos.UseVisualStyleBackColor = True
        '
        'BtnBancos
        '
        Me.BtnBancos.Location = New System.Drawing.Point(35, 129)
        Me.BtnBancos.Name = "BtnBancos"
        Me.BtnBancos.Size = New System.Drawing.Size(201, 27)
        Me.BtnBancos.TabIndex = 4
        Me.BtnBancos.Text = "Borrar Bancos"
        Me.BtnBancos.UseVisualStyleBackColor = True
        '
        'BtnDocumentos
        '
        Me.BtnDocumentos.Location = New System.Drawing.Point(35, 309)
        Me.BtnDocumentos.Name = "BtnDocumentos"
        Me.BtnDocumentos.Size = New System.Drawing.Size(201, 27)
        Me.BtnDocumentos.TabIndex = 5
        Me.BtnDocumentos.Text = "Borrar Documentos"
        Me.BtnDocumentos.UseVisualStyleBackColor = True
        '
        'BtnContadores
        '
        Me.BtnContadores.Location = New System.Drawing.Point(35, 249)
        Me.BtnContadores.Name = "BtnContadores"
        Me.BtnContadores.Size = New System.Drawing.Size(201, 27)
        Me.BtnContadores.TabIndex = 6
        Me.BtnContadores.Text = "Borrar Contadores"
        Me.BtnContadores.UseVisualStyleBackColor = True
        '
        'BtnConfi_Horizontal
        '
        Me.BtnConfi_Horizontal.Location = New System.Drawing.Point(35, 189)
        Me.BtnConfi_Horizontal.Name = "BtnConfi_Horizontal"
        Me.BtnConfi_Horizontal.Size = New System.Drawing.Size(201, 27)
        Me.BtnConfi_Horizontal.TabIndex = 7
        Me.BtnConfi_Horizontal.Text = "Borrar Config. Horizontal"
        Me.BtnConfi_Horizontal.UseVisualStyleBackColor = True
        '
        'BtnConfi_Vertical
        '
        Me.BtnConfi_Vertical.Location = New System.Drawing.Point(35, 219)
        Me.BtnConfi_Vertical.Name = "BtnConfi_Vertical"
        Me.BtnConfi_Vertical.Size = New System.Drawing.Size(201, 27)
        Me.BtnConfi_Vertical.TabIndex = 8
        Me.BtnConfi_Vertical.Text = "Borrar Config. Vertical"
        Me.BtnConfi_Vertical.UseVisualStyleBackColor = True
        '
        'BtnClientesProveedores
        '
        Me.BtnClientesProveedores.Location = New System.Drawing.Point(35, 159)
        Me.BtnClientesProveedores.Name = "BtnClientesProveedores"
        Me.BtnClientesProveedores.Size = New System.Drawing.Size(201, 27)
        Me.BtnClientesProveedores.TabIndex = 9
        Me.BtnClientesProveedores.Text = "Borrar Clientes / Proveedores"
        Me.BtnClientesProveedores.UseVisualStyleBackColor = True
        '
        'BtnOpcionesPredefinidas
        '
        Me.BtnOpcionesPredefinidas.Location = New System.Drawing.Point(35, 369)
        Me.BtnOpcionesPredefinidas.Name = "BtnOpcionesPredefinidas"
        Me.BtnOpcionesPredefinidas.Size = New System.Drawing.Size(201, 27)
        Me.BtnOpcionesPredefinidas.TabIndex = 11
        Me.BtnOpcionesPredefinidas.Text = "Borrar Predefinidos"
        Me.BtnOpcionesPredefinidas.UseVisualStyleBackColor = True
        '
        'BtnOperarios
        '
        Me.BtnOperarios.Location = New System.Drawing.Point(35, 339)
        Me.BtnOperarios.Name = "BtnOperarios"
        Me.BtnOperarios.Size = New System.Drawing.Size(201, 27)
        Me.BtnOperarios.TabIndex = 12
        Me.BtnOperarios.Text = "Borrar Operarios"
        Me.BtnOperarios.UseVisualStyleBackColor = True
        '
        'BtnST
        '
        Me.BtnST.Location = New System.Drawing.Point(35, 432)
        Me.BtnST.Name = "BtnST"
        Me.BtnST.Size = New System.Drawing.Size(201, 27)
        Me.BtnST.TabIndex = 13
        Me.BtnST.Text = "Servicio Técnico"
        Me.BtnST.UseVisualStyleBackColor = True
        '
        'BtnLIstados
        '
        Me.BtnLIstados.Location = New System.Drawing.Point(35, 279)
        Me.BtnLIstados.Name = "BtnLIstados"
        Me.BtnLIstados.Size = New System.Drawing.Size(201, 27)
        Me.BtnLIstados.TabIndex = 14
        Me.BtnLIstados.Text = "Borrar Listados usuarios"
        Me.BtnLIstados.UseVisualStyleBackColor = True
        '
        'BtnEnviosSMS
        '
        Me.BtnEnviosSMS.Location = New System.Drawing.Point(35, 402)
        Me.BtnEnviosSMS.Name = "BtnEnviosSMS"
        Me.BtnEnviosSMS.Size = New System.Drawing.Size(201, 27)
        Me.BtnEnviosSMS.TabIndex = 15
        Me.BtnEnviosSMS.Text = "Borrar SMS envios"
        Me.BtnEnviosSMS.UseVisualStyleBackColor = True
        '
        'BtnAsuntosPendientes
        '
        Me.BtnAsuntosPendientes.Location = New System.Drawing.Point(35, 99)
        Me.BtnAsuntosPendientes.Name = "BtnAsuntosPendientes"
        Me.BtnAsuntosPendientes.Size = New System.Drawing.Size(201, 27)
        Me.BtnAsuntosPendientes.TabIndex = 16
        Me.BtnAsuntosPendientes.Text = "Borrar Asuntos Pendientes"
        Me.BtnAsuntosPendientes.UseVisualStyleBackColor = True
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Black
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(414, 413)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(68, 46)
        Me.BtnCerrar.TabIndex = 72
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(55, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 16)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Estas operaciones son irreversibles. Tenga cuidado."
        '
        'BtnBorrarTodo
        '
        Me.BtnBorrarTodo.Location = New System.Drawing.Point(292, 339)
        Me.BtnBorrarTodo.Name = "BtnBorrarTodo"
        Me.BtnBorrarTodo.Size = New System.Drawing.Size(190, 27)
        Me.BtnBorrarTodo.TabIndex = 74
        Me.BtnBorrarTodo.Text = "Borrar Todo sin preguntar"
        Me.BtnBorrarTodo.UseVisualStyleBackColor = True
        '
        'FrmBorradoBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 478)
        Me.Controls.Add(Me.BtnBorrarTodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnAsuntosPendientes)
        Me.Controls.Add(Me.BtnEnviosSMS)
        Me.Controls.Add(Me.BtnLIstados)
        Me.Controls.Add(Me.BtnST)
        Me.Controls.Add(Me.BtnOperarios)
        Me.Controls.Add(Me.BtnOpcionesPredefinidas)
        Me.Controls.Add(Me.BtnClientesProveedores)
        Me.Controls.Add(Me.BtnConfi_Vertical)
        Me.Controls.Add(Me.BtnConfi_Horizontal)
        Me.Controls.Add(Me.BtnContadores)
        Me.Controls.Add(Me.BtnDocumentos)
        Me.Controls.Add(Me.BtnBancos)
        Me.Controls.Add(Me.BtnArticulos)
        Me.Controls.Add(Me.BtnAgenda)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmBorradoBD"
        Me.Text = "Borrado de la base de datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnAgenda As System.Windows.Forms.Button
    Friend WithEvents BtnArticulos As System.Windows.Forms.Button
    Friend WithEvents BtnBancos As System.Windows.Forms.Button
    Friend WithEvents BtnDocumentos As System.Windows.Forms.Button
    Friend WithEvents BtnContadores As System.Windows.Forms.Button
    Friend WithEvents BtnConfi_Horizontal As System.Windows.Forms.Button
    Friend WithEvents BtnConfi_Vertical As System.Windows.Forms.Button
    Friend WithEvents BtnClientesProveedores As System.Windows.Forms.Button
    Friend WithEvents BtnOpcionesPredefinidas As System.Windows.Forms.Button
    Friend WithEvents BtnOperarios As System.Windows.Forms.Button
    Friend WithEvents BtnST As System.Windows.Forms.Button
    Friend WithEvents BtnLIstados As System.Windows.Forms.Button
    Friend WithEvents BtnEnviosSMS As System.Windows.Forms.Button
    Friend WithEvents BtnAsuntosPendientes As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnBorrarTodo As System.Windows.Forms.Button
End Class
