<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaEditarRepuesto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaEditarRepuesto))
        Me.CboMarcas = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtporc_iva_repuesto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtprecio_neto_repuesto = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtcod_repuesto = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.txtdes_repuesto = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtcosto_neto_repuesto = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtstock_ide_repuesto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtstock_min_repuesto = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnABMMarcas = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboUbiEstanterias = New System.Windows.Forms.ComboBox
        Me.cboUbiFilas = New System.Windows.Forms.ComboBox
        Me.cboUbiColumnas = New System.Windows.Forms.ComboBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboMarcas
        '
        Me.CboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMarcas.FormattingEnabled = True
        Me.CboMarcas.Location = New System.Drawing.Point(176, 169)
        Me.CboMarcas.MaxLength = 100
        Me.CboMarcas.Name = "CboMarcas"
        Me.CboMarcas.Size = New System.Drawing.Size(194, 21)
        Me.CboMarcas.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 158
        Me.Label4.Text = "Marca:"
        '
        'txtporc_iva_repuesto
        '
        Me.txtporc_iva_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtporc_iva_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporc_iva_repuesto.Location = New System.Drawing.Point(176, 103)
        Me.txtporc_iva_repuesto.MaxLength = 8
        Me.txtporc_iva_repuesto.Name = "txtporc_iva_repuesto"
        Me.txtporc_iva_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtporc_iva_repuesto.TabIndex = 4
        Me.txtporc_iva_repuesto.Text = "0.00"
        Me.txtporc_iva_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "IVA (%):"
        '
        'txtprecio_neto_repuesto
        '
        Me.txtprecio_neto_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprecio_neto_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio_neto_repuesto.Location = New System.Drawing.Point(176, 81)
        Me.txtprecio_neto_repuesto.MaxLength = 8
        Me.txtprecio_neto_repuesto.Name = "txtprecio_neto_repuesto"
        Me.txtprecio_neto_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtprecio_neto_repuesto.TabIndex = 3
        Me.txtprecio_neto_repuesto.Text = "0.00"
        Me.txtprecio_neto_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(81, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 156
        Me.Label22.Text = "Precio Neto:"
        '
        'txtcod_repuesto
        '
        Me.txtcod_repuesto.Location = New System.Drawing.Point(176, 15)
        Me.txtcod_repuesto.MaxLength = 100
        Me.txtcod_repuesto.Name = "txtcod_repuesto"
        Me.txtcod_repuesto.Size = New System.Drawing.Size(124, 21)
        Me.txtcod_repuesto.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(81, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 153
        Me.Label13.Text = "Código:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(133, 288)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(214, 288)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 10
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'txtdes_repuesto
        '
        Me.txtdes_repuesto.Location = New System.Drawing.Point(176, 37)
        Me.txtdes_repuesto.MaxLength = 200
        Me.txtdes_repuesto.Name = "txtdes_repuesto"
        Me.txtdes_repuesto.Size = New System.Drawing.Size(221, 21)
        Me.txtdes_repuesto.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(81, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "Descripción:"
        '
        'txtcosto_neto_repuesto
        '
        Me.txtcosto_neto_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcosto_neto_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcosto_neto_repuesto.Location = New System.Drawing.Point(176, 59)
        Me.txtcosto_neto_repuesto.MaxLength = 8
        Me.txtcosto_neto_repuesto.Name = "txtcosto_neto_repuesto"
        Me.txtcosto_neto_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtcosto_neto_repuesto.TabIndex = 2
        Me.txtcosto_neto_repuesto.Text = "0.00"
        Me.txtcosto_neto_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(81, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 160
        Me.Label2.Text = "Costo Neto:"
        '
        'txtstock_ide_repuesto
        '
        Me.txtstock_ide_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstock_ide_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstock_ide_repuesto.Location = New System.Drawing.Point(176, 147)
        Me.txtstock_ide_repuesto.MaxLength = 8
        Me.txtstock_ide_repuesto.Name = "txtstock_ide_repuesto"
        Me.txtstock_ide_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtstock_ide_repuesto.TabIndex = 6
        Me.txtstock_ide_repuesto.Text = "0"
        Me.txtstock_ide_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(81, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "Stock Ideal:"
        '
        'txtstock_min_repuesto
        '
        Me.txtstock_min_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstock_min_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstock_min_repuesto.Location = New System.Drawing.Point(176, 125)
        Me.txtstock_min_repuesto.MaxLength = 8
        Me.txtstock_min_repuesto.Name = "txtstock_min_repuesto"
        Me.txtstock_min_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtstock_min_repuesto.TabIndex = 5
        Me.txtstock_min_repuesto.Text = "0"
        Me.txtstock_min_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(81, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 163
        Me.Label5.Text = "Stock Mínimo:"
        '
        'btnABMMarcas
        '
        Me.btnABMMarcas.FlatAppearance.BorderSize = 0
        Me.btnABMMarcas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMMarcas.Image = CType(resources.GetObject("btnABMMarcas.Image"), System.Drawing.Image)
        Me.btnABMMarcas.Location = New System.Drawing.Point(376, 170)
        Me.btnABMMarcas.Name = "btnABMMarcas"
        Me.btnABMMarcas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMMarcas.TabIndex = 8
        Me.btnABMMarcas.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bat_filetrans_marron_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 149
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboUbiColumnas)
        Me.GroupBox1.Controls.Add(Me.cboUbiFilas)
        Me.GroupBox1.Controls.Add(Me.cboUbiEstanterias)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(84, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 91)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ubicación"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(79, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 166
        Me.Label6.Text = "Estantería:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(79, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Fila:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(79, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "Columna:"
        '
        'cboUbiEstanterias
        '
        Me.cboUbiEstanterias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiEstanterias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiEstanterias.FormattingEnabled = True
        Me.cboUbiEstanterias.Location = New System.Drawing.Point(161, 17)
        Me.cboUbiEstanterias.MaxLength = 100
        Me.cboUbiEstanterias.Name = "cboUbiEstanterias"
        Me.cboUbiEstanterias.Size = New System.Drawing.Size(73, 21)
        Me.cboUbiEstanterias.TabIndex = 0
        '
        'cboUbiFilas
        '
        Me.cboUbiFilas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiFilas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiFilas.FormattingEnabled = True
        Me.cboUbiFilas.Location = New System.Drawing.Point(161, 39)
        Me.cboUbiFilas.MaxLength = 100
        Me.cboUbiFilas.Name = "cboUbiFilas"
        Me.cboUbiFilas.Size = New System.Drawing.Size(73, 21)
        Me.cboUbiFilas.TabIndex = 1
        '
        'cboUbiColumnas
        '
        Me.cboUbiColumnas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiColumnas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiColumnas.FormattingEnabled = True
        Me.cboUbiColumnas.Location = New System.Drawing.Point(161, 61)
        Me.cboUbiColumnas.MaxLength = 100
        Me.cboUbiColumnas.Name = "cboUbiColumnas"
        Me.cboUbiColumnas.Size = New System.Drawing.Size(73, 21)
        Me.cboUbiColumnas.TabIndex = 2
        '
        'frmAltaEditarRepuesto
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(423, 318)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtstock_ide_repuesto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtstock_min_repuesto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtcosto_neto_repuesto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnABMMarcas)
        Me.Controls.Add(Me.CboMarcas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtporc_iva_repuesto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtprecio_neto_repuesto)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtcod_repuesto)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtdes_repuesto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaEditarRepuesto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingreso Manual de Repuestos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnABMMarcas As System.Windows.Forms.Button
    Friend WithEvents CboMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtporc_iva_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtprecio_neto_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtcod_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtdes_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtcosto_neto_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtstock_ide_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtstock_min_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboUbiColumnas As System.Windows.Forms.ComboBox
    Friend WithEvents cboUbiFilas As System.Windows.Forms.ComboBox
    Friend WithEvents cboUbiEstanterias As System.Windows.Forms.ComboBox
End Class
