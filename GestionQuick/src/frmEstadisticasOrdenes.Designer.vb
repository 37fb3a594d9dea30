<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticasOrdenes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticasOrdenes))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboServiciosIngresa = New System.Windows.Forms.ComboBox
        Me.chkServicioIngresa = New System.Windows.Forms.CheckBox
        Me.rdEntregadaIngresa = New System.Windows.Forms.RadioButton
        Me.rdPresupuestadaIngresa = New System.Windows.Forms.RadioButton
        Me.rdReparadaIngresa = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtMesAnoHastaIngresa = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesdeIngresa = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoIngresa = New System.Windows.Forms.Button
        Me.btnListadoIngresa = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboServiciosAgrupadaMes = New System.Windows.Forms.ComboBox
        Me.chkServicioAgrupadaMes = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtMesAnoHastaAgrupadaMes = New System.Windows.Forms.DateTimePicker
        Me.dtMesAnoDesdeAgrupadaMes = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoAgrupadaMes = New System.Windows.Forms.Button
        Me.btnListadoAgrupadaMes = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboServiciosAgrupadaDia = New System.Windows.Forms.ComboBox
        Me.chkServicioAgrupadaDia = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtMesAnoAgrupadaDia = New System.Windows.Forms.DateTimePicker
        Me.btnGraficoAgrupadaDia = New System.Windows.Forms.Button
        Me.btnListadoAgrupadaDia = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboServiciosIngresa)
        Me.GroupBox2.Controls.Add(Me.chkServicioIngresa)
        Me.GroupBox2.Controls.Add(Me.rdEntregadaIngresa)
        Me.GroupBox2.Controls.Add(Me.rdPresupuestadaIngresa)
        Me.GroupBox2.Controls.Add(Me.rdReparadaIngresa)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoHastaIngresa)
        Me.GroupBox2.Controls.Add(Me.dtMesAnoDesdeIngresa)
        Me.GroupBox2.Controls.Add(Me.btnGraficoIngresa)
        Me.GroupBox2.Controls.Add(Me.btnListadoIngresa)
        Me.GroupBox2.Location = New System.Drawing.Point(77, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(257, 161)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cantidad de días desde que ingresa"
        '
        'cboServiciosIngresa
        '
        Me.cboServiciosIngresa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboServiciosIngresa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboServiciosIngresa.FormattingEnabled = True
        Me.cboServiciosIngresa.Location = New System.Drawing.Point(77, 64)
        Me.cboServiciosIngresa.MaxLength = 100
        Me.cboServiciosIngresa.Name = "cboServiciosIngresa"
        Me.cboServiciosIngresa.Size = New System.Drawing.Size(101, 21)
        Me.cboServiciosIngresa.TabIndex = 3
        Me.cboServiciosIngresa.Visible = False
        '
        'chkServicioIngresa
        '
        Me.chkServicioIngresa.Location = New System.Drawing.Point(6, 67)
        Me.chkServicioIngresa.Name = "chkServicioIngresa"
        Me.chkServicioIngresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkServicioIngresa.Size = New System.Drawing.Size(68, 17)
        Me.chkServicioIngresa.TabIndex = 2
        Me.chkServicioIngresa.Text = "Servicio:"
        Me.chkServicioIngresa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkServicioIngresa.UseVisualStyleBackColor = True
        '
        'rdEntregadaIngresa
        '
        Me.rdEntregadaIngresa.AutoSize = True
        Me.rdEntregadaIngresa.Location = New System.Drawing.Point(77, 136)
        Me.rdEntregadaIngresa.Name = "rdEntregadaIngresa"
        Me.rdEntregadaIngresa.Size = New System.Drawing.Size(134, 17)
        Me.rdEntregadaIngresa.TabIndex = 6
        Me.rdEntregadaIngresa.Text = "es entregada al cliente"
        Me.rdEntregadaIngresa.UseVisualStyleBackColor = True
        '
        'rdPresupuestadaIngresa
        '
        Me.rdPresupuestadaIngresa.AutoSize = True
        Me.rdPresupuestadaIngresa.Location = New System.Drawing.Point(77, 113)
        Me.rdPresupuestadaIngresa.Name = "rdPresupuestadaIngresa"
        Me.rdPresupuestadaIngresa.Size = New System.Drawing.Size(111, 17)
        Me.rdPresupuestadaIngresa.TabIndex = 5
        Me.rdPresupuestadaIngresa.Text = "es presupuestada"
        Me.rdPresupuestadaIngresa.UseVisualStyleBackColor = True
        '
        'rdReparadaIngresa
        '
        Me.rdReparadaIngresa.AutoSize = True
        Me.rdReparadaIngresa.Checked = True
        Me.rdReparadaIngresa.Location = New System.Drawing.Point(77, 91)
        Me.rdReparadaIngresa.Name = "rdReparadaIngresa"
        Me.rdReparadaIngresa.Size = New System.Drawing.Size(83, 17)
        Me.rdReparadaIngresa.TabIndex = 4
        Me.rdReparadaIngresa.TabStop = True
        Me.rdReparadaIngresa.Text = "es reparada"
        Me.rdReparadaIngresa.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Hasta que:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Desde:"
        '
        'dtMesAnoHastaIngresa
        '
        Me.dtMesAnoHastaIngresa.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHastaIngresa.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHastaIngresa.Location = New System.Drawing.Point(77, 42)
        Me.dtMesAnoHastaIngresa.Name = "dtMesAnoHastaIngresa"
        Me.dtMesAnoHastaIngresa.ShowUpDown = True
        Me.dtMesAnoHastaIngresa.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHastaIngresa.TabIndex = 1
        '
        'dtMesAnoDesdeIngresa
        '
        Me.dtMesAnoDesdeIngresa.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesdeIngresa.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesdeIngresa.Location = New System.Drawing.Point(77, 20)
        Me.dtMesAnoDesdeIngresa.Name = "dtMesAnoDesdeIngresa"
        Me.dtMesAnoDesdeIngresa.ShowUpDown = True
        Me.dtMesAnoDesdeIngresa.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesdeIngresa.TabIndex = 0
        '
        'btnGraficoIngresa
        '
        Me.btnGraficoIngresa.FlatAppearance.BorderSize = 0
        Me.btnGraficoIngresa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoIngresa.Image = CType(resources.GetObject("btnGraficoIngresa.Image"), System.Drawing.Image)
        Me.btnGraficoIngresa.Location = New System.Drawing.Point(162, 20)
        Me.btnGraficoIngresa.Name = "btnGraficoIngresa"
        Me.btnGraficoIngresa.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoIngresa.TabIndex = 7
        Me.btnGraficoIngresa.UseVisualStyleBackColor = True
        '
        'btnListadoIngresa
        '
        Me.btnListadoIngresa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoIngresa.Image = CType(resources.GetObject("btnListadoIngresa.Image"), System.Drawing.Image)
        Me.btnListadoIngresa.Location = New System.Drawing.Point(200, 20)
        Me.btnListadoIngresa.Name = "btnListadoIngresa"
        Me.btnListadoIngresa.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoIngresa.TabIndex = 8
        Me.btnListadoIngresa.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.column_chart
        Me.PictureBox2.Location = New System.Drawing.Point(11, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox2.TabIndex = 219
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.tools
        Me.PictureBox1.Location = New System.Drawing.Point(11, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 218
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboServiciosAgrupadaMes)
        Me.GroupBox1.Controls.Add(Me.chkServicioAgrupadaMes)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoHastaAgrupadaMes)
        Me.GroupBox1.Controls.Add(Me.dtMesAnoDesdeAgrupadaMes)
        Me.GroupBox1.Controls.Add(Me.btnGraficoAgrupadaMes)
        Me.GroupBox1.Controls.Add(Me.btnListadoAgrupadaMes)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 93)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cantidad de ordenes ingresadas agrupadas por mes"
        '
        'cboServiciosAgrupadaMes
        '
        Me.cboServiciosAgrupadaMes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboServiciosAgrupadaMes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboServiciosAgrupadaMes.FormattingEnabled = True
        Me.cboServiciosAgrupadaMes.Location = New System.Drawing.Point(83, 64)
        Me.cboServiciosAgrupadaMes.MaxLength = 100
        Me.cboServiciosAgrupadaMes.Name = "cboServiciosAgrupadaMes"
        Me.cboServiciosAgrupadaMes.Size = New System.Drawing.Size(101, 21)
        Me.cboServiciosAgrupadaMes.TabIndex = 3
        Me.cboServiciosAgrupadaMes.Visible = False
        '
        'chkServicioAgrupadaMes
        '
        Me.chkServicioAgrupadaMes.Location = New System.Drawing.Point(6, 67)
        Me.chkServicioAgrupadaMes.Name = "chkServicioAgrupadaMes"
        Me.chkServicioAgrupadaMes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkServicioAgrupadaMes.Size = New System.Drawing.Size(71, 17)
        Me.chkServicioAgrupadaMes.TabIndex = 2
        Me.chkServicioAgrupadaMes.Text = "Servicio:"
        Me.chkServicioAgrupadaMes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkServicioAgrupadaMes.UseVisualStyleBackColor = True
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
        'dtMesAnoHastaAgrupadaMes
        '
        Me.dtMesAnoHastaAgrupadaMes.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoHastaAgrupadaMes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoHastaAgrupadaMes.Location = New System.Drawing.Point(83, 42)
        Me.dtMesAnoHastaAgrupadaMes.Name = "dtMesAnoHastaAgrupadaMes"
        Me.dtMesAnoHastaAgrupadaMes.ShowUpDown = True
        Me.dtMesAnoHastaAgrupadaMes.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoHastaAgrupadaMes.TabIndex = 1
        '
        'dtMesAnoDesdeAgrupadaMes
        '
        Me.dtMesAnoDesdeAgrupadaMes.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoDesdeAgrupadaMes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoDesdeAgrupadaMes.Location = New System.Drawing.Point(83, 20)
        Me.dtMesAnoDesdeAgrupadaMes.Name = "dtMesAnoDesdeAgrupadaMes"
        Me.dtMesAnoDesdeAgrupadaMes.ShowUpDown = True
        Me.dtMesAnoDesdeAgrupadaMes.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoDesdeAgrupadaMes.TabIndex = 0
        '
        'btnGraficoAgrupadaMes
        '
        Me.btnGraficoAgrupadaMes.FlatAppearance.BorderSize = 0
        Me.btnGraficoAgrupadaMes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoAgrupadaMes.Image = CType(resources.GetObject("btnGraficoAgrupadaMes.Image"), System.Drawing.Image)
        Me.btnGraficoAgrupadaMes.Location = New System.Drawing.Point(228, 20)
        Me.btnGraficoAgrupadaMes.Name = "btnGraficoAgrupadaMes"
        Me.btnGraficoAgrupadaMes.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoAgrupadaMes.TabIndex = 4
        Me.btnGraficoAgrupadaMes.UseVisualStyleBackColor = True
        '
        'btnListadoAgrupadaMes
        '
        Me.btnListadoAgrupadaMes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoAgrupadaMes.Image = CType(resources.GetObject("btnListadoAgrupadaMes.Image"), System.Drawing.Image)
        Me.btnListadoAgrupadaMes.Location = New System.Drawing.Point(266, 20)
        Me.btnListadoAgrupadaMes.Name = "btnListadoAgrupadaMes"
        Me.btnListadoAgrupadaMes.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoAgrupadaMes.TabIndex = 5
        Me.btnListadoAgrupadaMes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboServiciosAgrupadaDia)
        Me.GroupBox3.Controls.Add(Me.chkServicioAgrupadaDia)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.dtMesAnoAgrupadaDia)
        Me.GroupBox3.Controls.Add(Me.btnGraficoAgrupadaDia)
        Me.GroupBox3.Controls.Add(Me.btnListadoAgrupadaDia)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(323, 71)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cantidad de ordenes ingresadas agrupadas por día"
        '
        'cboServiciosAgrupadaDia
        '
        Me.cboServiciosAgrupadaDia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboServiciosAgrupadaDia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboServiciosAgrupadaDia.FormattingEnabled = True
        Me.cboServiciosAgrupadaDia.Location = New System.Drawing.Point(83, 42)
        Me.cboServiciosAgrupadaDia.MaxLength = 100
        Me.cboServiciosAgrupadaDia.Name = "cboServiciosAgrupadaDia"
        Me.cboServiciosAgrupadaDia.Size = New System.Drawing.Size(101, 21)
        Me.cboServiciosAgrupadaDia.TabIndex = 2
        Me.cboServiciosAgrupadaDia.Visible = False
        '
        'chkServicioAgrupadaDia
        '
        Me.chkServicioAgrupadaDia.Location = New System.Drawing.Point(12, 45)
        Me.chkServicioAgrupadaDia.Name = "chkServicioAgrupadaDia"
        Me.chkServicioAgrupadaDia.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkServicioAgrupadaDia.Size = New System.Drawing.Size(65, 17)
        Me.chkServicioAgrupadaDia.TabIndex = 1
        Me.chkServicioAgrupadaDia.Text = "Servicio:"
        Me.chkServicioAgrupadaDia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkServicioAgrupadaDia.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Mes:"
        '
        'dtMesAnoAgrupadaDia
        '
        Me.dtMesAnoAgrupadaDia.CustomFormat = "MMM/yyyy"
        Me.dtMesAnoAgrupadaDia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMesAnoAgrupadaDia.Location = New System.Drawing.Point(83, 20)
        Me.dtMesAnoAgrupadaDia.Name = "dtMesAnoAgrupadaDia"
        Me.dtMesAnoAgrupadaDia.ShowUpDown = True
        Me.dtMesAnoAgrupadaDia.Size = New System.Drawing.Size(76, 21)
        Me.dtMesAnoAgrupadaDia.TabIndex = 0
        '
        'btnGraficoAgrupadaDia
        '
        Me.btnGraficoAgrupadaDia.FlatAppearance.BorderSize = 0
        Me.btnGraficoAgrupadaDia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraficoAgrupadaDia.Image = CType(resources.GetObject("btnGraficoAgrupadaDia.Image"), System.Drawing.Image)
        Me.btnGraficoAgrupadaDia.Location = New System.Drawing.Point(227, 23)
        Me.btnGraficoAgrupadaDia.Name = "btnGraficoAgrupadaDia"
        Me.btnGraficoAgrupadaDia.Size = New System.Drawing.Size(36, 36)
        Me.btnGraficoAgrupadaDia.TabIndex = 3
        Me.btnGraficoAgrupadaDia.UseVisualStyleBackColor = True
        '
        'btnListadoAgrupadaDia
        '
        Me.btnListadoAgrupadaDia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnListadoAgrupadaDia.Image = CType(resources.GetObject("btnListadoAgrupadaDia.Image"), System.Drawing.Image)
        Me.btnListadoAgrupadaDia.Location = New System.Drawing.Point(265, 23)
        Me.btnListadoAgrupadaDia.Name = "btnListadoAgrupadaDia"
        Me.btnListadoAgrupadaDia.Size = New System.Drawing.Size(36, 36)
        Me.btnListadoAgrupadaDia.TabIndex = 4
        Me.btnListadoAgrupadaDia.UseVisualStyleBackColor = True
        '
        'frmEstadisticasOrdenes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 357)
        Me.Controls.Add(Me.GroupBox3)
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
        Me.Name = "frmEstadisticasOrdenes"
        Me.Text = "Estadísticas de Ordenes"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHastaIngresa As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesdeIngresa As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoIngresa As System.Windows.Forms.Button
    Friend WithEvents btnListadoIngresa As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdEntregadaIngresa As System.Windows.Forms.RadioButton
    Friend WithEvents rdPresupuestadaIngresa As System.Windows.Forms.RadioButton
    Friend WithEvents rdReparadaIngresa As System.Windows.Forms.RadioButton
    Friend WithEvents chkServicioIngresa As System.Windows.Forms.CheckBox
    Friend WithEvents cboServiciosIngresa As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboServiciosAgrupadaMes As System.Windows.Forms.ComboBox
    Friend WithEvents chkServicioAgrupadaMes As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoHastaAgrupadaMes As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMesAnoDesdeAgrupadaMes As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoAgrupadaMes As System.Windows.Forms.Button
    Friend WithEvents btnListadoAgrupadaMes As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboServiciosAgrupadaDia As System.Windows.Forms.ComboBox
    Friend WithEvents chkServicioAgrupadaDia As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtMesAnoAgrupadaDia As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGraficoAgrupadaDia As System.Windows.Forms.Button
    Friend WithEvents btnListadoAgrupadaDia As System.Windows.Forms.Button
End Class
