<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticaListado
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticaListado))
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemVistaPrevia = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextual.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BarraDeEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemVistaPrevia, Me.ToolStripSeparator1, Me.MenuItemCerrar})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(153, 76)
        '
        'MenuItemCerrar
        '
        Me.MenuItemCerrar.Name = "MenuItemCerrar"
        Me.MenuItemCerrar.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemCerrar.Text = "Cerrar"
        '
        'Grilla
        '
        Me.Grilla.AllowUserToAddRows = False
        Me.Grilla.AllowUserToDeleteRows = False
        Me.Grilla.AllowUserToOrderColumns = True
        Me.Grilla.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grilla.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.Grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grilla.Location = New System.Drawing.Point(1, 1)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(408, 272)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 133
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfo})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 276)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(409, 22)
        Me.BarraDeEstado.TabIndex = 150
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(397, 17)
        Me.lblInfo.Spring = True
        Me.lblInfo.Text = "Listo"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'MenuItemVistaPrevia
        '
        Me.MenuItemVistaPrevia.Name = "MenuItemVistaPrevia"
        Me.MenuItemVistaPrevia.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemVistaPrevia.Text = "Vista Previa"
        '
        'frmEstadisticaListado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 298)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.Grilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(351, 332)
        Me.Name = "frmEstadisticaListado"
        Me.Text = "frmEstadisticaListado"
        Me.MenuContextual.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuItemVistaPrevia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
