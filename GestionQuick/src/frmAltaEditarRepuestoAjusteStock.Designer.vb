<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaEditarRepuestoAjusteStock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaEditarRepuestoAjusteStock))
        Me.txtdes_repuesto_ajuste_stock = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.dtfec_repuesto_ajuste_stock = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtcan_repuesto_ajuste_stock = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtdes_repuesto_ajuste_stock
        '
        Me.txtdes_repuesto_ajuste_stock.Location = New System.Drawing.Point(166, 23)
        Me.txtdes_repuesto_ajuste_stock.MaxLength = 200
        Me.txtdes_repuesto_ajuste_stock.Name = "txtdes_repuesto_ajuste_stock"
        Me.txtdes_repuesto_ajuste_stock.Size = New System.Drawing.Size(282, 21)
        Me.txtdes_repuesto_ajuste_stock.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(99, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 133
        Me.Label13.Text = "Detalle:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(153, 98)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(234, 98)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'dtfec_repuesto_ajuste_stock
        '
        Me.dtfec_repuesto_ajuste_stock.CustomFormat = ""
        Me.dtfec_repuesto_ajuste_stock.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfec_repuesto_ajuste_stock.Location = New System.Drawing.Point(166, 45)
        Me.dtfec_repuesto_ajuste_stock.Name = "dtfec_repuesto_ajuste_stock"
        Me.dtfec_repuesto_ajuste_stock.Size = New System.Drawing.Size(84, 21)
        Me.dtfec_repuesto_ajuste_stock.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(99, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Fecha:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.kate
        Me.PictureBox1.Location = New System.Drawing.Point(10, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        '
        'txtcan_repuesto_ajuste_stock
        '
        Me.txtcan_repuesto_ajuste_stock.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcan_repuesto_ajuste_stock.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcan_repuesto_ajuste_stock.Location = New System.Drawing.Point(166, 67)
        Me.txtcan_repuesto_ajuste_stock.MaxLength = 8
        Me.txtcan_repuesto_ajuste_stock.Name = "txtcan_repuesto_ajuste_stock"
        Me.txtcan_repuesto_ajuste_stock.Size = New System.Drawing.Size(84, 21)
        Me.txtcan_repuesto_ajuste_stock.TabIndex = 2
        Me.txtcan_repuesto_ajuste_stock.Text = "0.00"
        Me.txtcan_repuesto_ajuste_stock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(99, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 13)
        Me.Label22.TabIndex = 158
        Me.Label22.Text = "Cantidad:"
        '
        'frmAltaEditarRepuestoAjusteStock
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(462, 130)
        Me.Controls.Add(Me.txtcan_repuesto_ajuste_stock)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtdes_repuesto_ajuste_stock)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.dtfec_repuesto_ajuste_stock)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaEditarRepuestoAjusteStock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingrese los datos del Ajuste de Stock"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdes_repuesto_ajuste_stock As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents dtfec_repuesto_ajuste_stock As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtcan_repuesto_ajuste_stock As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
