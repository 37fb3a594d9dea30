Imports GestionQuick
Namespace Global.ElvoRix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoHerramienta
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoHerramienta))
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcod_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtdes_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtgarantia_herramienta_modelo = New System.Windows.Forms.TextBox
        Me.txtdes_tipo = New System.Windows.Forms.TextBox
        Me.txtdes_uso = New System.Windows.Forms.TextBox
        Me.txtdes_marca = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtfec_compra = New System.Windows.Forms.TextBox
        Me.txtdes_casa_de_venta = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtnro_factura = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnro_serie = New System.Windows.Forms.TextBox
        Me.btnCerrar = New System.Windows.Forms.Button
        Me.GrupoOrdenes = New System.Windows.Forms.GroupBox
        Me.Grilla = New System.Windows.Forms.DataGridView
        Me.txtfec_fab = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GrupoOrdenes.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 156
        Me.Label4.Text = "Marca:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 153
        Me.Label3.Text = "Uso:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(162, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "(Meses)"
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
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "Código:"
        '
        'txtdes_herramienta_modelo
        '
        Me.txtdes_herramienta_modelo.Location = New System.Drawing.Point(97, 45)
        Me.txtdes_herramienta_modelo.MaxLength = 200
        Me.txtdes_herramienta_modelo.Name = "txtdes_herramienta_modelo"
        Me.txtdes_herramienta_modelo.ReadOnly = True
        Me.txtdes_herramienta_modelo.Size = New System.Drawing.Size(221, 21)
        Me.txtdes_herramienta_modelo.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 150
        Me.Label8.Text = "Garantía:"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Tipo:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.powerdrill
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 147
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.information
        Me.PictureBox2.Location = New System.Drawing.Point(12, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 157
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtgarantia_herramienta_modelo)
        Me.GroupBox1.Controls.Add(Me.txtdes_tipo)
        Me.GroupBox1.Controls.Add(Me.txtdes_uso)
        Me.GroupBox1.Controls.Add(Me.txtdes_marca)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtdes_herramienta_modelo)
        Me.GroupBox1.Controls.Add(Me.txtcod_herramienta_modelo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(76, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 166)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modelo"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtfec_fab)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtTipo)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtfec_compra)
        Me.GroupBox2.Controls.Add(Me.txtdes_casa_de_venta)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtnro_factura)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtnro_serie)
        Me.GroupBox2.Location = New System.Drawing.Point(76, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 112)
        Me.GroupBox2.TabIndex = 159
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Herramienta"
        '
        'txtfec_compra
        '
        Me.txtfec_compra.Location = New System.Drawing.Point(234, 61)
        Me.txtfec_compra.MaxLength = 100
        Me.txtfec_compra.Name = "txtfec_compra"
        Me.txtfec_compra.ReadOnly = True
        Me.txtfec_compra.Size = New System.Drawing.Size(84, 21)
        Me.txtfec_compra.TabIndex = 3
        '
        'txtdes_casa_de_venta
        '
        Me.txtdes_casa_de_venta.Location = New System.Drawing.Point(97, 39)
        Me.txtdes_casa_de_venta.MaxLength = 200
        Me.txtdes_casa_de_venta.Name = "txtdes_casa_de_venta"
        Me.txtdes_casa_de_venta.ReadOnly = True
        Me.txtdes_casa_de_venta.Size = New System.Drawing.Size(221, 21)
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "Nro. Factura:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "Nro. Serie:"
        '
        'txtnro_factura
        '
        Me.txtnro_factura.Location = New System.Drawing.Point(97, 61)
        Me.txtnro_factura.MaxLength = 100
        Me.txtnro_factura.Name = "txtnro_factura"
        Me.txtnro_factura.ReadOnly = True
        Me.txtnro_factura.Size = New System.Drawing.Size(78, 21)
        Me.txtnro_factura.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(176, 65)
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
        Me.txtnro_serie.Size = New System.Drawing.Size(148, 21)
        Me.txtnro_serie.TabIndex = 0
        '
        'btnCerrar
        '
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.Location = New System.Drawing.Point(94, 225)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(75, 30)
        Me.btnCerrar.TabIndex = 130
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'GrupoOrdenes
        '
        Me.GrupoOrdenes.Controls.Add(Me.Grilla)
        Me.GrupoOrdenes.Location = New System.Drawing.Point(12, 294)
        Me.GrupoOrdenes.Name = "GrupoOrdenes"
        Me.GrupoOrdenes.Size = New System.Drawing.Size(406, 175)
        Me.GrupoOrdenes.TabIndex = 159
        Me.GrupoOrdenes.TabStop = False
        Me.GrupoOrdenes.Text = "Ordenes"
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
        Me.Grilla.Location = New System.Drawing.Point(6, 20)
        Me.Grilla.MultiSelect = False
        Me.Grilla.Name = "Grilla"
        Me.Grilla.ReadOnly = True
        Me.Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grilla.Size = New System.Drawing.Size(394, 149)
        Me.Grilla.StandardTab = True
        Me.Grilla.TabIndex = 134
        '
        'txtfec_fab
        '
        Me.txtfec_fab.Location = New System.Drawing.Point(234, 83)
        Me.txtfec_fab.MaxLength = 100
        Me.txtfec_fab.Name = "txtfec_fab"
        Me.txtfec_fab.ReadOnly = True
        Me.txtfec_fab.Size = New System.Drawing.Size(84, 21)
        Me.txtfec_fab.TabIndex = 131
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Tipo:"
        '
        'txtTipo
        '
        Me.txtTipo.Location = New System.Drawing.Point(97, 83)
        Me.txtTipo.MaxLength = 100
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.ReadOnly = True
        Me.txtTipo.Size = New System.Drawing.Size(78, 21)
        Me.txtTipo.TabIndex = 130
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(176, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "Fec. Fab.:"
        '
        'frmInfoHerramienta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(428, 473)
        Me.Controls.Add(Me.GrupoOrdenes)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCerrar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoHerramienta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle de la Herramienta"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrupoOrdenes.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcod_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtdes_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtgarantia_herramienta_modelo As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_tipo As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_uso As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_marca As System.Windows.Forms.TextBox
    Friend WithEvents txtfec_compra As System.Windows.Forms.TextBox
    Friend WithEvents txtdes_casa_de_venta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtnro_factura As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtnro_serie As System.Windows.Forms.TextBox
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents GrupoOrdenes As System.Windows.Forms.GroupBox
    Friend WithEvents Grilla As System.Windows.Forms.DataGridView
    Friend WithEvents txtfec_fab As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
End Namespace
