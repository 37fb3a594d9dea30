<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticasTecnicos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticasTecnicos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CboTecnicosEvolucion = New System.Windows.Forms.ComboBox
        Me.rdPresupuestoEvolucion = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.rdReparacionEvolucion = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtMesAnoHasta_Evolucion = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesde_Evolucion = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.rdPresupuestoAgrupadas = New System.Windows.Forms.RadioButton
        Me.rdReparacionAgrupadas = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtMesAnoHasta_Agrupadas = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesde_Agrupadas = New System.Windows.Forms.DateTimePicker
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtMesAnoHasta_Cantidad = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesde_Cantidad = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoHerramientasReparadas = New System.Windows.Forms.Button
        Me.btnGraficoEvolucion = New System.Windows.Forms.Button
        Me.btnListadoEvolucion = New System.Windows.Forms.Button
        Me.btnGraficoAgrupadas = New System.Windows.Forms.Button
        Me.btnListadoAgrupadas = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CboTecnicosEvolucion)
        Me.GroupBox1.Controls.Add(Me.rdPresupuestoEvolucion)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.rdReparacionEvolucion)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoHasta_Evolucion)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoDesde_Evolucion)
        Me.GroupBox1.Controls.Add(Me.btnGraficoEvolucion)
        Me.GroupBox1.Controls.Add(Me.btnListadoEvolucion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 121)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 122)
        Me.GroupBox1.TabIndex = 218
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Evolución mensual de reparaciones por técnico"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Tarea:"
        '
        'CboTecnicosEvolucion
        '
        Me.CboTecnicosEvolucion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboTecnicosEvolucion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboTecnicosEvolucion.DropDownWidth = 156
        Me.CboTecnicosEvolucion.ItemHeight = 13
        Me.CboTecnicosEvolucion.Location = New System.Drawing.Point(66, 64)
        Me.CboTecnicosEvolucion.Name = "CboTecnicosEvolucion"
        Me.CboTecnicosEvolucion.Size = New System.Drawing.Size(156, 21)
        Me.CboTecnicosEvolucion.TabIndex = 2
        '
        'rdPresupuestoEvolucion
        '
        Me.rdPresupuestoEvolucion.AutoSize = True
        Me.rdPresupuestoEvolucion.Location = New System.Drawing.Point(149, 90)
        Me.rdPresupuestoEvolucion.Name = "rdPresupuestoEvolucion"
        Me.rdPresupuestoEvolucion.Size = New System.Drawing.Size(85, 17)
        Me.rdPresupuestoEvolucion.TabIndex = 13
        Me.rdPresupuestoEvolucion.Text = "Presupuesto"
        Me.rdPresupuestoEvolucion.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(7, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 13)
        Me.Label27.TabIndex = 107
        Me.Label27.Text = "Técnico:"
        '
        'rdReparacionEvolucion
        '
        Me.rdReparacionEvolucion.AutoSize = True
        Me.rdReparacionEvolucion.Checked = True
        Me.rdReparacionEvolucion.Location = New System.Drawing.Point(66, 90)
        Me.rdReparacionEvolucion.Name = "rdReparacionEvolucion"
        Me.rdReparacionEvolucion.Size = New System.Drawing.Size(79, 17)
        Me.rdReparacionEvolucion.TabIndex = 12
        Me.rdReparacionEvolucion.TabStop = True
        Me.rdReparacionEvolucion.Text = "Reparación"
        Me.rdReparacionEvolucion.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Hasta:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Desde:"
        '
        'dtMesAnoHasta_Evolucion
        '
        Me.dtMesAnoHasta_Evolucion.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHasta_Evolucion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHasta_Evolucion.Location = New System.Drawing.Point(66, 42)
        Me.dtMesAnoHasta_Evolucion.Name = "dtMesAnoHasta_Evolucion"
        Me.dtMesAnoHasta_Evolucion.ShowUpDown = True
        Me.dtMesAnoHasta_Evolucion.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHasta_Evolucion.TabIndex = 1
        '
        'dtMesAnoDesde_Evolucion
        '
        Me.dtMesAnoDesde_Evolucion.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesde_Evolucion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesde_Evolucion.Location = New System.Drawing.Point(66, 20)
        Me.dtMesAnoDesde_Evolucion.Name = "dtMesAnoDesde_Evolucion"
        Me.dtMesAnoDesde_Evolucion.ShowUpDown = True
        Me.dtMesAnoDesde_Evolucion.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesde_Evolucion.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.rdPresupuestoAgrupadas)
        Me.GroupBox2.Controls.Add(Me.rdReparacionAgrupadas)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoHasta_Agrupadas)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoDesde_Agrupadas)
        Me.GroupBox2.Controls.Add(Me.btnGraficoAgrupadas)
        Me.GroupBox2.Controls.Add(Me.btnListadoAgrupadas)
        Me.GroupBox2.Location = New System.Drawing.Point(78, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(257, 102)
        Me.GroupBox2.TabIndex = 217
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ordenes agrupadas por técnico"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Tarea:"
        '
        'rdPresupuestoAgrupadas
        '
        Me.rdPresupuestoAgrupadas.AutoSize = True
        Me.rdPresupuestoAgrupadas.Location = New System.Drawing.Point(151, 67)
        Me.rdPresupuestoAgrupadas.Name = "rdPresupuestoAgrupadas"
        Me.rdPresupuestoAgrupadas.Size = New System.Drawing.Size(85, 17)
        Me.rdPresupuestoAgrupadas.TabIndex = 10
        Me.rdPresupuestoAgrupadas.Text = "Presupuesto"
        Me.rdPresupuestoAgrupadas.UseVisualStyleBackColor = True
        '
        'rdReparacionAgrupadas
        '
        Me.rdReparacionAgrupadas.AutoSize = True
        Me.rdReparacionAgrupadas.Checked = True
        Me.rdReparacionAgrupadas.Location = New System.Drawing.Point(69, 67)
        Me.rdReparacionAgrupadas.Name = "rdReparacionAgrupadas"
        Me.rdReparacionAgrupadas.Size = New System.Drawing.Size(79, 17)
        Me.rdReparacionAgrupadas.TabIndex = 9
        Me.rdReparacionAgrupadas.TabStop = True
        Me.rdReparacionAgrupadas.Text = "Reparación"
        Me.rdReparacionAgrupadas.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Desde:"
        '
        'dtMesAnoHasta_Agrupadas
        '
        Me.dtMesAnoHasta_Agrupadas.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHasta_Agrupadas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHasta_Agrupadas.Location = New System.Drawing.Point(70, 42)
        Me.dtMesAnoHasta_Agrupadas.Name = "dtMesAnoHasta_Agrupadas"
        Me.dtMesAnoHasta_Agrupadas.ShowUpDown = True
        Me.dtMesAnoHasta_Agrupadas.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHasta_Agrupadas.TabIndex = 1
        '
        'dtMesAnoDesde_Agrupadas
        '
        Me.dtMesAnoDesde_Agrupadas.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesde_Agrupadas.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesde_Agrupadas.Location = New System.Drawing.Point(70, 20)
        Me.dtMesAnoDesde_Agrupadas.Name = "dtMesAnoDesde_Agrupadas"
        Me.dtMesAnoDesde_Agrupadas.ShowUpDown = True
        Me.dtMesAnoDesde_Agrupadas.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesde_Agrupadas.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.dtMesAnoHasta_Cantidad)
        Me.GroupBox3.Controls.Add(Me.dtMesAnoDesde_Cantidad)
        Me.GroupBox3.Controls.Add(Me.btnGraficoHerramientasReparadas)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 249)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(323, 75)
        Me.GroupBox3.TabIndex = 219
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cantidad de herramientas reparadas "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Hasta:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Desde:"
        '
        'dtMesAnoHasta_Cantidad
        '
        Me.dtMesAnoHasta_Cantidad.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHasta_Cantidad.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHasta_Cantidad.Location = New System.Drawing.Point(66, 42)
        Me.dtMesAnoHasta_Cantidad.Name = "dtMesAnoHasta_Cantidad"
        Me.dtMesAnoHasta_Cantidad.ShowUpDown = True
        Me.dtMesAnoHasta_Cantidad.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHasta_Cantidad.TabIndex = 1
        '
        'dtMesAnoDesde_Cantidad
        '
        Me.dtMesAnoDesde_Cantidad.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesde_Cantidad.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesde_Cantidad.Location = New System.Drawing.Point(66, 20)
        Me.dtMesAnoDesde_Cantidad.Name = "dtMesAnoDesde_Cantidad"
        Me.dtMesAnoDesde_Cantidad.ShowUpDown = True
        Me.dtMesAnoDesde_Cantidad.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesde_Cantidad.TabIndex = 0
        '
        'btnGraficoHerramientasReparadas
        '
        Me.btnGraficoHerramientasReparadas.FlatAppearance.BorderSize = 0
        Me.btnGraficoHerramientasReparadas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoHerramientasReparadas.Image = CType(resources.GetObject("btnGraficoHerramientasReparadas.Image"), System.Drawing.Image)
        Me.btnGraficoHerramientasReparadas.Location = New System.Drawing.Point(228, 20)
        Me.btnGraficoHerramientasReparadas.Name = "btnGraficoHerramientasReparadas"
        Me.btnGraficoHerramientasReparadas.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoHerramientasReparadas.TabIndex = 3
        Me.btnGraficoHerramientasReparadas.UseVisualStyleBackColor = True
        '
        'btnGraficoEvolucion
        '
        Me.btnGraficoEvolucion.FlatAppearance.BorderSize = 0
        Me.btnGraficoEvolucion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoEvolucion.Image = CType(resources.GetObject("btnGraficoEvolucion.Image"), System.Drawing.Image)
        Me.btnGraficoEvolucion.Location = New System.Drawing.Point(228, 20)
        Me.btnGraficoEvolucion.Name = "btnGraficoEvolucion"
        Me.btnGraficoEvolucion.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoEvolucion.TabIndex = 3
        Me.btnGraficoEvolucion.UseVisualStyleBackColor = True
        '
        'btnListadoEvolucion
        '
        Me.btnListadoEvolucion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoEvolucion.Image = CType(resources.GetObject("btnListadoEvolucion.Image"), System.Drawing.Image)
        Me.btnListadoEvolucion.Location = New System.Drawing.Point(266, 20)
        Me.btnListadoEvolucion.Name = "btnListadoEvolucion"
        Me.btnListadoEvolucion.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoEvolucion.TabIndex = 4
        Me.btnListadoEvolucion.UseVisualStyleBackColor = True
        '
        'btnGraficoAgrupadas
        '
        Me.btnGraficoAgrupadas.FlatAppearance.BorderSize = 0
        Me.btnGraficoAgrupadas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoAgrupadas.Image = CType(resources.GetObject("btnGraficoAgrupadas.Image"), System.Drawing.Image)
        Me.btnGraficoAgrupadas.Location = New System.Drawing.Point(162, 20)
        Me.btnGraficoAgrupadas.Name = "btnGraficoAgrupadas"
        Me.btnGraficoAgrupadas.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoAgrupadas.TabIndex = 3
        Me.btnGraficoAgrupadas.UseVisualStyleBackColor = True
        '
        'btnListadoAgrupadas
        '
        Me.btnListadoAgrupadas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoAgrupadas.Image = CType(resources.GetObject("btnListadoAgrupadas.Image"), System.Drawing.Image)
        Me.btnListadoAgrupadas.Location = New System.Drawing.Point(200, 20)
        Me.btnListadoAgrupadas.Name = "btnListadoAgrupadas"
        Me.btnListadoAgrupadas.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoAgrupadas.TabIndex = 4
        Me.btnListadoAgrupadas.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.column_chart
        Me.PictureBox2.Location = New System.Drawing.Point(12, 67)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 220
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.User_5
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 219
        Me.PictureBox1.TabStop = False
        '
        'frmEstadisticasTecnicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 335)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEstadisticasTecnicos"
        Me.Text = "Estadísticas de Técnicos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CboTecnicosEvolucion As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHasta_Evolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesde_Evolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoEvolucion As System.Windows.Forms.Button
    Friend WithEvents btnListadoEvolucion As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHasta_Agrupadas As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesde_Agrupadas As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoAgrupadas As System.Windows.Forms.Button
    Friend WithEvents btnListadoAgrupadas As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rdPresupuestoAgrupadas As System.Windows.Forms.RadioButton
    Friend WithEvents rdReparacionAgrupadas As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdPresupuestoEvolucion As System.Windows.Forms.RadioButton
    Friend WithEvents rdReparacionEvolucion As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHasta_Cantidad As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesde_Cantidad As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoHerramientasReparadas As System.Windows.Forms.Button
End Class
