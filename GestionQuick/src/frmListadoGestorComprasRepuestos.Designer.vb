<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadoGestorComprasRepuestos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadoGestorComprasRepuestos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.btnInfo = New System.Windows.Forms.ToolStripButton
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnFechas = New System.Windows.Forms.ToolStripButton
        Me.contenedorFechaHasta = New System.Windows.Forms.ToolStripButton
        Me.contenedorFechaDesde = New System.Windows.Forms.ToolStripButton
        Me.BtnRepuesto = New System.Windows.Forms.ToolStripButton
        Me.txtRepuesto = New System.Windows.Forms.ToolStripTextBox
        Me.btnMarcas = New System.Windows.Forms.ToolStripButton
        Me.cboMarcas = New System.Windows.Forms.ToolStripComboBox
        Me.chkPedido = New System.Windows.Forms.ToolStripButton
        Me.chkConMovimientos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnVistaPrevia = New System.Windows.Forms.ToolStripButton
        Me.btnSalir = New System.Windows.Forms.ToolStripButton
        Me.dtFechaHasta = New System.Windows.Forms.DateTimePicker
        Me.dtFechaDesde = New System.Windows.Forms.DateTimePicker
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuVistaPrevia = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.BarraHerramientas.SuspendLayout()
        Me.BarraDeEstado.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraHerramientas
        '
        Me.BarraHerramientas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInfo, Me.btnBuscar, Me.ToolStripSeparator2, Me.btnFechas, Me.contenedorFechaHasta, Me.contenedorFechaDesde, Me.BtnRepuesto, Me.txtRepuesto, Me.btnMarcas, Me.cboMarcas, Me.chkPedido, Me.chkConMovimientos, Me.ToolStripSeparator3, Me.btnVistaPrevia, Me.btnSalir})
        Me.BarraHerramientas.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(861, 39)
        Me.BarraHerramientas.TabIndex = 132
        '
        'btnInfo
        '
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources.Resources.information
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(36, 36)
        Me.btnInfo.Text = "Info Stock"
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
        Me.btnFechas.Size = New System.Drawing.Size(45, 36)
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
        'BtnRepuesto
        '
        Me.BtnRepuesto.Checked = True
        Me.BtnRepuesto.CheckOnClick = True
        Me.BtnRepuesto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BtnRepuesto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnRepuesto.Image = CType(resources.GetObject("BtnRepuesto.Image"), System.Drawing.Image)
        Me.BtnRepuesto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnRepuesto.Name = "BtnRepuesto"
        Me.BtnRepuesto.Size = New System.Drawing.Size(57, 36)
        Me.BtnRepuesto.Text = "Repuesto"
        '
        'txtRepuesto
        '
        Me.txtRepuesto.AcceptsReturn = True
        Me.txtRepuesto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtRepuesto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRepuesto.MaxLength = 100
        Me.txtRepuesto.Name = "txtRepuesto"
        Me.txtRepuesto.Size = New System.Drawing.Size(100, 39)
        Me.txtRepuesto.Visible = False
        '
        'btnMarcas
        '
        Me.btnMarcas.Checked = True
        Me.btnMarcas.CheckOnClick = True
        Me.btnMarcas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnMarcas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnMarcas.Image = CType(resources.GetObject("btnMarcas.Image"), System.Drawing.Image)
        Me.btnMarcas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMarcas.Name = "btnMarcas"
        Me.btnMarcas.Size = New System.Drawing.Size(40, 36)
        Me.btnMarcas.Text = "Marca"
        '
        'cboMarcas
        '
        Me.cboMarcas.AutoCompleteCustomSource.AddRange(New String() {"Todos", "En Chequera", "En Orden de Pago", "Depositado", "Rechazado"})
        Me.cboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMarcas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboMarcas.Name = "cboMarcas"
        Me.cboMarcas.Size = New System.Drawing.Size(121, 39)
        Me.cboMarcas.Visible = False
        '
        'chkPedido
        '
        Me.chkPedido.Checked = True
        Me.chkPedido.CheckOnClick = True
        Me.chkPedido.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPedido.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.chkPedido.Image = CType(resources.GetObject("chkPedido.Image"), System.Drawing.Image)
        Me.chkPedido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.chkPedido.Name = "chkPedido"
        Me.chkPedido.Size = New System.Drawing.Size(43, 36)
        Me.chkPedido.Text = "Pedido"
        '
        'chkConMovimientos
        '
        Me.chkConMovimientos.Checked = True
        Me.chkConMovimientos.CheckOnClick = True
        Me.chkConMovimientos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConMovimientos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.chkConMovimientos.Image = CType(resources.GetObject("chkConMovimientos.Image"), System.Drawing.Image)
        Me.chkConMovimientos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.chkConMovimientos.Name = "chkConMovimientos"
        Me.chkConMovimientos.Size = New System.Drawing.Size(92, 36)
        Me.chkConMovimientos.Text = "Con Movimientos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnVistaPrevia
        '
        Me.btnVistaPrevia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVistaPrevia.Image = My.Resources.Resources.print_preview48x48_24_bit
        Me.btnVistaPrevia.Name = "btnVistaPrevia"
        Me.btnVistaPrevia.Size = New System.Drawing.Size(36, 36)
        Me.btnVistaPrevia.Text = "Vista Previa"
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
        'dtFechaHasta
        '
        Me.dtFechaHasta.CustomFormat = ""
        Me.dtFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaHasta.Location = New System.Drawing.Point(224, 8)
        Me.dtFechaHasta.Name = "dtFechaHasta"
        Me.dtFechaHasta.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaHasta.TabIndex = 143
        '
        'dtFechaDesde
        '
        Me.dtFechaDesde.CustomFormat = ""
        Me.dtFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaDesde.Location = New System.Drawing.Point(136, 8)
        Me.dtFechaDesde.Name = "dtFechaDesde"
        Me.dtFechaDesde.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaDesde.TabIndex = 142
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 416)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(861, 22)
        Me.BarraDeEstado.TabIndex = 145
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(747, 17)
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
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuInfo, Me.MenuBuscar, Me.ToolStripSeparator1, Me.MenuVistaPrevia, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(154, 98)
        '
        'MenuInfo
        '
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuInfo.Size = New System.Drawing.Size(153, 22)
        Me.MenuInfo.Text = "Info Stock"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(153, 22)
        Me.MenuBuscar.Text = "Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'MenuVistaPrevia
        '
        Me.MenuVistaPrevia.Name = "MenuVistaPrevia"
        Me.MenuVistaPrevia.Size = New System.Drawing.Size(153, 22)
        Me.MenuVistaPrevia.Text = "Vista Previa"
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(153, 22)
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
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(861, 372)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 146
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(317, 181)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(86, 52)
        Me.btnAceptar.TabIndex = 147
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmListadoGestorComprasRepuestos
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 438)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.dtFechaHasta)
        Me.Controls.Add(Me.dtFechaDesde)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmListadoGestorComprasRepuestos"
        Me.Text = "Listado de Repuestos - Gestor de Compras"
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.MenuContextual.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFechas As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaHasta As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaDesde As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnRepuesto As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtRepuesto As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnMarcas As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboMarcas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnVistaPrevia As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuVistaPrevia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents chkConMovimientos As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkPedido As System.Windows.Forms.ToolStripButton

End Class
