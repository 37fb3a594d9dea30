<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMRepuestoPedido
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmABMRepuestoPedido))
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuAgregar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuGuardarYVaciar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuVaciar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.btnVaciar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.dtfec_repuesto_pedido = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudPorc_Desc = New System.Windows.Forms.NumericUpDown
        Me.btnABMClientes = New System.Windows.Forms.Button
        Me.cboClientes = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPorc_Desc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Location = New System.Drawing.Point(275, 131)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(75, 23)
        Me.btnCerrar.TabIndex = 119
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.ContextMenuStrip = Me.MenuContextual
        Me.GroupBox1.Controls.Add(Me.Grilla)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 209)
        Me.GroupBox1.TabIndex = 120
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Repuestos incluidos en el pedido"
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAgregar, Me.MenuEditar, Me.MenuEliminar, Me.ToolStripSeparator1, Me.MenuGuardarYVaciar, Me.MenuVaciar, Me.ToolStripSeparator2, Me.MenuCerrar})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(161, 148)
        '
        'MenuAgregar
        '
        Me.MenuAgregar.Name = "MenuAgregar"
        Me.MenuAgregar.Size = New System.Drawing.Size(160, 22)
        Me.MenuAgregar.Text = "Agregar"
        '
        'MenuEditar
        '
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.Size = New System.Drawing.Size(160, 22)
        Me.MenuEditar.Text = "Editar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.Size = New System.Drawing.Size(160, 22)
        Me.MenuEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'MenuGuardarYVaciar
        '
        Me.MenuGuardarYVaciar.Name = "MenuGuardarYVaciar"
        Me.MenuGuardarYVaciar.Size = New System.Drawing.Size(160, 22)
        Me.MenuGuardarYVaciar.Text = "Guardar y Vaciar"
        '
        'MenuVaciar
        '
        Me.MenuVaciar.Name = "MenuVaciar"
        Me.MenuVaciar.Size = New System.Drawing.Size(160, 22)
        Me.MenuVaciar.Text = "Vaciar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(157, 6)
        '
        'MenuCerrar
        '
        Me.MenuCerrar.Name = "MenuCerrar"
        Me.MenuCerrar.Size = New System.Drawing.Size(160, 22)
        Me.MenuCerrar.Text = "Cerrar"
        '
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.ContextMenuStrip = Me.MenuContextual
        Me.Grilla.Location = New System.Drawing.Point(6, 16)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(549, 187)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 0
        '
        'btnVaciar
        '
        Me.btnVaciar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVaciar.Location = New System.Drawing.Point(499, 13)
        Me.btnVaciar.Name = "btnVaciar"
        Me.btnVaciar.Size = New System.Drawing.Size(75, 23)
        Me.btnVaciar.TabIndex = 4
        Me.btnVaciar.Text = "&Vaciar"
        Me.btnVaciar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(423, 13)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 47)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Guardar y Vaciar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSalir.Location = New System.Drawing.Point(499, 37)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(75, 23)
        Me.btnSalir.TabIndex = 5
        Me.btnSalir.Text = "&Cerrar"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'dtfec_repuesto_pedido
        '
        Me.dtfec_repuesto_pedido.CustomFormat = ""
        Me.dtfec_repuesto_pedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_repuesto_pedido.Location = New System.Drawing.Point(118, 35)
        Me.dtfec_repuesto_pedido.Name = "dtfec_repuesto_pedido"
        Me.dtfec_repuesto_pedido.Size = New System.Drawing.Size(97, 21)
        Me.dtfec_repuesto_pedido.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(69, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 132
        Me.Label12.Text = "Fecha:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GestionQuick.My.Resources.Resources.pedidos48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 118
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(259, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "Descuento (%):"
        '
        'nudPorc_Desc
        '
        Me.nudPorc_Desc.Location = New System.Drawing.Point(343, 35)
        Me.nudPorc_Desc.Name = "nudPorc_Desc"
        Me.nudPorc_Desc.Size = New System.Drawing.Size(46, 21)
        Me.nudPorc_Desc.TabIndex = 2
        '
        'btnABMClientes
        '
        Me.btnABMClientes.FlatAppearance.BorderSize = 0
        Me.btnABMClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMClientes.Image = CType(resources.GetObject("btnABMClientes.Image"), System.Drawing.Image)
        Me.btnABMClientes.Location = New System.Drawing.Point(395, 13)
        Me.btnABMClientes.Name = "btnABMClientes"
        Me.btnABMClientes.Size = New System.Drawing.Size(21, 21)
        Me.btnABMClientes.TabIndex = 135
        Me.btnABMClientes.UseVisualStyleBackColor = False
        '
        'cboClientes
        '
        Me.cboClientes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboClientes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboClientes.DropDownWidth = 400
        Me.cboClientes.FormattingEnabled = True
        Me.cboClientes.Location = New System.Drawing.Point(118, 13)
        Me.cboClientes.MaxLength = 100
        Me.cboClientes.Name = "cboClientes"
        Me.cboClientes.Size = New System.Drawing.Size(271, 21)
        Me.cboClientes.TabIndex = 134
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(69, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "Cliente:"
        '
        'frmABMRepuestoPedido
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(585, 290)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.btnABMClientes)
        Me.Controls.Add(Me.cboClientes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudPorc_Desc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.dtfec_repuesto_pedido)
        Me.Controls.Add(Me.btnVaciar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(511, 319)
        Me.Name = "frmABMRepuestoPedido"
        Me.Text = "Pedido Actual"
        Me.GroupBox1.ResumeLayout(False)
        Me.MenuContextual.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPorc_Desc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuAgregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnVaciar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuGuardarYVaciar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVaciar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtfec_repuesto_pedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPorc_Desc As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnABMClientes As System.Windows.Forms.Button
    Friend WithEvents cboClientes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
