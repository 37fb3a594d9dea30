<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaEditarProveedor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaEditarProveedor))
        Me.txtdes_proveedor = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.txtib_proveedor = New System.Windows.Forms.MaskedTextBox
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.cboSitIVA = New System.Windows.Forms.ComboBox
        Me.dtfec_ing_proveedor = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtcuit_proveedor = New System.Windows.Forms.MaskedTextBox
        Me.txtmail_proveedor = New System.Windows.Forms.TextBox
        Me.txtcel_proveedor = New System.Windows.Forms.TextBox
        Me.txttel_proveedor = New System.Windows.Forms.TextBox
        Me.cboProvincias = New System.Windows.Forms.ComboBox
        Me.cboLocalidades = New System.Windows.Forms.ComboBox
        Me.txtcp_proveedor = New System.Windows.Forms.TextBox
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
        Me.txtdir_proveedor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtdes_proveedor
        '
        Me.txtdes_proveedor.Location = New System.Drawing.Point(174, 11)
        Me.txtdes_proveedor.MaxLength = 200
        Me.txtdes_proveedor.Name = "txtdes_proveedor"
        Me.txtdes_proveedor.Size = New System.Drawing.Size(282, 21)
        Me.txtdes_proveedor.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(78, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 104
        Me.Label13.Text = "Descripción:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(157, 240)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 14
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'txtib_proveedor
        '
        Me.txtib_proveedor.Location = New System.Drawing.Point(372, 209)
        Me.txtib_proveedor.Mask = "###-######-#"
        Me.txtib_proveedor.Name = "txtib_proveedor"
        Me.txtib_proveedor.Size = New System.Drawing.Size(84, 21)
        Me.txtib_proveedor.TabIndex = 12
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(238, 240)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 13
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'cboSitIVA
        '
        Me.cboSitIVA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSitIVA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSitIVA.FormattingEnabled = True
        Me.cboSitIVA.Location = New System.Drawing.Point(174, 187)
        Me.cboSitIVA.MaxLength = 100
        Me.cboSitIVA.Name = "cboSitIVA"
        Me.cboSitIVA.Size = New System.Drawing.Size(148, 21)
        Me.cboSitIVA.TabIndex = 9
        '
        'dtfec_ing_proveedor
        '
        Me.dtfec_ing_proveedor.CustomFormat = ""
        Me.dtfec_ing_proveedor.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_ing_proveedor.Location = New System.Drawing.Point(372, 187)
        Me.dtfec_ing_proveedor.Name = "dtfec_ing_proveedor"
        Me.dtfec_ing_proveedor.Size = New System.Drawing.Size(84, 21)
        Me.dtfec_ing_proveedor.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(284, 213)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 13)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "Ingresos Brutos:"
        '
        'txtcuit_proveedor
        '
        Me.txtcuit_proveedor.Location = New System.Drawing.Point(174, 209)
        Me.txtcuit_proveedor.Mask = "##-########-#"
        Me.txtcuit_proveedor.Name = "txtcuit_proveedor"
        Me.txtcuit_proveedor.Size = New System.Drawing.Size(84, 21)
        Me.txtcuit_proveedor.TabIndex = 11
        '
        'txtmail_proveedor
        '
        Me.txtmail_proveedor.Location = New System.Drawing.Point(174, 165)
        Me.txtmail_proveedor.MaxLength = 100
        Me.txtmail_proveedor.Name = "txtmail_proveedor"
        Me.txtmail_proveedor.Size = New System.Drawing.Size(282, 21)
        Me.txtmail_proveedor.TabIndex = 8
        '
        'txtcel_proveedor
        '
        Me.txtcel_proveedor.Location = New System.Drawing.Point(174, 55)
        Me.txtcel_proveedor.MaxLength = 100
        Me.txtcel_proveedor.Name = "txtcel_proveedor"
        Me.txtcel_proveedor.Size = New System.Drawing.Size(282, 21)
        Me.txtcel_proveedor.TabIndex = 2
        '
        'txttel_proveedor
        '
        Me.txttel_proveedor.Location = New System.Drawing.Point(174, 33)
        Me.txttel_proveedor.MaxLength = 100
        Me.txttel_proveedor.Name = "txttel_proveedor"
        Me.txttel_proveedor.Size = New System.Drawing.Size(282, 21)
        Me.txttel_proveedor.TabIndex = 1
        '
        'cboProvincias
        '
        Me.cboProvincias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProvincias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboProvincias.FormattingEnabled = True
        Me.cboProvincias.Location = New System.Drawing.Point(174, 143)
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
        Me.cboLocalidades.Location = New System.Drawing.Point(174, 121)
        Me.cboLocalidades.MaxLength = 100
        Me.cboLocalidades.Name = "cboLocalidades"
        Me.cboLocalidades.Size = New System.Drawing.Size(282, 21)
        Me.cboLocalidades.TabIndex = 5
        '
        'txtcp_proveedor
        '
        Me.txtcp_proveedor.Location = New System.Drawing.Point(386, 143)
        Me.txtcp_proveedor.MaxLength = 10
        Me.txtcp_proveedor.Name = "txtcp_proveedor"
        Me.txtcp_proveedor.Size = New System.Drawing.Size(70, 21)
        Me.txtcp_proveedor.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(356, 147)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "C.P.:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(78, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Barrio:"
        '
        'cboBarrios
        '
        Me.cboBarrios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBarrios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBarrios.FormattingEnabled = True
        Me.cboBarrios.Location = New System.Drawing.Point(174, 99)
        Me.cboBarrios.MaxLength = 100
        Me.cboBarrios.Name = "cboBarrios"
        Me.cboBarrios.Size = New System.Drawing.Size(282, 21)
        Me.cboBarrios.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(78, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "CUIT:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(78, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 99
        Me.Label15.Text = "Sit. IVA:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(324, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 98
        Me.Label12.Text = "Ingreso:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(78, 169)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Mail:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(78, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 96
        Me.Label8.Text = "Celulares:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(78, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Teléfonos:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(78, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Provincia:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(78, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Localidad:"
        '
        'txtdir_proveedor
        '
        Me.txtdir_proveedor.Location = New System.Drawing.Point(174, 77)
        Me.txtdir_proveedor.MaxLength = 100
        Me.txtdir_proveedor.Name = "txtdir_proveedor"
        Me.txtdir_proveedor.Size = New System.Drawing.Size(282, 21)
        Me.txtdir_proveedor.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(78, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Dirección:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.truck
        Me.PictureBox1.Location = New System.Drawing.Point(13, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 91
        Me.PictureBox1.TabStop = False
        '
        'frmAltaEditarProveedor
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(469, 275)
        Me.Controls.Add(Me.txtdes_proveedor)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtib_proveedor)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.cboSitIVA)
        Me.Controls.Add(Me.dtfec_ing_proveedor)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtcuit_proveedor)
        Me.Controls.Add(Me.txtmail_proveedor)
        Me.Controls.Add(Me.txtcel_proveedor)
        Me.Controls.Add(Me.txttel_proveedor)
        Me.Controls.Add(Me.cboProvincias)
        Me.Controls.Add(Me.cboLocalidades)
        Me.Controls.Add(Me.txtcp_proveedor)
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
        Me.Controls.Add(Me.txtdir_proveedor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaEditarProveedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingrese los datos del Proveedor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdes_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtib_proveedor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboSitIVA As System.Windows.Forms.ComboBox
    Friend WithEvents dtfec_ing_proveedor As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtcuit_proveedor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtmail_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtcel_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txttel_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents cboProvincias As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocalidades As System.Windows.Forms.ComboBox
    Friend WithEvents txtcp_proveedor As System.Windows.Forms.TextBox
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
    Friend WithEvents txtdir_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
