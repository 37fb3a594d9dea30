<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaRemitoCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaRemitoCompra))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GrupoAgregarItems = New System.Windows.Forms.GroupBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnBorrarLista = New System.Windows.Forms.Button
        Me.btnLimpiar = New System.Windows.Forms.Button
        Me.btnAgregar = New System.Windows.Forms.Button
        Me.TabuladorRepuestos = New System.Windows.Forms.TabControl
        Me.TabAgregarRepuestos = New System.Windows.Forms.TabPage
        Me.CboRepuestosDetalle = New System.Windows.Forms.ComboBox
        Me.btnABMRepuestos = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.CboRepuestosCodigo = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabAgregarConceptos = New System.Windows.Forms.TabPage
        Me.txtdes_concepto = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtcan_item = New System.Windows.Forms.TextBox
        Me.GrupoDetalle = New System.Windows.Forms.GroupBox
        Me.Tabulador = New System.Windows.Forms.TabControl
        Me.TabProductos = New System.Windows.Forms.TabPage
        Me.ListaItems = New System.Windows.Forms.ListView
        Me.colCantidad = New System.Windows.Forms.ColumnHeader
        Me.colDetalle = New System.Windows.Forms.ColumnHeader
        Me.colTipo = New System.Windows.Forms.ColumnHeader
        Me.ColIDCboProductos = New System.Windows.Forms.ColumnHeader
        Me.colIDProducto = New System.Windows.Forms.ColumnHeader
        Me.TabCliente = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtCUIT_proveedor = New System.Windows.Forms.TextBox
        Me.txtib_proveedor = New System.Windows.Forms.TextBox
        Me.txtSitIVA = New System.Windows.Forms.TextBox
        Me.txtprov_proveedor = New System.Windows.Forms.TextBox
        Me.txtloc_proveedor = New System.Windows.Forms.TextBox
        Me.txtnom_fan_porveedor = New System.Windows.Forms.TextBox
        Me.txttel_proveedor = New System.Windows.Forms.TextBox
        Me.txtdir_proveedor = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabOtros = New System.Windows.Forms.TabPage
        Me.txtobs_remito_compra = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GrupoEncabezado = New System.Windows.Forms.GroupBox
        Me.btnABMProveedores = New System.Windows.Forms.Button
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnConfirmar = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtnro_remito_compra = New System.Windows.Forms.TextBox
        Me.txtnro_suc_remito_compra = New System.Windows.Forms.TextBox
        Me.CboProveedores = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpfec_remito_compra = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoAgregarItems.SuspendLayout()
        Me.TabuladorRepuestos.SuspendLayout()
        Me.TabAgregarRepuestos.SuspendLayout()
        Me.TabAgregarConceptos.SuspendLayout()
        Me.GrupoDetalle.SuspendLayout()
        Me.Tabulador.SuspendLayout()
        Me.TabProductos.SuspendLayout()
        Me.TabCliente.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOtros.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.truck_con_sale
        Me.PictureBox2.Location = New System.Drawing.Point(13, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 212
        Me.PictureBox2.TabStop = False
        '
        'GrupoAgregarItems
        '
        Me.GrupoAgregarItems.Controls.Add(Me.btnHelp)
        Me.GrupoAgregarItems.Controls.Add(Me.btnBorrarLista)
        Me.GrupoAgregarItems.Controls.Add(Me.btnLimpiar)
        Me.GrupoAgregarItems.Controls.Add(Me.btnAgregar)
        Me.GrupoAgregarItems.Controls.Add(Me.TabuladorRepuestos)
        Me.GrupoAgregarItems.Controls.Add(Me.Label21)
        Me.GrupoAgregarItems.Controls.Add(Me.txtcan_item)
        Me.GrupoAgregarItems.Location = New System.Drawing.Point(6, 240)
        Me.GrupoAgregarItems.Name = "GrupoAgregarItems"
        Me.GrupoAgregarItems.Size = New System.Drawing.Size(630, 112)
        Me.GrupoAgregarItems.TabIndex = 211
        Me.GrupoAgregarItems.TabStop = False
        Me.GrupoAgregarItems.Text = "Agregar Items"
        '
        'btnHelp
        '
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(546, 84)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 111
        Me.btnHelp.Text = "Ayuda"
        '
        'btnBorrarLista
        '
        Me.btnBorrarLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBorrarLista.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBorrarLista.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrarLista.Location = New System.Drawing.Point(546, 60)
        Me.btnBorrarLista.Name = "btnBorrarLista"
        Me.btnBorrarLista.Size = New System.Drawing.Size(75, 23)
        Me.btnBorrarLista.TabIndex = 109
        Me.btnBorrarLista.Text = "Borrar Lista"
        '
        'btnLimpiar
        '
        Me.btnLimpiar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLimpiar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiar.Location = New System.Drawing.Point(546, 36)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(75, 23)
        Me.btnLimpiar.TabIndex = 108
        Me.btnLimpiar.Text = "Limpiar"
        '
        'btnAgregar
        '
        Me.btnAgregar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAgregar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Location = New System.Drawing.Point(546, 12)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(75, 23)
        Me.btnAgregar.TabIndex = 107
        Me.btnAgregar.Text = "Agregar"
        '
        'TabuladorRepuestos
        '
        Me.TabuladorRepuestos.Controls.Add(Me.TabAgregarRepuestos)
        Me.TabuladorRepuestos.Controls.Add(Me.TabAgregarConceptos)
        Me.TabuladorRepuestos.HotTrack = True
        Me.TabuladorRepuestos.Location = New System.Drawing.Point(6, 18)
        Me.TabuladorRepuestos.Name = "TabuladorRepuestos"
        Me.TabuladorRepuestos.SelectedIndex = 0
        Me.TabuladorRepuestos.Size = New System.Drawing.Size(534, 60)
        Me.TabuladorRepuestos.TabIndex = 97
        '
        'TabAgregarRepuestos
        '
        Me.TabAgregarRepuestos.AutoScroll = True
        Me.TabAgregarRepuestos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabAgregarRepuestos.Controls.Add(Me.CboRepuestosDetalle)
        Me.TabAgregarRepuestos.Controls.Add(Me.btnABMRepuestos)
        Me.TabAgregarRepuestos.Controls.Add(Me.Label27)
        Me.TabAgregarRepuestos.Controls.Add(Me.CboRepuestosCodigo)
        Me.TabAgregarRepuestos.Controls.Add(Me.Label20)
        Me.TabAgregarRepuestos.ImageIndex = 1
        Me.TabAgregarRepuestos.Location = New System.Drawing.Point(4, 22)
        Me.TabAgregarRepuestos.Name = "TabAgregarRepuestos"
        Me.TabAgregarRepuestos.Size = New System.Drawing.Size(526, 34)
        Me.TabAgregarRepuestos.TabIndex = 1
        Me.TabAgregarRepuestos.Text = "Agregar Repuestos"
        '
        'CboRepuestosDetalle
        '
        Me.CboRepuestosDetalle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboRepuestosDetalle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboRepuestosDetalle.DropDownWidth = 700
        Me.CboRepuestosDetalle.ItemHeight = 13
        Me.CboRepuestosDetalle.Location = New System.Drawing.Point(210, 6)
        Me.CboRepuestosDetalle.Name = "CboRepuestosDetalle"
        Me.CboRepuestosDetalle.Size = New System.Drawing.Size(288, 21)
        Me.CboRepuestosDetalle.TabIndex = 99
        '
        'btnABMRepuestos
        '
        Me.btnABMRepuestos.FlatAppearance.BorderSize = 0
        Me.btnABMRepuestos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMRepuestos.Image = CType(resources.GetObject("btnABMRepuestos.Image"), System.Drawing.Image)
        Me.btnABMRepuestos.Location = New System.Drawing.Point(502, 6)
        Me.btnABMRepuestos.Name = "btnABMRepuestos"
        Me.btnABMRepuestos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMRepuestos.TabIndex = 106
        Me.btnABMRepuestos.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(166, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 13)
        Me.Label27.TabIndex = 105
        Me.Label27.Text = "Modelo:"
        '
        'CboRepuestosCodigo
        '
        Me.CboRepuestosCodigo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboRepuestosCodigo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboRepuestosCodigo.DropDownWidth = 140
        Me.CboRepuestosCodigo.ItemHeight = 13
        Me.CboRepuestosCodigo.Location = New System.Drawing.Point(63, 6)
        Me.CboRepuestosCodigo.Name = "CboRepuestosCodigo"
        Me.CboRepuestosCodigo.Size = New System.Drawing.Size(99, 21)
        Me.CboRepuestosCodigo.TabIndex = 98
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 13)
        Me.Label20.TabIndex = 102
        Me.Label20.Text = "Código:"
        '
        'TabAgregarConceptos
        '
        Me.TabAgregarConceptos.AutoScroll = True
        Me.TabAgregarConceptos.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabAgregarConceptos.Controls.Add(Me.txtdes_concepto)
        Me.TabAgregarConceptos.Controls.Add(Me.Label25)
        Me.TabAgregarConceptos.ImageIndex = 5
        Me.TabAgregarConceptos.Location = New System.Drawing.Point(4, 22)
        Me.TabAgregarConceptos.Name = "TabAgregarConceptos"
        Me.TabAgregarConceptos.Size = New System.Drawing.Size(526, 34)
        Me.TabAgregarConceptos.TabIndex = 0
        Me.TabAgregarConceptos.Text = "Agregar Conceptos"
        Me.TabAgregarConceptos.Visible = False
        '
        'txtdes_concepto
        '
        Me.txtdes_concepto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdes_concepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdes_concepto.Location = New System.Drawing.Point(63, 6)
        Me.txtdes_concepto.MaxLength = 500
        Me.txtdes_concepto.Name = "txtdes_concepto"
        Me.txtdes_concepto.Size = New System.Drawing.Size(459, 21)
        Me.txtdes_concepto.TabIndex = 99
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(2, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 13)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "Concepto:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 86
        Me.Label21.Text = "Cantidad:"
        '
        'txtcan_item
        '
        Me.txtcan_item.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcan_item.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcan_item.Location = New System.Drawing.Point(73, 84)
        Me.txtcan_item.MaxLength = 8
        Me.txtcan_item.Name = "txtcan_item"
        Me.txtcan_item.Size = New System.Drawing.Size(43, 21)
        Me.txtcan_item.TabIndex = 100
        Me.txtcan_item.Text = "0"
        Me.txtcan_item.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GrupoDetalle
        '
        Me.GrupoDetalle.Controls.Add(Me.Tabulador)
        Me.GrupoDetalle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoDetalle.Location = New System.Drawing.Point(6, 78)
        Me.GrupoDetalle.Name = "GrupoDetalle"
        Me.GrupoDetalle.Size = New System.Drawing.Size(630, 162)
        Me.GrupoDetalle.TabIndex = 210
        Me.GrupoDetalle.TabStop = False
        Me.GrupoDetalle.Text = "Detalle"
        '
        'Tabulador
        '
        Me.Tabulador.Controls.Add(Me.TabProductos)
        Me.Tabulador.Controls.Add(Me.TabCliente)
        Me.Tabulador.Controls.Add(Me.TabOtros)
        Me.Tabulador.HotTrack = True
        Me.Tabulador.Location = New System.Drawing.Point(6, 18)
        Me.Tabulador.Name = "Tabulador"
        Me.Tabulador.SelectedIndex = 0
        Me.Tabulador.Size = New System.Drawing.Size(618, 138)
        Me.Tabulador.TabIndex = 10
        '
        'TabProductos
        '
        Me.TabProductos.AutoScroll = True
        Me.TabProductos.Controls.Add(Me.ListaItems)
        Me.TabProductos.ImageIndex = 4
        Me.TabProductos.Location = New System.Drawing.Point(4, 22)
        Me.TabProductos.Name = "TabProductos"
        Me.TabProductos.Size = New System.Drawing.Size(610, 112)
        Me.TabProductos.TabIndex = 1
        Me.TabProductos.Text = "Items del remito"
        Me.TabProductos.UseVisualStyleBackColor = True
        Me.TabProductos.Visible = False
        '
        'ListaItems
        '
        Me.ListaItems.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListaItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListaItems.AutoArrange = False
        Me.ListaItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListaItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCantidad, Me.colDetalle, Me.colTipo, Me.ColIDCboProductos, Me.colIDProducto})
        Me.ListaItems.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.ListaItems.FullRowSelect = True
        Me.ListaItems.GridLines = True
        Me.ListaItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListaItems.Location = New System.Drawing.Point(0, 0)
        Me.ListaItems.MultiSelect = False
        Me.ListaItems.Name = "ListaItems"
        Me.ListaItems.Size = New System.Drawing.Size(608, 112)
        Me.ListaItems.TabIndex = 96
        Me.ListaItems.UseCompatibleStateImageBehavior = False
        Me.ListaItems.View = System.Windows.Forms.View.Details
        '
        'colCantidad
        '
        Me.colCantidad.Text = "Cantidad"
        Me.colCantidad.Width = 55
        '
        'colDetalle
        '
        Me.colDetalle.Text = "Detalle"
        Me.colDetalle.Width = 514
        '
        'colTipo
        '
        Me.colTipo.Text = ""
        Me.colTipo.Width = 0
        '
        'ColIDCboProductos
        '
        Me.ColIDCboProductos.Text = ""
        Me.ColIDCboProductos.Width = 0
        '
        'colIDProducto
        '
        Me.colIDProducto.Text = ""
        Me.colIDProducto.Width = 0
        '
        'TabCliente
        '
        Me.TabCliente.AutoScroll = True
        Me.TabCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabCliente.Controls.Add(Me.PictureBox1)
        Me.TabCliente.Controls.Add(Me.txtCUIT_proveedor)
        Me.TabCliente.Controls.Add(Me.txtib_proveedor)
        Me.TabCliente.Controls.Add(Me.txtSitIVA)
        Me.TabCliente.Controls.Add(Me.txtprov_proveedor)
        Me.TabCliente.Controls.Add(Me.txtloc_proveedor)
        Me.TabCliente.Controls.Add(Me.txtnom_fan_porveedor)
        Me.TabCliente.Controls.Add(Me.txttel_proveedor)
        Me.TabCliente.Controls.Add(Me.txtdir_proveedor)
        Me.TabCliente.Controls.Add(Me.Label17)
        Me.TabCliente.Controls.Add(Me.Label13)
        Me.TabCliente.Controls.Add(Me.Label16)
        Me.TabCliente.Controls.Add(Me.Label8)
        Me.TabCliente.Controls.Add(Me.Label9)
        Me.TabCliente.Controls.Add(Me.Label10)
        Me.TabCliente.Controls.Add(Me.Label12)
        Me.TabCliente.Controls.Add(Me.Label14)
        Me.TabCliente.ImageIndex = 0
        Me.TabCliente.Location = New System.Drawing.Point(4, 22)
        Me.TabCliente.Name = "TabCliente"
        Me.TabCliente.Size = New System.Drawing.Size(610, 112)
        Me.TabCliente.TabIndex = 0
        Me.TabCliente.Text = "Información del proveedor"
        Me.TabCliente.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        '
        'txtCUIT_proveedor
        '
        Me.txtCUIT_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCUIT_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCUIT_proveedor.Location = New System.Drawing.Point(420, 33)
        Me.txtCUIT_proveedor.MaxLength = 200
        Me.txtCUIT_proveedor.Name = "txtCUIT_proveedor"
        Me.txtCUIT_proveedor.ReadOnly = True
        Me.txtCUIT_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtCUIT_proveedor.TabIndex = 98
        Me.txtCUIT_proveedor.TabStop = False
        '
        'txtib_proveedor
        '
        Me.txtib_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtib_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtib_proveedor.Location = New System.Drawing.Point(420, 55)
        Me.txtib_proveedor.MaxLength = 200
        Me.txtib_proveedor.Name = "txtib_proveedor"
        Me.txtib_proveedor.ReadOnly = True
        Me.txtib_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtib_proveedor.TabIndex = 97
        Me.txtib_proveedor.TabStop = False
        '
        'txtSitIVA
        '
        Me.txtSitIVA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSitIVA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSitIVA.Location = New System.Drawing.Point(420, 77)
        Me.txtSitIVA.MaxLength = 200
        Me.txtSitIVA.Name = "txtSitIVA"
        Me.txtSitIVA.ReadOnly = True
        Me.txtSitIVA.Size = New System.Drawing.Size(180, 21)
        Me.txtSitIVA.TabIndex = 96
        Me.txtSitIVA.TabStop = False
        '
        'txtprov_proveedor
        '
        Me.txtprov_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprov_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprov_proveedor.Location = New System.Drawing.Point(420, 11)
        Me.txtprov_proveedor.MaxLength = 200
        Me.txtprov_proveedor.Name = "txtprov_proveedor"
        Me.txtprov_proveedor.ReadOnly = True
        Me.txtprov_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtprov_proveedor.TabIndex = 92
        Me.txtprov_proveedor.TabStop = False
        '
        'txtloc_proveedor
        '
        Me.txtloc_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtloc_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtloc_proveedor.Location = New System.Drawing.Point(168, 77)
        Me.txtloc_proveedor.MaxLength = 200
        Me.txtloc_proveedor.Name = "txtloc_proveedor"
        Me.txtloc_proveedor.ReadOnly = True
        Me.txtloc_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtloc_proveedor.TabIndex = 85
        '
        'txtnom_fan_porveedor
        '
        Me.txtnom_fan_porveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnom_fan_porveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnom_fan_porveedor.Location = New System.Drawing.Point(168, 11)
        Me.txtnom_fan_porveedor.MaxLength = 200
        Me.txtnom_fan_porveedor.Name = "txtnom_fan_porveedor"
        Me.txtnom_fan_porveedor.ReadOnly = True
        Me.txtnom_fan_porveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtnom_fan_porveedor.TabIndex = 76
        '
        'txttel_proveedor
        '
        Me.txttel_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttel_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttel_proveedor.Location = New System.Drawing.Point(168, 55)
        Me.txttel_proveedor.MaxLength = 200
        Me.txttel_proveedor.Name = "txttel_proveedor"
        Me.txttel_proveedor.ReadOnly = True
        Me.txttel_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txttel_proveedor.TabIndex = 78
        '
        'txtdir_proveedor
        '
        Me.txtdir_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdir_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdir_proveedor.Location = New System.Drawing.Point(168, 33)
        Me.txtdir_proveedor.MaxLength = 200
        Me.txtdir_proveedor.Name = "txtdir_proveedor"
        Me.txtdir_proveedor.ReadOnly = True
        Me.txtdir_proveedor.Size = New System.Drawing.Size(180, 21)
        Me.txtdir_proveedor.TabIndex = 77
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(354, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 95
        Me.Label17.Text = "Sit. IVA:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(354, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "CUIT:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(354, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 91
        Me.Label16.Text = "Provincia:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(72, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Localidad:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(72, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 13)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Nombre Fantasía:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(72, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "Teléfono:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(72, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "Domicilio:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(354, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "Ing. Brutos:"
        '
        'TabOtros
        '
        Me.TabOtros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabOtros.Controls.Add(Me.txtobs_remito_compra)
        Me.TabOtros.Controls.Add(Me.Label36)
        Me.TabOtros.Controls.Add(Me.Label37)
        Me.TabOtros.Controls.Add(Me.PictureBox3)
        Me.TabOtros.ImageIndex = 7
        Me.TabOtros.Location = New System.Drawing.Point(4, 22)
        Me.TabOtros.Name = "TabOtros"
        Me.TabOtros.Size = New System.Drawing.Size(610, 112)
        Me.TabOtros.TabIndex = 3
        Me.TabOtros.Text = "Otros"
        Me.TabOtros.UseVisualStyleBackColor = True
        '
        'txtobs_remito_compra
        '
        Me.txtobs_remito_compra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtobs_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobs_remito_compra.Location = New System.Drawing.Point(186, 32)
        Me.txtobs_remito_compra.MaxLength = 200
        Me.txtobs_remito_compra.Multiline = True
        Me.txtobs_remito_compra.Name = "txtobs_remito_compra"
        Me.txtobs_remito_compra.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_remito_compra.Size = New System.Drawing.Size(317, 68)
        Me.txtobs_remito_compra.TabIndex = 51
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(98, 35)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 108
        Me.Label36.Text = "Observaciones:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(165, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(253, 13)
        Me.Label37.TabIndex = 106
        Me.Label37.Text = "Información adicional del remito de compra"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 101
        Me.PictureBox3.TabStop = False
        '
        'GrupoEncabezado
        '
        Me.GrupoEncabezado.Controls.Add(Me.btnABMProveedores)
        Me.GrupoEncabezado.Controls.Add(Me.btnCerrar)
        Me.GrupoEncabezado.Controls.Add(Me.btnConfirmar)
        Me.GrupoEncabezado.Controls.Add(Me.Label5)
        Me.GrupoEncabezado.Controls.Add(Me.txtnro_remito_compra)
        Me.GrupoEncabezado.Controls.Add(Me.txtnro_suc_remito_compra)
        Me.GrupoEncabezado.Controls.Add(Me.CboProveedores)
        Me.GrupoEncabezado.Controls.Add(Me.Label3)
        Me.GrupoEncabezado.Controls.Add(Me.dtpfec_remito_compra)
        Me.GrupoEncabezado.Controls.Add(Me.Label2)
        Me.GrupoEncabezado.Location = New System.Drawing.Point(79, 6)
        Me.GrupoEncabezado.Name = "GrupoEncabezado"
        Me.GrupoEncabezado.Size = New System.Drawing.Size(557, 72)
        Me.GrupoEncabezado.TabIndex = 209
        Me.GrupoEncabezado.TabStop = False
        Me.GrupoEncabezado.Text = "Encabezado"
        '
        'btnABMProveedores
        '
        Me.btnABMProveedores.FlatAppearance.BorderSize = 0
        Me.btnABMProveedores.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMProveedores.Image = CType(resources.GetObject("btnABMProveedores.Image"), System.Drawing.Image)
        Me.btnABMProveedores.Location = New System.Drawing.Point(340, 41)
        Me.btnABMProveedores.Name = "btnABMProveedores"
        Me.btnABMProveedores.Size = New System.Drawing.Size(21, 21)
        Me.btnABMProveedores.TabIndex = 4
        Me.btnABMProveedores.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCerrar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(452, 45)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(96, 20)
        Me.btnCerrar.TabIndex = 6
        Me.btnCerrar.Text = "Cerrar"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConfirmar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirmar.Location = New System.Drawing.Point(452, 14)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(96, 30)
        Me.btnConfirmar.TabIndex = 5
        Me.btnConfirmar.Text = "Confirmar"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(202, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Nro:"
        '
        'txtnro_remito_compra
        '
        Me.txtnro_remito_compra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnro_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnro_remito_compra.Location = New System.Drawing.Point(274, 19)
        Me.txtnro_remito_compra.MaxLength = 8
        Me.txtnro_remito_compra.Name = "txtnro_remito_compra"
        Me.txtnro_remito_compra.Size = New System.Drawing.Size(60, 21)
        Me.txtnro_remito_compra.TabIndex = 2
        '
        'txtnro_suc_remito_compra
        '
        Me.txtnro_suc_remito_compra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnro_suc_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnro_suc_remito_compra.Location = New System.Drawing.Point(232, 19)
        Me.txtnro_suc_remito_compra.MaxLength = 4
        Me.txtnro_suc_remito_compra.Name = "txtnro_suc_remito_compra"
        Me.txtnro_suc_remito_compra.Size = New System.Drawing.Size(36, 21)
        Me.txtnro_suc_remito_compra.TabIndex = 1
        '
        'CboProveedores
        '
        Me.CboProveedores.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboProveedores.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboProveedores.DropDownWidth = 300
        Me.CboProveedores.ItemHeight = 13
        Me.CboProveedores.Location = New System.Drawing.Point(79, 41)
        Me.CboProveedores.Name = "CboProveedores"
        Me.CboProveedores.Size = New System.Drawing.Size(255, 21)
        Me.CboProveedores.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Proveedor:"
        '
        'dtpfec_remito_compra
        '
        Me.dtpfec_remito_compra.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpfec_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpfec_remito_compra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfec_remito_compra.Location = New System.Drawing.Point(79, 19)
        Me.dtpfec_remito_compra.Name = "dtpfec_remito_compra"
        Me.dtpfec_remito_compra.Size = New System.Drawing.Size(84, 21)
        Me.dtpfec_remito_compra.TabIndex = 0
        Me.dtpfec_remito_compra.Value = New Date(2005, 10, 12, 17, 11, 24, 62)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Fecha:"
        '
        'frmAltaRemitoCompra
        '
        Me.AcceptButton = Me.btnConfirmar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(642, 358)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GrupoAgregarItems)
        Me.Controls.Add(Me.GrupoDetalle)
        Me.Controls.Add(Me.GrupoEncabezado)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(648, 390)
        Me.Name = "frmAltaRemitoCompra"
        Me.Text = "Ingrese los datos del Remito de Compra"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoAgregarItems.ResumeLayout(False)
        Me.GrupoAgregarItems.PerformLayout()
        Me.TabuladorRepuestos.ResumeLayout(False)
        Me.TabAgregarRepuestos.ResumeLayout(False)
        Me.TabAgregarRepuestos.PerformLayout()
        Me.TabAgregarConceptos.ResumeLayout(False)
        Me.TabAgregarConceptos.PerformLayout()
        Me.GrupoDetalle.ResumeLayout(False)
        Me.Tabulador.ResumeLayout(False)
        Me.TabProductos.ResumeLayout(False)
        Me.TabCliente.ResumeLayout(False)
        Me.TabCliente.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOtros.ResumeLayout(False)
        Me.TabOtros.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoEncabezado.ResumeLayout(False)
        Me.GrupoEncabezado.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GrupoAgregarItems As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnBorrarLista As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents TabuladorRepuestos As System.Windows.Forms.TabControl
    Friend WithEvents TabAgregarRepuestos As System.Windows.Forms.TabPage
    Friend WithEvents CboRepuestosDetalle As System.Windows.Forms.ComboBox
    Friend WithEvents btnABMRepuestos As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CboRepuestosCodigo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabAgregarConceptos As System.Windows.Forms.TabPage
    Friend WithEvents txtdes_concepto As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtcan_item As System.Windows.Forms.TextBox
    Friend WithEvents GrupoDetalle As System.Windows.Forms.GroupBox
    Friend WithEvents Tabulador As System.Windows.Forms.TabControl
    Friend WithEvents TabProductos As System.Windows.Forms.TabPage
    Friend WithEvents ListaItems As System.Windows.Forms.ListView
    Friend WithEvents colCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDetalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColIDCboProductos As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIDProducto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabCliente As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtCUIT_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtib_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtSitIVA As System.Windows.Forms.TextBox
    Friend WithEvents txtprov_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtloc_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtnom_fan_porveedor As System.Windows.Forms.TextBox
    Friend WithEvents txttel_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtdir_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabOtros As System.Windows.Forms.TabPage
    Friend WithEvents txtobs_remito_compra As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GrupoEncabezado As System.Windows.Forms.GroupBox
    Friend WithEvents btnABMProveedores As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtnro_remito_compra As System.Windows.Forms.TextBox
    Friend WithEvents txtnro_suc_remito_compra As System.Windows.Forms.TextBox
    Friend WithEvents CboProveedores As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpfec_remito_compra As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
