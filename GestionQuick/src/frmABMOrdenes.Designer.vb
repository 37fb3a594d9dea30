<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMOrdenes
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmABMOrdenes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuVistaPrevia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuContextualImpresion = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemVistaPreviaComprobante = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemVistaPreviaDetalleOrden = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemVistaPreviaTrabajosRealizados = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVistaPrevia = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar()
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.btnEditar = New System.Windows.Forms.ToolStripButton()
        Me.btnInfo = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFechas = New System.Windows.Forms.ToolStripButton()
        Me.contenedorFechaHasta = New System.Windows.Forms.ToolStripButton()
        Me.contenedorFechaDesde = New System.Windows.Forms.ToolStripButton()
        Me.btnIDOrden = New System.Windows.Forms.ToolStripButton()
        Me.txtIDOrden = New System.Windows.Forms.ToolStripTextBox()
        Me.btnIDHerramienta = New System.Windows.Forms.ToolStripButton()
        Me.txtIDHerramienta = New System.Windows.Forms.ToolStripTextBox()
        Me.BtnCliente = New System.Windows.Forms.ToolStripButton()
        Me.txtDesCliente = New System.Windows.Forms.ToolStripTextBox()
        Me.btnTodosEstados = New System.Windows.Forms.ToolStripButton()
        Me.cboEstados = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.Grilla = New System.Windows.Forms.DataGridView()
        Me.dtFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.MenuContextual.SuspendLayout()
        Me.MenuContextualImpresion.SuspendLayout()
        Me.BarraDeEstado.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(194, 125)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(126, 61)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditar, Me.MenuEliminar, Me.MenuInfo, Me.MenuBuscar, Me.ToolStripSeparator1, Me.MenuVistaPrevia, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(137, 142)
        '
        'MenuEditar
        '
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuEditar.Size = New System.Drawing.Size(136, 22)
        Me.MenuEditar.Text = "Editar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuEliminar.Size = New System.Drawing.Size(136, 22)
        Me.MenuEliminar.Text = "Eliminar"
        '
        'MenuInfo
        '
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuInfo.Size = New System.Drawing.Size(136, 22)
        Me.MenuInfo.Text = "Info"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(136, 22)
        Me.MenuBuscar.Text = "Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'MenuVistaPrevia
        '
        Me.MenuVistaPrevia.DropDown = Me.MenuContextualImpresion
        Me.MenuVistaPrevia.Name = "MenuVistaPrevia"
        Me.MenuVistaPrevia.Size = New System.Drawing.Size(136, 22)
        Me.MenuVistaPrevia.Text = "Vista Previa"
        '
        'MenuContextualImpresion
        '
        Me.MenuContextualImpresion.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemVistaPreviaComprobante, Me.MenuItemVistaPreviaDetalleOrden, Me.MenuItemVistaPreviaTrabajosRealizados})
        Me.MenuContextualImpresion.Name = "MenuContextual"
        Me.MenuContextualImpresion.OwnerItem = Me.btnVistaPrevia
        Me.MenuContextualImpresion.Size = New System.Drawing.Size(203, 70)
        '
        'MenuItemVistaPreviaComprobante
        '
        Me.MenuItemVistaPreviaComprobante.Name = "MenuItemVistaPreviaComprobante"
        Me.MenuItemVistaPreviaComprobante.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenuItemVistaPreviaComprobante.Size = New System.Drawing.Size(202, 22)
        Me.MenuItemVistaPreviaComprobante.Text = "Comprobante"
        '
        'MenuItemVistaPreviaDetalleOrden
        '
        Me.MenuItemVistaPreviaDetalleOrden.Name = "MenuItemVistaPreviaDetalleOrden"
        Me.MenuItemVistaPreviaDetalleOrden.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.MenuItemVistaPreviaDetalleOrden.Size = New System.Drawing.Size(202, 22)
        Me.MenuItemVistaPreviaDetalleOrden.Text = "Detalle Orden"
        '
        'MenuItemVistaPreviaTrabajosRealizados
        '
        Me.MenuItemVistaPreviaTrabajosRealizados.Name = "MenuItemVistaPreviaTrabajosRealizados"
        Me.MenuItemVistaPreviaTrabajosRealizados.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuItemVistaPreviaTrabajosRealizados.Size = New System.Drawing.Size(202, 22)
        Me.MenuItemVistaPreviaTrabajosRealizados.Text = "Trabajos Realizados"
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(136, 22)
        Me.MenuSalir.Text = "Salir"
        '
        'btnVistaPrevia
        '
        Me.btnVistaPrevia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVistaPrevia.DropDown = Me.MenuContextualImpresion
        Me.btnVistaPrevia.Image = My.Resources.Resources.print_preview48x48_24_bit
        Me.btnVistaPrevia.Name = "btnVistaPrevia"
        Me.btnVistaPrevia.Size = New System.Drawing.Size(45, 36)
        Me.btnVistaPrevia.Text = "Vista Previa"
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 391)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(1030, 22)
        Me.BarraDeEstado.TabIndex = 132
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(916, 17)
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
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEditar, Me.btnInfo, Me.btnEliminar, Me.btnBuscar, Me.ToolStripSeparator2, Me.btnFechas, Me.contenedorFechaHasta, Me.contenedorFechaDesde, Me.btnIDOrden, Me.txtIDOrden, Me.btnIDHerramienta, Me.txtIDHerramienta, Me.BtnCliente, Me.txtDesCliente, Me.btnTodosEstados, Me.cboEstados, Me.ToolStripSeparator3, Me.btnVistaPrevia, Me.btnSalir})
        Me.BarraHerramientas.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(1030, 39)
        Me.BarraHerramientas.TabIndex = 131
        '
        'btnEditar
        '
        Me.btnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditar.Image = My.Resources.Resources.edit
        Me.btnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(36, 36)
        Me.btnEditar.Text = "Editar"
        '
        'btnInfo
        '
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources.Resources.information
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(36, 36)
        Me.btnInfo.Text = "Info"
        '
        'btnEliminar
        '
        Me.btnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEliminar.Image = My.Resources.Resources.delete2
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(36, 36)
        Me.btnEliminar.Text = " Eliminar"
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = My.Resources.Resources.view
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(36, 36)
        Me.btnBuscar.Text = "Buscar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btnFechas
        '
        Me.btnFechas.CheckOnClick = True
        Me.btnFechas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechas.Image = CType(resources.GetObject("btnFechas.Image"), System.Drawing.Image)
        Me.btnFechas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechas.Name = "btnFechas"
        Me.btnFechas.Size = New System.Drawing.Size(47, 36)
        Me.btnFechas.Text = "Fechas"
        '
        'contenedorFechaHasta
        '
        Me.contenedorFechaHasta.AutoSize = False
        Me.contenedorFechaHasta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.contenedorFechaHasta.Enabled = False
        Me.contenedorFechaHasta.Image = CType(resources.GetObject("contenedorFechaHasta.Image"), System.Drawing.Image)
        Me.contenedorFechaHasta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.contenedorFechaHasta.Name = "contenedorFechaHasta"
        Me.contenedorFechaHasta.Size = New System.Drawing.Size(90, 36)
        '
        'contenedorFechaDesde
        '
        Me.contenedorFechaDesde.AutoSize = False
        Me.contenedorFechaDesde.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.contenedorFechaDesde.Enabled = False
        Me.contenedorFechaDesde.Image = CType(resources.GetObject("contenedorFechaDesde.Image"), System.Drawing.Image)
        Me.contenedorFechaDesde.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.contenedorFechaDesde.Name = "contenedorFechaDesde"
        Me.contenedorFechaDesde.Size = New System.Drawing.Size(90, 36)
        '
        'btnIDOrden
        '
        Me.btnIDOrden.Checked = True
        Me.btnIDOrden.CheckOnClick = True
        Me.btnIDOrden.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnIDOrden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnIDOrden.Image = CType(resources.GetObject("btnIDOrden.Image"), System.Drawing.Image)
        Me.btnIDOrden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIDOrden.Name = "btnIDOrden"
        Me.btnIDOrden.Size = New System.Drawing.Size(44, 36)
        Me.btnIDOrden.Text = "Orden"
        '
        'txtIDOrden
        '
        Me.txtIDOrden.AcceptsReturn = True
        Me.txtIDOrden.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtIDOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDOrden.MaxLength = 100
        Me.txtIDOrden.Name = "txtIDOrden"
        Me.txtIDOrden.Size = New System.Drawing.Size(50, 39)
        Me.txtIDOrden.Visible = False
        '
        'btnIDHerramienta
        '
        Me.btnIDHerramienta.Checked = True
        Me.btnIDHerramienta.CheckOnClick = True
        Me.btnIDHerramienta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnIDHerramienta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnIDHerramienta.Image = CType(resources.GetObject("btnIDHerramienta.Image"), System.Drawing.Image)
        Me.btnIDHerramienta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIDHerramienta.Name = "btnIDHerramienta"
        Me.btnIDHerramienta.Size = New System.Drawing.Size(54, 36)
        Me.btnIDHerramienta.Text = "Herram."
        '
        'txtIDHerramienta
        '
        Me.txtIDHerramienta.AcceptsReturn = True
        Me.txtIDHerramienta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtIDHerramienta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDHerramienta.MaxLength = 100
        Me.txtIDHerramienta.Name = "txtIDHerramienta"
        Me.txtIDHerramienta.Size = New System.Drawing.Size(50, 39)
        Me.txtIDHerramienta.Visible = False
        '
        'BtnCliente
        '
        Me.BtnCliente.Checked = True
        Me.BtnCliente.CheckOnClick = True
        Me.BtnCliente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BtnCliente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnCliente.Image = CType(resources.GetObject("BtnCliente.Image"), System.Drawing.Image)
        Me.BtnCliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnCliente.Name = "BtnCliente"
        Me.BtnCliente.Size = New System.Drawing.Size(48, 36)
        Me.BtnCliente.Text = "Cliente"
        '
        'txtDesCliente
        '
        Me.txtDesCliente.AcceptsReturn = True
        Me.txtDesCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDesCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesCliente.MaxLength = 100
        Me.txtDesCliente.Name = "txtDesCliente"
        Me.txtDesCliente.Size = New System.Drawing.Size(100, 39)
        Me.txtDesCliente.Visible = False
        '
        'btnTodosEstados
        '
        Me.btnTodosEstados.Checked = True
        Me.btnTodosEstados.CheckOnClick = True
        Me.btnTodosEstados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnTodosEstados.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnTodosEstados.Image = CType(resources.GetObject("btnTodosEstados.Image"), System.Drawing.Image)
        Me.btnTodosEstados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTodosEstados.Name = "btnTodosEstados"
        Me.btnTodosEstados.Size = New System.Drawing.Size(46, 36)
        Me.btnTodosEstados.Text = "Estado"
        '
        'cboEstados
        '
        Me.cboEstados.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboEstados.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboEstados.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEstados.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboEstados.Name = "cboEstados"
        Me.cboEstados.Size = New System.Drawing.Size(121, 39)
        Me.cboEstados.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = My.Resources.Resources._exit
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(36, 36)
        Me.btnSalir.Text = "Salir"
        '
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.Location = New System.Drawing.Point(0, 41)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(1030, 346)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 133
        '
        'dtFechaHasta
        '
        Me.dtFechaHasta.CustomFormat = ""
        Me.dtFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaHasta.Location = New System.Drawing.Point(295, 9)
        Me.dtFechaHasta.Name = "dtFechaHasta"
        Me.dtFechaHasta.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaHasta.TabIndex = 141
        '
        'dtFechaDesde
        '
        Me.dtFechaDesde.CustomFormat = ""
        Me.dtFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaDesde.Location = New System.Drawing.Point(207, 9)
        Me.dtFechaDesde.Name = "dtFechaDesde"
        Me.dtFechaDesde.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaDesde.TabIndex = 140
        '
        'frmABMOrdenes
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 413)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.dtFechaHasta)
        Me.Controls.Add(Me.dtFechaDesde)
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(704, 422)
        Me.Name = "frmABMOrdenes"
        Me.Text = "Listado de Ordenes"
        Me.MenuContextual.ResumeLayout(False)
        Me.MenuContextualImpresion.ResumeLayout(False)
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents btnFechas As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaHasta As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaDesde As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnIDOrden As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtIDOrden As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BtnCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDesCliente As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnTodosEstados As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboEstados As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnIDHerramienta As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtIDHerramienta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVistaPrevia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextualImpresion As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemVistaPreviaComprobante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemVistaPreviaDetalleOrden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemVistaPreviaTrabajosRealizados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnVistaPrevia As System.Windows.Forms.ToolStripDropDownButton

End Class
