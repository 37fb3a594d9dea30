<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMHerramientasModelosMarcas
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmABMHerramientasModelosMarcas))
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuAgregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar()
        Me.BarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.btnAgregar = New System.Windows.Forms.ToolStripButton()
        Me.btnEditar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.Grilla = New System.Windows.Forms.DataGridView()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.MenuContextual.SuspendLayout()
        Me.BarraDeEstado.SuspendLayout()
        Me.BarraHerramientas.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAgregar, Me.MenuEditar, Me.MenuEliminar, Me.MenuBuscar, Me.ToolStripSeparator1, Me.MenuSalir})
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
        'MenuEditar
        '
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuEditar.Size = New System.Drawing.Size(143, 22)
        Me.MenuEditar.Text = "Editar"
        '
        'MenuEliminar
        '
        Me.MenuEliminar.Name = "MenuEliminar"
        Me.MenuEliminar.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuEliminar.Size = New System.Drawing.Size(143, 22)
        Me.MenuEliminar.Text = "Eliminar"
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
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo, Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 350)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(436, 22)
        Me.BarraDeEstado.TabIndex = 138
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(322, 17)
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
        Me.BarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAgregar, Me.btnEditar, Me.btnEliminar, Me.btnBuscar, Me.btnSalir})
        Me.BarraHerramientas.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.BarraHerramientas.Name = "BarraHerramientas"
        Me.BarraHerramientas.Size = New System.Drawing.Size(436, 39)
        Me.BarraHerramientas.TabIndex = 137
        '
        'btnAgregar
        '
        Me.btnAgregar.Image = My.Resources.Resources.add
        Me.btnAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(82, 36)
        Me.btnAgregar.Text = "Agregar"
        '
        'btnEditar
        '
        Me.btnEditar.Image = My.Resources.Resources.edit
        Me.btnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(71, 36)
        Me.btnEditar.Text = "Editar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Image = My.Resources.Resources.delete2
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(82, 36)
        Me.btnEliminar.Text = " Eliminar"
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = My.Resources.Resources.view
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(75, 36)
        Me.btnBuscar.Text = "Buscar"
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
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.Grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.Location = New System.Drawing.Point(0, 41)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(436, 306)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 139
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Location = New System.Drawing.Point(172, 168)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(93, 36)
        Me.btnCerrar.TabIndex = 140
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'frmABMHerramientasModelosMarcas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(436, 372)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.BarraHerramientas)
        Me.Controls.Add(Me.btnCerrar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(444, 406)
        Me.Name = "frmABMHerramientasModelosMarcas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listado de Marcas de Herramientas"
        Me.MenuContextual.ResumeLayout(False)
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.BarraHerramientas.ResumeLayout(False)
        Me.BarraHerramientas.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuAgregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
