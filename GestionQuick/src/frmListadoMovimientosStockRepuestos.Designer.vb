<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadoMovimientosStockRepuestos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadoMovimientosStockRepuestos))
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar()
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.btnActualizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cboRepuestos = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.btnAjusteStock = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.dtpfecha_desde = New System.Windows.Forms.DateTimePicker()
        Me.Lista = New System.Windows.Forms.ListView()
        Me.Colsort = New System.Windows.Forms.ColumnHeader()
        Me.ID = New System.Windows.Forms.ColumnHeader()
        Me.Tipo = New System.Windows.Forms.ColumnHeader()
        Me.ColDetalle = New System.Windows.Forms.ColumnHeader()
        Me.ColFecha = New System.Windows.Forms.ColumnHeader()
        Me.ColCAntidad = New System.Windows.Forms.ColumnHeader()
        Me.ColStock = New System.Windows.Forms.ColumnHeader()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemAjusteStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraDeEstado.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        Me.MenuContextual.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 461)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(715, 22)
        Me.BarraDeEstado.TabIndex = 16
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(601, 17)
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
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnActualizar, Me.ToolStripSeparator2, Me.cboRepuestos, Me.ToolStripLabel1, Me.ToolStripButton2, Me.btnAjusteStock, Me.ToolStripSeparator1, Me.btnImprimir, Me.btnSalir})
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(715, 39)
        Me.BarraHerramientas.TabIndex = 0
        '
        'btnActualizar
        '
        Me.btnActualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnActualizar.Image = My.Resources.Resources.view
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(36, 36)
        Me.btnActualizar.Text = "Actualizar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'cboRepuestos
        '
        Me.cboRepuestos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRepuestos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRepuestos.DropDownWidth = 400
        Me.cboRepuestos.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cboRepuestos.Name = "cboRepuestos"
        Me.cboRepuestos.Size = New System.Drawing.Size(300, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(47, 36)
        Me.ToolStripLabel1.Text = "  Desde:"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(91, 36)
        '
        'btnAjusteStock
        '
        Me.btnAjusteStock.Image = My.Resources.Resources.kate
        Me.btnAjusteStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAjusteStock.Name = "btnAjusteStock"
        Me.btnAjusteStock.Size = New System.Drawing.Size(103, 36)
        Me.btnAjusteStock.Text = "Ajuste Stock"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnImprimir
        '
        Me.btnImprimir.Image = My.Resources.Resources.print_preview48x48_24_bit
        Me.btnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(36, 36)
        '
        'btnSalir
        '
        Me.btnSalir.Image = My.Resources.Resources._exit
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(36, 36)
        '
        'dtpfecha_desde
        '
        Me.dtpfecha_desde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfecha_desde.Location = New System.Drawing.Point(404, 8)
        Me.dtpfecha_desde.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.dtpfecha_desde.Name = "dtpfecha_desde"
        Me.dtpfecha_desde.Size = New System.Drawing.Size(84, 21)
        Me.dtpfecha_desde.TabIndex = 1
        '
        'Lista
        '
        Me.Lista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Colsort, Me.ID, Me.Tipo, Me.ColDetalle, Me.ColFecha, Me.ColCAntidad, Me.ColStock})
        Me.Lista.FullRowSelect = True
        Me.Lista.GridLines = True
        Me.Lista.Location = New System.Drawing.Point(0, 42)
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(715, 416)
        Me.Lista.TabIndex = 2
        Me.Lista.UseCompatibleStateImageBehavior = False
        Me.Lista.View = System.Windows.Forms.View.Details
        '
        'Colsort
        '
        Me.Colsort.Text = ""
        Me.Colsort.Width = 0
        '
        'ID
        '
        Me.ID.Text = "ID"
        Me.ID.Width = 0
        '
        'Tipo
        '
        Me.Tipo.Text = "Tipo"
        Me.Tipo.Width = 0
        '
        'ColDetalle
        '
        Me.ColDetalle.Text = "Detalle Movimiento"
        Me.ColDetalle.Width = 297
        '
        'ColFecha
        '
        Me.ColFecha.Text = "Fecha"
        Me.ColFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColFecha.Width = 89
        '
        'ColCAntidad
        '
        Me.ColCAntidad.Text = "Cantidad"
        Me.ColCAntidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColCAntidad.Width = 82
        '
        'ColStock
        '
        Me.ColStock.Text = "Stock"
        Me.ColStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColStock.Width = 80
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(234, 181)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(114, 47)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemAjusteStock, Me.MenuBuscar, Me.ToolStripSeparator3, Me.MenuImprimir, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(165, 120)
        '
        'MenuItemAjusteStock
        '
        Me.MenuItemAjusteStock.Name = "MenuItemAjusteStock"
        Me.MenuItemAjusteStock.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuItemAjusteStock.Size = New System.Drawing.Size(164, 22)
        Me.MenuItemAjusteStock.Text = "Ajuste Stock"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(164, 22)
        Me.MenuBuscar.Text = "Actualizar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'MenuImprimir
        '
        Me.MenuImprimir.Name = "MenuImprimir"
        Me.MenuImprimir.Size = New System.Drawing.Size(164, 22)
        Me.MenuImprimir.Text = "Imprimir"
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(164, 22)
        Me.MenuSalir.Text = "Salir"
        '
        'frmListadoMovimientosStockRepuestos
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 483)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Lista)
        Me.Controls.Add(Me.dtpfecha_desde)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(689, 517)
        Me.Name = "frmListadoMovimientosStockRepuestos"
        Me.Text = "Listado de Movimientos de Stock de Repuestos"
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.MenuContextual.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboRepuestos As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAjusteStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtpfecha_desde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lista As System.Windows.Forms.ListView
    Friend WithEvents Colsort As System.Windows.Forms.ColumnHeader
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDetalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColFecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColCAntidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColStock As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemAjusteStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImprimir As System.Windows.Forms.ToolStripMenuItem
End Class
