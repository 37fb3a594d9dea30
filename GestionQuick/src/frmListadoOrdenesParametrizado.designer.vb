<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadoOrdenesParametrizado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadoOrdenesParametrizado))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.btnEditar = New System.Windows.Forms.ToolStripButton
        Me.btnInfo = New System.Windows.Forms.ToolStripButton
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFechas = New System.Windows.Forms.ToolStripButton
        Me.btnIDOrden = New System.Windows.Forms.ToolStripButton
        Me.txtIDOrden = New System.Windows.Forms.ToolStripTextBox
        Me.btnIDHerramienta = New System.Windows.Forms.ToolStripButton
        Me.txtIDHerramienta = New System.Windows.Forms.ToolStripTextBox
        Me.BtnCliente = New System.Windows.Forms.ToolStripButton
        Me.txtDesCliente = New System.Windows.Forms.ToolStripTextBox
        Me.btnTodosEstados = New System.Windows.Forms.ToolStripButton
        Me.cboEstados = New System.Windows.Forms.ToolStripComboBox
        Me.btnMarca = New System.Windows.Forms.ToolStripButton
        Me.cboMarcas = New System.Windows.Forms.ToolStripComboBox
        Me.btnTipo = New System.Windows.Forms.ToolStripButton
        Me.CboTipos = New System.Windows.Forms.ToolStripComboBox
        Me.btnUso = New System.Windows.Forms.ToolStripButton
        Me.cboUsos = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnVistaPrevia = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuContextualImpresion = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemVistaPreviaComprobante = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemVistaPreviaDetalleOrden = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemVistaPreviaTrabajosRealizados = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuVistaPrevia = New System.Windows.Forms.ToolStripMenuItem
        Me.btnSalir = New System.Windows.Forms.ToolStripButton
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar
        Me.Contenedor = New System.Windows.Forms.SplitContainer
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtfec_hasta_egreso = New System.Windows.Forms.DateTimePicker
        Me.dtfec_desde_egreso = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtfec_hasta_presupuestado = New System.Windows.Forms.DateTimePicker
        Me.dtfec_desde_presupuestado = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtfec_hasta_reparado = New System.Windows.Forms.DateTimePicker
        Me.dtfec_desde_reparado = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtfec_hasta_prometido = New System.Windows.Forms.DateTimePicker
        Me.dtfec_desde_prometido = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtfec_hasta_ingreso = New System.Windows.Forms.DateTimePicker
        Me.dtfec_desde_ingreso = New System.Windows.Forms.DateTimePicker
        Me.BarraFechas = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFechaIngreso = New System.Windows.Forms.ToolStripButton
        Me.btnFechaPrometido = New System.Windows.Forms.ToolStripButton
        Me.btnFechaReparado = New System.Windows.Forms.ToolStripButton
        Me.btnFechaPresupuestado = New System.Windows.Forms.ToolStripButton
        Me.btnFechaEgreso = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnLimpiarFechas = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.BarraHerramientas.SuspendLayout()
        Me.MenuContextualImpresion.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        Me.BarraDeEstado.SuspendLayout()
        Me.Contenedor.Panel1.SuspendLayout()
        Me.Contenedor.Panel2.SuspendLayout()
        Me.Contenedor.SuspendLayout()
        Me.BarraFechas.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraHerramientas
        '
        Me.BarraHerramientas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEditar, Me.btnInfo, Me.btnEliminar, Me.btnBuscar, Me.ToolStripSeparator2, Me.btnFechas, Me.btnIDOrden, Me.txtIDOrden, Me.btnIDHerramienta, Me.txtIDHerramienta, Me.BtnCliente, Me.txtDesCliente, Me.btnTodosEstados, Me.cboEstados, Me.btnMarca, Me.cboMarcas, Me.btnTipo, Me.CboTipos, Me.btnUso, Me.cboUsos, Me.ToolStripSeparator3, Me.btnVistaPrevia, Me.btnSalir})
        Me.BarraHerramientas.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(864, 39)
        Me.BarraHerramientas.TabIndex = 132
        '
        'btnEditar
        '
        Me.btnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEditar.Image = Global.GestionQuick.My.Resources.Resources.edit
        Me.btnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(36, 36)
        Me.btnEditar.Text = "Editar"
        '
        'btnInfo
        '
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = Global.GestionQuick.My.Resources.Resources.information
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(36, 36)
        Me.btnInfo.Text = "Info"
        '
        'btnEliminar
        '
        Me.btnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEliminar.Image = Global.GestionQuick.My.Resources.Resources.delete2
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(36, 36)
        Me.btnEliminar.Text = " Eliminar"
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = Global.GestionQuick.My.Resources.Resources.view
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
        Me.btnFechas.Checked = True
        Me.btnFechas.CheckOnClick = True
        Me.btnFechas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnFechas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechas.Image = CType(resources.GetObject("btnFechas.Image"), System.Drawing.Image)
        Me.btnFechas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechas.Name = "btnFechas"
        Me.btnFechas.Size = New System.Drawing.Size(45, 36)
        Me.btnFechas.Text = "Fechas"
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
        Me.btnIDOrden.Size = New System.Drawing.Size(41, 36)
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
        Me.btnIDHerramienta.Size = New System.Drawing.Size(50, 36)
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
        Me.BtnCliente.Size = New System.Drawing.Size(44, 36)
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
        Me.btnTodosEstados.Size = New System.Drawing.Size(44, 36)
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
        'btnMarca
        '
        Me.btnMarca.Checked = True
        Me.btnMarca.CheckOnClick = True
        Me.btnMarca.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnMarca.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnMarca.Image = CType(resources.GetObject("btnMarca.Image"), System.Drawing.Image)
        Me.btnMarca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(40, 36)
        Me.btnMarca.Text = "Marca"
        '
        'cboMarcas
        '
        Me.cboMarcas.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMarcas.DropDownWidth = 200
        Me.cboMarcas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboMarcas.Name = "cboMarcas"
        Me.cboMarcas.Size = New System.Drawing.Size(100, 39)
        Me.cboMarcas.Visible = False
        '
        'btnTipo
        '
        Me.btnTipo.Checked = True
        Me.btnTipo.CheckOnClick = True
        Me.btnTipo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnTipo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnTipo.Image = CType(resources.GetObject("btnTipo.Image"), System.Drawing.Image)
        Me.btnTipo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTipo.Name = "btnTipo"
        Me.btnTipo.Size = New System.Drawing.Size(31, 36)
        Me.btnTipo.Text = "Tipo"
        '
        'CboTipos
        '
        Me.CboTipos.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.CboTipos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboTipos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboTipos.DropDownWidth = 200
        Me.CboTipos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CboTipos.Name = "CboTipos"
        Me.CboTipos.Size = New System.Drawing.Size(100, 39)
        Me.CboTipos.Visible = False
        '
        'btnUso
        '
        Me.btnUso.Checked = True
        Me.btnUso.CheckOnClick = True
        Me.btnUso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnUso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUso.Image = CType(resources.GetObject("btnUso.Image"), System.Drawing.Image)
        Me.btnUso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUso.Name = "btnUso"
        Me.btnUso.Size = New System.Drawing.Size(29, 36)
        Me.btnUso.Text = "Uso"
        '
        'cboUsos
        '
        Me.cboUsos.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboUsos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUsos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUsos.DropDownWidth = 100
        Me.cboUsos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboUsos.Name = "cboUsos"
        Me.cboUsos.Size = New System.Drawing.Size(100, 39)
        Me.cboUsos.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnVistaPrevia
        '
        Me.btnVistaPrevia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVistaPrevia.DropDown = Me.MenuContextualImpresion
        Me.btnVistaPrevia.Image = Global.GestionQuick.My.Resources.Resources.print_preview48x48_24_bit
        Me.btnVistaPrevia.Name = "btnVistaPrevia"
        Me.btnVistaPrevia.Size = New System.Drawing.Size(45, 36)
        Me.btnVistaPrevia.Text = "Vista Previa"
        '
        'MenuContextualImpresion
        '
        Me.MenuContextualImpresion.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemVistaPreviaComprobante, Me.MenuItemVistaPreviaDetalleOrden, Me.MenuItemVistaPreviaTrabajosRealizados})
        Me.MenuContextualImpresion.Name = "MenuContextual"
        Me.MenuContextualImpresion.OwnerItem = Me.btnVistaPrevia
        Me.MenuContextualImpresion.Size = New System.Drawing.Size(207, 70)
        '
        'MenuItemVistaPreviaComprobante
        '
        Me.MenuItemVistaPreviaComprobante.Name = "MenuItemVistaPreviaComprobante"
        Me.MenuItemVistaPreviaComprobante.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenuItemVistaPreviaComprobante.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemVistaPreviaComprobante.Text = "Comprobante"
        '
        'MenuItemVistaPreviaDetalleOrden
        '
        Me.MenuItemVistaPreviaDetalleOrden.Name = "MenuItemVistaPreviaDetalleOrden"
        Me.MenuItemVistaPreviaDetalleOrden.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.MenuItemVistaPreviaDetalleOrden.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemVistaPreviaDetalleOrden.Text = "Detalle Orden"
        '
        'MenuItemVistaPreviaTrabajosRealizados
        '
        Me.MenuItemVistaPreviaTrabajosRealizados.Name = "MenuItemVistaPreviaTrabajosRealizados"
        Me.MenuItemVistaPreviaTrabajosRealizados.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuItemVistaPreviaTrabajosRealizados.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemVistaPreviaTrabajosRealizados.Text = "Trabajos Realizados"
        '
        'MenuVistaPrevia
        '
        Me.MenuVistaPrevia.DropDown = Me.MenuContextualImpresion
        Me.MenuVistaPrevia.Name = "MenuVistaPrevia"
        Me.MenuVistaPrevia.Size = New System.Drawing.Size(141, 22)
        Me.MenuVistaPrevia.Text = "Vista Previa"
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = Global.GestionQuick.My.Resources.Resources._exit
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(36, 36)
        Me.btnSalir.Text = "Salir"
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditar, Me.MenuEliminar, Me.MenuInfo, Me.MenuBuscar, Me.ToolStripSeparator1, Me.MenuVistaPrevia, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(142, 142)
        '
        'MenuEditar
        '
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuEditar.Size = New System.Drawing.Size(141, 22)
        Me.MenuEditar.Text = "Editar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuEliminar.Size = New System.Drawing.Size(141, 22)
        Me.MenuEliminar.Text = "Eliminar"
        '
        'MenuInfo
        '
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuInfo.Size = New System.Drawing.Size(141, 22)
        Me.MenuInfo.Text = "Info"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(141, 22)
        Me.MenuBuscar.Text = "Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(141, 22)
        Me.MenuSalir.Text = "Salir"
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 375)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(864, 22)
        Me.BarraDeEstado.TabIndex = 135
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(750, 17)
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
        'Contenedor
        '
        Me.Contenedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Contenedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Contenedor.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Contenedor.Location = New System.Drawing.Point(0, 39)
        Me.Contenedor.Name = "Contenedor"
        '
        'Contenedor.Panel1
        '
        Me.Contenedor.Panel1.Controls.Add(Me.Label6)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_hasta_egreso)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_desde_egreso)
        Me.Contenedor.Panel1.Controls.Add(Me.Label3)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_hasta_presupuestado)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_desde_presupuestado)
        Me.Contenedor.Panel1.Controls.Add(Me.Label4)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_hasta_reparado)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_desde_reparado)
        Me.Contenedor.Panel1.Controls.Add(Me.Label1)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_hasta_prometido)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_desde_prometido)
        Me.Contenedor.Panel1.Controls.Add(Me.Label2)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_hasta_ingreso)
        Me.Contenedor.Panel1.Controls.Add(Me.dtfec_desde_ingreso)
        Me.Contenedor.Panel1.Controls.Add(Me.BarraFechas)
        Me.Contenedor.Panel1MinSize = 0
        '
        'Contenedor.Panel2
        '
        Me.Contenedor.Panel2.Controls.Add(Me.Grilla)
        Me.Contenedor.Panel2.Controls.Add(Me.btnAceptar)
        Me.Contenedor.Panel2MinSize = 0
        Me.Contenedor.Size = New System.Drawing.Size(864, 336)
        Me.Contenedor.SplitterDistance = 256
        Me.Contenedor.TabIndex = 136
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(152, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "a"
        '
        'dtfec_hasta_egreso
        '
        Me.dtfec_hasta_egreso.Checked = False
        Me.dtfec_hasta_egreso.Enabled = False
        Me.dtfec_hasta_egreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_hasta_egreso.Location = New System.Drawing.Point(168, 114)
        Me.dtfec_hasta_egreso.Name = "dtfec_hasta_egreso"
        Me.dtfec_hasta_egreso.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_hasta_egreso.TabIndex = 9
        '
        'dtfec_desde_egreso
        '
        Me.dtfec_desde_egreso.Checked = False
        Me.dtfec_desde_egreso.Enabled = False
        Me.dtfec_desde_egreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_desde_egreso.Location = New System.Drawing.Point(68, 114)
        Me.dtfec_desde_egreso.Name = "dtfec_desde_egreso"
        Me.dtfec_desde_egreso.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_desde_egreso.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "a"
        '
        'dtfec_hasta_presupuestado
        '
        Me.dtfec_hasta_presupuestado.Checked = False
        Me.dtfec_hasta_presupuestado.Enabled = False
        Me.dtfec_hasta_presupuestado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_hasta_presupuestado.Location = New System.Drawing.Point(168, 92)
        Me.dtfec_hasta_presupuestado.Name = "dtfec_hasta_presupuestado"
        Me.dtfec_hasta_presupuestado.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_hasta_presupuestado.TabIndex = 7
        '
        'dtfec_desde_presupuestado
        '
        Me.dtfec_desde_presupuestado.Checked = False
        Me.dtfec_desde_presupuestado.Enabled = False
        Me.dtfec_desde_presupuestado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_desde_presupuestado.Location = New System.Drawing.Point(68, 92)
        Me.dtfec_desde_presupuestado.Name = "dtfec_desde_presupuestado"
        Me.dtfec_desde_presupuestado.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_desde_presupuestado.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(152, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "a"
        '
        'dtfec_hasta_reparado
        '
        Me.dtfec_hasta_reparado.Checked = False
        Me.dtfec_hasta_reparado.Enabled = False
        Me.dtfec_hasta_reparado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_hasta_reparado.Location = New System.Drawing.Point(168, 70)
        Me.dtfec_hasta_reparado.Name = "dtfec_hasta_reparado"
        Me.dtfec_hasta_reparado.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_hasta_reparado.TabIndex = 5
        '
        'dtfec_desde_reparado
        '
        Me.dtfec_desde_reparado.Checked = False
        Me.dtfec_desde_reparado.Enabled = False
        Me.dtfec_desde_reparado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_desde_reparado.Location = New System.Drawing.Point(68, 70)
        Me.dtfec_desde_reparado.Name = "dtfec_desde_reparado"
        Me.dtfec_desde_reparado.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_desde_reparado.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(152, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "a"
        '
        'dtfec_hasta_prometido
        '
        Me.dtfec_hasta_prometido.Checked = False
        Me.dtfec_hasta_prometido.Enabled = False
        Me.dtfec_hasta_prometido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_hasta_prometido.Location = New System.Drawing.Point(168, 48)
        Me.dtfec_hasta_prometido.Name = "dtfec_hasta_prometido"
        Me.dtfec_hasta_prometido.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_hasta_prometido.TabIndex = 3
        '
        'dtfec_desde_prometido
        '
        Me.dtfec_desde_prometido.Checked = False
        Me.dtfec_desde_prometido.Enabled = False
        Me.dtfec_desde_prometido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_desde_prometido.Location = New System.Drawing.Point(68, 48)
        Me.dtfec_desde_prometido.Name = "dtfec_desde_prometido"
        Me.dtfec_desde_prometido.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_desde_prometido.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(152, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "a"
        '
        'dtfec_hasta_ingreso
        '
        Me.dtfec_hasta_ingreso.Checked = False
        Me.dtfec_hasta_ingreso.Enabled = False
        Me.dtfec_hasta_ingreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_hasta_ingreso.Location = New System.Drawing.Point(168, 26)
        Me.dtfec_hasta_ingreso.Name = "dtfec_hasta_ingreso"
        Me.dtfec_hasta_ingreso.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_hasta_ingreso.TabIndex = 1
        '
        'dtfec_desde_ingreso
        '
        Me.dtfec_desde_ingreso.Checked = False
        Me.dtfec_desde_ingreso.Enabled = False
        Me.dtfec_desde_ingreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_desde_ingreso.Location = New System.Drawing.Point(68, 26)
        Me.dtfec_desde_ingreso.Name = "dtfec_desde_ingreso"
        Me.dtfec_desde_ingreso.Size = New System.Drawing.Size(81, 21)
        Me.dtfec_desde_ingreso.TabIndex = 0
        '
        'BarraFechas
        '
        Me.BarraFechas.AutoSize = False
        Me.BarraFechas.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarraFechas.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BarraFechas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator25, Me.btnFechaIngreso, Me.btnFechaPrometido, Me.btnFechaReparado, Me.btnFechaPresupuestado, Me.btnFechaEgreso, Me.ToolStripSeparator26, Me.BtnLimpiarFechas, Me.ToolStripSeparator24})
        Me.BarraFechas.Location = New System.Drawing.Point(0, 0)
        Me.BarraFechas.Name = "BarraFechas"
        Me.BarraFechas.Size = New System.Drawing.Size(65, 334)
        Me.BarraFechas.TabIndex = 0
        Me.BarraFechas.Text = "ToolStrip1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(63, 17)
        Me.ToolStripButton5.Text = "FECHAS"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(63, 6)
        '
        'btnFechaIngreso
        '
        Me.btnFechaIngreso.AutoSize = False
        Me.btnFechaIngreso.CheckOnClick = True
        Me.btnFechaIngreso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechaIngreso.Image = CType(resources.GetObject("btnFechaIngreso.Image"), System.Drawing.Image)
        Me.btnFechaIngreso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaIngreso.Name = "btnFechaIngreso"
        Me.btnFechaIngreso.Size = New System.Drawing.Size(75, 19)
        Me.btnFechaIngreso.Text = "Ingreso"
        '
        'btnFechaPrometido
        '
        Me.btnFechaPrometido.AutoSize = False
        Me.btnFechaPrometido.CheckOnClick = True
        Me.btnFechaPrometido.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechaPrometido.Image = CType(resources.GetObject("btnFechaPrometido.Image"), System.Drawing.Image)
        Me.btnFechaPrometido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaPrometido.Name = "btnFechaPrometido"
        Me.btnFechaPrometido.Size = New System.Drawing.Size(75, 19)
        Me.btnFechaPrometido.Text = "Prometido"
        '
        'btnFechaReparado
        '
        Me.btnFechaReparado.AutoSize = False
        Me.btnFechaReparado.CheckOnClick = True
        Me.btnFechaReparado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechaReparado.Image = CType(resources.GetObject("btnFechaReparado.Image"), System.Drawing.Image)
        Me.btnFechaReparado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaReparado.Name = "btnFechaReparado"
        Me.btnFechaReparado.Size = New System.Drawing.Size(75, 19)
        Me.btnFechaReparado.Text = "Reparado"
        '
        'btnFechaPresupuestado
        '
        Me.btnFechaPresupuestado.AutoSize = False
        Me.btnFechaPresupuestado.CheckOnClick = True
        Me.btnFechaPresupuestado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechaPresupuestado.Image = CType(resources.GetObject("btnFechaPresupuestado.Image"), System.Drawing.Image)
        Me.btnFechaPresupuestado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaPresupuestado.Name = "btnFechaPresupuestado"
        Me.btnFechaPresupuestado.Size = New System.Drawing.Size(75, 19)
        Me.btnFechaPresupuestado.Text = " Presup."
        '
        'btnFechaEgreso
        '
        Me.btnFechaEgreso.AutoSize = False
        Me.btnFechaEgreso.CheckOnClick = True
        Me.btnFechaEgreso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFechaEgreso.Image = CType(resources.GetObject("btnFechaEgreso.Image"), System.Drawing.Image)
        Me.btnFechaEgreso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechaEgreso.Name = "btnFechaEgreso"
        Me.btnFechaEgreso.Size = New System.Drawing.Size(75, 19)
        Me.btnFechaEgreso.Text = "Egreso"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(63, 6)
        '
        'BtnLimpiarFechas
        '
        Me.BtnLimpiarFechas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnLimpiarFechas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLimpiarFechas.Image = CType(resources.GetObject("BtnLimpiarFechas.Image"), System.Drawing.Image)
        Me.BtnLimpiarFechas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnLimpiarFechas.Name = "BtnLimpiarFechas"
        Me.BtnLimpiarFechas.Size = New System.Drawing.Size(63, 17)
        Me.BtnLimpiarFechas.Text = "Limpiar"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(63, 6)
        '
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grilla.Location = New System.Drawing.Point(0, 0)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grilla.Size = New System.Drawing.Size(602, 334)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 133
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(164, 129)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 134
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmListadoOrdenesParametrizado
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 397)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Contenedor)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(872, 431)
        Me.Name = "frmListadoOrdenesParametrizado"
        Me.Text = "Listado de Ordenes Parametrizado"
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.MenuContextualImpresion.ResumeLayout(False)
        Me.MenuContextual.ResumeLayout(False)
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.Contenedor.Panel1.ResumeLayout(False)
        Me.Contenedor.Panel1.PerformLayout()
        Me.Contenedor.Panel2.ResumeLayout(False)
        Me.Contenedor.ResumeLayout(False)
        Me.BarraFechas.ResumeLayout(False)
        Me.BarraFechas.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnIDOrden As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtIDOrden As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnIDHerramienta As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtIDHerramienta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BtnCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDesCliente As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnTodosEstados As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboEstados As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnVistaPrevia As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechas As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuContextualImpresion As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemVistaPreviaComprobante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemVistaPreviaDetalleOrden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemVistaPreviaTrabajosRealizados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuVistaPrevia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Contenedor As System.Windows.Forms.SplitContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtfec_hasta_egreso As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtfec_desde_egreso As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtfec_hasta_presupuestado As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtfec_desde_presupuestado As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtfec_hasta_reparado As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtfec_desde_reparado As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtfec_hasta_prometido As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtfec_desde_prometido As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtfec_hasta_ingreso As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtfec_desde_ingreso As System.Windows.Forms.DateTimePicker
    Friend WithEvents BarraFechas As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFechaIngreso As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechaPrometido As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechaReparado As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechaPresupuestado As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechaEgreso As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnLimpiarFechas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnMarca As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboMarcas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnTipo As System.Windows.Forms.ToolStripButton
    Friend WithEvents CboTipos As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnUso As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboUsos As System.Windows.Forms.ToolStripComboBox
End Class
