<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuPrincipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuPrincipal))
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip
        Me.MenuSistema = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuClientes = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualClientes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemABMClientes = New System.Windows.Forms.ToolStripMenuItem
        Me.BtnClientes = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuEstadisticas = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualEstadisticas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemEstadisticasModelosDeHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemEstadisticasOrdenes = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemEstadisticasRepuestos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemEstadisticasTecnicos = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEstadisticas = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualHerramientas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemABMHerramientasModelos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemListadoDeHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.btnHerramientas = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuOrdenes = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualOrdenes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemAgregarOrden = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemABMOrdenes = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemAsginacionDeOrdenesATercnicos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuProveedores = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualProveedores = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemABMCasas_de_Ventas = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemABMProveedores = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemAgregarRemitosCompras = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemListadoRemitosCompras = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRepuestos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualRepuestos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemABMRepuestos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemImportarRepuestos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemMovimientosStock = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemListadoPedidos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemGestorComprasRepuestos = New System.Windows.Forms.ToolStripMenuItem
        Me.btnRepuestos = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuTecnicos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuABMTecnicos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOperarios = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuABMOperarios = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuConfiguracion = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemInformaciónDeLaEmpresa = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemConfiguracionGeneral = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemACercaDe = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemVentana = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOrganizarIconos = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCascada = New System.Windows.Forms.ToolStripMenuItem
        Me.btnOrdenes = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnCasas_de_Ventas = New System.Windows.Forms.ToolStripDropDownButton
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.btnCerrarSesion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.txtIDOrden = New System.Windows.Forms.ToolStripTextBox
        Me.btnBuscarOrden = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPedidos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemListadoOrdenesParametrizado = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPrincipal.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        Me.MenuContextualClientes.SuspendLayout()
        Me.MenuContextualEstadisticas.SuspendLayout()
        Me.MenuContextualHerramientas.SuspendLayout()
        Me.MenuContextualOrdenes.SuspendLayout()
        Me.MenuContextualProveedores.SuspendLayout()
        Me.MenuContextualRepuestos.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSistema, Me.MenuConfiguracion, Me.MenuItemVentana})
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.MdiWindowListItem = Me.MenuItemVentana
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(910, 24)
        Me.MenuPrincipal.TabIndex = 20
        Me.MenuPrincipal.Text = "MenuStrip1"
        '
        'MenuSistema
        '
        Me.MenuSistema.DropDown = Me.MenuContextual
        Me.MenuSistema.Name = "MenuSistema"
        Me.MenuSistema.Size = New System.Drawing.Size(56, 20)
        Me.MenuSistema.Text = "Sistema"
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator10, Me.MenuClientes, Me.MenuEstadisticas, Me.MenuHerramientas, Me.MenuOrdenes, Me.MenuProveedores, Me.MenuRepuestos, Me.MenuTecnicos, Me.MenuOperarios, Me.ToolStripSeparator1, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.OwnerItem = Me.MenuSistema
        Me.MenuContextual.Size = New System.Drawing.Size(163, 214)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(159, 6)
        '
        'MenuClientes
        '
        Me.MenuClientes.DropDown = Me.MenuContextualClientes
        Me.MenuClientes.Name = "MenuClientes"
        Me.MenuClientes.Size = New System.Drawing.Size(162, 22)
        Me.MenuClientes.Text = "Clientes"
        '
        'MenuContextualClientes
        '
        Me.MenuContextualClientes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemABMClientes})
        Me.MenuContextualClientes.Name = "MenuContextual"
        Me.MenuContextualClientes.OwnerItem = Me.MenuClientes
        Me.MenuContextualClientes.Size = New System.Drawing.Size(203, 26)
        '
        'MenuItemABMClientes
        '
        Me.MenuItemABMClientes.Name = "MenuItemABMClientes"
        Me.MenuItemABMClientes.Size = New System.Drawing.Size(202, 22)
        Me.MenuItemABMClientes.Text = "Alta, baja y modificación"
        '
        'BtnClientes
        '
        Me.BtnClientes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnClientes.DropDown = Me.MenuContextualClientes
        Me.BtnClientes.Image = My.Resources.Resources.User48
        Me.BtnClientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnClientes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnClientes.Name = "BtnClientes"
        Me.BtnClientes.Size = New System.Drawing.Size(61, 52)
        Me.BtnClientes.Text = "Clientes"
        '
        'MenuEstadisticas
        '
        Me.MenuEstadisticas.DropDown = Me.MenuContextualEstadisticas
        Me.MenuEstadisticas.Name = "MenuEstadisticas"
        Me.MenuEstadisticas.Size = New System.Drawing.Size(162, 22)
        Me.MenuEstadisticas.Text = "Estadísticas"
        '
        'MenuContextualEstadisticas
        '
        Me.MenuContextualEstadisticas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemEstadisticasModelosDeHerramientas, Me.MenuItemEstadisticasOrdenes, Me.MenuItemEstadisticasRepuestos, Me.MenuItemEstadisticasTecnicos})
        Me.MenuContextualEstadisticas.Name = "MenuContextual"
        Me.MenuContextualEstadisticas.OwnerItem = Me.MenuEstadisticas
        Me.MenuContextualEstadisticas.Size = New System.Drawing.Size(207, 92)
        '
        'MenuItemEstadisticasModelosDeHerramientas
        '
        Me.MenuItemEstadisticasModelosDeHerramientas.Name = "MenuItemEstadisticasModelosDeHerramientas"
        Me.MenuItemEstadisticasModelosDeHerramientas.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemEstadisticasModelosDeHerramientas.Text = "Modelos de Herramientas"
        '
        'MenuItemEstadisticasOrdenes
        '
        Me.MenuItemEstadisticasOrdenes.Name = "MenuItemEstadisticasOrdenes"
        Me.MenuItemEstadisticasOrdenes.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemEstadisticasOrdenes.Text = "Ordenes"
        '
        'MenuItemEstadisticasRepuestos
        '
        Me.MenuItemEstadisticasRepuestos.Name = "MenuItemEstadisticasRepuestos"
        Me.MenuItemEstadisticasRepuestos.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemEstadisticasRepuestos.Text = "Repuestos"
        '
        'MenuItemEstadisticasTecnicos
        '
        Me.MenuItemEstadisticasTecnicos.Name = "MenuItemEstadisticasTecnicos"
        Me.MenuItemEstadisticasTecnicos.Size = New System.Drawing.Size(206, 22)
        Me.MenuItemEstadisticasTecnicos.Text = "Técnicos"
        '
        'btnEstadisticas
        '
        Me.btnEstadisticas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEstadisticas.DropDown = Me.MenuContextualEstadisticas
        Me.btnEstadisticas.Image = My.Resources.Resources.column_chart
        Me.btnEstadisticas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnEstadisticas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEstadisticas.Name = "btnEstadisticas"
        Me.btnEstadisticas.Size = New System.Drawing.Size(61, 52)
        Me.btnEstadisticas.Text = "Estadíticas"
        '
        'MenuHerramientas
        '
        Me.MenuHerramientas.DropDown = Me.MenuContextualHerramientas
        Me.MenuHerramientas.Name = "MenuHerramientas"
        Me.MenuHerramientas.Size = New System.Drawing.Size(162, 22)
        Me.MenuHerramientas.Text = "Herramientas"
        '
        'MenuContextualHerramientas
        '
        Me.MenuContextualHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemABMHerramientasModelos, Me.ToolStripSeparator12, Me.MenuItemListadoDeHerramientas})
        Me.MenuContextualHerramientas.Name = "MenuContextual"
        Me.MenuContextualHerramientas.OwnerItem = Me.MenuHerramientas
        Me.MenuContextualHerramientas.Size = New System.Drawing.Size(260, 54)
        '
        'MenuItemABMHerramientasModelos
        '
        Me.MenuItemABMHerramientasModelos.Name = "MenuItemABMHerramientasModelos"
        Me.MenuItemABMHerramientasModelos.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemABMHerramientasModelos.Text = "Alta, baja y modificación de Modelos"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(256, 6)
        '
        'MenuItemListadoDeHerramientas
        '
        Me.MenuItemListadoDeHerramientas.Name = "MenuItemListadoDeHerramientas"
        Me.MenuItemListadoDeHerramientas.Size = New System.Drawing.Size(259, 22)
        Me.MenuItemListadoDeHerramientas.Text = "Listado de Herramientas"
        '
        'btnHerramientas
        '
        Me.btnHerramientas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHerramientas.DropDown = Me.MenuContextualHerramientas
        Me.btnHerramientas.Image = My.Resources.Resources.powerdrill
        Me.btnHerramientas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnHerramientas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHerramientas.Name = "btnHerramientas"
        Me.btnHerramientas.Size = New System.Drawing.Size(61, 52)
        Me.btnHerramientas.Text = "Herramientas"
        '
        'MenuOrdenes
        '
        Me.MenuOrdenes.DropDown = Me.MenuContextualOrdenes
        Me.MenuOrdenes.Name = "MenuOrdenes"
        Me.MenuOrdenes.Size = New System.Drawing.Size(162, 22)
        Me.MenuOrdenes.Text = "Ordenes"
        '
        'MenuContextualOrdenes
        '
        Me.MenuContextualOrdenes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemAgregarOrden, Me.MenuItemAsginacionDeOrdenesATercnicos, Me.ToolStripSeparator13, Me.MenuItemABMOrdenes, Me.MenuItemListadoOrdenesParametrizado})
        Me.MenuContextualOrdenes.Name = "MenuContextual"
        Me.MenuContextualOrdenes.OwnerItem = Me.btnOrdenes
        Me.MenuContextualOrdenes.Size = New System.Drawing.Size(249, 120)
        '
        'MenuItemAgregarOrden
        '
        Me.MenuItemAgregarOrden.Name = "MenuItemAgregarOrden"
        Me.MenuItemAgregarOrden.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuItemAgregarOrden.Size = New System.Drawing.Size(248, 22)
        Me.MenuItemAgregarOrden.Text = "Agregar Nueva"
        '
        'MenuItemABMOrdenes
        '
        Me.MenuItemABMOrdenes.Name = "MenuItemABMOrdenes"
        Me.MenuItemABMOrdenes.Size = New System.Drawing.Size(248, 22)
        Me.MenuItemABMOrdenes.Text = "Listado de Ordenes"
        '
        'MenuItemAsginacionDeOrdenesATercnicos
        '
        Me.MenuItemAsginacionDeOrdenesATercnicos.Name = "MenuItemAsginacionDeOrdenesATercnicos"
        Me.MenuItemAsginacionDeOrdenesATercnicos.Size = New System.Drawing.Size(248, 22)
        Me.MenuItemAsginacionDeOrdenesATercnicos.Text = "Asginacion de Ordenes a Técnicos"
        '
        'MenuProveedores
        '
        Me.MenuProveedores.DropDown = Me.MenuContextualProveedores
        Me.MenuProveedores.Name = "MenuProveedores"
        Me.MenuProveedores.Size = New System.Drawing.Size(162, 22)
        Me.MenuProveedores.Text = "Proveedores"
        '
        'MenuContextualProveedores
        '
        Me.MenuContextualProveedores.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemABMCasas_de_Ventas, Me.MenuItemABMProveedores, Me.ToolStripSeparator8, Me.MenuItemAgregarRemitosCompras, Me.MenuItemListadoRemitosCompras})
        Me.MenuContextualProveedores.Name = "MenuContextual"
        Me.MenuContextualProveedores.OwnerItem = Me.btnCasas_de_Ventas
        Me.MenuContextualProveedores.Size = New System.Drawing.Size(301, 98)
        '
        'MenuItemABMCasas_de_Ventas
        '
        Me.MenuItemABMCasas_de_Ventas.Name = "MenuItemABMCasas_de_Ventas"
        Me.MenuItemABMCasas_de_Ventas.Size = New System.Drawing.Size(300, 22)
        Me.MenuItemABMCasas_de_Ventas.Text = "Alta, baja y modificación de Casas de Ventas"
        '
        'MenuItemABMProveedores
        '
        Me.MenuItemABMProveedores.Name = "MenuItemABMProveedores"
        Me.MenuItemABMProveedores.Size = New System.Drawing.Size(300, 22)
        Me.MenuItemABMProveedores.Text = "Alta, baja y modificación de Proveedores"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(297, 6)
        '
        'MenuItemAgregarRemitosCompras
        '
        Me.MenuItemAgregarRemitosCompras.Name = "MenuItemAgregarRemitosCompras"
        Me.MenuItemAgregarRemitosCompras.Size = New System.Drawing.Size(300, 22)
        Me.MenuItemAgregarRemitosCompras.Text = "Agregar Remitos de Compras"
        '
        'MenuItemListadoRemitosCompras
        '
        Me.MenuItemListadoRemitosCompras.Name = "MenuItemListadoRemitosCompras"
        Me.MenuItemListadoRemitosCompras.Size = New System.Drawing.Size(300, 22)
        Me.MenuItemListadoRemitosCompras.Text = "Listado de Remitos de Compras"
        '
        'MenuRepuestos
        '
        Me.MenuRepuestos.DropDown = Me.MenuContextualRepuestos
        Me.MenuRepuestos.Name = "MenuRepuestos"
        Me.MenuRepuestos.Size = New System.Drawing.Size(162, 22)
        Me.MenuRepuestos.Text = "Repuestos"
        '
        'MenuContextualRepuestos
        '
        Me.MenuContextualRepuestos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemABMRepuestos, Me.MenuItemImportarRepuestos, Me.ToolStripSeparator2, Me.MenuItemMovimientosStock, Me.ToolStripSeparator9, Me.MenuItemListadoPedidos, Me.ToolStripSeparator11, Me.MenuItemGestorComprasRepuestos})
        Me.MenuContextualRepuestos.Name = "MenuContextual"
        Me.MenuContextualRepuestos.Size = New System.Drawing.Size(213, 132)
        '
        'MenuItemABMRepuestos
        '
        Me.MenuItemABMRepuestos.Name = "MenuItemABMRepuestos"
        Me.MenuItemABMRepuestos.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemABMRepuestos.Text = "Alta, baja y modificación"
        '
        'MenuItemImportarRepuestos
        '
        Me.MenuItemImportarRepuestos.Name = "MenuItemImportarRepuestos"
        Me.MenuItemImportarRepuestos.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemImportarRepuestos.Text = "Importación desde archivo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(209, 6)
        '
        'MenuItemMovimientosStock
        '
        Me.MenuItemMovimientosStock.Name = "MenuItemMovimientosStock"
        Me.MenuItemMovimientosStock.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemMovimientosStock.Text = "Movimientos de Stock"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(209, 6)
        '
        'MenuItemListadoPedidos
        '
        Me.MenuItemListadoPedidos.Name = "MenuItemListadoPedidos"
        Me.MenuItemListadoPedidos.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemListadoPedidos.Text = "Listados de Pedidos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(209, 6)
        '
        'MenuItemGestorComprasRepuestos
        '
        Me.MenuItemGestorComprasRepuestos.Name = "MenuItemGestorComprasRepuestos"
        Me.MenuItemGestorComprasRepuestos.Size = New System.Drawing.Size(212, 22)
        Me.MenuItemGestorComprasRepuestos.Text = "Gestor de Compras"
        '
        'btnRepuestos
        '
        Me.btnRepuestos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRepuestos.DropDown = Me.MenuContextualRepuestos
        Me.btnRepuestos.Image = My.Resources.Resources.bat_filetrans_marron_48
        Me.btnRepuestos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRepuestos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRepuestos.Name = "btnRepuestos"
        Me.btnRepuestos.Size = New System.Drawing.Size(61, 52)
        Me.btnRepuestos.Text = "Repuestos"
        '
        'MenuTecnicos
        '
        Me.MenuTecnicos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuABMTecnicos})
        Me.MenuTecnicos.Name = "MenuTecnicos"
        Me.MenuTecnicos.Size = New System.Drawing.Size(162, 22)
        Me.MenuTecnicos.Text = "Técnicos"
        '
        'MenuABMTecnicos
        '
        Me.MenuABMTecnicos.Name = "MenuABMTecnicos"
        Me.MenuABMTecnicos.Size = New System.Drawing.Size(202, 22)
        Me.MenuABMTecnicos.Text = "Alta, baja y modificación"
        '
        'MenuOperarios
        '
        Me.MenuOperarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuABMOperarios})
        Me.MenuOperarios.Name = "MenuOperarios"
        Me.MenuOperarios.Size = New System.Drawing.Size(162, 22)
        Me.MenuOperarios.Text = "Usuarios"
        '
        'MenuABMOperarios
        '
        Me.MenuABMOperarios.Name = "MenuABMOperarios"
        Me.MenuABMOperarios.Size = New System.Drawing.Size(202, 22)
        Me.MenuABMOperarios.Text = "Alta, baja y modificación"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(162, 22)
        Me.MenuSalir.Text = "Salir del Sistema"
        '
        'MenuConfiguracion
        '
        Me.MenuConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemInformaciónDeLaEmpresa, Me.MenuItemConfiguracionGeneral, Me.ToolStripSeparator3, Me.MenuItemACercaDe})
        Me.MenuConfiguracion.Name = "MenuConfiguracion"
        Me.MenuConfiguracion.Size = New System.Drawing.Size(85, 20)
        Me.MenuConfiguracion.Text = "Configuración"
        '
        'MenuItemInformaciónDeLaEmpresa
        '
        Me.MenuItemInformaciónDeLaEmpresa.Name = "MenuItemInformaciónDeLaEmpresa"
        Me.MenuItemInformaciónDeLaEmpresa.Size = New System.Drawing.Size(230, 22)
        Me.MenuItemInformaciónDeLaEmpresa.Text = "Información de la Empresa"
        '
        'MenuItemConfiguracionGeneral
        '
        Me.MenuItemConfiguracionGeneral.Name = "MenuItemConfiguracionGeneral"
        Me.MenuItemConfiguracionGeneral.Size = New System.Drawing.Size(230, 22)
        Me.MenuItemConfiguracionGeneral.Text = "Configuración General"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'MenuItemACercaDe
        '
        Me.MenuItemACercaDe.Name = "MenuItemACercaDe"
        Me.MenuItemACercaDe.Size = New System.Drawing.Size(230, 22)
        Me.MenuItemACercaDe.Text = "A cerca de Sistema de Gestión"
        '
        'MenuItemVentana
        '
        Me.MenuItemVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOrganizarIconos, Me.MenuMosaicoVertical, Me.MenuMosaicoHorizontal, Me.MenuCascada})
        Me.MenuItemVentana.Name = "MenuItemVentana"
        Me.MenuItemVentana.Size = New System.Drawing.Size(59, 20)
        Me.MenuItemVentana.Text = "Ventana"
        '
        'MenuOrganizarIconos
        '
        Me.MenuOrganizarIconos.Name = "MenuOrganizarIconos"
        Me.MenuOrganizarIconos.Size = New System.Drawing.Size(174, 22)
        Me.MenuOrganizarIconos.Text = "Organizar Iconos"
        '
        'MenuMosaicoVertical
        '
        Me.MenuMosaicoVertical.Name = "MenuMosaicoVertical"
        Me.MenuMosaicoVertical.Size = New System.Drawing.Size(174, 22)
        Me.MenuMosaicoVertical.Text = "Mosaico Vertical"
        '
        'MenuMosaicoHorizontal
        '
        Me.MenuMosaicoHorizontal.Name = "MenuMosaicoHorizontal"
        Me.MenuMosaicoHorizontal.Size = New System.Drawing.Size(174, 22)
        Me.MenuMosaicoHorizontal.Text = "Mosaico Horizontal"
        '
        'MenuCascada
        '
        Me.MenuCascada.Name = "MenuCascada"
        Me.MenuCascada.Size = New System.Drawing.Size(174, 22)
        Me.MenuCascada.Text = "Cascada"
        '
        'btnOrdenes
        '
        Me.btnOrdenes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOrdenes.DropDown = Me.MenuContextualOrdenes
        Me.btnOrdenes.Image = My.Resources.Resources.tools
        Me.btnOrdenes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOrdenes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOrdenes.Name = "btnOrdenes"
        Me.btnOrdenes.Size = New System.Drawing.Size(61, 52)
        Me.btnOrdenes.Text = "Ordenes"
        '
        'btnCasas_de_Ventas
        '
        Me.btnCasas_de_Ventas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCasas_de_Ventas.DropDown = Me.MenuContextualProveedores
        Me.btnCasas_de_Ventas.Image = My.Resources.Resources.truck
        Me.btnCasas_de_Ventas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCasas_de_Ventas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCasas_de_Ventas.Name = "btnCasas_de_Ventas"
        Me.btnCasas_de_Ventas.Size = New System.Drawing.Size(61, 52)
        Me.btnCasas_de_Ventas.Text = "Proveedores"
        '
        'BarraHerramientas
        '
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCerrarSesion, Me.ToolStripSeparator7, Me.BtnClientes, Me.btnCasas_de_Ventas, Me.btnHerramientas, Me.btnRepuestos, Me.btnOrdenes, Me.txtIDOrden, Me.btnBuscarOrden, Me.btnEstadisticas, Me.ToolStripLabel1, Me.ToolStripSeparator5, Me.btnPedidos, Me.ToolStripSeparator4, Me.btnSalir, Me.ToolStripSeparator6})
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 24)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(910, 55)
        Me.BarraHerramientas.TabIndex = 22
        Me.BarraHerramientas.Text = "Salir del Sistema"
        '
        'btnCerrarSesion
        '
        Me.btnCerrarSesion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCerrarSesion.Image = CType(resources.GetObject("btnCerrarSesion.Image"), System.Drawing.Image)
        Me.btnCerrarSesion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCerrarSesion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrarSesion.Name = "btnCerrarSesion"
        Me.btnCerrarSesion.Size = New System.Drawing.Size(52, 52)
        Me.btnCerrarSesion.Text = "Cerrar sesión"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 55)
        '
        'txtIDOrden
        '
        Me.txtIDOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIDOrden.MaxLength = 10
        Me.txtIDOrden.Name = "txtIDOrden"
        Me.txtIDOrden.Size = New System.Drawing.Size(40, 55)
        Me.txtIDOrden.ToolTipText = "Inrgese el Número de Orden"
        '
        'btnBuscarOrden
        '
        Me.btnBuscarOrden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscarOrden.Image = CType(resources.GetObject("btnBuscarOrden.Image"), System.Drawing.Image)
        Me.btnBuscarOrden.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBuscarOrden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscarOrden.Name = "btnBuscarOrden"
        Me.btnBuscarOrden.Size = New System.Drawing.Size(52, 52)
        Me.btnBuscarOrden.Text = "Buscar Orden"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(76, 52)
        Me.ToolStripLabel1.Text = "                       "
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 55)
        '
        'btnPedidos
        '
        Me.btnPedidos.CheckOnClick = True
        Me.btnPedidos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPedidos.Image = My.Resources.Resources.pedidos48
        Me.btnPedidos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPedidos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPedidos.Name = "btnPedidos"
        Me.btnPedidos.Size = New System.Drawing.Size(99, 52)
        Me.btnPedidos.Text = "  $ 0.00"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(52, 52)
        Me.btnSalir.Text = "Salir del Sistema"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(245, 6)
        '
        'MenuItemListadoOrdenesParametrizado
        '
        Me.MenuItemListadoOrdenesParametrizado.Name = "MenuItemListadoOrdenesParametrizado"
        Me.MenuItemListadoOrdenesParametrizado.Size = New System.Drawing.Size(248, 22)
        Me.MenuItemListadoOrdenesParametrizado.Text = "Listado Parametrizado"
        '
        'frmMenuPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(910, 529)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMenuPrincipal"
        Me.Text = "Menu Principal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.MenuContextual.ResumeLayout(False)
        Me.MenuContextualClientes.ResumeLayout(False)
        Me.MenuContextualEstadisticas.ResumeLayout(False)
        Me.MenuContextualHerramientas.ResumeLayout(False)
        Me.MenuContextualOrdenes.ResumeLayout(False)
        Me.MenuContextualProveedores.ResumeLayout(False)
        Me.MenuContextualRepuestos.ResumeLayout(False)
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemInformaciónDeLaEmpresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemConfiguracionGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemACercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOrganizarIconos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnCerrarSesion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextualClientes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemABMClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnClientes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnOrdenes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuSistema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuABMOperarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOrdenes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextualOrdenes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemAgregarOrden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemABMOrdenes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHerramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnCasas_de_Ventas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuContextualProveedores As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemABMCasas_de_Ventas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextualHerramientas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemABMHerramientasModelos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTecnicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuABMTecnicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProveedores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemABMProveedores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemListadoDeHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRepuestos As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuContextualRepuestos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemABMRepuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemImportarRepuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRepuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemAsginacionDeOrdenesATercnicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemMovimientosStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemListadoPedidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPedidos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemAgregarRemitosCompras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemListadoRemitosCompras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemGestorComprasRepuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtIDOrden As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscarOrden As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEstadisticas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuEstadisticas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuContextualEstadisticas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemEstadisticasModelosDeHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEstadisticasOrdenes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEstadisticasRepuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEstadisticasTecnicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemListadoOrdenesParametrizado As System.Windows.Forms.ToolStripMenuItem

End Class
