<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltaEditarHerramientaModelo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaEditarHerramientaModelo))
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudGarantia = New System.Windows.Forms.NumericUpDown
        Me.txtcod_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.txtdes_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.cboTipos = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnABMTipos = New System.Windows.Forms.Button
        Me.btnABMUsos = New System.Windows.Forms.Button
        Me.cboUsos = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtprecio_neto_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtporc_iva_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnABMMarcas = New System.Windows.Forms.Button
        Me.CboMarcas = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        CType(Me.nudGarantia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "(Meses)"
        '
        'nudGarantia
        '
        Me.nudGarantia.Location = New System.Drawing.Point(176, 59)
        Me.nudGarantia.Name = "nudGarantia"
        Me.nudGarantia.Size = New System.Drawing.Size(58, 21)
        Me.nudGarantia.TabIndex = 2
        '
        'txtcod_herramienta_modelo
        '
        Me.txtcod_herramienta_modelo.Location = New System.Drawing.Point(176, 15)
        Me.txtcod_herramienta_modelo.MaxLength = 100
        Me.txtcod_herramienta_modelo.Name = "txtcod_herramienta_modelo"
        Me.txtcod_herramienta_modelo.Size = New System.Drawing.Size(124, 21)
        Me.txtcod_herramienta_modelo.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(81, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 122
        Me.Label13.Text = "Código:"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(133, 202)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'txtdes_herramienta_modelo
        '
        Me.txtdes_herramienta_modelo.Location = New System.Drawing.Point(176, 37)
        Me.txtdes_herramienta_modelo.MaxLength = 200
        Me.txtdes_herramienta_modelo.Name = "txtdes_herramienta_modelo"
        Me.txtdes_herramienta_modelo.Size = New System.Drawing.Size(221, 21)
        Me.txtdes_herramienta_modelo.TabIndex = 1
        '
        'cboTipos
        '
        Me.cboTipos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipos.FormattingEnabled = True
        Me.cboTipos.Location = New System.Drawing.Point(176, 147)
        Me.cboTipos.MaxLength = 100
        Me.cboTipos.Name = "cboTipos"
        Me.cboTipos.Size = New System.Drawing.Size(194, 21)
        Me.cboTipos.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(81, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "Garantía:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(81, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Modelo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(81, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "Tipo:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GestionQuick.My.Resources.Resources.powerdrill
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 117
        Me.PictureBox1.TabStop = False
        '
        'btnABMTipos
        '
        Me.btnABMTipos.FlatAppearance.BorderSize = 0
        Me.btnABMTipos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMTipos.Image = CType(resources.GetObject("btnABMTipos.Image"), System.Drawing.Image)
        Me.btnABMTipos.Location = New System.Drawing.Point(374, 148)
        Me.btnABMTipos.Name = "btnABMTipos"
        Me.btnABMTipos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMTipos.TabIndex = 8
        Me.btnABMTipos.UseVisualStyleBackColor = False
        '
        'btnABMUsos
        '
        Me.btnABMUsos.FlatAppearance.BorderSize = 0
        Me.btnABMUsos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMUsos.Image = CType(resources.GetObject("btnABMUsos.Image"), System.Drawing.Image)
        Me.btnABMUsos.Location = New System.Drawing.Point(374, 170)
        Me.btnABMUsos.Name = "btnABMUsos"
        Me.btnABMUsos.Size = New System.Drawing.Size(21, 21)
        Me.btnABMUsos.TabIndex = 10
        Me.btnABMUsos.UseVisualStyleBackColor = False
        '
        'cboUsos
        '
        Me.cboUsos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUsos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUsos.FormattingEnabled = True
        Me.cboUsos.Location = New System.Drawing.Point(176, 169)
        Me.cboUsos.MaxLength = 100
        Me.cboUsos.Name = "cboUsos"
        Me.cboUsos.Size = New System.Drawing.Size(194, 21)
        Me.cboUsos.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Uso:"
        '
        'txtprecio_neto_herramienta_modelo
        '
        Me.txtprecio_neto_herramienta_modelo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtprecio_neto_herramienta_modelo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio_neto_herramienta_modelo.Location = New System.Drawing.Point(176, 81)
        Me.txtprecio_neto_herramienta_modelo.MaxLength = 8
        Me.txtprecio_neto_herramienta_modelo.Name = "txtprecio_neto_herramienta_modelo"
        Me.txtprecio_neto_herramienta_modelo.Size = New System.Drawing.Size(59, 21)
        Me.txtprecio_neto_herramienta_modelo.TabIndex = 3
        Me.txtprecio_neto_herramienta_modelo.Text = "0.00"
        Me.txtprecio_neto_herramienta_modelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(81, 84)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 13)
        Me.Label22.TabIndex = 130
        Me.Label22.Text = "Neto ($):"
        '
        'txtporc_iva_herramienta_modelo
        '
        Me.txtporc_iva_herramienta_modelo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtporc_iva_herramienta_modelo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporc_iva_herramienta_modelo.Location = New System.Drawing.Point(176, 103)
        Me.txtporc_iva_herramienta_modelo.MaxLength = 8
        Me.txtporc_iva_herramienta_modelo.Name = "txtporc_iva_herramienta_modelo"
        Me.txtporc_iva_herramienta_modelo.Size = New System.Drawing.Size(59, 21)
        Me.txtporc_iva_herramienta_modelo.TabIndex = 4
        Me.txtporc_iva_herramienta_modelo.Text = "0.00"
        Me.txtporc_iva_herramienta_modelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "IVA (%):"
        '
        'btnABMMarcas
        '
        Me.btnABMMarcas.FlatAppearance.BorderSize = 0
        Me.btnABMMarcas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMMarcas.Image = CType(resources.GetObject("btnABMMarcas.Image"), System.Drawing.Image)
        Me.btnABMMarcas.Location = New System.Drawing.Point(374, 126)
        Me.btnABMMarcas.Name = "btnABMMarcas"
        Me.btnABMMarcas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMMarcas.TabIndex = 6
        Me.btnABMMarcas.UseVisualStyleBackColor = False
        '
        'CboMarcas
        '
        Me.CboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMarcas.FormattingEnabled = True
        Me.CboMarcas.Location = New System.Drawing.Point(176, 125)
        Me.CboMarcas.MaxLength = 100
        Me.CboMarcas.Name = "CboMarcas"
        Me.CboMarcas.Size = New System.Drawing.Size(194, 21)
        Me.CboMarcas.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "Marca:"
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAceptar.Location = New System.Drawing.Point(214, 202)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmAltaEditarHerramientaModelo
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(423, 236)
        Me.Controls.Add(Me.btnABMMarcas)
        Me.Controls.Add(Me.CboMarcas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtporc_iva_herramienta_modelo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtprecio_neto_herramienta_modelo)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnABMUsos)
        Me.Controls.Add(Me.cboUsos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnABMTipos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudGarantia)
        Me.Controls.Add(Me.txtcod_herramienta_modelo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtdes_herramienta_modelo)
        Me.Controls.Add(Me.cboTipos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltaEditarHerramientaModelo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingrese los datos del modelo"
        CType(Me.nudGarantia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudGarantia As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtcod_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtdes_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents cboTipos As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnABMTipos As System.Windows.Forms.Button
    Friend WithEvents btnABMUsos As System.Windows.Forms.Button
    Friend WithEvents cboUsos As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtprecio_neto_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtporc_iva_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnABMMarcas As System.Windows.Forms.Button
    Friend WithEvents CboMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
