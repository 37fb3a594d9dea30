<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarRepuestosDesdeArchivo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarRepuestosDesdeArchivo))
        Me.lblConteoDeRegistros = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnBuscarArchivo = New System.Windows.Forms.Button
        Me.AbrirArchivo = New System.Windows.Forms.OpenFileDialog
        Me.lblAccion = New System.Windows.Forms.Label
        Me.lblAccion1 = New System.Windows.Forms.Label
        Me.lblImportando = New System.Windows.Forms.Label
        Me.BarraDeEstado = New System.Windows.Forms.StatusStrip
        Me.BarraProgreso = New System.Windows.Forms.ToolStripProgressBar
        Me.Grupo1Fase = New System.Windows.Forms.GroupBox
        Me.lblNombreArchivo = New System.Windows.Forms.Label
        Me.Grupo2Fase = New System.Windows.Forms.GroupBox
        Me.lblActualizados = New System.Windows.Forms.Label
        Me.lblAgregados = New System.Windows.Forms.Label
        Me.btnABMMarcas = New System.Windows.Forms.Button
        Me.CboMarcas = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnActualizarDatos = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblPorcentaje = New System.Windows.Forms.Label
        Me.BarraDeEstado.SuspendLayout()
        Me.Grupo1Fase.SuspendLayout()
        Me.Grupo2Fase.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblConteoDeRegistros
        '
        Me.lblConteoDeRegistros.AutoSize = True
        Me.lblConteoDeRegistros.Location = New System.Drawing.Point(15, 114)
        Me.lblConteoDeRegistros.Name = "lblConteoDeRegistros"
        Me.lblConteoDeRegistros.Size = New System.Drawing.Size(65, 13)
        Me.lblConteoDeRegistros.TabIndex = 178
        Me.lblConteoDeRegistros.Text = "Registros: 0"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelar.Location = New System.Drawing.Point(395, 401)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 175
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnBuscarArchivo
        '
        Me.btnBuscarArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBuscarArchivo.Location = New System.Drawing.Point(18, 20)
        Me.btnBuscarArchivo.Name = "btnBuscarArchivo"
        Me.btnBuscarArchivo.Size = New System.Drawing.Size(105, 23)
        Me.btnBuscarArchivo.TabIndex = 174
        Me.btnBuscarArchivo.Text = "&Buscar Archivo"
        Me.btnBuscarArchivo.UseVisualStyleBackColor = True
        '
        'AbrirArchivo
        '
        Me.AbrirArchivo.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'lblAccion
        '
        Me.lblAccion.AutoSize = True
        Me.lblAccion.Location = New System.Drawing.Point(15, 93)
        Me.lblAccion.Name = "lblAccion"
        Me.lblAccion.Size = New System.Drawing.Size(15, 13)
        Me.lblAccion.TabIndex = 186
        Me.lblAccion.Text = ".."
        '
        'lblAccion1
        '
        Me.lblAccion1.AutoSize = True
        Me.lblAccion1.Location = New System.Drawing.Point(17, 21)
        Me.lblAccion1.Name = "lblAccion1"
        Me.lblAccion1.Size = New System.Drawing.Size(15, 13)
        Me.lblAccion1.TabIndex = 187
        Me.lblAccion1.Text = ".."
        '
        'lblImportando
        '
        Me.lblImportando.AutoSize = True
        Me.lblImportando.Location = New System.Drawing.Point(17, 48)
        Me.lblImportando.Name = "lblImportando"
        Me.lblImportando.Size = New System.Drawing.Size(65, 13)
        Me.lblImportando.TabIndex = 188
        Me.lblImportando.Text = "Registros: 0"
        '
        'BarraDeEstado
        '
        Me.BarraDeEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BarraProgreso})
        Me.BarraDeEstado.Location = New System.Drawing.Point(0, 318)
        Me.BarraDeEstado.Name = "BarraDeEstado"
        Me.BarraDeEstado.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.BarraDeEstado.Size = New System.Drawing.Size(402, 22)
        Me.BarraDeEstado.SizingGrip = False
        Me.BarraDeEstado.TabIndex = 189
        '
        'BarraProgreso
        '
        Me.BarraProgreso.Name = "BarraProgreso"
        Me.BarraProgreso.Size = New System.Drawing.Size(400, 16)
        Me.BarraProgreso.Step = 1
        Me.BarraProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Grupo1Fase
        '
        Me.Grupo1Fase.Controls.Add(Me.lblNombreArchivo)
        Me.Grupo1Fase.Controls.Add(Me.lblConteoDeRegistros)
        Me.Grupo1Fase.Controls.Add(Me.lblAccion)
        Me.Grupo1Fase.Controls.Add(Me.btnBuscarArchivo)
        Me.Grupo1Fase.Location = New System.Drawing.Point(81, 12)
        Me.Grupo1Fase.Name = "Grupo1Fase"
        Me.Grupo1Fase.Size = New System.Drawing.Size(313, 137)
        Me.Grupo1Fase.TabIndex = 190
        Me.Grupo1Fase.TabStop = False
        Me.Grupo1Fase.Text = "1 Fase (Identificación y Checkeo)"
        '
        'lblNombreArchivo
        '
        Me.lblNombreArchivo.Location = New System.Drawing.Point(15, 55)
        Me.lblNombreArchivo.Name = "lblNombreArchivo"
        Me.lblNombreArchivo.Size = New System.Drawing.Size(282, 38)
        Me.lblNombreArchivo.TabIndex = 187
        Me.lblNombreArchivo.Text = "nombre Archivo"
        '
        'Grupo2Fase
        '
        Me.Grupo2Fase.Controls.Add(Me.lblPorcentaje)
        Me.Grupo2Fase.Controls.Add(Me.lblActualizados)
        Me.Grupo2Fase.Controls.Add(Me.lblAgregados)
        Me.Grupo2Fase.Controls.Add(Me.btnABMMarcas)
        Me.Grupo2Fase.Controls.Add(Me.CboMarcas)
        Me.Grupo2Fase.Controls.Add(Me.Label4)
        Me.Grupo2Fase.Controls.Add(Me.btnActualizarDatos)
        Me.Grupo2Fase.Controls.Add(Me.lblAccion1)
        Me.Grupo2Fase.Controls.Add(Me.lblImportando)
        Me.Grupo2Fase.Location = New System.Drawing.Point(81, 155)
        Me.Grupo2Fase.Name = "Grupo2Fase"
        Me.Grupo2Fase.Size = New System.Drawing.Size(313, 156)
        Me.Grupo2Fase.TabIndex = 191
        Me.Grupo2Fase.TabStop = False
        Me.Grupo2Fase.Text = "2da Fase (Almacenamiento)"
        Me.Grupo2Fase.Visible = False
        '
        'lblActualizados
        '
        Me.lblActualizados.AutoSize = True
        Me.lblActualizados.Location = New System.Drawing.Point(124, 72)
        Me.lblActualizados.Name = "lblActualizados"
        Me.lblActualizados.Size = New System.Drawing.Size(80, 13)
        Me.lblActualizados.TabIndex = 197
        Me.lblActualizados.Text = "Actualizados: 0"
        '
        'lblAgregados
        '
        Me.lblAgregados.AutoSize = True
        Me.lblAgregados.Location = New System.Drawing.Point(17, 72)
        Me.lblAgregados.Name = "lblAgregados"
        Me.lblAgregados.Size = New System.Drawing.Size(72, 13)
        Me.lblAgregados.TabIndex = 196
        Me.lblAgregados.Text = "Agregados: 0"
        '
        'btnABMMarcas
        '
        Me.btnABMMarcas.FlatAppearance.BorderSize = 0
        Me.btnABMMarcas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABMMarcas.Image = CType(resources.GetObject("btnABMMarcas.Image"), System.Drawing.Image)
        Me.btnABMMarcas.Location = New System.Drawing.Point(282, 97)
        Me.btnABMMarcas.Name = "btnABMMarcas"
        Me.btnABMMarcas.Size = New System.Drawing.Size(21, 21)
        Me.btnABMMarcas.TabIndex = 194
        Me.btnABMMarcas.UseVisualStyleBackColor = False
        '
        'CboMarcas
        '
        Me.CboMarcas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboMarcas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboMarcas.FormattingEnabled = True
        Me.CboMarcas.Location = New System.Drawing.Point(63, 97)
        Me.CboMarcas.MaxLength = 100
        Me.CboMarcas.Name = "CboMarcas"
        Me.CboMarcas.Size = New System.Drawing.Size(213, 21)
        Me.CboMarcas.TabIndex = 193
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 195
        Me.Label4.Text = "Marca:"
        '
        'btnActualizarDatos
        '
        Me.btnActualizarDatos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnActualizarDatos.Location = New System.Drawing.Point(19, 124)
        Me.btnActualizarDatos.Name = "btnActualizarDatos"
        Me.btnActualizarDatos.Size = New System.Drawing.Size(111, 23)
        Me.btnActualizarDatos.TabIndex = 192
        Me.btnActualizarDatos.Text = "&Actualizar datos"
        Me.btnActualizarDatos.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bat_filetrans_marron_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 48)
        Me.PictureBox1.TabIndex = 176
        Me.PictureBox1.TabStop = False
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentaje.Location = New System.Drawing.Point(196, 121)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(80, 32)
        Me.lblPorcentaje.TabIndex = 198
        Me.lblPorcentaje.Text = "0 %"
        Me.lblPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImportarRepuestosDesdeArchivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 340)
        Me.Controls.Add(Me.Grupo2Fase)
        Me.Controls.Add(Me.Grupo1Fase)
        Me.Controls.Add(Me.BarraDeEstado)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarRepuestosDesdeArchivo"
        Me.Text = "Importar Repuestos desde Archivo"
        Me.BarraDeEstado.ResumeLayout(False)
        Me.BarraDeEstado.PerformLayout()
        Me.Grupo1Fase.ResumeLayout(False)
        Me.Grupo1Fase.PerformLayout()
        Me.Grupo2Fase.ResumeLayout(False)
        Me.Grupo2Fase.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblConteoDeRegistros As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnBuscarArchivo As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AbrirArchivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblAccion As System.Windows.Forms.Label
    Friend WithEvents lblAccion1 As System.Windows.Forms.Label
    Friend WithEvents lblImportando As System.Windows.Forms.Label
    Friend WithEvents BarraDeEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents BarraProgreso As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Grupo1Fase As System.Windows.Forms.GroupBox
    Friend WithEvents Grupo2Fase As System.Windows.Forms.GroupBox
    Friend WithEvents lblNombreArchivo As System.Windows.Forms.Label
    Friend WithEvents btnActualizarDatos As System.Windows.Forms.Button
    Friend WithEvents btnABMMarcas As System.Windows.Forms.Button
    Friend WithEvents CboMarcas As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblActualizados As System.Windows.Forms.Label
    Friend WithEvents lblAgregados As System.Windows.Forms.Label
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
End Class
