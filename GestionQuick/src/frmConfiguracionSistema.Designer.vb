<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracionSistema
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionSistema))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbldd = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudMargenSuperiorOrden = New System.Windows.Forms.NumericUpDown
        Me.btnVolver = New System.Windows.Forms.Button
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudPorcentajePrecio = New System.Windows.Forms.NumericUpDown
        Me.btnAplicarPorcentajePrecio = New System.Windows.Forms.Button
        Me.CboMarcas = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudMargenSuperiorOrden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudPorcentajePrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'lbldd
        '
        Me.lbldd.AutoSize = True
        Me.lbldd.Location = New System.Drawing.Point(15, 22)
        Me.lbldd.Name = "lbldd"
        Me.lbldd.Size = New System.Drawing.Size(123, 13)
        Me.lbldd.TabIndex = 3
        Me.lbldd.Text = "Margen Superior Orden:"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(66, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 333)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbldd)
        Me.GroupBox1.Controls.Add(Me.nudMargenSuperiorOrden)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 67)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margenes"
        '
        'nudMargenSuperiorOrden
        '
        Me.nudMargenSuperiorOrden.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMargenSuperiorOrden.Location = New System.Drawing.Point(210, 20)
        Me.nudMargenSuperiorOrden.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudMargenSuperiorOrden.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudMargenSuperiorOrden.Name = "nudMargenSuperiorOrden"
        Me.nudMargenSuperiorOrden.Size = New System.Drawing.Size(93, 21)
        Me.nudMargenSuperiorOrden.TabIndex = 11
        Me.nudMargenSuperiorOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMargenSuperiorOrden.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'btnVolver
        '
        Me.btnVolver.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnVolver.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnVolver.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVolver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVolver.Location = New System.Drawing.Point(219, 351)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(75, 23)
        Me.btnVolver.TabIndex = 2
        Me.btnVolver.Text = "Volver"
        '
        'btnGuardar
        '
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGuardar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Location = New System.Drawing.Point(138, 351)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "Guardar"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboMarcas)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.btnAplicarPorcentajePrecio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.nudPorcentajePrecio)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(319, 74)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actualizacion Masiva de Precios"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Porcentaje (+ o -):"
        '
        'nudPorcentajePrecio
        '
        Me.nudPorcentajePrecio.DecimalPlaces = 2
        Me.nudPorcentajePrecio.Location = New System.Drawing.Point(199, 20)
        Me.nudPorcentajePrecio.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPorcentajePrecio.Name = "nudPorcentajePrecio"
        Me.nudPorcentajePrecio.Size = New System.Drawing.Size(77, 21)
        Me.nudPorcentajePrecio.TabIndex = 11
        Me.nudPorcentajePrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPorcentajePrecio.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnAplicarPorcentajePrecio
        '
        Me.btnAplicarPorcentajePrecio.FlatAppearance.BorderSize = 0
        Me.btnAplicarPorcentajePrecio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicarPorcentajePrecio.Image = CType(resources.GetObject("btnAplicarPorcentajePrecio.Image"), System.Drawing.Image)
        Me.btnAplicarPorcentajePrecio.Location = New System.Drawing.Point(282, 20)
        Me.btnAplicarPorcentajePrecio.Name = "btnAplicarPorcentajePrecio"
        Me.btnAplicarPorcentajePrecio.Size = New System.Drawing.Size(21, 21)
        Me.btnAplicarPorcentajePrecio.TabIndex = 15
        Me.btnAplicarPorcentajePrecio.UseVisualStyleBackColor = False
        '
        'CboMarcas
        '
        Me.CboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMarcas.FormattingEnabled = True
        Me.CboMarcas.Location = New System.Drawing.Point(63, 42)
        Me.CboMarcas.MaxLength = 100
        Me.CboMarcas.Name = "CboMarcas"
        Me.CboMarcas.Size = New System.Drawing.Size(213, 21)
        Me.CboMarcas.TabIndex = 196
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 197
        Me.Label4.Text = "Marca:"
        '
        'frmConfiguracionSistema
        '
        Me.AcceptButton = Me.btnGuardar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnVolver
        Me.ClientSize = New System.Drawing.Size(430, 382)
        Me.Controls.Add(Me.btnVolver)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracionSistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion General"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudMargenSuperiorOrden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudPorcentajePrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbldd As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnVolver As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents nudMargenSuperiorOrden As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPorcentajePrecio As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAplicarPorcentajePrecio As System.Windows.Forms.Button
    Friend WithEvents CboMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
