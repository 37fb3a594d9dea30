<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMRepuestos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmABMRepuestos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar()
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.btnAgregar = New System.Windows.Forms.ToolStripButton()
        Me.btnEditar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnAgregarAPedido = New System.Windows.Forms.ToolStripButton()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.TxtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUbiEstanteria = New System.Windows.Forms.ToolStripButton()
        Me.cboUbiEstanterias = New System.Windows.Forms.ToolStripComboBox()
        Me.btnUbiFila = New System.Windows.Forms.ToolStripButton()
        Me.cboUbiFilas = New System.Windows.Forms.ToolStripComboBox()
        Me.btnUbiColumna = New System.Windows.Forms.ToolStripButton()
        Me.cboUbiColumnas = New System.Windows.Forms.ToolStripComboBox()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuAgregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtMenuItemBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAgregarAPedido = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSetearStockCero = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grilla = New System.Windows.Forms.DataGridView()
        Me.BarraDeEstado.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 366)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(787, 22)
        Me.BarraDeEstado.TabIndex = 138
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(673, 17)
        Me.lblInfo.Spring = True
        Me.lblInfo.Text = "Listo"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BarraProgreso
        '
        Me.BarraProgreso.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BarraProgreso.Name = "BarraProgreso"
        Me.BarraProgreso.Size = New System.Drawing.Size(100, 16)
        Me.BarraProgreso.Step = 1
        Me.BarraProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'BarraHerramientas
        '
        Me.BarraHerramientas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAgregar, Me.btnEditar, Me.btnEliminar, Me.btnAgregarAPedido, Me.btnBuscar, Me.TxtBuscar, Me.ToolStripSeparator4, Me.btnUbiEstanteria, Me.cboUbiEstanterias, Me.btnUbiFila, Me.cboUbiFilas, Me.btnUbiColumna, Me.cboUbiColumnas, Me.btnSalir})
        Me.BarraHerramientas.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(787, 39)
        Me.BarraHerramientas.TabIndex = 137
        '
        'btnAgregar
        '
        Me.btnAgregar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAgregar.Image = CType(resources.GetObject("btnAgregar.Image"), System.Drawing.Image)
        Me.btnAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(36, 36)
        Me.btnAgregar.Text = "Agregar"
        '
        'btnEditar
        '
        Me.btnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditar.Image = CType(resources.GetObject("btnEditar.Image"), System.Drawing.Image)
        Me.btnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(36, 36)
        Me.btnEditar.Text = "Editar"
        '
        'btnEliminar
        '
        Me.btnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(36, 36)
        Me.btnEliminar.Text = " Eliminar"
        '
        'btnAgregarAPedido
        '
        Me.btnAgregarAPedido.Image = My.Resources.Resources.pedidos48
        Me.btnAgregarAPedido.Name = "btnAgregarAPedido"
        Me.btnAgregarAPedido.Size = New System.Drawing.Size(134, 36)
        Me.btnAgregarAPedido.Text = "Agregar a Pedido"
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = My.Resources.Resources.view
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(36, 36)
        Me.btnBuscar.Text = "Buscar"
        '
        'TxtBuscar
        '
        Me.TxtBuscar.AcceptsReturn = True
        Me.TxtBuscar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxtBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBuscar.MaxLength = 100
        Me.TxtBuscar.Name = "TxtBuscar"
        Me.TxtBuscar.Size = New System.Drawing.Size(92, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btnUbiEstanteria
        '
        Me.btnUbiEstanteria.Checked = True
        Me.btnUbiEstanteria.CheckOnClick = True
        Me.btnUbiEstanteria.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnUbiEstanteria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUbiEstanteria.Image = CType(resources.GetObject("btnUbiEstanteria.Image"), System.Drawing.Image)
        Me.btnUbiEstanteria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUbiEstanteria.Name = "btnUbiEstanteria"
        Me.btnUbiEstanteria.Size = New System.Drawing.Size(62, 36)
        Me.btnUbiEstanteria.Text = "Estantería"
        '
        'cboUbiEstanterias
        '
        Me.cboUbiEstanterias.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboUbiEstanterias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiEstanterias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiEstanterias.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboUbiEstanterias.Name = "cboUbiEstanterias"
        Me.cboUbiEstanterias.Size = New System.Drawing.Size(75, 39)
        Me.cboUbiEstanterias.Visible = False
        '
        'btnUbiFila
        '
        Me.btnUbiFila.Checked = True
        Me.btnUbiFila.CheckOnClick = True
        Me.btnUbiFila.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnUbiFila.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUbiFila.Image = CType(resources.GetObject("btnUbiFila.Image"), System.Drawing.Image)
        Me.btnUbiFila.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUbiFila.Name = "btnUbiFila"
        Me.btnUbiFila.Size = New System.Drawing.Size(29, 36)
        Me.btnUbiFila.Text = "Fila"
        '
        'cboUbiFilas
        '
        Me.cboUbiFilas.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboUbiFilas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiFilas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiFilas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboUbiFilas.Name = "cboUbiFilas"
        Me.cboUbiFilas.Size = New System.Drawing.Size(75, 39)
        Me.cboUbiFilas.Visible = False
        '
        'btnUbiColumna
        '
        Me.btnUbiColumna.Checked = True
        Me.btnUbiColumna.CheckOnClick = True
        Me.btnUbiColumna.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnUbiColumna.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUbiColumna.Image = CType(resources.GetObject("btnUbiColumna.Image"), System.Drawing.Image)
        Me.btnUbiColumna.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUbiColumna.Name = "btnUbiColumna"
        Me.btnUbiColumna.Size = New System.Drawing.Size(60, 36)
        Me.btnUbiColumna.Text = "Columna"
        '
        'cboUbiColumnas
        '
        Me.cboUbiColumnas.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboUbiColumnas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUbiColumnas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUbiColumnas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboUbiColumnas.Name = "cboUbiColumnas"
        Me.cboUbiColumnas.Size = New System.Drawing.Size(75, 39)
        Me.cboUbiColumnas.Visible = False
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(36, 36)
        Me.btnSalir.Text = "Salir"
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAgregar, Me.MenuEditar, Me.MenuEliminar, Me.MenuBuscar, Me.ToolStripSeparator1, Me.txtMenuItemBuscar, Me.ToolStripSeparator2, Me.MenuAgregarAPedido, Me.MenuSetearStockCero, Me.ToolStripSeparator3, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(176, 201)
        '
        'MenuAgregar
        '
        Me.MenuAgregar.Name = "MenuAgregar"
        Me.MenuAgregar.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuAgregar.Size = New System.Drawing.Size(175, 22)
        Me.MenuAgregar.Text = "Agregar"
        '
        'MenuEditar
        '
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuEditar.Size = New System.Drawing.Size(175, 22)
        Me.MenuEditar.Text = "Editar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuEliminar.Size = New System.Drawing.Size(175, 22)
        Me.MenuEliminar.Text = "Eliminar"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(175, 22)
        Me.MenuBuscar.Text = "Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'txtMenuItemBuscar
        '
        Me.txtMenuItemBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMenuItemBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMenuItemBuscar.MaxLength = 100
        Me.txtMenuItemBuscar.Name = "txtMenuItemBuscar"
        Me.txtMenuItemBuscar.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'MenuAgregarAPedido
        '
        Me.MenuAgregarAPedido.Name = "MenuAgregarAPedido"
        Me.MenuAgregarAPedido.Size = New System.Drawing.Size(175, 22)
        Me.MenuAgregarAPedido.Text = "Agregar a Pedido"
        '
        'MenuSetearStockCero
        '
        Me.MenuSetearStockCero.Name = "MenuSetearStockCero"
        Me.MenuSetearStockCero.Size = New System.Drawing.Size(175, 22)
        Me.MenuSetearStockCero.Text = "Setear Stock a Cero"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(172, 6)
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(175, 22)
        Me.MenuSalir.Text = "Salir"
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
        Me.Grilla.Location = New System.Drawing.Point(0, 41)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(787, 321)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 139
        '
        'frmABMRepuestos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 388)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(704, 422)
        Me.Name = "frmABMRepuestos"
        Me.Text = "Listado de Repuestos"
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.MenuContextual.ResumeLayout(False)
        Me.MenuContextual.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtBuscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuAgregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtMenuItemBuscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuAgregarAPedido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAgregarAPedido As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUbiEstanteria As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboUbiEstanterias As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUbiFila As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboUbiFilas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnUbiColumna As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboUbiColumnas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MenuSetearStockCero As System.Windows.Forms.ToolStripMenuItem
End Class
