<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaItemsOrden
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaItemsOrden))
        Me.GrupoAgregarItems = New System.Windows.Forms.GroupBox
        Me.txtcantidad = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCalcular = New System.Windows.Forms.Button
        Me.btnLimpiar = New System.Windows.Forms.Button
        Me.btnAgregar = New System.Windows.Forms.Button
        Me.txtporc_iva = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabItems = New System.Windows.Forms.TabControl
        Me.TabRepuestos = New System.Windows.Forms.TabPage
        Me.btnABMRepuestos = New System.Windows.Forms.Button
        Me.cboRepuestos = New System.Windows.Forms.ComboBox
        Me.TabTareas = New System.Windows.Forms.TabPage
        Me.btnABMTareas = New System.Windows.Forms.Button
        Me.cboTareas = New System.Windows.Forms.ComboBox
        Me.TabConceptos = New System.Windows.Forms.TabPage
        Me.cboConceptos = New System.Windows.Forms.ComboBox
        Me.txtprecio_neto = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnBorrarLista = New System.Windows.Forms.Button
        Me.btnAplicarDescuentoGeneral = New System.Windows.Forms.Button
        Me.txtporc_desc_orden = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ListaItems = New System.Windows.Forms.ListView
        Me.SORT = New System.Windows.Forms.ColumnHeader
        Me.Cantidad = New System.Windows.Forms.ColumnHeader
        Me.Descripción = New System.Windows.Forms.ColumnHeader
        Me.Unitario = New System.Windows.Forms.ColumnHeader
        Me.coliva = New System.Windows.Forms.ColumnHeader
        Me.Total = New System.Windows.Forms.ColumnHeader
        Me.porc_desc = New System.Windows.Forms.ColumnHeader
        Me.tipo = New System.Windows.Forms.ColumnHeader
        Me.idArticulo = New System.Windows.Forms.ColumnHeader
        Me.MenuContextualLista = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemMoverArriba = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemMoverAbajo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemListaEditarItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemVaciarLista = New System.Windows.Forms.ToolStripMenuItem
        Me.txtTotalGeneral = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtTotalIVA = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtTotalNeto = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnConfirmar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.GrupoAgregarItems.SuspendLayout()
        Me.TabItems.SuspendLayout()
        Me.TabRepuestos.SuspendLayout()
        Me.TabTareas.SuspendLayout()
        Me.TabConceptos.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuContextualLista.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrupoAgregarItems
        '
        Me.GrupoAgregarItems.Controls.Add(Me.txtcantidad)
        Me.GrupoAgregarItems.Controls.Add(Me.Label2)
        Me.GrupoAgregarItems.Controls.Add(Me.btnCalcular)
        Me.GrupoAgregarItems.Controls.Add(Me.btnLimpiar)
        Me.GrupoAgregarItems.Controls.Add(Me.btnAgregar)
        Me.GrupoAgregarItems.Controls.Add(Me.txtporc_iva)
        Me.GrupoAgregarItems.Controls.Add(Me.Label1)
        Me.GrupoAgregarItems.Controls.Add(Me.TabItems)
        Me.GrupoAgregarItems.Controls.Add(Me.txtprecio_neto)
        Me.GrupoAgregarItems.Controls.Add(Me.Label22)
        Me.GrupoAgregarItems.Location = New System.Drawing.Point(9, 239)
        Me.GrupoAgregarItems.Name = "GrupoAgregarItems"
        Me.GrupoAgregarItems.Size = New System.Drawing.Size(552, 114)
        Me.GrupoAgregarItems.TabIndex = 0
        Me.GrupoAgregarItems.TabStop = False
        Me.GrupoAgregarItems.Text = "Agregar items"
        '
        'txtcantidad
        '
        Me.txtcantidad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcantidad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcantidad.Location = New System.Drawing.Point(73, 80)
        Me.txtcantidad.MaxLength = 8
        Me.txtcantidad.Name = "txtcantidad"
        Me.txtcantidad.Size = New System.Drawing.Size(59, 21)
        Me.txtcantidad.TabIndex = 1
        Me.txtcantidad.Text = "0"
        Me.txtcantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "Cantidad:"
        '
        'btnCalcular
        '
        Me.btnCalcular.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCalcular.Location = New System.Drawing.Point(460, 79)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(84, 23)
        Me.btnCalcular.TabIndex = 6
        Me.btnCalcular.Text = "C&alcular"
        Me.btnCalcular.UseVisualStyleBackColor = True
        '
        'btnLimpiar
        '
        Me.btnLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLimpiar.Location = New System.Drawing.Point(460, 55)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(84, 23)
        Me.btnLimpiar.TabIndex = 5
        Me.btnLimpiar.Text = "&Limpiar"
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAgregar.Location = New System.Drawing.Point(460, 17)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(84, 37)
        Me.btnAgregar.TabIndex = 4
        Me.btnAgregar.Text = "&Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'txtporc_iva
        '
        Me.txtporc_iva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtporc_iva.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporc_iva.Location = New System.Drawing.Point(330, 80)
        Me.txtporc_iva.MaxLength = 8
        Me.txtporc_iva.Name = "txtporc_iva"
        Me.txtporc_iva.Size = New System.Drawing.Size(59, 21)
        Me.txtporc_iva.TabIndex = 3
        Me.txtporc_iva.Text = "0.00"
        Me.txtporc_iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(276, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "IVA (%):"
        '
        'TabItems
        '
        Me.TabItems.Controls.Add(Me.TabRepuestos)
        Me.TabItems.Controls.Add(Me.TabTareas)
        Me.TabItems.Controls.Add(Me.TabConceptos)
        Me.TabItems.Location = New System.Drawing.Point(19, 20)
        Me.TabItems.Name = "TabItems"
        Me.TabItems.SelectedIndex = 0
        Me.TabItems.Size = New System.Drawing.Size(429, 60)
        Me.TabItems.TabIndex = 0
        '
        'TabRepuestos
        '
        Me.TabRepuestos.Controls.Add(Me.btnABMRepuestos)
        Me.TabRepuestos.Controls.Add(Me.cboRepuestos)
        Me.TabRepuestos.Location = New System.Drawing.Point(4, 22)
        Me.TabRepuestos.Name = "TabRepuestos"
        Me.TabRepuestos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRepuestos.Size = New System.Drawing.Size(421, 34)
        Me.TabRepuestos.TabIndex = 0
        Me.TabRepuestos.Text = "Repuestos"
        Me.TabRepuestos.UseVisualStyleBackColor = True
        '
        'btnABMRepuestos
        '
        Me.btnABMRepuestos.FlatAppearance.BorderSize = 0
        Me.btnABMRepuestos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMRepuestos.Image = CType(resources.GetObject("btnABMRepuestos.Image"), System.Drawing.Image)
        Me.btnABMRepuestos.Location = New System.Drawing.Point(388, 6)
        Me.btnABMRepuestos.Name = "btnABMRepuestos"
        Me.btnABMRepuestos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMRepuestos.TabIndex = 1
        Me.btnABMRepuestos.UseVisualStyleBackColor = False
        '
        'cboRepuestos
        '
        Me.cboRepuestos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRepuestos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRepuestos.FormattingEnabled = True
        Me.cboRepuestos.Location = New System.Drawing.Point(6, 6)
        Me.cboRepuestos.MaxLength = 100
        Me.cboRepuestos.Name = "cboRepuestos"
        Me.cboRepuestos.Size = New System.Drawing.Size(376, 21)
        Me.cboRepuestos.TabIndex = 0
        '
        'TabTareas
        '
        Me.TabTareas.Controls.Add(Me.btnABMTareas)
        Me.TabTareas.Controls.Add(Me.cboTareas)
        Me.TabTareas.Location = New System.Drawing.Point(4, 22)
        Me.TabTareas.Name = "TabTareas"
        Me.TabTareas.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTareas.Size = New System.Drawing.Size(421, 34)
        Me.TabTareas.TabIndex = 1
        Me.TabTareas.Text = "Tareas"
        Me.TabTareas.UseVisualStyleBackColor = True
        '
        'btnABMTareas
        '
        Me.btnABMTareas.FlatAppearance.BorderSize = 0
        Me.btnABMTareas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMTareas.Image = CType(resources.GetObject("btnABMTareas.Image"), System.Drawing.Image)
        Me.btnABMTareas.Location = New System.Drawing.Point(388, 6)
        Me.btnABMTareas.Name = "btnABMTareas"
        Me.btnABMTareas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMTareas.TabIndex = 1
        Me.btnABMTareas.UseVisualStyleBackColor = False
        '
        'cboTareas
        '
        Me.cboTareas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTareas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTareas.FormattingEnabled = True
        Me.cboTareas.Location = New System.Drawing.Point(6, 6)
        Me.cboTareas.MaxLength = 100
        Me.cboTareas.Name = "cboTareas"
        Me.cboTareas.Size = New System.Drawing.Size(376, 21)
        Me.cboTareas.TabIndex = 0
        '
        'TabConceptos
        '
        Me.TabConceptos.Controls.Add(Me.cboConceptos)
        Me.TabConceptos.Location = New System.Drawing.Point(4, 22)
        Me.TabConceptos.Name = "TabConceptos"
        Me.TabConceptos.Size = New System.Drawing.Size(421, 34)
        Me.TabConceptos.TabIndex = 2
        Me.TabConceptos.Text = "Conceptos"
        Me.TabConceptos.UseVisualStyleBackColor = True
        '
        'cboConceptos
        '
        Me.cboConceptos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboConceptos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboConceptos.FormattingEnabled = True
        Me.cboConceptos.Location = New System.Drawing.Point(6, 6)
        Me.cboConceptos.MaxLength = 100
        Me.cboConceptos.Name = "cboConceptos"
        Me.cboConceptos.Size = New System.Drawing.Size(402, 21)
        Me.cboConceptos.TabIndex = 0
        '
        'txtprecio_neto
        '
        Me.txtprecio_neto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprecio_neto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio_neto.Location = New System.Drawing.Point(209, 80)
        Me.txtprecio_neto.MaxLength = 8
        Me.txtprecio_neto.Name = "txtprecio_neto"
        Me.txtprecio_neto.Size = New System.Drawing.Size(59, 21)
        Me.txtprecio_neto.TabIndex = 2
        Me.txtprecio_neto.Text = "0.00"
        Me.txtprecio_neto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(142, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Precio Neto:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBorrarLista)
        Me.GroupBox2.Controls.Add(Me.btnAplicarDescuentoGeneral)
        Me.GroupBox2.Controls.Add(Me.txtporc_desc_orden)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.ListaItems)
        Me.GroupBox2.Controls.Add(Me.txtTotalGeneral)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtTotalIVA)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtTotalNeto)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(655, 224)
        Me.GroupBox2.TabIndex = 150
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Items"
        '
        'btnBorrarLista
        '
        Me.btnBorrarLista.FlatAppearance.BorderSize = 0
        Me.btnBorrarLista.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrarLista.Image = CType(resources.GetObject("btnBorrarLista.Image"), System.Drawing.Image)
        Me.btnBorrarLista.Location = New System.Drawing.Point(8, 197)
        Me.btnBorrarLista.Name = "btnBorrarLista"
        Me.btnBorrarLista.Size = New System.Drawing.Size(21, 21)
        Me.btnBorrarLista.TabIndex = 20
        Me.btnBorrarLista.TabStop = False
        Me.btnBorrarLista.UseVisualStyleBackColor = False
        '
        'btnAplicarDescuentoGeneral
        '
        Me.btnAplicarDescuentoGeneral.FlatAppearance.BorderSize = 0
        Me.btnAplicarDescuentoGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicarDescuentoGeneral.Image = CType(resources.GetObject("btnAplicarDescuentoGeneral.Image"), System.Drawing.Image)
        Me.btnAplicarDescuentoGeneral.Location = New System.Drawing.Point(486, 198)
        Me.btnAplicarDescuentoGeneral.Name = "btnAplicarDescuentoGeneral"
        Me.btnAplicarDescuentoGeneral.Size = New System.Drawing.Size(21, 21)
        Me.btnAplicarDescuentoGeneral.TabIndex = 18
        Me.btnAplicarDescuentoGeneral.TabStop = False
        Me.btnAplicarDescuentoGeneral.UseVisualStyleBackColor = False
        '
        'txtporc_desc_orden
        '
        Me.txtporc_desc_orden.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtporc_desc_orden.Location = New System.Drawing.Point(432, 198)
        Me.txtporc_desc_orden.MaxLength = 10
        Me.txtporc_desc_orden.Name = "txtporc_desc_orden"
        Me.txtporc_desc_orden.Size = New System.Drawing.Size(51, 21)
        Me.txtporc_desc_orden.TabIndex = 17
        Me.txtporc_desc_orden.Text = "0"
        Me.txtporc_desc_orden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(342, 202)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 13)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "D/R General (%):"
        '
        'ListaItems
        '
        Me.ListaItems.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListaItems.AllowColumnReorder = True
        Me.ListaItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SORT, Me.Cantidad, Me.Descripción, Me.Unitario, Me.coliva, Me.Total, Me.porc_desc, Me.tipo, Me.idArticulo})
        Me.ListaItems.ContextMenuStrip = Me.MenuContextualLista
        Me.ListaItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListaItems.FullRowSelect = True
        Me.ListaItems.GridLines = True
        Me.ListaItems.Location = New System.Drawing.Point(8, 20)
        Me.ListaItems.MultiSelect = False
        Me.ListaItems.Name = "ListaItems"
        Me.ListaItems.Size = New System.Drawing.Size(641, 171)
        Me.ListaItems.TabIndex = 0
        Me.ListaItems.UseCompatibleStateImageBehavior = False
        Me.ListaItems.View = System.Windows.Forms.View.Details
        '
        'SORT
        '
        Me.SORT.Text = "SORT"
        Me.SORT.Width = 0
        '
        'Cantidad
        '
        Me.Cantidad.Text = "Cantidad"
        Me.Cantidad.Width = 65
        '
        'Descripción
        '
        Me.Descripción.Text = "Descripción"
        Me.Descripción.Width = 319
        '
        'Unitario
        '
        Me.Unitario.Text = "$ Unitario"
        Me.Unitario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Unitario.Width = 82
        '
        'coliva
        '
        Me.coliva.Text = "% IVA"
        Me.coliva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Total
        '
        Me.Total.Text = "$ Total"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Total.Width = 83
        '
        'porc_desc
        '
        Me.porc_desc.Width = 0
        '
        'tipo
        '
        Me.tipo.Width = 0
        '
        'idArticulo
        '
        Me.idArticulo.Width = 0
        '
        'MenuContextualLista
        '
        Me.MenuContextualLista.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemMoverArriba, Me.MenuItemMoverAbajo, Me.ToolStripSeparator4, Me.MenuItemListaEditarItem, Me.MenuItemVaciarLista})
        Me.MenuContextualLista.Name = "MenuContextual"
        Me.MenuContextualLista.Size = New System.Drawing.Size(206, 98)
        '
        'MenuItemMoverArriba
        '
        Me.MenuItemMoverArriba.Name = "MenuItemMoverArriba"
        Me.MenuItemMoverArriba.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.MenuItemMoverArriba.Size = New System.Drawing.Size(205, 22)
        Me.MenuItemMoverArriba.Text = "Mover Arriba"
        '
        'MenuItemMoverAbajo
        '
        Me.MenuItemMoverAbajo.Name = "MenuItemMoverAbajo"
        Me.MenuItemMoverAbajo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.MenuItemMoverAbajo.Size = New System.Drawing.Size(205, 22)
        Me.MenuItemMoverAbajo.Text = "Mover Abajo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(202, 6)
        '
        'MenuItemListaEditarItem
        '
        Me.MenuItemListaEditarItem.Name = "MenuItemListaEditarItem"
        Me.MenuItemListaEditarItem.Size = New System.Drawing.Size(205, 22)
        Me.MenuItemListaEditarItem.Text = "Editar Item"
        '
        'MenuItemVaciarLista
        '
        Me.MenuItemVaciarLista.Name = "MenuItemVaciarLista"
        Me.MenuItemVaciarLista.Size = New System.Drawing.Size(205, 22)
        Me.MenuItemVaciarLista.Text = "Vaciar Lista"
        '
        'txtTotalGeneral
        '
        Me.txtTotalGeneral.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotalGeneral.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGeneral.Location = New System.Drawing.Point(561, 198)
        Me.txtTotalGeneral.MaxLength = 10
        Me.txtTotalGeneral.Name = "txtTotalGeneral"
        Me.txtTotalGeneral.ReadOnly = True
        Me.txtTotalGeneral.Size = New System.Drawing.Size(86, 21)
        Me.txtTotalGeneral.TabIndex = 14
        Me.txtTotalGeneral.TabStop = False
        Me.txtTotalGeneral.Text = "0.00"
        Me.txtTotalGeneral.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(515, 202)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "TOTAL:"
        '
        'txtTotalIVA
        '
        Me.txtTotalIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotalIVA.Location = New System.Drawing.Point(283, 198)
        Me.txtTotalIVA.MaxLength = 10
        Me.txtTotalIVA.Name = "txtTotalIVA"
        Me.txtTotalIVA.ReadOnly = True
        Me.txtTotalIVA.Size = New System.Drawing.Size(54, 21)
        Me.txtTotalIVA.TabIndex = 12
        Me.txtTotalIVA.TabStop = False
        Me.txtTotalIVA.Text = "0"
        Me.txtTotalIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(255, 202)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(28, 13)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "IVA:"
        '
        'txtTotalNeto
        '
        Me.txtTotalNeto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotalNeto.Location = New System.Drawing.Point(194, 198)
        Me.txtTotalNeto.MaxLength = 10
        Me.txtTotalNeto.Name = "txtTotalNeto"
        Me.txtTotalNeto.ReadOnly = True
        Me.txtTotalNeto.Size = New System.Drawing.Size(58, 21)
        Me.txtTotalNeto.TabIndex = 10
        Me.txtTotalNeto.TabStop = False
        Me.txtTotalNeto.Text = "0"
        Me.txtTotalNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(160, 202)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "Neto:"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConfirmar.Location = New System.Drawing.Point(580, 256)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(84, 61)
        Me.btnConfirmar.TabIndex = 1
        Me.btnConfirmar.Text = "&Confirmar"
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(580, 318)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 23)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Ca&ncelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'frmAltaItemsOrden
        '
        Me.AcceptButton = Me.btnConfirmar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(683, 365)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnConfirmar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GrupoAgregarItems)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaItemsOrden"
        Me.Text = "Detalle de items de la orden"
        Me.GrupoAgregarItems.ResumeLayout(False)
        Me.GrupoAgregarItems.PerformLayout()
        Me.TabItems.ResumeLayout(False)
        Me.TabRepuestos.ResumeLayout(False)
        Me.TabTareas.ResumeLayout(False)
        Me.TabConceptos.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuContextualLista.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrupoAgregarItems As System.Windows.Forms.GroupBox
    Friend WithEvents TabItems As System.Windows.Forms.TabControl
    Friend WithEvents TabRepuestos As System.Windows.Forms.TabPage
    Friend WithEvents TabTareas As System.Windows.Forms.TabPage
    Friend WithEvents TabConceptos As System.Windows.Forms.TabPage
    Friend WithEvents txtporc_iva As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtprecio_neto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboRepuestos As System.Windows.Forms.ComboBox
    Friend WithEvents btnABMRepuestos As System.Windows.Forms.Button
    Friend WithEvents btnABMTareas As System.Windows.Forms.Button
    Friend WithEvents cboTareas As System.Windows.Forms.ComboBox
    Friend WithEvents cboConceptos As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalGeneral As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtTotalIVA As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtTotalNeto As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ListaItems As System.Windows.Forms.ListView
    Friend WithEvents SORT As System.Windows.Forms.ColumnHeader
    Friend WithEvents Cantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripción As System.Windows.Forms.ColumnHeader
    Friend WithEvents Unitario As System.Windows.Forms.ColumnHeader
    Friend WithEvents Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents coliva As System.Windows.Forms.ColumnHeader
    Friend WithEvents porc_desc As System.Windows.Forms.ColumnHeader
    Friend WithEvents tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents idArticulo As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtcantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAplicarDescuentoGeneral As System.Windows.Forms.Button
    Friend WithEvents txtporc_desc_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents MenuContextualLista As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemMoverArriba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemMoverAbajo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemListaEditarItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBorrarLista As System.Windows.Forms.Button
    Friend WithEvents MenuItemVaciarLista As System.Windows.Forms.ToolStripMenuItem
End Class
