<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticasRepuestos
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticasRepuestos))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkPedidosRanking = New System.Windows.Forms.CheckBox
        Me.chkReparacionesRanking = New System.Windows.Forms.CheckBox
        Me.nudLimiteRanking = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtMesAnoHastaRanking = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesdeRanking = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoRanking = New System.Windows.Forms.Button
        Me.btnListadoRanking = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLimiteRanking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPedidosRanking)
        Me.GroupBox2.Controls.Add(Me.chkReparacionesRanking)
        Me.GroupBox2.Controls.Add(Me.nudLimiteRanking)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoHastaRanking)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoDesdeRanking)
        Me.GroupBox2.Controls.Add(Me.btnGraficoRanking)
        Me.GroupBox2.Controls.Add(Me.btnListadoRanking)
        Me.GroupBox2.Location = New System.Drawing.Point(78, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(257, 133)
        Me.GroupBox2.TabIndex = 217
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ranking de Repuestos"
        '
        'chkPedidosRanking
        '
        Me.chkPedidosRanking.Checked = True
        Me.chkPedidosRanking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPedidosRanking.Location = New System.Drawing.Point(6, 112)
        Me.chkPedidosRanking.Name = "chkPedidosRanking"
        Me.chkPedidosRanking.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPedidosRanking.Size = New System.Drawing.Size(140, 17)
        Me.chkPedidosRanking.TabIndex = 11
        Me.chkPedidosRanking.Text = "Pedidos"
        Me.chkPedidosRanking.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPedidosRanking.UseVisualStyleBackColor = True
        '
        'chkReparacionesRanking
        '
        Me.chkReparacionesRanking.Checked = True
        Me.chkReparacionesRanking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReparacionesRanking.Location = New System.Drawing.Point(6, 90)
        Me.chkReparacionesRanking.Name = "chkReparacionesRanking"
        Me.chkReparacionesRanking.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkReparacionesRanking.Size = New System.Drawing.Size(140, 17)
        Me.chkReparacionesRanking.TabIndex = 10
        Me.chkReparacionesRanking.Text = "Reparaciones"
        Me.chkReparacionesRanking.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReparacionesRanking.UseVisualStyleBackColor = True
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
        Me.btnListadoRanking.UseVisualStyleBackColor = True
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
        Me.PictureBox1.Image = My.Resources.Resources.bat_filetrans_marron_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 219
        Me.PictureBox1.TabStop = False
        '
        'frmEstadisticasRepuestos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 157)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEstadisticasRepuestos"
        Me.Text = "Estadísticas de Repuestos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLimiteRanking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLimiteRanking As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHastaRanking As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesdeRanking As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoRanking As System.Windows.Forms.Button
    Friend WithEvents btnListadoRanking As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkPedidosRanking As System.Windows.Forms.CheckBox
    Friend WithEvents chkReparacionesRanking As System.Windows.Forms.CheckBox
End Class
