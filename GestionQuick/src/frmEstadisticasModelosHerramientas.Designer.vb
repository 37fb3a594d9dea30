<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticasModelosHerramientas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticasModelosHerramientas))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.nudLimiteRanking = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtMesAnoHastaRanking = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesdeRanking = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoRanking = New System.Windows.Forms.Button
        Me.btnListadoRanking = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CboModelosHerramientasEvolucion = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtMesAnoHasta_Evolucion = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesde_Evolucion = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoEvolucion = New System.Windows.Forms.Button
        Me.btnListadoEvolucion = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLimiteRanking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudLimiteRanking)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoHastaRanking)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoDesdeRanking)
        Me.GroupBox2.Controls.Add(Me.btnGraficoRanking)
        Me.GroupBox2.Controls.Add(Me.btnListadoRanking)
        Me.GroupBox2.Location = New System.Drawing.Point(78, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(257, 102)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ranking de Modelos de Herramientas reparados"
        '
        'nudLimiteRanking
        '
        Me.nudLimiteRanking.Location = New System.Drawing.Point(100, 64)
        Me.nudLimiteRanking.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLimiteRanking.Name = "nudLimiteRanking"
        Me.nudLimiteRanking.Size = New System.Drawing.Size(46, 21)
        Me.nudLimiteRanking.TabIndex = 2
        Me.nudLimiteRanking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLimiteRanking.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Límite:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Desde:"
        '
        'dtMesAnoHastaRanking
        '
        Me.dtMesAnoHastaRanking.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHastaRanking.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHastaRanking.Location = New System.Drawing.Point(70, 42)
        Me.dtMesAnoHastaRanking.Name = "dtMesAnoHastaRanking"
        Me.dtMesAnoHastaRanking.ShowUpDown = True
        Me.dtMesAnoHastaRanking.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHastaRanking.TabIndex = 1
        '
        'dtMesAnoDesdeRanking
        '
        Me.dtMesAnoDesdeRanking.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesdeRanking.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesdeRanking.Location = New System.Drawing.Point(70, 20)
        Me.dtMesAnoDesdeRanking.Name = "dtMesAnoDesdeRanking"
        Me.dtMesAnoDesdeRanking.ShowUpDown = True
        Me.dtMesAnoDesdeRanking.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesdeRanking.TabIndex = 0
        '
        'btnGraficoRanking
        '
        Me.btnGraficoRanking.FlatAppearance.BorderSize = 0
        Me.btnGraficoRanking.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoRanking.Image = CType(resources.GetObject("btnGraficoRanking.Image"), System.Drawing.Image)
        Me.btnGraficoRanking.Location = New System.Drawing.Point(162, 20)
        Me.btnGraficoRanking.Name = "btnGraficoRanking"
        Me.btnGraficoRanking.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoRanking.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnGraficoRanking, "Generar Gráfico")
        Me.btnGraficoRanking.UseVisualStyleBackColor = True
        '
        'btnListadoRanking
        '
        Me.btnListadoRanking.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoRanking.Image = CType(resources.GetObject("btnListadoRanking.Image"), System.Drawing.Image)
        Me.btnListadoRanking.Location = New System.Drawing.Point(200, 20)
        Me.btnListadoRanking.Name = "btnListadoRanking"
        Me.btnListadoRanking.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoRanking.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnListadoRanking, "Generar Listado")
        Me.btnListadoRanking.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CboModelosHerramientasEvolucion)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoHasta_Evolucion)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoDesde_Evolucion)
        Me.GroupBox1.Controls.Add(Me.btnGraficoEvolucion)
        Me.GroupBox1.Controls.Add(Me.btnListadoEvolucion)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 91)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Evolución Mensual de Modelos Ingresados"
        '
        'CboModelosHerramientasEvolucion
        '
        Me.CboModelosHerramientasEvolucion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboModelosHerramientasEvolucion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboModelosHerramientasEvolucion.DropDownWidth = 246
        Me.CboModelosHerramientasEvolucion.ItemHeight = 13
        Me.CboModelosHerramientasEvolucion.Location = New System.Drawing.Point(56, 64)
        Me.CboModelosHerramientasEvolucion.Name = "CboModelosHerramientasEvolucion"
        Me.CboModelosHerramientasEvolucion.Size = New System.Drawing.Size(246, 21)
        Me.CboModelosHerramientasEvolucion.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(5, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 13)
        Me.Label27.TabIndex = 107
        Me.Label27.Text = "Modelo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Hasta:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Desde:"
        '
        'dtMesAnoHasta_Evolucion
        '
        Me.dtMesAnoHasta_Evolucion.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHasta_Evolucion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHasta_Evolucion.Location = New System.Drawing.Point(56, 42)
        Me.dtMesAnoHasta_Evolucion.Name = "dtMesAnoHasta_Evolucion"
        Me.dtMesAnoHasta_Evolucion.ShowUpDown = True
        Me.dtMesAnoHasta_Evolucion.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHasta_Evolucion.TabIndex = 1
        '
        'dtMesAnoDesde_Evolucion
        '
        Me.dtMesAnoDesde_Evolucion.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesde_Evolucion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesde_Evolucion.Location = New System.Drawing.Point(56, 20)
        Me.dtMesAnoDesde_Evolucion.Name = "dtMesAnoDesde_Evolucion"
        Me.dtMesAnoDesde_Evolucion.ShowUpDown = True
        Me.dtMesAnoDesde_Evolucion.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesde_Evolucion.TabIndex = 0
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
        Me.ToolTip1.SetToolTip(Me.btnGraficoEvolucion, "Generar Gráfico")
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
        Me.ToolTip1.SetToolTip(Me.btnListadoEvolucion, "Generar Listado")
        Me.btnListadoEvolucion.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Estadísticas"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.column_chart
        Me.PictureBox2.Location = New System.Drawing.Point(12, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 216
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.powerdrill
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 215
        Me.PictureBox1.TabStop = False
        '
        'frmEstadisticasModelosHerramientas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 225)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEstadisticasModelosHerramientas"
        Me.Text = "Estadísticas de Modelos de Herramientas"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLimiteRanking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHastaRanking As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesdeRanking As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoRanking As System.Windows.Forms.Button
    Friend WithEvents btnListadoRanking As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLimiteRanking As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHasta_Evolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesde_Evolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoEvolucion As System.Windows.Forms.Button
    Friend WithEvents btnListadoEvolucion As System.Windows.Forms.Button
    Friend WithEvents CboModelosHerramientasEvolucion As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
