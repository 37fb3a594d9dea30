<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoOrden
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoOrden))
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtobs_orden = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtdiag_cliente_orden = New System.Windows.Forms.TextBox
        Me.txtIDHerramienta = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtIDOrden = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtdes_orden_tipo_de_servicio_inicial = New System.Windows.Forms.TextBox
        Me.txtdes_orden_estado = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAccesoriosSeleccionados = New System.Windows.Forms.Label
        Me.ListaAccesorios = New System.Windows.Forms.ListView
        Me.colArea = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.txtfec_prometido_orden = New System.Windows.Forms.TextBox
        Me.txtfec_ingreso_orden = New System.Windows.Forms.TextBox
        Me.txtfec_egreso_orden = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabGenerales = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtdes_orden_tipo_de_servicio = New System.Windows.Forms.TextBox
        Me.TabCliente = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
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
        Me.txtdes_cliente = New System.Windows.Forms.TextBox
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
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtfec_fab = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtfec_compra = New System.Windows.Forms.TextBox
        Me.txtdes_casa_de_venta = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtnro_factura = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnro_serie = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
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
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.lblOrdenes = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TabEstados = New System.Windows.Forms.TabPage
        Me.GrillaEstados = New System.Windows.Forms.DataGridView
        Me.TabDiagnostico = New System.Windows.Forms.TabPage
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.txtdiag_tecnico_orden = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPresupuesto = New System.Windows.Forms.TabPage
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtfec_presupuestado_orden = New System.Windows.Forms.TextBox
        Me.txtdes_tecnico_presupuesto = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtobs_importe_presupuesto = New System.Windows.Forms.TextBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtporc_desc_orden_presupuesto = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtImporteTotalPresupuesto = New System.Windows.Forms.TextBox
        Me.grillaPresupuesto = New System.Windows.Forms.DataGridView
        Me.TabReparacion = New System.Windows.Forms.TabPage
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtfec_reparado_orden = New System.Windows.Forms.TextBox
        Me.txtdes_tecnico_reparacion = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtobs_importe = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtporc_desc_orden = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtImporteTotal = New System.Windows.Forms.TextBox
        Me.grillaReparacion = New System.Windows.Forms.DataGridView
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtPrioridad = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabGenerales.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCliente.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabHerramienta.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(75, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "Observaciones:"
        '
        'txtobs_orden
        '
        Me.txtobs_orden.Location = New System.Drawing.Point(77, 272)
        Me.txtobs_orden.MaxLength = 2000
        Me.txtobs_orden.Multiline = True
        Me.txtobs_orden.Name = "txtobs_orden"
        Me.txtobs_orden.ReadOnly = True
        Me.txtobs_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_orden.Size = New System.Drawing.Size(416, 56)
        Me.txtobs_orden.TabIndex = 1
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
        Me.txtdiag_cliente_orden.ReadOnly = True
        Me.txtdiag_cliente_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdiag_cliente_orden.Size = New System.Drawing.Size(392, 75)
        Me.txtdiag_cliente_orden.TabIndex = 0
        '
        'txtIDHerramienta
        '
        Me.txtIDHerramienta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDHerramienta.Location = New System.Drawing.Point(158, 36)
        Me.txtIDHerramienta.Name = "txtIDHerramienta"
        Me.txtIDHerramienta.ReadOnly = True
        Me.txtIDHerramienta.Size = New System.Drawing.Size(129, 23)
        Me.txtIDHerramienta.TabIndex = 136
        Me.txtIDHerramienta.TabStop = False
        Me.txtIDHerramienta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(75, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "Herramienta:"
        '
        'txtIDOrden
        '
        Me.txtIDOrden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDOrden.Location = New System.Drawing.Point(158, 12)
        Me.txtIDOrden.Name = "txtIDOrden"
        Me.txtIDOrden.ReadOnly = True
        Me.txtIDOrden.Size = New System.Drawing.Size(129, 23)
        Me.txtIDOrden.TabIndex = 134
        Me.txtIDOrden.TabStop = False
        Me.txtIDOrden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(75, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 133
        Me.Label21.Text = "Orden:"
        '
        'txtdes_orden_tipo_de_servicio_inicial
        '
        Me.txtdes_orden_tipo_de_servicio_inicial.Location = New System.Drawing.Point(158, 91)
        Me.txtdes_orden_tipo_de_servicio_inicial.Name = "txtdes_orden_tipo_de_servicio_inicial"
        Me.txtdes_orden_tipo_de_servicio_inicial.ReadOnly = True
        Me.txtdes_orden_tipo_de_servicio_inicial.Size = New System.Drawing.Size(129, 21)
        Me.txtdes_orden_tipo_de_servicio_inicial.TabIndex = 131
        Me.txtdes_orden_tipo_de_servicio_inicial.TabStop = False
        '
        'txtdes_orden_estado
        '
        Me.txtdes_orden_estado.Location = New System.Drawing.Point(158, 113)
        Me.txtdes_orden_estado.Name = "txtdes_orden_estado"
        Me.txtdes_orden_estado.ReadOnly = True
        Me.txtdes_orden_estado.Size = New System.Drawing.Size(129, 21)
        Me.txtdes_orden_estado.TabIndex = 3
        Me.txtdes_orden_estado.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(75, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Estado Actual:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Servicio Inicial:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "Prometido:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Ingreso:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblAccesoriosSeleccionados)
        Me.GroupBox1.Controls.Add(Me.ListaAccesorios)
        Me.GroupBox1.Location = New System.Drawing.Point(293, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 248)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Accesorios"
        '
        'lblAccesoriosSeleccionados
        '
        Me.lblAccesoriosSeleccionados.AutoSize = True
        Me.lblAccesoriosSeleccionados.Location = New System.Drawing.Point(9, 223)
        Me.lblAccesoriosSeleccionados.Name = "lblAccesoriosSeleccionados"
        Me.lblAccesoriosSeleccionados.Size = New System.Drawing.Size(132, 13)
        Me.lblAccesoriosSeleccionados.TabIndex = 124
        Me.lblAccesoriosSeleccionados.Text = "Cantidad de Accesorios: 0"
        '
        'ListaAccesorios
        '
        Me.ListaAccesorios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colArea})
        Me.ListaAccesorios.FullRowSelect = True
        Me.ListaAccesorios.GridLines = True
        Me.ListaAccesorios.Location = New System.Drawing.Point(10, 17)
        Me.ListaAccesorios.Name = "ListaAccesorios"
        Me.ListaAccesorios.Size = New System.Drawing.Size(177, 198)
        Me.ListaAccesorios.TabIndex = 0
        Me.ListaAccesorios.UseCompatibleStateImageBehavior = False
        Me.ListaAccesorios.View = System.Windows.Forms.View.Details
        '
        'colArea
        '
        Me.colArea.Text = "Accesorios"
        Me.colArea.Width = 143
        '
        'txtfec_prometido_orden
        '
        Me.txtfec_prometido_orden.Location = New System.Drawing.Point(75, 38)
        Me.txtfec_prometido_orden.Name = "txtfec_prometido_orden"
        Me.txtfec_prometido_orden.ReadOnly = True
        Me.txtfec_prometido_orden.Size = New System.Drawing.Size(112, 21)
        Me.txtfec_prometido_orden.TabIndex = 130
        Me.txtfec_prometido_orden.TabStop = False
        '
        'txtfec_ingreso_orden
        '
        Me.txtfec_ingreso_orden.Location = New System.Drawing.Point(75, 16)
        Me.txtfec_ingreso_orden.Name = "txtfec_ingreso_orden"
        Me.txtfec_ingreso_orden.ReadOnly = True
        Me.txtfec_ingreso_orden.Size = New System.Drawing.Size(112, 21)
        Me.txtfec_ingreso_orden.TabIndex = 132
        Me.txtfec_ingreso_orden.TabStop = False
        '
        'txtfec_egreso_orden
        '
        Me.txtfec_egreso_orden.Location = New System.Drawing.Point(75, 60)
        Me.txtfec_egreso_orden.Name = "txtfec_egreso_orden"
        Me.txtfec_egreso_orden.ReadOnly = True
        Me.txtfec_egreso_orden.Size = New System.Drawing.Size(112, 21)
        Me.txtfec_egreso_orden.TabIndex = 140
        Me.txtfec_egreso_orden.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 137
        Me.Label24.Text = "Egreso:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtfec_prometido_orden)
        Me.GroupBox7.Controls.Add(Me.txtfec_egreso_orden)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.txtfec_ingreso_orden)
        Me.GroupBox7.Location = New System.Drawing.Point(78, 163)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(210, 90)
        Me.GroupBox7.TabIndex = 141
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Fechas"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGenerales)
        Me.TabControl1.Controls.Add(Me.TabCliente)
        Me.TabControl1.Controls.Add(Me.TabHerramienta)
        Me.TabControl1.Controls.Add(Me.TabEstados)
        Me.TabControl1.Controls.Add(Me.TabDiagnostico)
        Me.TabControl1.Controls.Add(Me.TabPresupuesto)
        Me.TabControl1.Controls.Add(Me.TabReparacion)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(550, 365)
        Me.TabControl1.TabIndex = 142
        '
        'TabGenerales
        '
        Me.TabGenerales.Controls.Add(Me.Label44)
        Me.TabGenerales.Controls.Add(Me.txtPrioridad)
        Me.TabGenerales.Controls.Add(Me.PictureBox2)
        Me.TabGenerales.Controls.Add(Me.txtobs_orden)
        Me.TabGenerales.Controls.Add(Me.PictureBox1)
        Me.TabGenerales.Controls.Add(Me.Label14)
        Me.TabGenerales.Controls.Add(Me.GroupBox1)
        Me.TabGenerales.Controls.Add(Me.Label2)
        Me.TabGenerales.Controls.Add(Me.txtdes_orden_tipo_de_servicio)
        Me.TabGenerales.Controls.Add(Me.txtIDHerramienta)
        Me.TabGenerales.Controls.Add(Me.Label22)
        Me.TabGenerales.Controls.Add(Me.GroupBox7)
        Me.TabGenerales.Controls.Add(Me.txtIDOrden)
        Me.TabGenerales.Controls.Add(Me.Label21)
        Me.TabGenerales.Controls.Add(Me.Label5)
        Me.TabGenerales.Controls.Add(Me.txtdes_orden_tipo_de_servicio_inicial)
        Me.TabGenerales.Controls.Add(Me.Label9)
        Me.TabGenerales.Controls.Add(Me.txtdes_orden_estado)
        Me.TabGenerales.Location = New System.Drawing.Point(4, 22)
        Me.TabGenerales.Name = "TabGenerales"
        Me.TabGenerales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGenerales.Size = New System.Drawing.Size(542, 339)
        Me.TabGenerales.TabIndex = 0
        Me.TabGenerales.Text = "Datos Generales"
        Me.TabGenerales.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.GestionQuick.My.Resources.Resources.information
        Me.PictureBox2.Location = New System.Drawing.Point(6, 57)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 134
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GestionQuick.My.Resources.Resources.tools
        Me.PictureBox1.Location = New System.Drawing.Point(6, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 133
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(74, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Servicio Actual:"
        '
        'txtdes_orden_tipo_de_servicio
        '
        Me.txtdes_orden_tipo_de_servicio.Location = New System.Drawing.Point(158, 69)
        Me.txtdes_orden_tipo_de_servicio.Name = "txtdes_orden_tipo_de_servicio"
        Me.txtdes_orden_tipo_de_servicio.ReadOnly = True
        Me.txtdes_orden_tipo_de_servicio.Size = New System.Drawing.Size(129, 21)
        Me.txtdes_orden_tipo_de_servicio.TabIndex = 143
        Me.txtdes_orden_tipo_de_servicio.TabStop = False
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
        Me.GroupBox4.Controls.Add(Me.Label20)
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
        Me.GroupBox4.Controls.Add(Me.txtdes_cliente)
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
        Me.GroupBox4.TabIndex = 144
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cliente"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(27, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 101
        Me.Label20.Text = "Descripción:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(27, 96)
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
        Me.txtfec_ing_cliente.TabIndex = 106
        '
        'txtdir_cliente
        '
        Me.txtdir_cliente.Location = New System.Drawing.Point(95, 92)
        Me.txtdir_cliente.MaxLength = 100
        Me.txtdir_cliente.Name = "txtdir_cliente"
        Me.txtdir_cliente.ReadOnly = True
        Me.txtdir_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtdir_cliente.TabIndex = 79
        '
        'txtib_cliente
        '
        Me.txtib_cliente.Location = New System.Drawing.Point(245, 224)
        Me.txtib_cliente.Mask = "###-######-#"
        Me.txtib_cliente.Name = "txtib_cliente"
        Me.txtib_cliente.ReadOnly = True
        Me.txtib_cliente.Size = New System.Drawing.Size(84, 21)
        Me.txtib_cliente.TabIndex = 88
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(27, 140)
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
        Me.txtcuit_cliente.TabIndex = 87
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(27, 162)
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
        Me.txtdes_iva_cliente.TabIndex = 105
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(27, 52)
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
        Me.txtprov_cliente.TabIndex = 104
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(27, 74)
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
        Me.txtloc_cliente.TabIndex = 103
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(27, 184)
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
        Me.txtbarrio_cliente.TabIndex = 102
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
        'txtdes_cliente
        '
        Me.txtdes_cliente.Location = New System.Drawing.Point(95, 26)
        Me.txtdes_cliente.MaxLength = 200
        Me.txtdes_cliente.Name = "txtdes_cliente"
        Me.txtdes_cliente.ReadOnly = True
        Me.txtdes_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtdes_cliente.TabIndex = 77
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(27, 206)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 13)
        Me.Label28.TabIndex = 96
        Me.Label28.Text = "Sit. IVA:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(27, 228)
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
        Me.Label26.Location = New System.Drawing.Point(27, 118)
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
        Me.txtmail_cliente.TabIndex = 84
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(229, 162)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "C.P.:"
        '
        'txtcel_cliente
        '
        Me.txtcel_cliente.Location = New System.Drawing.Point(95, 70)
        Me.txtcel_cliente.MaxLength = 100
        Me.txtcel_cliente.Name = "txtcel_cliente"
        Me.txtcel_cliente.ReadOnly = True
        Me.txtcel_cliente.Size = New System.Drawing.Size(234, 21)
        Me.txtcel_cliente.TabIndex = 78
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
        Me.txttel_cliente.TabIndex = 76
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.GestionQuick.My.Resources.Resources.User48
        Me.PictureBox3.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox3.TabIndex = 143
        Me.PictureBox3.TabStop = False
        '
        'TabHerramienta
        '
        Me.TabHerramienta.Controls.Add(Me.TabControl2)
        Me.TabHerramienta.Controls.Add(Me.PictureBox4)
        Me.TabHerramienta.Location = New System.Drawing.Point(4, 22)
        Me.TabHerramienta.Name = "TabHerramienta"
        Me.TabHerramienta.Size = New System.Drawing.Size(542, 339)
        Me.TabHerramienta.TabIndex = 2
        Me.TabHerramienta.Text = "Herramienta"
        Me.TabHerramienta.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(69, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(470, 333)
        Me.TabControl2.TabIndex = 165
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(462, 307)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Herramienta"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtfec_fab)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.txtTipo)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtfec_compra)
        Me.GroupBox2.Controls.Add(Me.txtdes_casa_de_venta)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtnro_factura)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtnro_serie)
        Me.GroupBox2.Location = New System.Drawing.Point(60, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 112)
        Me.GroupBox2.TabIndex = 161
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Herramienta"
        '
        'txtfec_fab
        '
        Me.txtfec_fab.Location = New System.Drawing.Point(238, 83)
        Me.txtfec_fab.MaxLength = 100
        Me.txtfec_fab.Name = "txtfec_fab"
        Me.txtfec_fab.ReadOnly = True
        Me.txtfec_fab.Size = New System.Drawing.Size(83, 21)
        Me.txtfec_fab.TabIndex = 131
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(17, 87)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 13)
        Me.Label40.TabIndex = 133
        Me.Label40.Text = "Tipo:"
        '
        'txtTipo
        '
        Me.txtTipo.Location = New System.Drawing.Point(97, 83)
        Me.txtTipo.MaxLength = 100
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.ReadOnly = True
        Me.txtTipo.Size = New System.Drawing.Size(70, 21)
        Me.txtTipo.TabIndex = 130
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(174, 87)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 13)
        Me.Label43.TabIndex = 132
        Me.Label43.Text = "Fec. Fab.:"
        '
        'txtfec_compra
        '
        Me.txtfec_compra.Location = New System.Drawing.Point(238, 61)
        Me.txtfec_compra.MaxLength = 100
        Me.txtfec_compra.Name = "txtfec_compra"
        Me.txtfec_compra.ReadOnly = True
        Me.txtfec_compra.Size = New System.Drawing.Size(83, 21)
        Me.txtfec_compra.TabIndex = 3
        '
        'txtdes_casa_de_venta
        '
        Me.txtdes_casa_de_venta.Location = New System.Drawing.Point(97, 39)
        Me.txtdes_casa_de_venta.MaxLength = 200
        Me.txtdes_casa_de_venta.Name = "txtdes_casa_de_venta"
        Me.txtdes_casa_de_venta.ReadOnly = True
        Me.txtdes_casa_de_venta.Size = New System.Drawing.Size(224, 21)
        Me.txtdes_casa_de_venta.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Comprado en:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Nro. Factura:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "Nro. Serie:"
        '
        'txtnro_factura
        '
        Me.txtnro_factura.Location = New System.Drawing.Point(97, 61)
        Me.txtnro_factura.MaxLength = 100
        Me.txtnro_factura.Name = "txtnro_factura"
        Me.txtnro_factura.ReadOnly = True
        Me.txtnro_factura.Size = New System.Drawing.Size(70, 21)
        Me.txtnro_factura.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(174, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "Fec. Fact.:"
        '
        'txtnro_serie
        '
        Me.txtnro_serie.Location = New System.Drawing.Point(97, 17)
        Me.txtnro_serie.MaxLength = 100
        Me.txtnro_serie.Name = "txtnro_serie"
        Me.txtnro_serie.ReadOnly = True
        Me.txtnro_serie.Size = New System.Drawing.Size(142, 21)
        Me.txtnro_serie.TabIndex = 0
        '
        'GroupBox3
        '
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
        Me.GroupBox3.Location = New System.Drawing.Point(61, 128)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(342, 166)
        Me.GroupBox3.TabIndex = 160
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modelo"
        '
        'txtgarantia_herramienta_modelo
        '
        Me.txtgarantia_herramienta_modelo.Location = New System.Drawing.Point(97, 67)
        Me.txtgarantia_herramienta_modelo.MaxLength = 100
        Me.txtgarantia_herramienta_modelo.Name = "txtgarantia_herramienta_modelo"
        Me.txtgarantia_herramienta_modelo.ReadOnly = True
        Me.txtgarantia_herramienta_modelo.Size = New System.Drawing.Size(53, 21)
        Me.txtgarantia_herramienta_modelo.TabIndex = 2
        Me.txtgarantia_herramienta_modelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdes_tipo
        '
        Me.txtdes_tipo.Location = New System.Drawing.Point(97, 111)
        Me.txtdes_tipo.MaxLength = 300
        Me.txtdes_tipo.Name = "txtdes_tipo"
        Me.txtdes_tipo.ReadOnly = True
        Me.txtdes_tipo.Size = New System.Drawing.Size(224, 21)
        Me.txtdes_tipo.TabIndex = 4
        '
        'txtdes_uso
        '
        Me.txtdes_uso.Location = New System.Drawing.Point(97, 133)
        Me.txtdes_uso.MaxLength = 300
        Me.txtdes_uso.Name = "txtdes_uso"
        Me.txtdes_uso.ReadOnly = True
        Me.txtdes_uso.Size = New System.Drawing.Size(224, 21)
        Me.txtdes_uso.TabIndex = 5
        '
        'txtdes_marca
        '
        Me.txtdes_marca.Location = New System.Drawing.Point(97, 89)
        Me.txtdes_marca.MaxLength = 300
        Me.txtdes_marca.Name = "txtdes_marca"
        Me.txtdes_marca.ReadOnly = True
        Me.txtdes_marca.Size = New System.Drawing.Size(224, 21)
        Me.txtdes_marca.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "Código:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Tipo:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "Modelo:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 150
        Me.Label15.Text = "Garantía:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "Marca:"
        '
        'txtdes_herramienta_modelo
        '
        Me.txtdes_herramienta_modelo.Location = New System.Drawing.Point(97, 45)
        Me.txtdes_herramienta_modelo.MaxLength = 200
        Me.txtdes_herramienta_modelo.Name = "txtdes_herramienta_modelo"
        Me.txtdes_herramienta_modelo.ReadOnly = True
        Me.txtdes_herramienta_modelo.Size = New System.Drawing.Size(224, 21)
        Me.txtdes_herramienta_modelo.TabIndex = 1
        '
        'txtcod_herramienta_modelo
        '
        Me.txtcod_herramienta_modelo.Location = New System.Drawing.Point(97, 23)
        Me.txtcod_herramienta_modelo.MaxLength = 100
        Me.txtcod_herramienta_modelo.Name = "txtcod_herramienta_modelo"
        Me.txtcod_herramienta_modelo.ReadOnly = True
        Me.txtcod_herramienta_modelo.Size = New System.Drawing.Size(124, 21)
        Me.txtcod_herramienta_modelo.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(162, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "(Meses)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(17, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 13)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Uso:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Grilla)
        Me.TabPage2.Controls.Add(Me.lblOrdenes)
        Me.TabPage2.Controls.Add(Me.PictureBox8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(462, 307)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ordenes"
        Me.TabPage2.UseVisualStyleBackColor = True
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
        Me.Grilla.Location = New System.Drawing.Point(3, 105)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(456, 197)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 166
        '
        'lblOrdenes
        '
        Me.lblOrdenes.AutoSize = True
        Me.lblOrdenes.Location = New System.Drawing.Point(6, 72)
        Me.lblOrdenes.Name = "lblOrdenes"
        Me.lblOrdenes.Size = New System.Drawing.Size(61, 13)
        Me.lblOrdenes.TabIndex = 168
        Me.lblOrdenes.Text = "Ordenes: 1"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = Global.GestionQuick.My.Resources.Resources.tools
        Me.PictureBox8.Location = New System.Drawing.Point(6, 4)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox8.TabIndex = 167
        Me.PictureBox8.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.GestionQuick.My.Resources.Resources.powerdrill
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
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrillaEstados.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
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
        Me.PictureBox6.Image = Global.GestionQuick.My.Resources.Resources.doctor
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
        Me.txtdiag_tecnico_orden.ReadOnly = True
        Me.txtdiag_tecnico_orden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdiag_tecnico_orden.Size = New System.Drawing.Size(391, 75)
        Me.txtdiag_tecnico_orden.TabIndex = 124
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
        Me.TabPresupuesto.Controls.Add(Me.Label56)
        Me.TabPresupuesto.Controls.Add(Me.txtfec_presupuestado_orden)
        Me.TabPresupuesto.Controls.Add(Me.txtdes_tecnico_presupuesto)
        Me.TabPresupuesto.Controls.Add(Me.Label54)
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
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(307, 269)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(103, 13)
        Me.Label56.TabIndex = 161
        Me.Label56.Text = "Fecha Presupuesto:"
        '
        'txtfec_presupuestado_orden
        '
        Me.txtfec_presupuestado_orden.Location = New System.Drawing.Point(416, 265)
        Me.txtfec_presupuestado_orden.MaxLength = 200
        Me.txtfec_presupuestado_orden.Name = "txtfec_presupuestado_orden"
        Me.txtfec_presupuestado_orden.ReadOnly = True
        Me.txtfec_presupuestado_orden.Size = New System.Drawing.Size(113, 21)
        Me.txtfec_presupuestado_orden.TabIndex = 160
        '
        'txtdes_tecnico_presupuesto
        '
        Me.txtdes_tecnico_presupuesto.Location = New System.Drawing.Point(163, 265)
        Me.txtdes_tecnico_presupuesto.MaxLength = 200
        Me.txtdes_tecnico_presupuesto.Name = "txtdes_tecnico_presupuesto"
        Me.txtdes_tecnico_presupuesto.ReadOnly = True
        Me.txtdes_tecnico_presupuesto.Size = New System.Drawing.Size(138, 21)
        Me.txtdes_tecnico_presupuesto.TabIndex = 158
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(77, 269)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 13)
        Me.Label54.TabIndex = 157
        Me.Label54.Text = "Técnico:"
        '
        'txtobs_importe_presupuesto
        '
        Me.txtobs_importe_presupuesto.Location = New System.Drawing.Point(163, 287)
        Me.txtobs_importe_presupuesto.MaxLength = 2000
        Me.txtobs_importe_presupuesto.Multiline = True
        Me.txtobs_importe_presupuesto.Name = "txtobs_importe_presupuesto"
        Me.txtobs_importe_presupuesto.ReadOnly = True
        Me.txtobs_importe_presupuesto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_importe_presupuesto.Size = New System.Drawing.Size(366, 41)
        Me.txtobs_importe_presupuesto.TabIndex = 155
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = Global.GestionQuick.My.Resources.Resources.calculator
        Me.PictureBox7.Location = New System.Drawing.Point(13, 11)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox7.TabIndex = 154
        Me.PictureBox7.TabStop = False
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(77, 288)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(87, 32)
        Me.Label36.TabIndex = 156
        Me.Label36.Text = "Observaciones presupuesto:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtporc_desc_orden_presupuesto)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.txtImporteTotalPresupuesto)
        Me.GroupBox6.Controls.Add(Me.grillaPresupuesto)
        Me.GroupBox6.Location = New System.Drawing.Point(80, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(449, 235)
        Me.GroupBox6.TabIndex = 153
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Repuestos y tareas incluidas en el presupuesto"
        '
        'txtporc_desc_orden_presupuesto
        '
        Me.txtporc_desc_orden_presupuesto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtporc_desc_orden_presupuesto.Location = New System.Drawing.Point(170, 207)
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
        Me.Label38.Location = New System.Drawing.Point(231, 211)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(76, 13)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Importe Total:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(80, 211)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(91, 13)
        Me.Label41.TabIndex = 149
        Me.Label41.Text = "D/R General (%):"
        '
        'txtImporteTotalPresupuesto
        '
        Me.txtImporteTotalPresupuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteTotalPresupuesto.Location = New System.Drawing.Point(311, 207)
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
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grillaPresupuesto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grillaPresupuesto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grillaPresupuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grillaPresupuesto.Location = New System.Drawing.Point(15, 20)
        Me.grillaPresupuesto.MultiSelect = False
        Me.grillaPresupuesto.Name = "grillaPresupuesto"
        Me.grillaPresupuesto.ReadOnly = True
        Me.grillaPresupuesto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grillaPresupuesto.Size = New System.Drawing.Size(416, 181)
        Me.grillaPresupuesto.StandardTab = True
        Me.grillaPresupuesto.TabIndex = 136
        '
        'TabReparacion
        '
        Me.TabReparacion.Controls.Add(Me.Label57)
        Me.TabReparacion.Controls.Add(Me.txtfec_reparado_orden)
        Me.TabReparacion.Controls.Add(Me.txtdes_tecnico_reparacion)
        Me.TabReparacion.Controls.Add(Me.Label55)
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
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(307, 269)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(90, 13)
        Me.Label57.TabIndex = 163
        Me.Label57.Text = "Fecha Reparado:"
        '
        'txtfec_reparado_orden
        '
        Me.txtfec_reparado_orden.Location = New System.Drawing.Point(403, 265)
        Me.txtfec_reparado_orden.MaxLength = 200
        Me.txtfec_reparado_orden.Name = "txtfec_reparado_orden"
        Me.txtfec_reparado_orden.ReadOnly = True
        Me.txtfec_reparado_orden.Size = New System.Drawing.Size(126, 21)
        Me.txtfec_reparado_orden.TabIndex = 162
        '
        'txtdes_tecnico_reparacion
        '
        Me.txtdes_tecnico_reparacion.Location = New System.Drawing.Point(163, 265)
        Me.txtdes_tecnico_reparacion.MaxLength = 200
        Me.txtdes_tecnico_reparacion.Name = "txtdes_tecnico_reparacion"
        Me.txtdes_tecnico_reparacion.ReadOnly = True
        Me.txtdes_tecnico_reparacion.Size = New System.Drawing.Size(138, 21)
        Me.txtdes_tecnico_reparacion.TabIndex = 161
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(77, 269)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(47, 13)
        Me.Label55.TabIndex = 160
        Me.Label55.Text = "Técnico:"
        '
        'txtobs_importe
        '
        Me.txtobs_importe.Location = New System.Drawing.Point(163, 287)
        Me.txtobs_importe.MaxLength = 2000
        Me.txtobs_importe.Multiline = True
        Me.txtobs_importe.Name = "txtobs_importe"
        Me.txtobs_importe.ReadOnly = True
        Me.txtobs_importe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_importe.Size = New System.Drawing.Size(366, 41)
        Me.txtobs_importe.TabIndex = 158
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(77, 288)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 38)
        Me.Label37.TabIndex = 159
        Me.Label37.Text = "Observaciones Reparación:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtporc_desc_orden)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.txtImporteTotal)
        Me.GroupBox5.Controls.Add(Me.grillaReparacion)
        Me.GroupBox5.Location = New System.Drawing.Point(80, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(449, 235)
        Me.GroupBox5.TabIndex = 157
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Repuestos y tareas incluidas en el presupuesto"
        '
        'txtporc_desc_orden
        '
        Me.txtporc_desc_orden.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtporc_desc_orden.Location = New System.Drawing.Point(170, 206)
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
        Me.Label39.Location = New System.Drawing.Point(231, 210)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 149
        Me.Label39.Text = "Importe Total:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(80, 210)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 13)
        Me.Label42.TabIndex = 149
        Me.Label42.Text = "D/R General (%):"
        '
        'txtImporteTotal
        '
        Me.txtImporteTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteTotal.Location = New System.Drawing.Point(311, 206)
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
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grillaReparacion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grillaReparacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grillaReparacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grillaReparacion.Location = New System.Drawing.Point(15, 20)
        Me.grillaReparacion.MultiSelect = False
        Me.grillaReparacion.Name = "grillaReparacion"
        Me.grillaReparacion.ReadOnly = True
        Me.grillaReparacion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grillaReparacion.Size = New System.Drawing.Size(416, 180)
        Me.grillaReparacion.StandardTab = True
        Me.grillaReparacion.TabIndex = 136
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = Global.GestionQuick.My.Resources.Resources.tools
        Me.PictureBox5.Location = New System.Drawing.Point(13, 11)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox5.TabIndex = 156
        Me.PictureBox5.TabStop = False
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Location = New System.Drawing.Point(588, 10)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(67, 27)
        Me.btnCerrar.TabIndex = 143
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(75, 138)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 13)
        Me.Label44.TabIndex = 145
        Me.Label44.Text = "Prioridad:"
        '
        'txtPrioridad
        '
        Me.txtPrioridad.Location = New System.Drawing.Point(158, 135)
        Me.txtPrioridad.Name = "txtPrioridad"
        Me.txtPrioridad.ReadOnly = True
        Me.txtPrioridad.Size = New System.Drawing.Size(129, 21)
        Me.txtPrioridad.TabIndex = 144
        Me.txtPrioridad.TabStop = False
        '
        'frmInfoOrden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(574, 388)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoOrden"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle de la Orden "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabGenerales.ResumeLayout(False)
        Me.TabGenerales.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCliente.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabHerramienta.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtobs_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtdiag_cliente_orden As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtdes_orden_estado As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListaAccesorios As System.Windows.Forms.ListView
    Friend WithEvents colArea As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAccesoriosSeleccionados As System.Windows.Forms.Label
    Friend WithEvents txtfec_ingreso_orden As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_orden_tipo_de_servicio_inicial As System.Windows.Forms.TextBox
    Friend WithEvents txtfec_prometido_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIDOrden As System.Windows.Forms.TextBox
    Friend WithEvents txtIDHerramienta As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtfec_egreso_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabGenerales As System.Windows.Forms.TabPage
    Friend WithEvents TabCliente As System.Windows.Forms.TabPage
    Friend WithEvents txtdes_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtib_cliente As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtcuit_cliente As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtmail_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtcel_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txttel_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtcp_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtdir_cliente As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtprov_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtloc_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtbarrio_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtfec_ing_cliente As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_iva_cliente As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TabHerramienta As System.Windows.Forms.TabPage
    Friend WithEvents TabEstados As System.Windows.Forms.TabPage
    Friend WithEvents TabPresupuesto As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdes_orden_tipo_de_servicio As System.Windows.Forms.TextBox
    Friend WithEvents TabDiagnostico As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtfec_compra As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_casa_de_venta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtnro_factura As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtnro_serie As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtgarantia_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_tipo As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_uso As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_marca As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtdes_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents txtcod_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GrillaEstados As System.Windows.Forms.DataGridView
    Friend WithEvents txtdiag_tecnico_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabReparacion As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents txtobs_importe_presupuesto As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtporc_desc_orden_presupuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtImporteTotalPresupuesto As System.Windows.Forms.TextBox
    Friend WithEvents grillaPresupuesto As System.Windows.Forms.DataGridView
    Friend WithEvents txtobs_importe As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtporc_desc_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtImporteTotal As System.Windows.Forms.TextBox
    Friend WithEvents grillaReparacion As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtdes_tecnico_presupuesto As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_tecnico_reparacion As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents lblOrdenes As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents txtfec_presupuestado_orden As System.Windows.Forms.TextBox
    Friend WithEvents txtfec_reparado_orden As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtfec_fab As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtPrioridad As System.Windows.Forms.TextBox

End Class
