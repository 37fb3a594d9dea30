Partial Class frmEditarOrden
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditarOrden))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabOrden = New System.Windows.Forms.TabControl
        Me.TabGenerales = New System.Windows.Forms.TabPage
        Me.cboEstados = New System.Windows.Forms.ComboBox
        Me.cboServicios = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.txtobs_orden = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAccesoriosSeleccionados = New System.Windows.Forms.Label
        Me.ListaAccesorios = New System.Windows.Forms.ListView
        Me.colArea = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIDHerramienta = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.dtfec_ingreso_orden = New System.Windows.Forms.DateTimePicker
        Me.dtfec_prometido_orden = New System.Windows.Forms.DateTimePicker
        Me.txtfec_egreso_orden = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPrometido = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtIDOrden = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtdes_orden_tipo_de_servicio_inicial = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabCliente = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnABMClientes = New System.Windows.Forms.Button
        Me.cboClientes = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtfec_ing_cliente = New System.Windows.Forms.TextBox
        Me.txtdir_cliente = New System.Windows.Forms.TextBox
        Me.txtib_cliente = New System.Windows.Forms.MaskedTextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtcuit_cliente = New System.Windows.Forms.MaskedTextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtdes_iva_cliente = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtprov_cliente = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtloc_cliente = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtbarrio_cliente = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtmail_cliente = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtcel_cliente = New System.Windows.Forms.TextBox
        Me.txtcp_cliente = New System.Windows.Forms.TextBox
        Me.txttel_cliente = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TabHerramienta = New System.Windows.Forms.TabPage
        Me.TabHerramientas = New System.Windows.Forms.TabControl
        Me.TabHerramientaEditarActual = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnABMHerramientasModelos = New System.Windows.Forms.Button
        Me.txtgarantia_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.txtdes_tipo = New System.Windows.Forms.TextBox
        Me.txtdes_uso = New System.Windows.Forms.TextBox
        Me.txtdes_marca = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtdes_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.txtcod_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboHerramientasModelos = New System.Windows.Forms.ComboBox
        Me.GrupoHerramienta = New System.Windows.Forms.GroupBox
        Me.txtfec_fab_herramienta = New System.Windows.Forms.TextBox
        Me.cboTipoHerramienta = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtnro_factura = New System.Windows.Forms.TextBox
        Me.btnABMCasasVentas = New System.Windows.Forms.Button
        Me.dtfec_compra = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnro_serie = New System.Windows.Forms.TextBox
        Me.cboCasasVentas = New System.Windows.Forms.ComboBox
        Me.TabHerramientaReemplazar = New System.Windows.Forms.TabPage
        Me.lblIDHerramientaActual = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.btnBuscarHerramienta = New System.Windows.Forms.Button
        Me.txtIDHerramientaReemplazar = New System.Windows.Forms.TextBox
        Me.TabHerramientaNumeroAnterior = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblNumeroAnterior = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtIDNroAnterior = New System.Windows.Forms.TextBox
        Me.cboHerramientasModelosAnterior = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtnro_factura_anterior = New System.Windows.Forms.TextBox
        Me.btnABMCasasVentasAnterior = New System.Windows.Forms.Button
        Me.dtfec_compra_anterior = New System.Windows.Forms.DateTimePicker
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtnro_serie_anterior = New System.Windows.Forms.TextBox
        Me.btnABMHerramientasModelosAnterior = New System.Windows.Forms.Button
        Me.cboCasasVentasAnterior = New System.Windows.Forms.ComboBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TabEstados = New System.Windows.Forms.TabPage
        Me.GrillaEstados = New System.Windows.Forms.DataGridView
        Me.TabDiagnostico = New System.Windows.Forms.TabPage
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.txtdiag_tecnico_orden = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtdiag_cliente_orden = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPresupuesto = New System.Windows.Forms.TabPage
        Me.dtfec_presupuestado_orden = New System.Windows.Forms.DateTimePicker
        Me.Label56 = New System.Windows.Forms.Label
        Me.cboTecnicosPresupuesto = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtobs_importe_presupuesto = New System.Windows.Forms.TextBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnBorrarItemsPresupuesto = New System.Windows.Forms.Button
        Me.btnAgregarEditarItemsOrdenPresupuesto = New System.Windows.Forms.Button
        Me.txtporc_desc_orden_presupuesto = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtImporteTotalPresupuesto = New System.Windows.Forms.TextBox
        Me.grillaPresupuesto = New System.Windows.Forms.DataGridView
        Me.TabReparacion = New System.Windows.Forms.TabPage
        Me.dtfec_reparado_orden = New System.Windows.Forms.DateTimePicker
        Me.Label57 = New System.Windows.Forms.Label
        Me.cboTecnicosReparacion = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtobs_importe = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnBorrarItems = New System.Windows.Forms.Button
        Me.btnAgregarEditarItemsOrden = New System.Windows.Forms.Button
        Me.txtporc_desc_orden = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtImporteTotal = New System.Windows.Forms.TextBox
        Me.grillaReparacion = New System.Windows.Forms.DataGridView
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.btnEntregarOrden = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label49 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.nudSenia = New System.Windows.Forms.NumericUpDown
        Me.Label60 = New System.Windows.Forms.Label
        Me.cboPrioridad = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.TabOrden.SuspendLayout()
        Me.TabGenerales.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabCliente.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabHerramienta.SuspendLayout()
        Me.TabHerramientas.SuspendLayout()
        Me.TabHerramientaEditarActual.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GrupoHerramienta.SuspendLayout()
        Me.TabHerramientaReemplazar.SuspendLayout()
        Me.TabHerramientaNumeroAnterior.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabEstados.SuspendLayout()
        CType(Me.GrillaEstados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDiagnostico.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPresupuesto.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.grillaPresupuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabReparacion.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.grillaReparacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSenia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabOrden
        '
        Me.TabOrden.Controls.Add(Me.TabGenerales)
        Me.TabOrden.Controls.Add(Me.TabCliente)
        Me.TabOrden.Controls.Add(Me.TabHerramienta)
        Me.TabOrden.Controls.Add(Me.TabEstados)
        Me.TabOrden.Controls.Add(Me.TabDiagnostico)
        Me.TabOrden.Controls.Add(Me.TabPresupuesto)
        Me.TabOrden.Controls.Add(Me.TabReparacion)
        Me.TabOrden.Location = New System.Drawing.Point(12, 8)
        Me.TabOrden.Name = "TabOrden"
        Me.TabOrden.SelectedIndex = 0
        Me.TabOrden.Size = New System.Drawing.Size(550, 365)
        Me.TabOrden.TabIndex = 0
        '
        'TabGenerales
        '
        Me.TabGenerales.Controls.Add(Me.cboPrioridad)
        Me.TabGenerales.Controls.Add(Me.Label61)
        Me.TabGenerales.Controls.Add(Me.cboEstados)
        Me.TabGenerales.Controls.Add(Me.cboServicios)
        Me.TabGenerales.Controls.Add(Me.PictureBox2)
        Me.TabGenerales.Controls.Add(Me.txtobs_orden)
        Me.TabGenerales.Controls.Add(Me.PictureBox1)
        Me.TabGenerales.Controls.Add(Me.Label14)
        Me.TabGenerales.Controls.Add(Me.GroupBox1)
        Me.TabGenerales.Controls.Add(Me.Label2)
        Me.TabGenerales.Controls.Add(Me.txtIDHerramienta)
        Me.TabGenerales.Controls.Add(Me.Label22)
        Me.TabGenerales.Controls.Add(Me.GroupBox7)
        Me.TabGenerales.Controls.Add(Me.txtIDOrden)
        Me.TabGenerales.Controls.Add(Me.Label21)
        Me.TabGenerales.Controls.Add(Me.Label5)
        Me.TabGenerales.Controls.Add(Me.txtdes_orden_tipo_de_servicio_inicial)
        Me.TabGenerales.Controls.Add(Me.Label9)
        Me.TabGenerales.Location = New System.Drawing.Point(4, 22)
        Me.TabGenerales.Name = "TabGenerales"
        Me.TabGenerales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGenerales.Size = New System.Drawing.Size(542, 339)
        Me.TabGenerales.TabIndex = 0
        Me.TabGenerales.Text = "Datos Generales"
        Me.TabGenerales.UseVisualStyleBackColor = True
        '
        'cboEstados
        '
        Me.cboEstados.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboEstados.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEstados.DropDownWidth = 150
        Me.cboEstados.FormattingEnabled = True
        Me.cboEstados.Location = New System.Drawing.Point(168, 109)
        Me.cboEstados.MaxLength = 100
        Me.cboEstados.Name = "cboEstados"
        Me.cboEstados.Size = New System.Drawing.Size(129, 21)
        Me.cboEstados.TabIndex = 4
        '
        'cboServicios
        '
        Me.cboServicios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboServicios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboServicios.FormattingEnabled = True
        Me.cboServicios.Location = New System.Drawing.Point(168, 65)
        Me.cboServicios.MaxLength = 100
        Me.cboServicios.Name = "cboServicios"
        Me.cboServicios.Size = New System.Drawing.Size(129, 21)
        Me.cboServicios.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.edit
        Me.PictureBox2.Location = New System.Drawing.Point(6, 57)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 134
        Me.PictureBox2.TabStop = False
        '
        'txtobs_orden
        '
        Me.txtobs_orden.Location = New System.Drawing.Point(87, 272)
        Me.txtobs_orden.MaxLength = 2000
        Me.txtobs_orden.Multiline = True
        Me.txtobs_orden.Name = "txtobs_orden"
        Me.txtobs_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_orden.Size = New System.Drawing.Size(211, 56)
        Me.txtobs_orden.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.tools
        Me.PictureBox1.Location = New System.Drawing.Point(6, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 133
        Me.PictureBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(85, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "Observaciones:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblAccesoriosSeleccionados)
        Me.GroupBox1.Controls.Add(Me.ListaAccesorios)
        Me.GroupBox1.Location = New System.Drawing.Point(326, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 323)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Accesorios"
        '
        'lblAccesoriosSeleccionados
        '
        Me.lblAccesoriosSeleccionados.AutoSize = True
        Me.lblAccesoriosSeleccionados.Location = New System.Drawing.Point(9, 304)
        Me.lblAccesoriosSeleccionados.Name = "lblAccesoriosSeleccionados"
        Me.lblAccesoriosSeleccionados.Size = New System.Drawing.Size(132, 13)
        Me.lblAccesoriosSeleccionados.TabIndex = 124
        Me.lblAccesoriosSeleccionados.Text = "Cantidad de Accesorios: 0"
        '
        'ListaAccesorios
        '
        Me.ListaAccesorios.CheckBoxes = True
        Me.ListaAccesorios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colArea})
        Me.ListaAccesorios.FullRowSelect = True
        Me.ListaAccesorios.GridLines = True
        Me.ListaAccesorios.Location = New System.Drawing.Point(10, 17)
        Me.ListaAccesorios.Name = "ListaAccesorios"
        Me.ListaAccesorios.Size = New System.Drawing.Size(177, 284)
        Me.ListaAccesorios.TabIndex = 0
        Me.ListaAccesorios.UseCompatibleStateImageBehavior = False
        Me.ListaAccesorios.View = System.Windows.Forms.View.Details
        '
        'colArea
        '
        Me.colArea.Text = "Accesorios"
        Me.colArea.Width = 143
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(85, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Servicio Actual:"
        '
        'txtIDHerramienta
        '
        Me.txtIDHerramienta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDHerramienta.Location = New System.Drawing.Point(168, 36)
        Me.txtIDHerramienta.Name = "txtIDHerramienta"
        Me.txtIDHerramienta.ReadOnly = True
        Me.txtIDHerramienta.Size = New System.Drawing.Size(129, 23)
        Me.txtIDHerramienta.TabIndex = 1
        Me.txtIDHerramienta.TabStop = False
        Me.txtIDHerramienta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(85, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "Herramienta:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dtfec_ingreso_orden)
        Me.GroupBox7.Controls.Add(Me.dtfec_prometido_orden)
        Me.GroupBox7.Controls.Add(Me.txtfec_egreso_orden)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.lblPrometido)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Location = New System.Drawing.Point(88, 155)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(210, 97)
        Me.GroupBox7.TabIndex = 141
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Fechas"
        '
        'dtfec_ingreso_orden
        '
        Me.dtfec_ingreso_orden.CustomFormat = ""
        Me.dtfec_ingreso_orden.Enabled = False
        Me.dtfec_ingreso_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_ingreso_orden.Location = New System.Drawing.Point(88, 19)
        Me.dtfec_ingreso_orden.Name = "dtfec_ingreso_orden"
        Me.dtfec_ingreso_orden.Size = New System.Drawing.Size(112, 21)
        Me.dtfec_ingreso_orden.TabIndex = 0
        '
        'dtfec_prometido_orden
        '
        Me.dtfec_prometido_orden.CustomFormat = ""
        Me.dtfec_prometido_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_prometido_orden.Location = New System.Drawing.Point(88, 41)
        Me.dtfec_prometido_orden.Name = "dtfec_prometido_orden"
        Me.dtfec_prometido_orden.Size = New System.Drawing.Size(112, 21)
        Me.dtfec_prometido_orden.TabIndex = 1
        '
        'txtfec_egreso_orden
        '
        Me.txtfec_egreso_orden.Location = New System.Drawing.Point(88, 63)
        Me.txtfec_egreso_orden.Name = "txtfec_egreso_orden"
        Me.txtfec_egreso_orden.ReadOnly = True
        Me.txtfec_egreso_orden.Size = New System.Drawing.Size(112, 21)
        Me.txtfec_egreso_orden.TabIndex = 2
        Me.txtfec_egreso_orden.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Ingreso:"
        '
        'lblPrometido
        '
        Me.lblPrometido.AutoSize = True
        Me.lblPrometido.Location = New System.Drawing.Point(11, 45)
        Me.lblPrometido.Name = "lblPrometido"
        Me.lblPrometido.Size = New System.Drawing.Size(59, 13)
        Me.lblPrometido.TabIndex = 129
        Me.lblPrometido.Text = "Prometido:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 67)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 137
        Me.Label24.Text = "Egreso:"
        '
        'txtIDOrden
        '
        Me.txtIDOrden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDOrden.Location = New System.Drawing.Point(168, 12)
        Me.txtIDOrden.Name = "txtIDOrden"
        Me.txtIDOrden.ReadOnly = True
        Me.txtIDOrden.Size = New System.Drawing.Size(129, 23)
        Me.txtIDOrden.TabIndex = 0
        Me.txtIDOrden.TabStop = False
        Me.txtIDOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(85, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 133
        Me.Label21.Text = "Orden:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Servicio Inicial:"
        '
        'txtdes_orden_tipo_de_servicio_inicial
        '
        Me.txtdes_orden_tipo_de_servicio_inicial.Location = New System.Drawing.Point(168, 87)
        Me.txtdes_orden_tipo_de_servicio_inicial.Name = "txtdes_orden_tipo_de_servicio_inicial"
        Me.txtdes_orden_tipo_de_servicio_inicial.ReadOnly = True
        Me.txtdes_orden_tipo_de_servicio_inicial.Size = New System.Drawing.Size(129, 21)
        Me.txtdes_orden_tipo_de_servicio_inicial.TabIndex = 3
        Me.txtdes_orden_tipo_de_servicio_inicial.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(85, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Estado Actual:"
        '
        'TabCliente
        '
        Me.TabCliente.Controls.Add(Me.GroupBox4)
        Me.TabCliente.Controls.Add(Me.PictureBox3)
        Me.TabCliente.Location = New System.Drawing.Point(4, 22)
        Me.TabCliente.Name = "TabCliente"
        Me.TabCliente.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCliente.Size = New System.Drawing.Size(542, 339)
        Me.TabCliente.TabIndex = 1
        Me.TabCliente.Text = "Datos del Cliente"
        Me.TabCliente.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnABMClientes)
        Me.GroupBox4.Controls.Add(Me.cboClientes)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.txtfec_ing_cliente)
        Me.GroupBox4.Controls.Add(Me.txtdir_cliente)
        Me.GroupBox4.Controls.Add(Me.txtib_cliente)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.txtcuit_cliente)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.txtdes_iva_cliente)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.txtprov_cliente)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.txtloc_cliente)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.txtbarrio_cliente)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txtmail_cliente)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.txtcel_cliente)
        Me.GroupBox4.Controls.Add(Me.txtcp_cliente)
        Me.GroupBox4.Controls.Add(Me.txttel_cliente)
        Me.GroupBox4.Location = New System.Drawing.Point(93, 36)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(357, 267)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cliente"
        '
        'btnABMClientes
        '
        Me.btnABMClientes.FlatAppearance.BorderSize = 0
        Me.btnABMClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMClientes.Image = CType(resources.GetObject("btnABMClientes.Image"), System.Drawing.Image)
        Me.btnABMClientes.Location = New System.Drawing.Point(310, 26)
        Me.btnABMClientes.Name = "btnABMClientes"
        Me.btnABMClientes.Size = New System.Drawing.Size(21, 21)
        Me.btnABMClientes.TabIndex = 1
        Me.btnABMClientes.UseVisualStyleBackColor = False
        '
        'cboClientes
        '
        Me.cboClientes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboClientes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboClientes.FormattingEnabled = True
        Me.cboClientes.Location = New System.Drawing.Point(95, 26)
        Me.cboClientes.MaxLength = 100
        Me.cboClientes.Name = "cboClientes"
        Me.cboClientes.Size = New System.Drawing.Size(208, 21)
        Me.cboClientes.TabIndex = 0
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(19, 30)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 13)
        Me.Label40.TabIndex = 147
        Me.Label40.Text = "Descripción:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(20, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 13)
        Me.Label35.TabIndex = 89
        Me.Label35.Text = "Dirección:"
        '
        'txtfec_ing_cliente
        '
        Me.txtfec_ing_cliente.Location = New System.Drawing.Point(245, 202)
        Me.txtfec_ing_cliente.MaxLength = 10
        Me.txtfec_ing_cliente.Name = "txtfec_ing_cliente"
        Me.txtfec_ing_cliente.ReadOnly = True
        Me.txtfec_ing_cliente.Size = New System.Drawing.Size(84, 21)
        Me.txtfec_ing_cliente.TabIndex = 11
        '
        'txtdir_cliente
        '
        Me.txtdir_cliente.Location = New System.Drawing.Point(95, 92)
        Me.txtdir_cliente.MaxLength = 100
        Me.txtdir_cliente.Name = "txtdir_cliente"
        Me.txtdir_cliente.ReadOnly = True
        Me.txtdir_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtdir_cliente.TabIndex = 4
        '
        'txtib_cliente
        '
        Me.txtib_cliente.Location = New System.Drawing.Point(245, 224)
        Me.txtib_cliente.Mask = "###-######-#"
        Me.txtib_cliente.Name = "txtib_cliente"
        Me.txtib_cliente.ReadOnly = True
        Me.txtib_cliente.Size = New System.Drawing.Size(84, 21)
        Me.txtib_cliente.TabIndex = 13
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(20, 140)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 90
        Me.Label34.Text = "Localidad:"
        '
        'txtcuit_cliente
        '
        Me.txtcuit_cliente.Location = New System.Drawing.Point(95, 224)
        Me.txtcuit_cliente.Mask = "##-########-#"
        Me.txtcuit_cliente.Name = "txtcuit_cliente"
        Me.txtcuit_cliente.ReadOnly = True
        Me.txtcuit_cliente.Size = New System.Drawing.Size(89, 21)
        Me.txtcuit_cliente.TabIndex = 12
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(20, 162)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 13)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "Provincia:"
        '
        'txtdes_iva_cliente
        '
        Me.txtdes_iva_cliente.Location = New System.Drawing.Point(95, 202)
        Me.txtdes_iva_cliente.MaxLength = 100
        Me.txtdes_iva_cliente.Name = "txtdes_iva_cliente"
        Me.txtdes_iva_cliente.ReadOnly = True
        Me.txtdes_iva_cliente.Size = New System.Drawing.Size(89, 21)
        Me.txtdes_iva_cliente.TabIndex = 10
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(20, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(58, 13)
        Me.Label32.TabIndex = 92
        Me.Label32.Text = "Teléfonos:"
        '
        'txtprov_cliente
        '
        Me.txtprov_cliente.Location = New System.Drawing.Point(95, 158)
        Me.txtprov_cliente.MaxLength = 100
        Me.txtprov_cliente.Name = "txtprov_cliente"
        Me.txtprov_cliente.ReadOnly = True
        Me.txtprov_cliente.Size = New System.Drawing.Size(128, 21)
        Me.txtprov_cliente.TabIndex = 7
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(20, 74)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 93
        Me.Label31.Text = "Celulares:"
        '
        'txtloc_cliente
        '
        Me.txtloc_cliente.Location = New System.Drawing.Point(95, 136)
        Me.txtloc_cliente.MaxLength = 100
        Me.txtloc_cliente.Name = "txtloc_cliente"
        Me.txtloc_cliente.ReadOnly = True
        Me.txtloc_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtloc_cliente.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(20, 184)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "Mail:"
        '
        'txtbarrio_cliente
        '
        Me.txtbarrio_cliente.Location = New System.Drawing.Point(95, 114)
        Me.txtbarrio_cliente.MaxLength = 100
        Me.txtbarrio_cliente.Name = "txtbarrio_cliente"
        Me.txtbarrio_cliente.ReadOnly = True
        Me.txtbarrio_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtbarrio_cliente.TabIndex = 5
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(183, 206)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 13)
        Me.Label29.TabIndex = 95
        Me.Label29.Text = "Ingreso:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(20, 206)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 13)
        Me.Label28.TabIndex = 96
        Me.Label28.Text = "Sit. IVA:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(20, 228)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 97
        Me.Label27.Text = "CUIT:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(183, 228)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "Ing. Brutos:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(20, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 13)
        Me.Label26.TabIndex = 98
        Me.Label26.Text = "Barrio:"
        '
        'txtmail_cliente
        '
        Me.txtmail_cliente.Location = New System.Drawing.Point(95, 180)
        Me.txtmail_cliente.MaxLength = 100
        Me.txtmail_cliente.Name = "txtmail_cliente"
        Me.txtmail_cliente.ReadOnly = True
        Me.txtmail_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtmail_cliente.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(229, 162)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "C.P.:"
        '
        'txtcel_cliente
        '
        Me.txtcel_cliente.Location = New System.Drawing.Point(95, 70)
        Me.txtcel_cliente.MaxLength = 100
        Me.txtcel_cliente.Name = "txtcel_cliente"
        Me.txtcel_cliente.ReadOnly = True
        Me.txtcel_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtcel_cliente.TabIndex = 3
        '
        'txtcp_cliente
        '
        Me.txtcp_cliente.Location = New System.Drawing.Point(259, 158)
        Me.txtcp_cliente.MaxLength = 10
        Me.txtcp_cliente.Name = "txtcp_cliente"
        Me.txtcp_cliente.ReadOnly = True
        Me.txtcp_cliente.Size = New System.Drawing.Size(70, 21)
        Me.txtcp_cliente.TabIndex = 83
        '
        'txttel_cliente
        '
        Me.txttel_cliente.Location = New System.Drawing.Point(95, 48)
        Me.txttel_cliente.MaxLength = 100
        Me.txttel_cliente.Name = "txttel_cliente"
        Me.txttel_cliente.ReadOnly = True
        Me.txttel_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txttel_cliente.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.User48
        Me.PictureBox3.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox3.TabIndex = 143
        Me.PictureBox3.TabStop = False
        '
        'TabHerramienta
        '
        Me.TabHerramienta.Controls.Add(Me.TabHerramientas)
        Me.TabHerramienta.Controls.Add(Me.PictureBox4)
        Me.TabHerramienta.Location = New System.Drawing.Point(4, 22)
        Me.TabHerramienta.Name = "TabHerramienta"
        Me.TabHerramienta.Size = New System.Drawing.Size(542, 339)
        Me.TabHerramienta.TabIndex = 2
        Me.TabHerramienta.Text = "Herramienta"
        Me.TabHerramienta.UseVisualStyleBackColor = True
        '
        'TabHerramientas
        '
        Me.TabHerramientas.Controls.Add(Me.TabHerramientaEditarActual)
        Me.TabHerramientas.Controls.Add(Me.TabHerramientaReemplazar)
        Me.TabHerramientas.Controls.Add(Me.TabHerramientaNumeroAnterior)
        Me.TabHerramientas.Location = New System.Drawing.Point(62, 2)
        Me.TabHerramientas.Name = "TabHerramientas"
        Me.TabHerramientas.SelectedIndex = 0
        Me.TabHerramientas.Size = New System.Drawing.Size(445, 333)
        Me.TabHerramientas.TabIndex = 162
        '
        'TabHerramientaEditarActual
        '
        Me.TabHerramientaEditarActual.Controls.Add(Me.GroupBox3)
        Me.TabHerramientaEditarActual.Controls.Add(Me.GrupoHerramienta)
        Me.TabHerramientaEditarActual.Location = New System.Drawing.Point(4, 22)
        Me.TabHerramientaEditarActual.Name = "TabHerramientaEditarActual"
        Me.TabHerramientaEditarActual.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHerramientaEditarActual.Size = New System.Drawing.Size(437, 307)
        Me.TabHerramientaEditarActual.TabIndex = 0
        Me.TabHerramientaEditarActual.Text = "Editar Actual"
        Me.TabHerramientaEditarActual.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.btnABMHerramientasModelos)
        Me.GroupBox3.Controls.Add(Me.txtgarantia_herramienta_modelo)
        Me.GroupBox3.Controls.Add(Me.txtdes_tipo)
        Me.GroupBox3.Controls.Add(Me.txtdes_uso)
        Me.GroupBox3.Controls.Add(Me.txtdes_marca)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtdes_herramienta_modelo)
        Me.GroupBox3.Controls.Add(Me.txtcod_herramienta_modelo)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.cboHerramientasModelos)
        Me.GroupBox3.Location = New System.Drawing.Point(29, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(379, 182)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modelo"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 159
        Me.Label20.Text = "Modelo:"
        '
        'btnABMHerramientasModelos
        '
        Me.btnABMHerramientasModelos.FlatAppearance.BorderSize = 0
        Me.btnABMHerramientasModelos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMHerramientasModelos.Image = CType(resources.GetObject("btnABMHerramientasModelos.Image"), System.Drawing.Image)
        Me.btnABMHerramientasModelos.Location = New System.Drawing.Point(341, 17)
        Me.btnABMHerramientasModelos.Name = "btnABMHerramientasModelos"
        Me.btnABMHerramientasModelos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMHerramientasModelos.TabIndex = 1
        Me.btnABMHerramientasModelos.UseVisualStyleBackColor = False
        '
        'txtgarantia_herramienta_modelo
        '
        Me.txtgarantia_herramienta_modelo.Location = New System.Drawing.Point(97, 83)
        Me.txtgarantia_herramienta_modelo.MaxLength = 100
        Me.txtgarantia_herramienta_modelo.Name = "txtgarantia_herramienta_modelo"
        Me.txtgarantia_herramienta_modelo.ReadOnly = True
        Me.txtgarantia_herramienta_modelo.Size = New System.Drawing.Size(53, 21)
        Me.txtgarantia_herramienta_modelo.TabIndex = 2
        Me.txtgarantia_herramienta_modelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdes_tipo
        '
        Me.txtdes_tipo.Location = New System.Drawing.Point(97, 127)
        Me.txtdes_tipo.MaxLength = 300
        Me.txtdes_tipo.Name = "txtdes_tipo"
        Me.txtdes_tipo.ReadOnly = True
        Me.txtdes_tipo.Size = New System.Drawing.Size(262, 21)
        Me.txtdes_tipo.TabIndex = 4
        '
        'txtdes_uso
        '
        Me.txtdes_uso.Location = New System.Drawing.Point(97, 149)
        Me.txtdes_uso.MaxLength = 300
        Me.txtdes_uso.Name = "txtdes_uso"
        Me.txtdes_uso.ReadOnly = True
        Me.txtdes_uso.Size = New System.Drawing.Size(262, 21)
        Me.txtdes_uso.TabIndex = 5
        '
        'txtdes_marca
        '
        Me.txtdes_marca.Location = New System.Drawing.Point(97, 105)
        Me.txtdes_marca.MaxLength = 300
        Me.txtdes_marca.Name = "txtdes_marca"
        Me.txtdes_marca.ReadOnly = True
        Me.txtdes_marca.Size = New System.Drawing.Size(262, 21)
        Me.txtdes_marca.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "Código:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Tipo:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "Modelo:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 150
        Me.Label15.Text = "Garantía:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 109)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "Marca:"
        '
        'txtdes_herramienta_modelo
        '
        Me.txtdes_herramienta_modelo.Location = New System.Drawing.Point(97, 61)
        Me.txtdes_herramienta_modelo.MaxLength = 200
        Me.txtdes_herramienta_modelo.Name = "txtdes_herramienta_modelo"
        Me.txtdes_herramienta_modelo.ReadOnly = True
        Me.txtdes_herramienta_modelo.Size = New System.Drawing.Size(262, 21)
        Me.txtdes_herramienta_modelo.TabIndex = 1
        '
        'txtcod_herramienta_modelo
        '
        Me.txtcod_herramienta_modelo.Location = New System.Drawing.Point(97, 39)
        Me.txtcod_herramienta_modelo.MaxLength = 100
        Me.txtcod_herramienta_modelo.Name = "txtcod_herramienta_modelo"
        Me.txtcod_herramienta_modelo.ReadOnly = True
        Me.txtcod_herramienta_modelo.Size = New System.Drawing.Size(148, 21)
        Me.txtcod_herramienta_modelo.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(162, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "(Meses)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(17, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 13)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Uso:"
        '
        'cboHerramientasModelos
        '
        Me.cboHerramientasModelos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHerramientasModelos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHerramientasModelos.FormattingEnabled = True
        Me.cboHerramientasModelos.Location = New System.Drawing.Point(97, 17)
        Me.cboHerramientasModelos.MaxLength = 100
        Me.cboHerramientasModelos.Name = "cboHerramientasModelos"
        Me.cboHerramientasModelos.Size = New System.Drawing.Size(243, 21)
        Me.cboHerramientasModelos.TabIndex = 0
        '
        'GrupoHerramienta
        '
        Me.GrupoHerramienta.Controls.Add(Me.txtfec_fab_herramienta)
        Me.GrupoHerramienta.Controls.Add(Me.cboTipoHerramienta)
        Me.GrupoHerramienta.Controls.Add(Me.Label58)
        Me.GrupoHerramienta.Controls.Add(Me.Label59)
        Me.GrupoHerramienta.Controls.Add(Me.Label1)
        Me.GrupoHerramienta.Controls.Add(Me.Label3)
        Me.GrupoHerramienta.Controls.Add(Me.Label4)
        Me.GrupoHerramienta.Controls.Add(Me.txtnro_factura)
        Me.GrupoHerramienta.Controls.Add(Me.btnABMCasasVentas)
        Me.GrupoHerramienta.Controls.Add(Me.dtfec_compra)
        Me.GrupoHerramienta.Controls.Add(Me.Label12)
        Me.GrupoHerramienta.Controls.Add(Me.txtnro_serie)
        Me.GrupoHerramienta.Controls.Add(Me.cboCasasVentas)
        Me.GrupoHerramienta.Location = New System.Drawing.Point(29, 3)
        Me.GrupoHerramienta.Name = "GrupoHerramienta"
        Me.GrupoHerramienta.Size = New System.Drawing.Size(379, 112)
        Me.GrupoHerramienta.TabIndex = 0
        Me.GrupoHerramienta.TabStop = False
        Me.GrupoHerramienta.Text = "Herramienta"
        '
        'txtfec_fab_herramienta
        '
        Me.txtfec_fab_herramienta.Location = New System.Drawing.Point(263, 79)
        Me.txtfec_fab_herramienta.MaxLength = 100
        Me.txtfec_fab_herramienta.Name = "txtfec_fab_herramienta"
        Me.txtfec_fab_herramienta.Size = New System.Drawing.Size(96, 21)
        Me.txtfec_fab_herramienta.TabIndex = 6
        '
        'cboTipoHerramienta
        '
        Me.cboTipoHerramienta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoHerramienta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoHerramienta.DropDownWidth = 71
        Me.cboTipoHerramienta.FormattingEnabled = True
        Me.cboTipoHerramienta.Location = New System.Drawing.Point(97, 80)
        Me.cboTipoHerramienta.MaxLength = 100
        Me.cboTipoHerramienta.Name = "cboTipoHerramienta"
        Me.cboTipoHerramienta.Size = New System.Drawing.Size(65, 21)
        Me.cboTipoHerramienta.TabIndex = 5
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(19, 83)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(31, 13)
        Me.Label58.TabIndex = 134
        Me.Label58.Text = "Tipo:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(168, 83)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(97, 13)
        Me.Label59.TabIndex = 133
        Me.Label59.Text = "Fecha Fabricación:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "Comprado en:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "Nro. Factura:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Nro. Serie:"
        '
        'txtnro_factura
        '
        Me.txtnro_factura.Location = New System.Drawing.Point(97, 57)
        Me.txtnro_factura.MaxLength = 100
        Me.txtnro_factura.Name = "txtnro_factura"
        Me.txtnro_factura.Size = New System.Drawing.Size(65, 21)
        Me.txtnro_factura.TabIndex = 3
        '
        'btnABMCasasVentas
        '
        Me.btnABMCasasVentas.FlatAppearance.BorderSize = 0
        Me.btnABMCasasVentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMCasasVentas.Image = CType(resources.GetObject("btnABMCasasVentas.Image"), System.Drawing.Image)
        Me.btnABMCasasVentas.Location = New System.Drawing.Point(300, 35)
        Me.btnABMCasasVentas.Name = "btnABMCasasVentas"
        Me.btnABMCasasVentas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMCasasVentas.TabIndex = 2
        Me.btnABMCasasVentas.UseVisualStyleBackColor = False
        '
        'dtfec_compra
        '
        Me.dtfec_compra.Checked = False
        Me.dtfec_compra.CustomFormat = ""
        Me.dtfec_compra.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_compra.Location = New System.Drawing.Point(263, 57)
        Me.dtfec_compra.Name = "dtfec_compra"
        Me.dtfec_compra.ShowCheckBox = True
        Me.dtfec_compra.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_compra.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(168, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "Fecha Factura:"
        '
        'txtnro_serie
        '
        Me.txtnro_serie.Location = New System.Drawing.Point(97, 13)
        Me.txtnro_serie.MaxLength = 100
        Me.txtnro_serie.Name = "txtnro_serie"
        Me.txtnro_serie.Size = New System.Drawing.Size(148, 21)
        Me.txtnro_serie.TabIndex = 0
        '
        'cboCasasVentas
        '
        Me.cboCasasVentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCasasVentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCasasVentas.FormattingEnabled = True
        Me.cboCasasVentas.Location = New System.Drawing.Point(97, 35)
        Me.cboCasasVentas.MaxLength = 100
        Me.cboCasasVentas.Name = "cboCasasVentas"
        Me.cboCasasVentas.Size = New System.Drawing.Size(202, 21)
        Me.cboCasasVentas.TabIndex = 1
        '
        'TabHerramientaReemplazar
        '
        Me.TabHerramientaReemplazar.Controls.Add(Me.lblIDHerramientaActual)
        Me.TabHerramientaReemplazar.Controls.Add(Me.Label44)
        Me.TabHerramientaReemplazar.Controls.Add(Me.Label43)
        Me.TabHerramientaReemplazar.Controls.Add(Me.btnBuscarHerramienta)
        Me.TabHerramientaReemplazar.Controls.Add(Me.txtIDHerramientaReemplazar)
        Me.TabHerramientaReemplazar.Location = New System.Drawing.Point(4, 22)
        Me.TabHerramientaReemplazar.Name = "TabHerramientaReemplazar"
        Me.TabHerramientaReemplazar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHerramientaReemplazar.Size = New System.Drawing.Size(437, 307)
        Me.TabHerramientaReemplazar.TabIndex = 1
        Me.TabHerramientaReemplazar.Text = "Reemplazar"
        Me.TabHerramientaReemplazar.UseVisualStyleBackColor = True
        '
        'lblIDHerramientaActual
        '
        Me.lblIDHerramientaActual.AutoSize = True
        Me.lblIDHerramientaActual.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDHerramientaActual.Location = New System.Drawing.Point(181, 76)
        Me.lblIDHerramientaActual.Name = "lblIDHerramientaActual"
        Me.lblIDHerramientaActual.Size = New System.Drawing.Size(40, 16)
        Me.lblIDHerramientaActual.TabIndex = 135
        Me.lblIDHerramientaActual.Text = "1500"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(130, 78)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 13)
        Me.Label44.TabIndex = 134
        Me.Label44.Text = "Actual:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(130, 127)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 13)
        Me.Label43.TabIndex = 133
        Me.Label43.Text = "Número:"
        '
        'btnBuscarHerramienta
        '
        Me.btnBuscarHerramienta.FlatAppearance.BorderSize = 0
        Me.btnBuscarHerramienta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarHerramienta.Image = CType(resources.GetObject("btnBuscarHerramienta.Image"), System.Drawing.Image)
        Me.btnBuscarHerramienta.Location = New System.Drawing.Point(272, 123)
        Me.btnBuscarHerramienta.Name = "btnBuscarHerramienta"
        Me.btnBuscarHerramienta.Size = New System.Drawing.Size(21, 21)
        Me.btnBuscarHerramienta.TabIndex = 132
        Me.btnBuscarHerramienta.UseVisualStyleBackColor = False
        '
        'txtIDHerramientaReemplazar
        '
        Me.txtIDHerramientaReemplazar.Location = New System.Drawing.Point(184, 123)
        Me.txtIDHerramientaReemplazar.MaxLength = 100
        Me.txtIDHerramientaReemplazar.Name = "txtIDHerramientaReemplazar"
        Me.txtIDHerramientaReemplazar.Size = New System.Drawing.Size(83, 21)
        Me.txtIDHerramientaReemplazar.TabIndex = 131
        '
        'TabHerramientaNumeroAnterior
        '
        Me.TabHerramientaNumeroAnterior.Controls.Add(Me.GroupBox2)
        Me.TabHerramientaNumeroAnterior.Location = New System.Drawing.Point(4, 22)
        Me.TabHerramientaNumeroAnterior.Name = "TabHerramientaNumeroAnterior"
        Me.TabHerramientaNumeroAnterior.Size = New System.Drawing.Size(437, 307)
        Me.TabHerramientaNumeroAnterior.TabIndex = 2
        Me.TabHerramientaNumeroAnterior.Text = "Reemplazar por Número Anterior no cargado"
        Me.TabHerramientaNumeroAnterior.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNumeroAnterior)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.txtIDNroAnterior)
        Me.GroupBox2.Controls.Add(Me.cboHerramientasModelosAnterior)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.txtnro_factura_anterior)
        Me.GroupBox2.Controls.Add(Me.btnABMCasasVentasAnterior)
        Me.GroupBox2.Controls.Add(Me.dtfec_compra_anterior)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.txtnro_serie_anterior)
        Me.GroupBox2.Controls.Add(Me.btnABMHerramientasModelosAnterior)
        Me.GroupBox2.Controls.Add(Me.cboCasasVentasAnterior)
        Me.GroupBox2.Location = New System.Drawing.Point(29, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(379, 175)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reemplazar Herramienta"
        '
        'lblNumeroAnterior
        '
        Me.lblNumeroAnterior.AutoSize = True
        Me.lblNumeroAnterior.Location = New System.Drawing.Point(202, 31)
        Me.lblNumeroAnterior.Name = "lblNumeroAnterior"
        Me.lblNumeroAnterior.Size = New System.Drawing.Size(49, 13)
        Me.lblNumeroAnterior.TabIndex = 150
        Me.lblNumeroAnterior.Text = "Menor a "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(38, 31)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 13)
        Me.Label50.TabIndex = 149
        Me.Label50.Text = "Nro. Anterior:"
        '
        'txtIDNroAnterior
        '
        Me.txtIDNroAnterior.Location = New System.Drawing.Point(125, 27)
        Me.txtIDNroAnterior.MaxLength = 10
        Me.txtIDNroAnterior.Name = "txtIDNroAnterior"
        Me.txtIDNroAnterior.Size = New System.Drawing.Size(71, 21)
        Me.txtIDNroAnterior.TabIndex = 136
        '
        'cboHerramientasModelosAnterior
        '
        Me.cboHerramientasModelosAnterior.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHerramientasModelosAnterior.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHerramientasModelosAnterior.DropDownWidth = 400
        Me.cboHerramientasModelosAnterior.FormattingEnabled = True
        Me.cboHerramientasModelosAnterior.Location = New System.Drawing.Point(125, 49)
        Me.cboHerramientasModelosAnterior.MaxLength = 100
        Me.cboHerramientasModelosAnterior.Name = "cboHerramientasModelosAnterior"
        Me.cboHerramientasModelosAnterior.Size = New System.Drawing.Size(202, 21)
        Me.cboHerramientasModelosAnterior.TabIndex = 137
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(38, 53)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(45, 13)
        Me.Label51.TabIndex = 147
        Me.Label51.Text = "Modelo:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(38, 97)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(75, 13)
        Me.Label52.TabIndex = 144
        Me.Label52.Text = "Comprado en:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(38, 119)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(72, 13)
        Me.Label53.TabIndex = 148
        Me.Label53.Text = "Nro. Factura:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(38, 75)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 13)
        Me.Label54.TabIndex = 145
        Me.Label54.Text = "Nro. Serie:"
        '
        'txtnro_factura_anterior
        '
        Me.txtnro_factura_anterior.Location = New System.Drawing.Point(125, 115)
        Me.txtnro_factura_anterior.MaxLength = 100
        Me.txtnro_factura_anterior.Name = "txtnro_factura_anterior"
        Me.txtnro_factura_anterior.Size = New System.Drawing.Size(96, 21)
        Me.txtnro_factura_anterior.TabIndex = 142
        '
        'btnABMCasasVentasAnterior
        '
        Me.btnABMCasasVentasAnterior.FlatAppearance.BorderSize = 0
        Me.btnABMCasasVentasAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMCasasVentasAnterior.Image = CType(resources.GetObject("btnABMCasasVentasAnterior.Image"), System.Drawing.Image)
        Me.btnABMCasasVentasAnterior.Location = New System.Drawing.Point(328, 93)
        Me.btnABMCasasVentasAnterior.Name = "btnABMCasasVentasAnterior"
        Me.btnABMCasasVentasAnterior.Size = New System.Drawing.Size(21, 21)
        Me.btnABMCasasVentasAnterior.TabIndex = 141
        Me.btnABMCasasVentasAnterior.UseVisualStyleBackColor = False
        '
        'dtfec_compra_anterior
        '
        Me.dtfec_compra_anterior.Checked = False
        Me.dtfec_compra_anterior.CustomFormat = ""
        Me.dtfec_compra_anterior.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_compra_anterior.Location = New System.Drawing.Point(125, 137)
        Me.dtfec_compra_anterior.Name = "dtfec_compra_anterior"
        Me.dtfec_compra_anterior.ShowCheckBox = True
        Me.dtfec_compra_anterior.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_compra_anterior.TabIndex = 143
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(39, 141)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 13)
        Me.Label55.TabIndex = 146
        Me.Label55.Text = "Fecha Factura:"
        '
        'txtnro_serie_anterior
        '
        Me.txtnro_serie_anterior.Location = New System.Drawing.Point(125, 71)
        Me.txtnro_serie_anterior.MaxLength = 100
        Me.txtnro_serie_anterior.Name = "txtnro_serie_anterior"
        Me.txtnro_serie_anterior.Size = New System.Drawing.Size(148, 21)
        Me.txtnro_serie_anterior.TabIndex = 139
        '
        'btnABMHerramientasModelosAnterior
        '
        Me.btnABMHerramientasModelosAnterior.FlatAppearance.BorderSize = 0
        Me.btnABMHerramientasModelosAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMHerramientasModelosAnterior.Image = CType(resources.GetObject("btnABMHerramientasModelosAnterior.Image"), System.Drawing.Image)
        Me.btnABMHerramientasModelosAnterior.Location = New System.Drawing.Point(328, 49)
        Me.btnABMHerramientasModelosAnterior.Name = "btnABMHerramientasModelosAnterior"
        Me.btnABMHerramientasModelosAnterior.Size = New System.Drawing.Size(21, 21)
        Me.btnABMHerramientasModelosAnterior.TabIndex = 138
        Me.btnABMHerramientasModelosAnterior.UseVisualStyleBackColor = False
        '
        'cboCasasVentasAnterior
        '
        Me.cboCasasVentasAnterior.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCasasVentasAnterior.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCasasVentasAnterior.FormattingEnabled = True
        Me.cboCasasVentasAnterior.Location = New System.Drawing.Point(125, 93)
        Me.cboCasasVentasAnterior.MaxLength = 100
        Me.cboCasasVentasAnterior.Name = "cboCasasVentasAnterior"
        Me.cboCasasVentasAnterior.Size = New System.Drawing.Size(202, 21)
        Me.cboCasasVentasAnterior.TabIndex = 140
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.powerdrill
        Me.PictureBox4.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox4.TabIndex = 144
        Me.PictureBox4.TabStop = False
        '
        'TabEstados
        '
        Me.TabEstados.Controls.Add(Me.GrillaEstados)
        Me.TabEstados.Location = New System.Drawing.Point(4, 22)
        Me.TabEstados.Name = "TabEstados"
        Me.TabEstados.Size = New System.Drawing.Size(542, 339)
        Me.TabEstados.TabIndex = 3
        Me.TabEstados.Text = "Estados"
        Me.TabEstados.UseVisualStyleBackColor = True
        '
        'GrillaEstados
        '
        Me.GrillaEstados.AllowUserToAddRows = False
        Me.GrillaEstados.AllowUserToDeleteRows = False
        Me.GrillaEstados.AllowUserToOrderColumns = True
        Me.GrillaEstados.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrillaEstados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GrillaEstados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrillaEstados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrillaEstados.Location = New System.Drawing.Point(3, 3)
        Me.GrillaEstados.MultiSelect = False
        Me.GrillaEstados.Name = "GrillaEstados"
        Me.GrillaEstados.ReadOnly = True
        Me.GrillaEstados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrillaEstados.Size = New System.Drawing.Size(536, 333)
        Me.GrillaEstados.StandardTab = True
        Me.GrillaEstados.TabIndex = 134
        '
        'TabDiagnostico
        '
        Me.TabDiagnostico.Controls.Add(Me.PictureBox6)
        Me.TabDiagnostico.Controls.Add(Me.txtdiag_tecnico_orden)
        Me.TabDiagnostico.Controls.Add(Me.Label11)
        Me.TabDiagnostico.Controls.Add(Me.txtdiag_cliente_orden)
        Me.TabDiagnostico.Controls.Add(Me.Label19)
        Me.TabDiagnostico.Location = New System.Drawing.Point(4, 22)
        Me.TabDiagnostico.Name = "TabDiagnostico"
        Me.TabDiagnostico.Size = New System.Drawing.Size(542, 339)
        Me.TabDiagnostico.TabIndex = 5
        Me.TabDiagnostico.Text = "Diagnóstico"
        Me.TabDiagnostico.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.doctor
        Me.PictureBox6.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox6.TabIndex = 145
        Me.PictureBox6.TabStop = False
        '
        'txtdiag_tecnico_orden
        '
        Me.txtdiag_tecnico_orden.Location = New System.Drawing.Point(94, 164)
        Me.txtdiag_tecnico_orden.MaxLength = 2000
        Me.txtdiag_tecnico_orden.Multiline = True
        Me.txtdiag_tecnico_orden.Name = "txtdiag_tecnico_orden"
        Me.txtdiag_tecnico_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdiag_tecnico_orden.Size = New System.Drawing.Size(391, 75)
        Me.txtdiag_tecnico_orden.TabIndex = 124
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(91, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 13)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "Diagnóstico Cliente:"
        '
        'txtdiag_cliente_orden
        '
        Me.txtdiag_cliente_orden.Location = New System.Drawing.Point(93, 63)
        Me.txtdiag_cliente_orden.MaxLength = 2000
        Me.txtdiag_cliente_orden.Multiline = True
        Me.txtdiag_cliente_orden.Name = "txtdiag_cliente_orden"
        Me.txtdiag_cliente_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdiag_cliente_orden.Size = New System.Drawing.Size(392, 75)
        Me.txtdiag_cliente_orden.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(92, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 13)
        Me.Label19.TabIndex = 125
        Me.Label19.Text = "Diagnóstico Técnico:"
        '
        'TabPresupuesto
        '
        Me.TabPresupuesto.Controls.Add(Me.dtfec_presupuestado_orden)
        Me.TabPresupuesto.Controls.Add(Me.Label56)
        Me.TabPresupuesto.Controls.Add(Me.cboTecnicosPresupuesto)
        Me.TabPresupuesto.Controls.Add(Me.Label45)
        Me.TabPresupuesto.Controls.Add(Me.txtobs_importe_presupuesto)
        Me.TabPresupuesto.Controls.Add(Me.PictureBox7)
        Me.TabPresupuesto.Controls.Add(Me.Label36)
        Me.TabPresupuesto.Controls.Add(Me.GroupBox6)
        Me.TabPresupuesto.Location = New System.Drawing.Point(4, 22)
        Me.TabPresupuesto.Name = "TabPresupuesto"
        Me.TabPresupuesto.Size = New System.Drawing.Size(542, 339)
        Me.TabPresupuesto.TabIndex = 4
        Me.TabPresupuesto.Text = "Presupuesto"
        Me.TabPresupuesto.UseVisualStyleBackColor = True
        '
        'dtfec_presupuestado_orden
        '
        Me.dtfec_presupuestado_orden.Checked = False
        Me.dtfec_presupuestado_orden.CustomFormat = ""
        Me.dtfec_presupuestado_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_presupuestado_orden.Location = New System.Drawing.Point(426, 263)
        Me.dtfec_presupuestado_orden.Name = "dtfec_presupuestado_orden"
        Me.dtfec_presupuestado_orden.ShowCheckBox = True
        Me.dtfec_presupuestado_orden.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_presupuestado_orden.TabIndex = 154
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(320, 267)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(103, 13)
        Me.Label56.TabIndex = 155
        Me.Label56.Text = "Fecha Presupuesto:"
        '
        'cboTecnicosPresupuesto
        '
        Me.cboTecnicosPresupuesto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTecnicosPresupuesto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTecnicosPresupuesto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTecnicosPresupuesto.FormattingEnabled = True
        Me.cboTecnicosPresupuesto.Location = New System.Drawing.Point(158, 263)
        Me.cboTecnicosPresupuesto.Name = "cboTecnicosPresupuesto"
        Me.cboTecnicosPresupuesto.Size = New System.Drawing.Size(136, 21)
        Me.cboTecnicosPresupuesto.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(70, 267)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(47, 13)
        Me.Label45.TabIndex = 153
        Me.Label45.Text = "Técnico:"
        '
        'txtobs_importe_presupuesto
        '
        Me.txtobs_importe_presupuesto.Location = New System.Drawing.Point(158, 285)
        Me.txtobs_importe_presupuesto.MaxLength = 2000
        Me.txtobs_importe_presupuesto.Multiline = True
        Me.txtobs_importe_presupuesto.Name = "txtobs_importe_presupuesto"
        Me.txtobs_importe_presupuesto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_importe_presupuesto.Size = New System.Drawing.Size(364, 41)
        Me.txtobs_importe_presupuesto.TabIndex = 2
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.calculator
        Me.PictureBox7.Location = New System.Drawing.Point(6, 5)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox7.TabIndex = 150
        Me.PictureBox7.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(70, 286)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 152
        Me.Label36.Text = "Observaciones:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnBorrarItemsPresupuesto)
        Me.GroupBox6.Controls.Add(Me.btnAgregarEditarItemsOrdenPresupuesto)
        Me.GroupBox6.Controls.Add(Me.txtporc_desc_orden_presupuesto)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.txtImporteTotalPresupuesto)
        Me.GroupBox6.Controls.Add(Me.grillaPresupuesto)
        Me.GroupBox6.Location = New System.Drawing.Point(73, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(449, 240)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Repuestos y tareas incluidas en el presupuesto"
        '
        'btnBorrarItemsPresupuesto
        '
        Me.btnBorrarItemsPresupuesto.FlatAppearance.BorderSize = 0
        Me.btnBorrarItemsPresupuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrarItemsPresupuesto.Image = CType(resources.GetObject("btnBorrarItemsPresupuesto.Image"), System.Drawing.Image)
        Me.btnBorrarItemsPresupuesto.Location = New System.Drawing.Point(15, 209)
        Me.btnBorrarItemsPresupuesto.Name = "btnBorrarItemsPresupuesto"
        Me.btnBorrarItemsPresupuesto.Size = New System.Drawing.Size(21, 21)
        Me.btnBorrarItemsPresupuesto.TabIndex = 151
        Me.btnBorrarItemsPresupuesto.TabStop = False
        Me.btnBorrarItemsPresupuesto.UseVisualStyleBackColor = False
        '
        'btnAgregarEditarItemsOrdenPresupuesto
        '
        Me.btnAgregarEditarItemsOrdenPresupuesto.FlatAppearance.BorderSize = 0
        Me.btnAgregarEditarItemsOrdenPresupuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarEditarItemsOrdenPresupuesto.Image = CType(resources.GetObject("btnAgregarEditarItemsOrdenPresupuesto.Image"), System.Drawing.Image)
        Me.btnAgregarEditarItemsOrdenPresupuesto.Location = New System.Drawing.Point(410, 209)
        Me.btnAgregarEditarItemsOrdenPresupuesto.Name = "btnAgregarEditarItemsOrdenPresupuesto"
        Me.btnAgregarEditarItemsOrdenPresupuesto.Size = New System.Drawing.Size(21, 21)
        Me.btnAgregarEditarItemsOrdenPresupuesto.TabIndex = 150
        Me.btnAgregarEditarItemsOrdenPresupuesto.UseVisualStyleBackColor = False
        '
        'txtporc_desc_orden_presupuesto
        '
        Me.txtporc_desc_orden_presupuesto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtporc_desc_orden_presupuesto.Location = New System.Drawing.Point(170, 211)
        Me.txtporc_desc_orden_presupuesto.MaxLength = 10
        Me.txtporc_desc_orden_presupuesto.Name = "txtporc_desc_orden_presupuesto"
        Me.txtporc_desc_orden_presupuesto.ReadOnly = True
        Me.txtporc_desc_orden_presupuesto.Size = New System.Drawing.Size(51, 21)
        Me.txtporc_desc_orden_presupuesto.TabIndex = 148
        Me.txtporc_desc_orden_presupuesto.Text = "0"
        Me.txtporc_desc_orden_presupuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(231, 215)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(76, 13)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Importe Total:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(80, 215)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(91, 13)
        Me.Label41.TabIndex = 149
        Me.Label41.Text = "D/R General (%):"
        '
        'txtImporteTotalPresupuesto
        '
        Me.txtImporteTotalPresupuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteTotalPresupuesto.Location = New System.Drawing.Point(311, 211)
        Me.txtImporteTotalPresupuesto.MaxLength = 100
        Me.txtImporteTotalPresupuesto.Name = "txtImporteTotalPresupuesto"
        Me.txtImporteTotalPresupuesto.ReadOnly = True
        Me.txtImporteTotalPresupuesto.Size = New System.Drawing.Size(93, 21)
        Me.txtImporteTotalPresupuesto.TabIndex = 148
        Me.txtImporteTotalPresupuesto.Text = "0.00"
        Me.txtImporteTotalPresupuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grillaPresupuesto
        '
        Me.grillaPresupuesto.AllowUserToAddRows = False
        Me.grillaPresupuesto.AllowUserToDeleteRows = False
        Me.grillaPresupuesto.AllowUserToOrderColumns = True
        Me.grillaPresupuesto.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grillaPresupuesto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grillaPresupuesto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grillaPresupuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grillaPresupuesto.Location = New System.Drawing.Point(15, 20)
        Me.grillaPresupuesto.MultiSelect = False
        Me.grillaPresupuesto.Name = "grillaPresupuesto"
        Me.grillaPresupuesto.ReadOnly = True
        Me.grillaPresupuesto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grillaPresupuesto.Size = New System.Drawing.Size(416, 183)
        Me.grillaPresupuesto.StandardTab = True
        Me.grillaPresupuesto.TabIndex = 136
        '
        'TabReparacion
        '
        Me.TabReparacion.Controls.Add(Me.dtfec_reparado_orden)
        Me.TabReparacion.Controls.Add(Me.Label57)
        Me.TabReparacion.Controls.Add(Me.cboTecnicosReparacion)
        Me.TabReparacion.Controls.Add(Me.Label46)
        Me.TabReparacion.Controls.Add(Me.txtobs_importe)
        Me.TabReparacion.Controls.Add(Me.Label37)
        Me.TabReparacion.Controls.Add(Me.GroupBox5)
        Me.TabReparacion.Controls.Add(Me.PictureBox5)
        Me.TabReparacion.Location = New System.Drawing.Point(4, 22)
        Me.TabReparacion.Name = "TabReparacion"
        Me.TabReparacion.Size = New System.Drawing.Size(542, 339)
        Me.TabReparacion.TabIndex = 6
        Me.TabReparacion.Text = "Reparación"
        Me.TabReparacion.UseVisualStyleBackColor = True
        '
        'dtfec_reparado_orden
        '
        Me.dtfec_reparado_orden.Checked = False
        Me.dtfec_reparado_orden.CustomFormat = ""
        Me.dtfec_reparado_orden.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_reparado_orden.Location = New System.Drawing.Point(426, 263)
        Me.dtfec_reparado_orden.Name = "dtfec_reparado_orden"
        Me.dtfec_reparado_orden.ShowCheckBox = True
        Me.dtfec_reparado_orden.Size = New System.Drawing.Size(96, 21)
        Me.dtfec_reparado_orden.TabIndex = 158
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(334, 267)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(90, 13)
        Me.Label57.TabIndex = 159
        Me.Label57.Text = "Fecha Reparado:"
        '
        'cboTecnicosReparacion
        '
        Me.cboTecnicosReparacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTecnicosReparacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTecnicosReparacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTecnicosReparacion.FormattingEnabled = True
        Me.cboTecnicosReparacion.Location = New System.Drawing.Point(158, 263)
        Me.cboTecnicosReparacion.Name = "cboTecnicosReparacion"
        Me.cboTecnicosReparacion.Size = New System.Drawing.Size(136, 21)
        Me.cboTecnicosReparacion.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(70, 267)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(47, 13)
        Me.Label46.TabIndex = 157
        Me.Label46.Text = "Técnico:"
        '
        'txtobs_importe
        '
        Me.txtobs_importe.Location = New System.Drawing.Point(158, 285)
        Me.txtobs_importe.MaxLength = 2000
        Me.txtobs_importe.Multiline = True
        Me.txtobs_importe.Name = "txtobs_importe"
        Me.txtobs_importe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_importe.Size = New System.Drawing.Size(364, 41)
        Me.txtobs_importe.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(70, 286)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(82, 13)
        Me.Label37.TabIndex = 155
        Me.Label37.Text = "Observaciones:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnBorrarItems)
        Me.GroupBox5.Controls.Add(Me.btnAgregarEditarItemsOrden)
        Me.GroupBox5.Controls.Add(Me.txtporc_desc_orden)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.txtImporteTotal)
        Me.GroupBox5.Controls.Add(Me.grillaReparacion)
        Me.GroupBox5.Location = New System.Drawing.Point(73, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(449, 240)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Repuestos y tareas incluidas en el presupuesto"
        '
        'btnBorrarItems
        '
        Me.btnBorrarItems.FlatAppearance.BorderSize = 0
        Me.btnBorrarItems.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBorrarItems.Image = CType(resources.GetObject("btnBorrarItems.Image"), System.Drawing.Image)
        Me.btnBorrarItems.Location = New System.Drawing.Point(15, 209)
        Me.btnBorrarItems.Name = "btnBorrarItems"
        Me.btnBorrarItems.Size = New System.Drawing.Size(21, 21)
        Me.btnBorrarItems.TabIndex = 151
        Me.btnBorrarItems.TabStop = False
        Me.btnBorrarItems.UseVisualStyleBackColor = False
        '
        'btnAgregarEditarItemsOrden
        '
        Me.btnAgregarEditarItemsOrden.FlatAppearance.BorderSize = 0
        Me.btnAgregarEditarItemsOrden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarEditarItemsOrden.Image = CType(resources.GetObject("btnAgregarEditarItemsOrden.Image"), System.Drawing.Image)
        Me.btnAgregarEditarItemsOrden.Location = New System.Drawing.Point(410, 209)
        Me.btnAgregarEditarItemsOrden.Name = "btnAgregarEditarItemsOrden"
        Me.btnAgregarEditarItemsOrden.Size = New System.Drawing.Size(21, 21)
        Me.btnAgregarEditarItemsOrden.TabIndex = 150
        Me.btnAgregarEditarItemsOrden.UseVisualStyleBackColor = False
        '
        'txtporc_desc_orden
        '
        Me.txtporc_desc_orden.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtporc_desc_orden.Location = New System.Drawing.Point(170, 211)
        Me.txtporc_desc_orden.MaxLength = 10
        Me.txtporc_desc_orden.Name = "txtporc_desc_orden"
        Me.txtporc_desc_orden.ReadOnly = True
        Me.txtporc_desc_orden.Size = New System.Drawing.Size(51, 21)
        Me.txtporc_desc_orden.TabIndex = 148
        Me.txtporc_desc_orden.Text = "0"
        Me.txtporc_desc_orden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(231, 215)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 149
        Me.Label39.Text = "Importe Total:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(80, 215)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 13)
        Me.Label42.TabIndex = 149
        Me.Label42.Text = "D/R General (%):"
        '
        'txtImporteTotal
        '
        Me.txtImporteTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteTotal.Location = New System.Drawing.Point(311, 211)
        Me.txtImporteTotal.MaxLength = 100
        Me.txtImporteTotal.Name = "txtImporteTotal"
        Me.txtImporteTotal.ReadOnly = True
        Me.txtImporteTotal.Size = New System.Drawing.Size(93, 21)
        Me.txtImporteTotal.TabIndex = 148
        Me.txtImporteTotal.Text = "0.00"
        Me.txtImporteTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grillaReparacion
        '
        Me.grillaReparacion.AllowUserToAddRows = False
        Me.grillaReparacion.AllowUserToDeleteRows = False
        Me.grillaReparacion.AllowUserToOrderColumns = True
        Me.grillaReparacion.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grillaReparacion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grillaReparacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grillaReparacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grillaReparacion.Location = New System.Drawing.Point(15, 20)
        Me.grillaReparacion.MultiSelect = False
        Me.grillaReparacion.Name = "grillaReparacion"
        Me.grillaReparacion.ReadOnly = True
        Me.grillaReparacion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grillaReparacion.Size = New System.Drawing.Size(416, 183)
        Me.grillaReparacion.StandardTab = True
        Me.grillaReparacion.TabIndex = 136
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.tools
        Me.PictureBox5.Location = New System.Drawing.Point(6, 5)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox5.TabIndex = 144
        Me.PictureBox5.TabStop = False
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCerrar.Location = New System.Drawing.Point(569, 348)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(75, 23)
        Me.btnCerrar.TabIndex = 2
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(569, 293)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 53)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "&Guardar Cambios"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnEntregarOrden
        '
        Me.btnEntregarOrden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEntregarOrden.Location = New System.Drawing.Point(569, 29)
        Me.btnEntregarOrden.Name = "btnEntregarOrden"
        Me.btnEntregarOrden.Size = New System.Drawing.Size(75, 53)
        Me.btnEntregarOrden.TabIndex = 4
        Me.btnEntregarOrden.Text = "&Entregar Orden"
        Me.btnEntregarOrden.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 127
        Me.Label10.Text = "Comprado en:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(19, 61)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(69, 13)
        Me.Label47.TabIndex = 130
        Me.Label47.Text = "Nro. Factura:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(19, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(57, 13)
        Me.Label48.TabIndex = 128
        Me.Label48.Text = "Nro. Serie:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.MaxLength = 100
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(148, 20)
        Me.TextBox1.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(300, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(21, 21)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.CustomFormat = ""
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(97, 79)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker1.TabIndex = 4
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(19, 83)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(79, 13)
        Me.Label49.TabIndex = 129
        Me.Label49.Text = "Fecha Factura:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(97, 13)
        Me.TextBox2.MaxLength = 100
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(148, 20)
        Me.TextBox2.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(97, 35)
        Me.ComboBox1.MaxLength = 100
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'nudSenia
        '
        Me.nudSenia.DecimalPlaces = 2
        Me.nudSenia.Location = New System.Drawing.Point(569, 125)
        Me.nudSenia.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudSenia.Name = "nudSenia"
        Me.nudSenia.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudSenia.Size = New System.Drawing.Size(75, 21)
        Me.nudSenia.TabIndex = 251
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(616, 109)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(31, 13)
        Me.Label60.TabIndex = 252
        Me.Label60.Text = "Seña"
        '
        'cboPrioridad
        '
        Me.cboPrioridad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPrioridad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrioridad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrioridad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrioridad.FormattingEnabled = True
        Me.cboPrioridad.Location = New System.Drawing.Point(168, 131)
        Me.cboPrioridad.MaxLength = 100
        Me.cboPrioridad.Name = "cboPrioridad"
        Me.cboPrioridad.Size = New System.Drawing.Size(129, 21)
        Me.cboPrioridad.TabIndex = 5
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(85, 135)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 13)
        Me.Label61.TabIndex = 144
        Me.Label61.Text = "Prioridad:"
        '
        'frmEditarOrden
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(657, 382)
        Me.Controls.Add(Me.nudSenia)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.btnEntregarOrden)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.TabOrden)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditarOrden"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edite los datos de la Orden"
        Me.TabOrden.ResumeLayout(False)
        Me.TabGenerales.ResumeLayout(False)
        Me.TabGenerales.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabCliente.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabHerramienta.ResumeLayout(False)
        Me.TabHerramientas.ResumeLayout(False)
        Me.TabHerramientaEditarActual.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrupoHerramienta.ResumeLayout(False)
        Me.GrupoHerramienta.PerformLayout()
        Me.TabHerramientaReemplazar.ResumeLayout(False)
        Me.TabHerramientaReemplazar.PerformLayout()
        Me.TabHerramientaNumeroAnterior.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabEstados.ResumeLayout(False)
        CType(Me.GrillaEstados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDiagnostico.ResumeLayout(False)
        Me.TabDiagnostico.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPresupuesto.ResumeLayout(False)
        Me.TabPresupuesto.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.grillaPresupuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabReparacion.ResumeLayout(False)
        Me.TabReparacion.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.grillaReparacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSenia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
