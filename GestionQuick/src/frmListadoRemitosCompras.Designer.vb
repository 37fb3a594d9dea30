<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadoRemitosCompras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadoRemitosCompras))
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuAgregar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.btnAgregar = New System.Windows.Forms.ToolStripButton
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton
        Me.btnInfo = New System.Windows.Forms.ToolStripButton
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton
        Me.btnFechas = New System.Windows.Forms.ToolStripButton
        Me.contenedorFechaDesde = New System.Windows.Forms.ToolStripButton
        Me.contenedorFechaHasta = New System.Windows.Forms.ToolStripButton
        Me.btnNumero = New System.Windows.Forms.ToolStripButton
        Me.txtNroRemito = New System.Windows.Forms.ToolStripTextBox
        Me.BtnProveedor = New System.Windows.Forms.ToolStripButton
        Me.txtDesProveedor = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSalir = New System.Windows.Forms.ToolStripButton
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.dtFechaHasta = New System.Windows.Forms.DateTimePicker
        Me.dtFechaDesde = New System.Windows.Forms.DateTimePicker
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.MenuContextual.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        Me.BarraDeEstado.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAgregar, Me.MenuEliminar, Me.MenuInfo, Me.MenuBuscar, Me.ToolStripSeparator1, Me.MenuSalir})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(144, 120)
        '
        'MenuAgregar
        '
        Me.MenuAgregar.Name = "MenuAgregar"
        Me.MenuAgregar.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuAgregar.Size = New System.Drawing.Size(143, 22)
        Me.MenuAgregar.Text = "Agregar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuEliminar.Size = New System.Drawing.Size(143, 22)
        Me.MenuEliminar.Text = "Eliminar"
        '
        'MenuInfo
        '
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.MenuInfo.Size = New System.Drawing.Size(143, 22)
        Me.MenuInfo.Text = "Info"
        '
        'MenuBuscar
        '
        Me.MenuBuscar.Name = "MenuBuscar"
        Me.MenuBuscar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuBuscar.Size = New System.Drawing.Size(143, 22)
        Me.MenuBuscar.Text = "Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(140, 6)
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(143, 22)
        Me.MenuSalir.Text = "Salir"
        '
        'BarraHerramientas
        '
        Me.BarraHerramientas.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAgregar, Me.btnEliminar, Me.btnInfo, Me.btnBuscar, Me.btnFechas, Me.contenedorFechaDesde, Me.contenedorFechaHasta, Me.btnNumero, Me.txtNroRemito, Me.BtnProveedor, Me.txtDesProveedor, Me.ToolStripSeparator5, Me.btnSalir})
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(761, 39)
        Me.BarraHerramientas.TabIndex = 143
        '
        'btnAgregar
        '
        Me.btnAgregar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAgregar.Image = Global.GestionQuick.My.Resources.Resources.add
        Me.btnAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(36, 36)
        Me.btnAgregar.Text = "Agregar"
        '
        'btnEliminar
        '
        Me.btnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEliminar.Image = Global.GestionQuick.My.Resources.Resources.delete2
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(36, 36)
        Me.btnEliminar.Text = " Eliminar"
        '
        'btnInfo
        '
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = Global.GestionQuick.My.Resources.Resources.information
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(36, 36)
        Me.btnInfo.Text = "Info"
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = Global.GestionQuick.My.Resources.Resources.view
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(36, 36)
        Me.btnBuscar.Text = "Buscar"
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
        'contenedorFechaDesde
        '
        Me.contenedorFechaDesde.AutoSize = False
        Me.contenedorFechaDesde.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.contenedorFechaDesde.Enabled = False
        Me.contenedorFechaDesde.Image = CType(resources.GetObject("contenedorFechaDesde.Image"), System.Drawing.Image)
        Me.contenedorFechaDesde.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.contenedorFechaDesde.Name = "contenedorFechaDesde"
        Me.contenedorFechaDesde.Size = New System.Drawing.Size(90, 36)
        Me.contenedorFechaDesde.Visible = False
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
        Me.contenedorFechaHasta.Visible = False
        '
        'btnNumero
        '
        Me.btnNumero.Checked = True
        Me.btnNumero.CheckOnClick = True
        Me.btnNumero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnNumero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNumero.Image = CType(resources.GetObject("btnNumero.Image"), System.Drawing.Image)
        Me.btnNumero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNumero.Name = "btnNumero"
        Me.btnNumero.Size = New System.Drawing.Size(48, 36)
        Me.btnNumero.Text = "Número"
        '
        'txtNroRemito
        '
        Me.txtNroRemito.AcceptsReturn = True
        Me.txtNroRemito.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtNroRemito.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNroRemito.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNroRemito.MaxLength = 100
        Me.txtNroRemito.Name = "txtNroRemito"
        Me.txtNroRemito.Size = New System.Drawing.Size(50, 39)
        Me.txtNroRemito.Visible = False
        '
        'BtnProveedor
        '
        Me.BtnProveedor.Checked = True
        Me.BtnProveedor.CheckOnClick = True
        Me.BtnProveedor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BtnProveedor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnProveedor.Image = CType(resources.GetObject("BtnProveedor.Image"), System.Drawing.Image)
        Me.BtnProveedor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnProveedor.Name = "BtnProveedor"
        Me.BtnProveedor.Size = New System.Drawing.Size(61, 36)
        Me.BtnProveedor.Text = "Proveedor"
        '
        'txtDesProveedor
        '
        Me.txtDesProveedor.AcceptsReturn = True
        Me.txtDesProveedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDesProveedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesProveedor.MaxLength = 100
        Me.txtDesProveedor.Name = "txtDesProveedor"
        Me.txtDesProveedor.Size = New System.Drawing.Size(100, 39)
        Me.txtDesProveedor.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = Global.GestionQuick.My.Resources.Resources._exit
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(36, 36)
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 443)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(761, 22)
        Me.BarraDeEstado.TabIndex = 144
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(647, 17)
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
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grilla.Location = New System.Drawing.Point(0, 41)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(760, 398)
        Me.Grilla.TabIndex = 145
        '
        'dtFechaHasta
        '
        Me.dtFechaHasta.CustomFormat = ""
        Me.dtFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaHasta.Location = New System.Drawing.Point(290, 8)
        Me.dtFechaHasta.Name = "dtFechaHasta"
        Me.dtFechaHasta.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaHasta.TabIndex = 148
        Me.dtFechaHasta.Visible = False
        '
        'dtFechaDesde
        '
        Me.dtFechaDesde.CustomFormat = ""
        Me.dtFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaDesde.Location = New System.Drawing.Point(202, 8)
        Me.dtFechaDesde.Name = "dtFechaDesde"
        Me.dtFechaDesde.Size = New System.Drawing.Size(84, 21)
        Me.dtFechaDesde.TabIndex = 147
        Me.dtFechaDesde.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(284, 150)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(149, 88)
        Me.btnAceptar.TabIndex = 149
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmListadoRemitosCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(761, 465)
        Me.Controls.Add(Me.dtFechaHasta)
        Me.Controls.Add(Me.dtFechaDesde)
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(769, 499)
        Me.Name = "frmListadoRemitosCompras"
        Me.Text = "Listado de Remitos de Compras"
        Me.MenuContextual.ResumeLayout(False)
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuAgregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechas As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaDesde As System.Windows.Forms.ToolStripButton
    Friend WithEvents contenedorFechaHasta As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNumero As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtNroRemito As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BtnProveedor As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDesProveedor As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents dtFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
