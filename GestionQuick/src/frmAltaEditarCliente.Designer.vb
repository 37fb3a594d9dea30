<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaEditarCliente
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaEditarCliente))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.txtib_cliente = New System.Windows.Forms.MaskedTextBox
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.cboSitIVA = New System.Windows.Forms.ComboBox
        Me.dtfec_ing_cliente = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtcuit_cliente = New System.Windows.Forms.MaskedTextBox
        Me.txtmail_cliente = New System.Windows.Forms.TextBox
        Me.txtcel_cliente = New System.Windows.Forms.TextBox
        Me.txttel_cliente = New System.Windows.Forms.TextBox
        Me.cboProvincias = New System.Windows.Forms.ComboBox
        Me.cboLocalidades = New System.Windows.Forms.ComboBox
        Me.txtcp_cliente = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboBarrios = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtdir_cliente = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtdes_cliente = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboTransportes = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnABMTransportes = New System.Windows.Forms.Button
        Me.btnABMClientesCategorias = New System.Windows.Forms.Button
        Me.cboClientesCategorias = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtcont_cliente = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtobs_cliente = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(156, 389)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 20
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'txtib_cliente
        '
        Me.txtib_cliente.Location = New System.Drawing.Point(371, 213)
        Me.txtib_cliente.Mask = "###-######-#"
        Me.txtib_cliente.Name = "txtib_cliente"
        Me.txtib_cliente.Size = New System.Drawing.Size(84, 21)
        Me.txtib_cliente.TabIndex = 12
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(237, 389)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 19
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboSitIVA
        '
        Me.cboSitIVA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSitIVA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSitIVA.FormattingEnabled = True
        Me.cboSitIVA.Location = New System.Drawing.Point(173, 191)
        Me.cboSitIVA.MaxLength = 100
        Me.cboSitIVA.Name = "cboSitIVA"
        Me.cboSitIVA.Size = New System.Drawing.Size(148, 21)
        Me.cboSitIVA.TabIndex = 9
        '
        'dtfec_ing_cliente
        '
        Me.dtfec_ing_cliente.CustomFormat = ""
        Me.dtfec_ing_cliente.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_ing_cliente.Location = New System.Drawing.Point(371, 191)
        Me.dtfec_ing_cliente.Name = "dtfec_ing_cliente"
        Me.dtfec_ing_cliente.Size = New System.Drawing.Size(84, 21)
        Me.dtfec_ing_cliente.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(283, 217)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 13)
        Me.Label20.TabIndex = 73
        Me.Label20.Text = "Ingresos Brutos:"
        '
        'txtcuit_cliente
        '
        Me.txtcuit_cliente.Location = New System.Drawing.Point(173, 213)
        Me.txtcuit_cliente.Mask = "##-########-#"
        Me.txtcuit_cliente.Name = "txtcuit_cliente"
        Me.txtcuit_cliente.Size = New System.Drawing.Size(84, 21)
        Me.txtcuit_cliente.TabIndex = 11
        '
        'txtmail_cliente
        '
        Me.txtmail_cliente.Location = New System.Drawing.Point(173, 169)
        Me.txtmail_cliente.MaxLength = 100
        Me.txtmail_cliente.Name = "txtmail_cliente"
        Me.txtmail_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txtmail_cliente.TabIndex = 8
        '
        'txtcel_cliente
        '
        Me.txtcel_cliente.Location = New System.Drawing.Point(173, 59)
        Me.txtcel_cliente.MaxLength = 100
        Me.txtcel_cliente.Name = "txtcel_cliente"
        Me.txtcel_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txtcel_cliente.TabIndex = 2
        '
        'txttel_cliente
        '
        Me.txttel_cliente.Location = New System.Drawing.Point(173, 37)
        Me.txttel_cliente.MaxLength = 100
        Me.txttel_cliente.Name = "txttel_cliente"
        Me.txttel_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txttel_cliente.TabIndex = 1
        '
        'cboProvincias
        '
        Me.cboProvincias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProvincias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProvincias.FormattingEnabled = True
        Me.cboProvincias.Location = New System.Drawing.Point(173, 147)
        Me.cboProvincias.MaxLength = 100
        Me.cboProvincias.Name = "cboProvincias"
        Me.cboProvincias.Size = New System.Drawing.Size(176, 21)
        Me.cboProvincias.TabIndex = 6
        '
        'cboLocalidades
        '
        Me.cboLocalidades.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboLocalidades.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLocalidades.FormattingEnabled = True
        Me.cboLocalidades.Location = New System.Drawing.Point(173, 125)
        Me.cboLocalidades.MaxLength = 100
        Me.cboLocalidades.Name = "cboLocalidades"
        Me.cboLocalidades.Size = New System.Drawing.Size(282, 21)
        Me.cboLocalidades.TabIndex = 5
        '
        'txtcp_cliente
        '
        Me.txtcp_cliente.Location = New System.Drawing.Point(385, 147)
        Me.txtcp_cliente.MaxLength = 10
        Me.txtcp_cliente.Name = "txtcp_cliente"
        Me.txtcp_cliente.Size = New System.Drawing.Size(70, 21)
        Me.txtcp_cliente.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(355, 151)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "C.P.:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(78, 107)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Barrio:"
        '
        'cboBarrios
        '
        Me.cboBarrios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBarrios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBarrios.FormattingEnabled = True
        Me.cboBarrios.Location = New System.Drawing.Point(173, 103)
        Me.cboBarrios.MaxLength = 100
        Me.cboBarrios.Name = "cboBarrios"
        Me.cboBarrios.Size = New System.Drawing.Size(282, 21)
        Me.cboBarrios.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(78, 217)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = "CUIT:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(78, 195)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Sit. IVA:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(323, 195)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Ingreso:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(78, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Mail:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(78, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Celulares:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(78, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Teléfonos:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(78, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Provincia:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(78, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Localidad:"
        '
        'txtdir_cliente
        '
        Me.txtdir_cliente.Location = New System.Drawing.Point(173, 81)
        Me.txtdir_cliente.MaxLength = 100
        Me.txtdir_cliente.Name = "txtdir_cliente"
        Me.txtdir_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txtdir_cliente.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(78, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Dirección:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.User48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'txtdes_cliente
        '
        Me.txtdes_cliente.Location = New System.Drawing.Point(173, 15)
        Me.txtdes_cliente.MaxLength = 200
        Me.txtdes_cliente.Name = "txtdes_cliente"
        Me.txtdes_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txtdes_cliente.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(78, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "Descripción:"
        '
        'cboTransportes
        '
        Me.cboTransportes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTransportes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransportes.FormattingEnabled = True
        Me.cboTransportes.Location = New System.Drawing.Point(173, 279)
        Me.cboTransportes.MaxLength = 100
        Me.cboTransportes.Name = "cboTransportes"
        Me.cboTransportes.Size = New System.Drawing.Size(258, 21)
        Me.cboTransportes.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 283)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Transporte:"
        '
        'btnABMTransportes
        '
        Me.btnABMTransportes.FlatAppearance.BorderSize = 0
        Me.btnABMTransportes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMTransportes.Image = CType(resources.GetObject("btnABMTransportes.Image"), System.Drawing.Image)
        Me.btnABMTransportes.Location = New System.Drawing.Point(434, 279)
        Me.btnABMTransportes.Name = "btnABMTransportes"
        Me.btnABMTransportes.Size = New System.Drawing.Size(21, 21)
        Me.btnABMTransportes.TabIndex = 17
        Me.btnABMTransportes.UseVisualStyleBackColor = False
        '
        'btnABMClientesCategorias
        '
        Me.btnABMClientesCategorias.FlatAppearance.BorderSize = 0
        Me.btnABMClientesCategorias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMClientesCategorias.Image = CType(resources.GetObject("btnABMClientesCategorias.Image"), System.Drawing.Image)
        Me.btnABMClientesCategorias.Location = New System.Drawing.Point(434, 257)
        Me.btnABMClientesCategorias.Name = "btnABMClientesCategorias"
        Me.btnABMClientesCategorias.Size = New System.Drawing.Size(21, 21)
        Me.btnABMClientesCategorias.TabIndex = 15
        Me.btnABMClientesCategorias.UseVisualStyleBackColor = False
        '
        'cboClientesCategorias
        '
        Me.cboClientesCategorias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboClientesCategorias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboClientesCategorias.FormattingEnabled = True
        Me.cboClientesCategorias.Location = New System.Drawing.Point(173, 257)
        Me.cboClientesCategorias.MaxLength = 100
        Me.cboClientesCategorias.Name = "cboClientesCategorias"
        Me.cboClientesCategorias.Size = New System.Drawing.Size(258, 21)
        Me.cboClientesCategorias.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(78, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Categoría:"
        '
        'txtcont_cliente
        '
        Me.txtcont_cliente.Location = New System.Drawing.Point(173, 235)
        Me.txtcont_cliente.MaxLength = 200
        Me.txtcont_cliente.Name = "txtcont_cliente"
        Me.txtcont_cliente.Size = New System.Drawing.Size(282, 21)
        Me.txtcont_cliente.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(78, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "Contactos:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(78, 304)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 127
        Me.Label14.Text = "Nota:"
        '
        'txtobs_cliente
        '
        Me.txtobs_cliente.Location = New System.Drawing.Point(173, 301)
        Me.txtobs_cliente.MaxLength = 2000
        Me.txtobs_cliente.Multiline = True
        Me.txtobs_cliente.Name = "txtobs_cliente"
        Me.txtobs_cliente.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_cliente.Size = New System.Drawing.Size(282, 75)
        Me.txtobs_cliente.TabIndex = 18
        '
        'frmAltaEditarCliente
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(469, 424)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtobs_cliente)
        Me.Controls.Add(Me.txtcont_cliente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnABMClientesCategorias)
        Me.Controls.Add(Me.cboClientesCategorias)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnABMTransportes)
        Me.Controls.Add(Me.cboTransportes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtdes_cliente)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtib_cliente)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.cboSitIVA)
        Me.Controls.Add(Me.dtfec_ing_cliente)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtcuit_cliente)
        Me.Controls.Add(Me.txtmail_cliente)
        Me.Controls.Add(Me.txtcel_cliente)
        Me.Controls.Add(Me.txttel_cliente)
        Me.Controls.Add(Me.cboProvincias)
        Me.Controls.Add(Me.cboLocalidades)
        Me.Controls.Add(Me.txtcp_cliente)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cboBarrios)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtdir_cliente)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaEditarCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "17"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtib_cliente As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboSitIVA As System.Windows.Forms.ComboBox
    Friend WithEvents dtfec_ing_cliente As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtcuit_cliente As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtmail_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtcel_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txttel_cliente As System.Windows.Forms.TextBox
    Friend WithEvents cboProvincias As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocalidades As System.Windows.Forms.ComboBox
    Friend WithEvents txtcp_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboBarrios As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtdir_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtdes_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboTransportes As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnABMTransportes As System.Windows.Forms.Button
    Friend WithEvents btnABMClientesCategorias As System.Windows.Forms.Button
    Friend WithEvents cboClientesCategorias As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcont_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtobs_cliente As System.Windows.Forms.TextBox
End Class
