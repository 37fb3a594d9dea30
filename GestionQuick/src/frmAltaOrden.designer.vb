<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaOrden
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaOrden))
        Me.cboHerramientasModelos = New System.Windows.Forms.ComboBox
        Me.txtnro_factura = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.dtfec_compra = New System.Windows.Forms.DateTimePicker
        Me.txtnro_serie = New System.Windows.Forms.TextBox
        Me.cboCasasVentas = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCheckListaAccesorios = New System.Windows.Forms.Button
        Me.btnABMOrdenesAccesorios = New System.Windows.Forms.Button
        Me.lblAccesoriosSeleccionados = New System.Windows.Forms.Label
        Me.ListaAccesorios = New System.Windows.Forms.ListView
        Me.colArea = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txttel_cliente = New System.Windows.Forms.TextBox
        Me.txtdir_cliente = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnABMClientes = New System.Windows.Forms.Button
        Me.cboClientes = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TabHerramienta = New System.Windows.Forms.TabControl
        Me.TabNueva = New System.Windows.Forms.TabPage
        Me.txtfec_fab_herramienta = New System.Windows.Forms.TextBox
        Me.cboTipoHerramienta = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnABMCasasVentas = New System.Windows.Forms.Button
        Me.btnABMHerramientasModelos = New System.Windows.Forms.Button
        Me.TabExistente = New System.Windows.Forms.TabPage
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnBuscarHerramienta = New System.Windows.Forms.Button
        Me.txtIDHerramienta = New System.Windows.Forms.TextBox
        Me.TabNumeroAnterior = New System.Windows.Forms.TabPage
        Me.lblNumeroAnterior = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtIDNroAnterior = New System.Windows.Forms.TextBox
        Me.cboHerramientasModelosAnterior = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtnro_factura_anterior = New System.Windows.Forms.TextBox
        Me.btnABMCasasVentasAnterior = New System.Windows.Forms.Button
        Me.dtfec_compra_anterior = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtnro_serie_anterior = New System.Windows.Forms.TextBox
        Me.btnABMHerramientasModelosAnterior = New System.Windows.Forms.Button
        Me.cboCasasVentasAnterior = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnLimpiar = New System.Windows.Forms.Button
        Me.dtfec_prometido_orden = New System.Windows.Forms.DateTimePicker
        Me.txtdes_orden_estado = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboServicios = New System.Windows.Forms.ComboBox
        Me.dtfec_ingreso_orden = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPrometido = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtdiag_cliente_orden = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtobs_orden = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cboPrioridad = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabHerramienta.SuspendLayout()
        Me.TabNueva.SuspendLayout()
        Me.TabExistente.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNumeroAnterior.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboHerramientasModelos
        '
        Me.cboHerramientasModelos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHerramientasModelos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHerramientasModelos.DropDownWidth = 400
        Me.cboHerramientasModelos.FormattingEnabled = True
        Me.cboHerramientasModelos.Location = New System.Drawing.Point(80, 12)
        Me.cboHerramientasModelos.MaxLength = 100
        Me.cboHerramientasModelos.Name = "cboHerramientasModelos"
        Me.cboHerramientasModelos.Size = New System.Drawing.Size(202, 21)
        Me.cboHerramientasModelos.TabIndex = 0
        '
        'txtnro_factura
        '
        Me.txtnro_factura.Location = New System.Drawing.Point(80, 78)
        Me.txtnro_factura.MaxLength = 100
        Me.txtnro_factura.Name = "txtnro_factura"
        Me.txtnro_factura.Size = New System.Drawing.Size(71, 21)
        Me.txtnro_factura.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "Nro. Factura:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(2, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 120
        Me.Label13.Text = "Modelo:"
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCerrar.Location = New System.Drawing.Point(176, 78)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(75, 23)
        Me.btnCerrar.TabIndex = 5
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(176, 14)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 39)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dtfec_compra
        '
        Me.dtfec_compra.Checked = False
        Me.dtfec_compra.CustomFormat = ""
        Me.dtfec_compra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_compra.Location = New System.Drawing.Point(208, 78)
        Me.dtfec_compra.Name = "dtfec_compra"
        Me.dtfec_compra.ShowCheckBox = True
        Me.dtfec_compra.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_compra.TabIndex = 6
        '
        'txtnro_serie
        '
        Me.txtnro_serie.Location = New System.Drawing.Point(80, 34)
        Me.txtnro_serie.MaxLength = 100
        Me.txtnro_serie.Name = "txtnro_serie"
        Me.txtnro_serie.Size = New System.Drawing.Size(79, 21)
        Me.txtnro_serie.TabIndex = 2
        '
        'cboCasasVentas
        '
        Me.cboCasasVentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCasasVentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCasasVentas.FormattingEnabled = True
        Me.cboCasasVentas.Location = New System.Drawing.Point(80, 56)
        Me.cboCasasVentas.MaxLength = 100
        Me.cboCasasVentas.Name = "cboCasasVentas"
        Me.cboCasasVentas.Size = New System.Drawing.Size(202, 21)
        Me.cboCasasVentas.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(151, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "Fec. Fact.:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "Nro. Serie:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 117
        Me.Label6.Text = "Comprado en:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCheckListaAccesorios)
        Me.GroupBox1.Controls.Add(Me.btnABMOrdenesAccesorios)
        Me.GroupBox1.Controls.Add(Me.lblAccesoriosSeleccionados)
        Me.GroupBox1.Controls.Add(Me.ListaAccesorios)
        Me.GroupBox1.Location = New System.Drawing.Point(358, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 413)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Accesorios"
        '
        'btnCheckListaAccesorios
        '
        Me.btnCheckListaAccesorios.FlatAppearance.BorderSize = 0
        Me.btnCheckListaAccesorios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckListaAccesorios.Image = CType(resources.GetObject("btnCheckListaAccesorios.Image"), System.Drawing.Image)
        Me.btnCheckListaAccesorios.Location = New System.Drawing.Point(127, 386)
        Me.btnCheckListaAccesorios.Name = "btnCheckListaAccesorios"
        Me.btnCheckListaAccesorios.Size = New System.Drawing.Size(21, 21)
        Me.btnCheckListaAccesorios.TabIndex = 0
        Me.btnCheckListaAccesorios.UseVisualStyleBackColor = False
        '
        'btnABMOrdenesAccesorios
        '
        Me.btnABMOrdenesAccesorios.FlatAppearance.BorderSize = 0
        Me.btnABMOrdenesAccesorios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMOrdenesAccesorios.Image = CType(resources.GetObject("btnABMOrdenesAccesorios.Image"), System.Drawing.Image)
        Me.btnABMOrdenesAccesorios.Location = New System.Drawing.Point(148, 386)
        Me.btnABMOrdenesAccesorios.Name = "btnABMOrdenesAccesorios"
        Me.btnABMOrdenesAccesorios.Size = New System.Drawing.Size(21, 21)
        Me.btnABMOrdenesAccesorios.TabIndex = 1
        Me.btnABMOrdenesAccesorios.UseVisualStyleBackColor = False
        '
        'lblAccesoriosSeleccionados
        '
        Me.lblAccesoriosSeleccionados.AutoSize = True
        Me.lblAccesoriosSeleccionados.Location = New System.Drawing.Point(7, 390)
        Me.lblAccesoriosSeleccionados.Name = "lblAccesoriosSeleccionados"
        Me.lblAccesoriosSeleccionados.Size = New System.Drawing.Size(87, 13)
        Me.lblAccesoriosSeleccionados.TabIndex = 124
        Me.lblAccesoriosSeleccionados.Text = "Seleccionados: 0"
        '
        'ListaAccesorios
        '
        Me.ListaAccesorios.CheckBoxes = True
        Me.ListaAccesorios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colArea})
        Me.ListaAccesorios.FullRowSelect = True
        Me.ListaAccesorios.GridLines = True
        Me.ListaAccesorios.Location = New System.Drawing.Point(10, 18)
        Me.ListaAccesorios.Name = "ListaAccesorios"
        Me.ListaAccesorios.Size = New System.Drawing.Size(157, 362)
        Me.ListaAccesorios.TabIndex = 0
        Me.ListaAccesorios.UseCompatibleStateImageBehavior = False
        Me.ListaAccesorios.View = System.Windows.Forms.View.Details
        '
        'colArea
        '
        Me.colArea.Text = "Accesorios"
        Me.colArea.Width = 124
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txttel_cliente)
        Me.GroupBox2.Controls.Add(Me.txtdir_cliente)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnABMClientes)
        Me.GroupBox2.Controls.Add(Me.cboClientes)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(23, 145)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos del Cliente"
        '
        'txttel_cliente
        '
        Me.txttel_cliente.Location = New System.Drawing.Point(88, 64)
        Me.txttel_cliente.Name = "txttel_cliente"
        Me.txttel_cliente.ReadOnly = True
        Me.txttel_cliente.Size = New System.Drawing.Size(235, 21)
        Me.txttel_cliente.TabIndex = 3
        Me.txttel_cliente.TabStop = False
        '
        'txtdir_cliente
        '
        Me.txtdir_cliente.Location = New System.Drawing.Point(88, 42)
        Me.txtdir_cliente.Name = "txtdir_cliente"
        Me.txtdir_cliente.ReadOnly = True
        Me.txtdir_cliente.Size = New System.Drawing.Size(235, 21)
        Me.txtdir_cliente.TabIndex = 2
        Me.txtdir_cliente.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Teléfonos:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Dirección:"
        '
        'btnABMClientes
        '
        Me.btnABMClientes.FlatAppearance.BorderSize = 0
        Me.btnABMClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMClientes.Image = CType(resources.GetObject("btnABMClientes.Image"), System.Drawing.Image)
        Me.btnABMClientes.Location = New System.Drawing.Point(300, 20)
        Me.btnABMClientes.Name = "btnABMClientes"
        Me.btnABMClientes.Size = New System.Drawing.Size(21, 21)
        Me.btnABMClientes.TabIndex = 1
        Me.btnABMClientes.UseVisualStyleBackColor = False
        '
        'cboClientes
        '
        Me.cboClientes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboClientes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboClientes.DropDownWidth = 400
        Me.cboClientes.FormattingEnabled = True
        Me.cboClientes.Location = New System.Drawing.Point(88, 20)
        Me.cboClientes.MaxLength = 100
        Me.cboClientes.Name = "cboClientes"
        Me.cboClientes.Size = New System.Drawing.Size(208, 21)
        Me.cboClientes.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Descripción:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TabHerramienta)
        Me.GroupBox3.Location = New System.Drawing.Point(23, 247)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(329, 182)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Datos de la Herramienta"
        '
        'TabHerramienta
        '
        Me.TabHerramienta.Controls.Add(Me.TabNueva)
        Me.TabHerramienta.Controls.Add(Me.TabExistente)
        Me.TabHerramienta.Controls.Add(Me.TabNumeroAnterior)
        Me.TabHerramienta.Location = New System.Drawing.Point(8, 18)
        Me.TabHerramienta.Name = "TabHerramienta"
        Me.TabHerramienta.SelectedIndex = 0
        Me.TabHerramienta.Size = New System.Drawing.Size(315, 158)
        Me.TabHerramienta.TabIndex = 0
        '
        'TabNueva
        '
        Me.TabNueva.Controls.Add(Me.txtfec_fab_herramienta)
        Me.TabNueva.Controls.Add(Me.cboTipoHerramienta)
        Me.TabNueva.Controls.Add(Me.Label21)
        Me.TabNueva.Controls.Add(Me.Label22)
        Me.TabNueva.Controls.Add(Me.cboHerramientasModelos)
        Me.TabNueva.Controls.Add(Me.Label13)
        Me.TabNueva.Controls.Add(Me.Label6)
        Me.TabNueva.Controls.Add(Me.Label1)
        Me.TabNueva.Controls.Add(Me.Label7)
        Me.TabNueva.Controls.Add(Me.txtnro_factura)
        Me.TabNueva.Controls.Add(Me.btnABMCasasVentas)
        Me.TabNueva.Controls.Add(Me.dtfec_compra)
        Me.TabNueva.Controls.Add(Me.Label12)
        Me.TabNueva.Controls.Add(Me.txtnro_serie)
        Me.TabNueva.Controls.Add(Me.btnABMHerramientasModelos)
        Me.TabNueva.Controls.Add(Me.cboCasasVentas)
        Me.TabNueva.Location = New System.Drawing.Point(4, 22)
        Me.TabNueva.Name = "TabNueva"
        Me.TabNueva.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNueva.Size = New System.Drawing.Size(307, 132)
        Me.TabNueva.TabIndex = 0
        Me.TabNueva.Text = "Nueva"
        Me.TabNueva.UseVisualStyleBackColor = True
        '
        'txtfec_fab_herramienta
        '
        Me.txtfec_fab_herramienta.Location = New System.Drawing.Point(208, 100)
        Me.txtfec_fab_herramienta.MaxLength = 100
        Me.txtfec_fab_herramienta.Name = "txtfec_fab_herramienta"
        Me.txtfec_fab_herramienta.Size = New System.Drawing.Size(96, 21)
        Me.txtfec_fab_herramienta.TabIndex = 8
        '
        'cboTipoHerramienta
        '
        Me.cboTipoHerramienta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoHerramienta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoHerramienta.DropDownWidth = 71
        Me.cboTipoHerramienta.FormattingEnabled = True
        Me.cboTipoHerramienta.Location = New System.Drawing.Point(80, 100)
        Me.cboTipoHerramienta.MaxLength = 100
        Me.cboTipoHerramienta.Name = "cboTipoHerramienta"
        Me.cboTipoHerramienta.Size = New System.Drawing.Size(71, 21)
        Me.cboTipoHerramienta.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(2, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 125
        Me.Label21.Text = "Tipo:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(151, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 124
        Me.Label22.Text = "Fec. Fab.:"
        '
        'btnABMCasasVentas
        '
        Me.btnABMCasasVentas.FlatAppearance.BorderSize = 0
        Me.btnABMCasasVentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMCasasVentas.Image = CType(resources.GetObject("btnABMCasasVentas.Image"), System.Drawing.Image)
        Me.btnABMCasasVentas.Location = New System.Drawing.Point(283, 56)
        Me.btnABMCasasVentas.Name = "btnABMCasasVentas"
        Me.btnABMCasasVentas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMCasasVentas.TabIndex = 4
        Me.btnABMCasasVentas.UseVisualStyleBackColor = False
        '
        'btnABMHerramientasModelos
        '
        Me.btnABMHerramientasModelos.FlatAppearance.BorderSize = 0
        Me.btnABMHerramientasModelos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMHerramientasModelos.Image = CType(resources.GetObject("btnABMHerramientasModelos.Image"), System.Drawing.Image)
        Me.btnABMHerramientasModelos.Location = New System.Drawing.Point(283, 12)
        Me.btnABMHerramientasModelos.Name = "btnABMHerramientasModelos"
        Me.btnABMHerramientasModelos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMHerramientasModelos.TabIndex = 1
        Me.btnABMHerramientasModelos.UseVisualStyleBackColor = False
        '
        'TabExistente
        '
        Me.TabExistente.Controls.Add(Me.PictureBox3)
        Me.TabExistente.Controls.Add(Me.Label15)
        Me.TabExistente.Controls.Add(Me.btnBuscarHerramienta)
        Me.TabExistente.Controls.Add(Me.txtIDHerramienta)
        Me.TabExistente.Location = New System.Drawing.Point(4, 22)
        Me.TabExistente.Name = "TabExistente"
        Me.TabExistente.Padding = New System.Windows.Forms.Padding(3)
        Me.TabExistente.Size = New System.Drawing.Size(307, 132)
        Me.TabExistente.TabIndex = 1
        Me.TabExistente.Text = "Existente"
        Me.TabExistente.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.powerdrill
        Me.PictureBox3.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox3.TabIndex = 128
        Me.PictureBox3.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(103, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 130
        Me.Label15.Text = "Número:"
        '
        'btnBuscarHerramienta
        '
        Me.btnBuscarHerramienta.FlatAppearance.BorderSize = 0
        Me.btnBuscarHerramienta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarHerramienta.Image = CType(resources.GetObject("btnBuscarHerramienta.Image"), System.Drawing.Image)
        Me.btnBuscarHerramienta.Location = New System.Drawing.Point(245, 28)
        Me.btnBuscarHerramienta.Name = "btnBuscarHerramienta"
        Me.btnBuscarHerramienta.Size = New System.Drawing.Size(21, 21)
        Me.btnBuscarHerramienta.TabIndex = 125
        Me.btnBuscarHerramienta.UseVisualStyleBackColor = False
        '
        'txtIDHerramienta
        '
        Me.txtIDHerramienta.Location = New System.Drawing.Point(157, 28)
        Me.txtIDHerramienta.MaxLength = 100
        Me.txtIDHerramienta.Name = "txtIDHerramienta"
        Me.txtIDHerramienta.Size = New System.Drawing.Size(83, 21)
        Me.txtIDHerramienta.TabIndex = 119
        '
        'TabNumeroAnterior
        '
        Me.TabNumeroAnterior.Controls.Add(Me.lblNumeroAnterior)
        Me.TabNumeroAnterior.Controls.Add(Me.Label20)
        Me.TabNumeroAnterior.Controls.Add(Me.txtIDNroAnterior)
        Me.TabNumeroAnterior.Controls.Add(Me.cboHerramientasModelosAnterior)
        Me.TabNumeroAnterior.Controls.Add(Me.Label10)
        Me.TabNumeroAnterior.Controls.Add(Me.Label16)
        Me.TabNumeroAnterior.Controls.Add(Me.Label17)
        Me.TabNumeroAnterior.Controls.Add(Me.Label18)
        Me.TabNumeroAnterior.Controls.Add(Me.txtnro_factura_anterior)
        Me.TabNumeroAnterior.Controls.Add(Me.btnABMCasasVentasAnterior)
        Me.TabNumeroAnterior.Controls.Add(Me.dtfec_compra_anterior)
        Me.TabNumeroAnterior.Controls.Add(Me.Label19)
        Me.TabNumeroAnterior.Controls.Add(Me.txtnro_serie_anterior)
        Me.TabNumeroAnterior.Controls.Add(Me.btnABMHerramientasModelosAnterior)
        Me.TabNumeroAnterior.Controls.Add(Me.cboCasasVentasAnterior)
        Me.TabNumeroAnterior.Location = New System.Drawing.Point(4, 22)
        Me.TabNumeroAnterior.Name = "TabNumeroAnterior"
        Me.TabNumeroAnterior.Size = New System.Drawing.Size(307, 132)
        Me.TabNumeroAnterior.TabIndex = 2
        Me.TabNumeroAnterior.Text = "Número Anterior"
        Me.TabNumeroAnterior.UseVisualStyleBackColor = True
        '
        'lblNumeroAnterior
        '
        Me.lblNumeroAnterior.AutoSize = True
        Me.lblNumeroAnterior.Location = New System.Drawing.Point(157, 9)
        Me.lblNumeroAnterior.Name = "lblNumeroAnterior"
        Me.lblNumeroAnterior.Size = New System.Drawing.Size(49, 13)
        Me.lblNumeroAnterior.TabIndex = 136
        Me.lblNumeroAnterior.Text = "Menor a "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(2, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "Nro. Anterior:"
        '
        'txtIDNroAnterior
        '
        Me.txtIDNroAnterior.Location = New System.Drawing.Point(80, 5)
        Me.txtIDNroAnterior.MaxLength = 10
        Me.txtIDNroAnterior.Name = "txtIDNroAnterior"
        Me.txtIDNroAnterior.Size = New System.Drawing.Size(71, 21)
        Me.txtIDNroAnterior.TabIndex = 0
        '
        'cboHerramientasModelosAnterior
        '
        Me.cboHerramientasModelosAnterior.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHerramientasModelosAnterior.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHerramientasModelosAnterior.DropDownWidth = 400
        Me.cboHerramientasModelosAnterior.FormattingEnabled = True
        Me.cboHerramientasModelosAnterior.Location = New System.Drawing.Point(80, 27)
        Me.cboHerramientasModelosAnterior.MaxLength = 100
        Me.cboHerramientasModelosAnterior.Name = "cboHerramientasModelosAnterior"
        Me.cboHerramientasModelosAnterior.Size = New System.Drawing.Size(202, 21)
        Me.cboHerramientasModelosAnterior.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 132
        Me.Label10.Text = "Modelo:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(2, 75)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 129
        Me.Label16.Text = "Comprado en:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(2, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "Nro. Factura:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 130
        Me.Label18.Text = "Nro. Serie:"
        '
        'txtnro_factura_anterior
        '
        Me.txtnro_factura_anterior.Location = New System.Drawing.Point(80, 93)
        Me.txtnro_factura_anterior.MaxLength = 100
        Me.txtnro_factura_anterior.Name = "txtnro_factura_anterior"
        Me.txtnro_factura_anterior.Size = New System.Drawing.Size(59, 21)
        Me.txtnro_factura_anterior.TabIndex = 6
        '
        'btnABMCasasVentasAnterior
        '
        Me.btnABMCasasVentasAnterior.FlatAppearance.BorderSize = 0
        Me.btnABMCasasVentasAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMCasasVentasAnterior.Image = CType(resources.GetObject("btnABMCasasVentasAnterior.Image"), System.Drawing.Image)
        Me.btnABMCasasVentasAnterior.Location = New System.Drawing.Point(283, 71)
        Me.btnABMCasasVentasAnterior.Name = "btnABMCasasVentasAnterior"
        Me.btnABMCasasVentasAnterior.Size = New System.Drawing.Size(21, 21)
        Me.btnABMCasasVentasAnterior.TabIndex = 5
        Me.btnABMCasasVentasAnterior.UseVisualStyleBackColor = False
        '
        'dtfec_compra_anterior
        '
        Me.dtfec_compra_anterior.Checked = False
        Me.dtfec_compra_anterior.CustomFormat = ""
        Me.dtfec_compra_anterior.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_compra_anterior.Location = New System.Drawing.Point(186, 93)
        Me.dtfec_compra_anterior.Name = "dtfec_compra_anterior"
        Me.dtfec_compra_anterior.ShowCheckBox = True
        Me.dtfec_compra_anterior.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_compra_anterior.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(145, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 131
        Me.Label19.Text = "Fecha:"
        '
        'txtnro_serie_anterior
        '
        Me.txtnro_serie_anterior.Location = New System.Drawing.Point(80, 49)
        Me.txtnro_serie_anterior.MaxLength = 100
        Me.txtnro_serie_anterior.Name = "txtnro_serie_anterior"
        Me.txtnro_serie_anterior.Size = New System.Drawing.Size(148, 21)
        Me.txtnro_serie_anterior.TabIndex = 3
        '
        'btnABMHerramientasModelosAnterior
        '
        Me.btnABMHerramientasModelosAnterior.FlatAppearance.BorderSize = 0
        Me.btnABMHerramientasModelosAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMHerramientasModelosAnterior.Image = CType(resources.GetObject("btnABMHerramientasModelosAnterior.Image"), System.Drawing.Image)
        Me.btnABMHerramientasModelosAnterior.Location = New System.Drawing.Point(283, 27)
        Me.btnABMHerramientasModelosAnterior.Name = "btnABMHerramientasModelosAnterior"
        Me.btnABMHerramientasModelosAnterior.Size = New System.Drawing.Size(21, 21)
        Me.btnABMHerramientasModelosAnterior.TabIndex = 2
        Me.btnABMHerramientasModelosAnterior.UseVisualStyleBackColor = False
        '
        'cboCasasVentasAnterior
        '
        Me.cboCasasVentasAnterior.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCasasVentasAnterior.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCasasVentasAnterior.FormattingEnabled = True
        Me.cboCasasVentasAnterior.Location = New System.Drawing.Point(80, 71)
        Me.cboCasasVentasAnterior.MaxLength = 100
        Me.cboCasasVentasAnterior.Name = "cboCasasVentasAnterior"
        Me.cboCasasVentasAnterior.Size = New System.Drawing.Size(202, 21)
        Me.cboCasasVentasAnterior.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboPrioridad)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.btnLimpiar)
        Me.GroupBox4.Controls.Add(Me.dtfec_prometido_orden)
        Me.GroupBox4.Controls.Add(Me.txtdes_orden_estado)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.btnCerrar)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.btnAceptar)
        Me.GroupBox4.Controls.Add(Me.cboServicios)
        Me.GroupBox4.Controls.Add(Me.dtfec_ingreso_orden)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lblPrometido)
        Me.GroupBox4.Location = New System.Drawing.Point(95, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(257, 129)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Datos Generales"
        '
        'btnLimpiar
        '
        Me.btnLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLimpiar.Location = New System.Drawing.Point(176, 54)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(75, 23)
        Me.btnLimpiar.TabIndex = 4
        Me.btnLimpiar.Text = "&Limpiar"
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'dtfec_prometido_orden
        '
        Me.dtfec_prometido_orden.CustomFormat = ""
        Me.dtfec_prometido_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_prometido_orden.Location = New System.Drawing.Point(85, 58)
        Me.dtfec_prometido_orden.Name = "dtfec_prometido_orden"
        Me.dtfec_prometido_orden.Size = New System.Drawing.Size(80, 21)
        Me.dtfec_prometido_orden.TabIndex = 2
        '
        'txtdes_orden_estado
        '
        Me.txtdes_orden_estado.Location = New System.Drawing.Point(85, 80)
        Me.txtdes_orden_estado.Name = "txtdes_orden_estado"
        Me.txtdes_orden_estado.ReadOnly = True
        Me.txtdes_orden_estado.Size = New System.Drawing.Size(80, 21)
        Me.txtdes_orden_estado.TabIndex = 3
        Me.txtdes_orden_estado.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Estado:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Ingreso:"
        '
        'cboServicios
        '
        Me.cboServicios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboServicios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboServicios.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServicios.FormattingEnabled = True
        Me.cboServicios.Location = New System.Drawing.Point(61, 14)
        Me.cboServicios.MaxLength = 100
        Me.cboServicios.Name = "cboServicios"
        Me.cboServicios.Size = New System.Drawing.Size(104, 21)
        Me.cboServicios.TabIndex = 0
        '
        'dtfec_ingreso_orden
        '
        Me.dtfec_ingreso_orden.CustomFormat = ""
        Me.dtfec_ingreso_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_ingreso_orden.Location = New System.Drawing.Point(85, 36)
        Me.dtfec_ingreso_orden.Name = "dtfec_ingreso_orden"
        Me.dtfec_ingreso_orden.Size = New System.Drawing.Size(80, 21)
        Me.dtfec_ingreso_orden.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Servicio:"
        '
        'lblPrometido
        '
        Me.lblPrometido.AutoSize = True
        Me.lblPrometido.Location = New System.Drawing.Point(7, 62)
        Me.lblPrometido.Name = "lblPrometido"
        Me.lblPrometido.Size = New System.Drawing.Size(67, 13)
        Me.lblPrometido.TabIndex = 129
        Me.lblPrometido.Text = "Prometido():"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.add
        Me.PictureBox2.Location = New System.Drawing.Point(23, 70)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 127
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.tools
        Me.PictureBox1.Location = New System.Drawing.Point(23, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 126
        Me.PictureBox1.TabStop = False
        '
        'txtdiag_cliente_orden
        '
        Me.txtdiag_cliente_orden.Location = New System.Drawing.Point(15, 36)
        Me.txtdiag_cliente_orden.MaxLength = 2000
        Me.txtdiag_cliente_orden.Multiline = True
        Me.txtdiag_cliente_orden.Name = "txtdiag_cliente_orden"
        Me.txtdiag_cliente_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdiag_cliente_orden.Size = New System.Drawing.Size(237, 75)
        Me.txtdiag_cliente_orden.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 13)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "Diagnóstico Cliente:"
        '
        'txtobs_orden
        '
        Me.txtobs_orden.Location = New System.Drawing.Point(258, 36)
        Me.txtobs_orden.MaxLength = 2000
        Me.txtobs_orden.Multiline = True
        Me.txtobs_orden.Name = "txtobs_orden"
        Me.txtobs_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_orden.Size = New System.Drawing.Size(237, 75)
        Me.txtobs_orden.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(255, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "Observaciones:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtobs_orden)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtdiag_cliente_orden)
        Me.GroupBox5.Location = New System.Drawing.Point(23, 431)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(511, 117)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Otros Datos"
        '
        'cboPrioridad
        '
        Me.cboPrioridad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPrioridad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrioridad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrioridad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrioridad.FormattingEnabled = True
        Me.cboPrioridad.Location = New System.Drawing.Point(85, 102)
        Me.cboPrioridad.MaxLength = 100
        Me.cboPrioridad.Name = "cboPrioridad"
        Me.cboPrioridad.Size = New System.Drawing.Size(80, 21)
        Me.cboPrioridad.TabIndex = 130
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 106)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 131
        Me.Label23.Text = "Prioridad:"
        '
        'frmAltaOrden
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(544, 558)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaOrden"
        Me.Text = "Ingrese los datos de la Orden"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabHerramienta.ResumeLayout(False)
        Me.TabNueva.ResumeLayout(False)
        Me.TabNueva.PerformLayout()
        Me.TabExistente.ResumeLayout(False)
        Me.TabExistente.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNumeroAnterior.ResumeLayout(False)
        Me.TabNumeroAnterior.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnABMCasasVentas As System.Windows.Forms.Button
    Friend WithEvents btnABMHerramientasModelos As System.Windows.Forms.Button
    Friend WithEvents cboHerramientasModelos As System.Windows.Forms.ComboBox
    Friend WithEvents txtnro_factura As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dtfec_compra As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtnro_serie As System.Windows.Forms.TextBox
    Friend WithEvents cboCasasVentas As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListaAccesorios As System.Windows.Forms.ListView
    Friend WithEvents colArea As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnABMClientes As System.Windows.Forms.Button
    Friend WithEvents cboClientes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txttel_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtdir_cliente As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboServicios As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtfec_ingreso_orden As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdes_orden_estado As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPrometido As System.Windows.Forms.Label
    Friend WithEvents dtfec_prometido_orden As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnABMOrdenesAccesorios As System.Windows.Forms.Button
    Friend WithEvents lblAccesoriosSeleccionados As System.Windows.Forms.Label
    Friend WithEvents btnCheckListaAccesorios As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents TabHerramienta As System.Windows.Forms.TabControl
    Friend WithEvents TabNueva As System.Windows.Forms.TabPage
    Friend WithEvents TabExistente As System.Windows.Forms.TabPage
    Friend WithEvents txtIDHerramienta As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarHerramienta As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtdiag_cliente_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtobs_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TabNumeroAnterior As System.Windows.Forms.TabPage
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtIDNroAnterior As System.Windows.Forms.TextBox
    Friend WithEvents cboHerramientasModelosAnterior As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtnro_factura_anterior As System.Windows.Forms.TextBox
    Friend WithEvents btnABMCasasVentasAnterior As System.Windows.Forms.Button
    Friend WithEvents dtfec_compra_anterior As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtnro_serie_anterior As System.Windows.Forms.TextBox
    Friend WithEvents btnABMHerramientasModelosAnterior As System.Windows.Forms.Button
    Friend WithEvents cboCasasVentasAnterior As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumeroAnterior As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboTipoHerramienta As System.Windows.Forms.ComboBox
    Friend WithEvents txtfec_fab_herramienta As System.Windows.Forms.TextBox
    Friend WithEvents cboPrioridad As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
