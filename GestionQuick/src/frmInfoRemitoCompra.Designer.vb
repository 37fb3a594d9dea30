<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoRemitoCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoRemitoCompra))
        Me.PictureAnulado = New System.Windows.Forms.PictureBox
        Me.txtobs_remito_compra = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GrupoDetalle = New System.Windows.Forms.GroupBox
        Me.ListaItems = New System.Windows.Forms.ListView
        Me.colCantidad = New System.Windows.Forms.ColumnHeader
        Me.colDetalle = New System.Windows.Forms.ColumnHeader
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GrupoEncabezado = New System.Windows.Forms.GroupBox
        Me.txtTipoComprobante = New System.Windows.Forms.TextBox
        Me.txtraz_soc_proveedor = New System.Windows.Forms.TextBox
        Me.txtfec_remito_compra = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.PictureAnulado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoDetalle.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureAnulado
        '
        Me.PictureAnulado.Image = My.Resources.Resources.forbidden
        Me.PictureAnulado.Location = New System.Drawing.Point(9, 120)
        Me.PictureAnulado.Name = "PictureAnulado"
        Me.PictureAnulado.Size = New System.Drawing.Size(49, 48)
        Me.PictureAnulado.TabIndex = 217
        Me.PictureAnulado.TabStop = False
        Me.PictureAnulado.Visible = False
        '
        'txtobs_remito_compra
        '
        Me.txtobs_remito_compra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtobs_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobs_remito_compra.Location = New System.Drawing.Point(107, 244)
        Me.txtobs_remito_compra.MaxLength = 20
        Me.txtobs_remito_compra.Multiline = True
        Me.txtobs_remito_compra.Name = "txtobs_remito_compra"
        Me.txtobs_remito_compra.ReadOnly = True
        Me.txtobs_remito_compra.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobs_remito_compra.Size = New System.Drawing.Size(593, 72)
        Me.txtobs_remito_compra.TabIndex = 216
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(69, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 215
        Me.Label4.Text = "Obs:"
        '
        'GrupoDetalle
        '
        Me.GrupoDetalle.Controls.Add(Me.ListaItems)
        Me.GrupoDetalle.Controls.Add(Me.btnCerrar)
        Me.GrupoDetalle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoDetalle.Location = New System.Drawing.Point(70, 78)
        Me.GrupoDetalle.Name = "GrupoDetalle"
        Me.GrupoDetalle.Size = New System.Drawing.Size(630, 160)
        Me.GrupoDetalle.TabIndex = 214
        Me.GrupoDetalle.TabStop = False
        Me.GrupoDetalle.Text = "Detalle"
        '
        'ListaItems
        '
        Me.ListaItems.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListaItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListaItems.AutoArrange = False
        Me.ListaItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListaItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCantidad, Me.colDetalle})
        Me.ListaItems.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.ListaItems.FullRowSelect = True
        Me.ListaItems.GridLines = True
        Me.ListaItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListaItems.Location = New System.Drawing.Point(8, 24)
        Me.ListaItems.MultiSelect = False
        Me.ListaItems.Name = "ListaItems"
        Me.ListaItems.Size = New System.Drawing.Size(608, 128)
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
        Me.colDetalle.Width = 510
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Location = New System.Drawing.Point(231, 82)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(134, 41)
        Me.btnCerrar.TabIndex = 98
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.information
        Me.PictureBox2.Location = New System.Drawing.Point(9, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 213
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.truck_con_sale
        Me.PictureBox1.Location = New System.Drawing.Point(9, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 212
        Me.PictureBox1.TabStop = False
        '
        'GrupoEncabezado
        '
        Me.GrupoEncabezado.Controls.Add(Me.txtTipoComprobante)
        Me.GrupoEncabezado.Controls.Add(Me.txtraz_soc_proveedor)
        Me.GrupoEncabezado.Controls.Add(Me.txtfec_remito_compra)
        Me.GrupoEncabezado.Controls.Add(Me.Label3)
        Me.GrupoEncabezado.Controls.Add(Me.Label1)
        Me.GrupoEncabezado.Controls.Add(Me.Label2)
        Me.GrupoEncabezado.Location = New System.Drawing.Point(70, 6)
        Me.GrupoEncabezado.Name = "GrupoEncabezado"
        Me.GrupoEncabezado.Size = New System.Drawing.Size(630, 69)
        Me.GrupoEncabezado.TabIndex = 211
        Me.GrupoEncabezado.TabStop = False
        Me.GrupoEncabezado.Text = "Encabezado"
        '
        'txtTipoComprobante
        '
        Me.txtTipoComprobante.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTipoComprobante.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoComprobante.Location = New System.Drawing.Point(416, 16)
        Me.txtTipoComprobante.MaxLength = 20
        Me.txtTipoComprobante.Name = "txtTipoComprobante"
        Me.txtTipoComprobante.ReadOnly = True
        Me.txtTipoComprobante.Size = New System.Drawing.Size(208, 21)
        Me.txtTipoComprobante.TabIndex = 71
        '
        'txtraz_soc_proveedor
        '
        Me.txtraz_soc_proveedor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtraz_soc_proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtraz_soc_proveedor.Location = New System.Drawing.Point(79, 38)
        Me.txtraz_soc_proveedor.MaxLength = 20
        Me.txtraz_soc_proveedor.Name = "txtraz_soc_proveedor"
        Me.txtraz_soc_proveedor.ReadOnly = True
        Me.txtraz_soc_proveedor.Size = New System.Drawing.Size(545, 21)
        Me.txtraz_soc_proveedor.TabIndex = 67
        '
        'txtfec_remito_compra
        '
        Me.txtfec_remito_compra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfec_remito_compra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfec_remito_compra.Location = New System.Drawing.Point(79, 16)
        Me.txtfec_remito_compra.MaxLength = 20
        Me.txtfec_remito_compra.Name = "txtfec_remito_compra"
        Me.txtfec_remito_compra.ReadOnly = True
        Me.txtfec_remito_compra.Size = New System.Drawing.Size(168, 21)
        Me.txtfec_remito_compra.TabIndex = 66
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Proveedor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(328, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Comprobante:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Fecha:"
        '
        'frmInfoRemitoCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(709, 323)
        Me.Controls.Add(Me.PictureAnulado)
        Me.Controls.Add(Me.txtobs_remito_compra)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GrupoDetalle)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GrupoEncabezado)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoRemitoCompra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle del Remito de Compra"
        CType(Me.PictureAnulado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoDetalle.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoEncabezado.ResumeLayout(False)
        Me.GrupoEncabezado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureAnulado As System.Windows.Forms.PictureBox
    Friend WithEvents txtobs_remito_compra As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GrupoDetalle As System.Windows.Forms.GroupBox
    Friend WithEvents ListaItems As System.Windows.Forms.ListView
    Friend WithEvents colCantidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDetalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GrupoEncabezado As System.Windows.Forms.GroupBox
    Friend WithEvents txtTipoComprobante As System.Windows.Forms.TextBox
    Friend WithEvents txtraz_soc_proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txtfec_remito_compra As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
