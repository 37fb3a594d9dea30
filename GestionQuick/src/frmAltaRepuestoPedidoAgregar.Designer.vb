<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaRepuestoPedidoAgregar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaRepuestoPedidoAgregar))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnABMRepuestos = New System.Windows.Forms.Button()
        Me.cboRepuestos = New System.Windows.Forms.ComboBox()
        Me.txtporc_iva_repuesto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtprecio_neto_repuesto = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcan_repuesto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCalcular = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.pedidos48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 119
        Me.PictureBox1.TabStop = False
        '
        'btnABMRepuestos
        '
        Me.btnABMRepuestos.FlatAppearance.BorderSize = 0
        Me.btnABMRepuestos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMRepuestos.Image = CType(resources.GetObject("btnABMRepuestos.Image"), System.Drawing.Image)
        Me.btnABMRepuestos.Location = New System.Drawing.Point(532, 24)
        Me.btnABMRepuestos.Name = "btnABMRepuestos"
        Me.btnABMRepuestos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMRepuestos.TabIndex = 1
        Me.btnABMRepuestos.UseVisualStyleBackColor = False
        '
        'cboRepuestos
        '
        Me.cboRepuestos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRepuestos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRepuestos.FormattingEnabled = True
        Me.cboRepuestos.Location = New System.Drawing.Point(154, 24)
        Me.cboRepuestos.MaxLength = 100
        Me.cboRepuestos.Name = "cboRepuestos"
        Me.cboRepuestos.Size = New System.Drawing.Size(376, 21)
        Me.cboRepuestos.TabIndex = 0
        '
        'txtporc_iva_repuesto
        '
        Me.txtporc_iva_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtporc_iva_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporc_iva_repuesto.Location = New System.Drawing.Point(154, 90)
        Me.txtporc_iva_repuesto.MaxLength = 8
        Me.txtporc_iva_repuesto.Name = "txtporc_iva_repuesto"
        Me.txtporc_iva_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtporc_iva_repuesto.TabIndex = 4
        Me.txtporc_iva_repuesto.Text = "0.00"
        Me.txtporc_iva_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(79, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "IVA (%):"
        '
        'txtprecio_neto_repuesto
        '
        Me.txtprecio_neto_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprecio_neto_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio_neto_repuesto.Location = New System.Drawing.Point(154, 68)
        Me.txtprecio_neto_repuesto.MaxLength = 8
        Me.txtprecio_neto_repuesto.Name = "txtprecio_neto_repuesto"
        Me.txtprecio_neto_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtprecio_neto_repuesto.TabIndex = 3
        Me.txtprecio_neto_repuesto.Text = "0.00"
        Me.txtprecio_neto_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(79, 71)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 160
        Me.Label22.Text = "Precio Neto:"
        '
        'txtcan_repuesto
        '
        Me.txtcan_repuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcan_repuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcan_repuesto.Location = New System.Drawing.Point(154, 46)
        Me.txtcan_repuesto.MaxLength = 8
        Me.txtcan_repuesto.Name = "txtcan_repuesto"
        Me.txtcan_repuesto.Size = New System.Drawing.Size(59, 21)
        Me.txtcan_repuesto.TabIndex = 2
        Me.txtcan_repuesto.Text = "0.00"
        Me.txtcan_repuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(79, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "Cantidad:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(79, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "Repuesto:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(245, 121)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(326, 121)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCalcular
        '
        Me.btnCalcular.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCalcular.Location = New System.Drawing.Point(164, 121)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(75, 23)
        Me.btnCalcular.TabIndex = 7
        Me.btnCalcular.Text = "Ca&lcular"
        Me.btnCalcular.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.add
        Me.PictureBox2.Location = New System.Drawing.Point(12, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 165
        Me.PictureBox2.TabStop = False
        '
        'frmAltaRepuestoPedidoAgregar
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(565, 154)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCalcular)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcan_repuesto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtporc_iva_repuesto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtprecio_neto_repuesto)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnABMRepuestos)
        Me.Controls.Add(Me.cboRepuestos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaRepuestoPedidoAgregar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingrese los datos del repuesto al pedido"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnABMRepuestos As System.Windows.Forms.Button
    Friend WithEvents cboRepuestos As System.Windows.Forms.ComboBox
    Friend WithEvents txtporc_iva_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtprecio_neto_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtcan_repuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
