<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadisticasGrafico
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
        Dim ChartArea2 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend2 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim Series2 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title2 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmEstadisticasGrafico))
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.Chart1 = New Dundas.Charting.WinControl.Chart
        Me.MenuContextual.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemCerrar})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(107, 26)
        '
        'MenuItemCerrar
        '
        Me.MenuItemCerrar.Name = "MenuItemCerrar"
        Me.MenuItemCerrar.Size = New System.Drawing.Size(106, 22)
        Me.MenuItemCerrar.Text = "Cerrar"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Chart1.BackGradientEndColor = System.Drawing.Color.White
        Me.Chart1.BackGradientType = Dundas.Charting.WinControl.GradientType.DiagonalLeft
        Me.Chart1.BorderLineColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Chart1.BorderLineStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        Me.Chart1.BorderSkin.FrameBackColor = System.Drawing.Color.CornflowerBlue
        Me.Chart1.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.CornflowerBlue
        Me.Chart1.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.Chart1.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        ChartArea2.Area3DStyle.Enable3D = True
        ChartArea2.Area3DStyle.Light = Dundas.Charting.WinControl.LightStyle.Realistic
        ChartArea2.AxisX.Interval = 1
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX.Title = "xcvxcvzxc"
        ChartArea2.AxisX2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX2.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY.Title = "xzcvxcvvc"
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisY2.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.BackColor = System.Drawing.Color.White
        ChartArea2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        ChartArea2.BorderStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
        ChartArea2.Name = "Default"
        ChartArea2.ShadowOffset = 2
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.ContextMenuStrip = Me.MenuContextual
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.BackColor = System.Drawing.Color.White
        Legend2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Legend2.Enabled = False
        Legend2.Name = "Default"
        Legend2.ShadowOffset = 2
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = Dundas.Charting.WinControl.ChartColorPalette.None
        Series2.BorderColor = System.Drawing.Color.White
        Series2.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Series2.CustomAttributes = "DrawSideBySide=True"
        Series2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Series2.Name = "Series1"
        Series2.ShadowOffset = 2
        Series2.ShowLabelAsValue = True
        Series2.XValueIndexed = True
        Series2.XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(511, 243)
        Me.Chart1.TabIndex = 2
        Me.Chart1.Text = "Chart2"
        Title2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Title2.Name = "Title1"
        Title2.Text = "este es el titulo"
        Me.Chart1.Titles.Add(Title2)
        Me.Chart1.UI.Toolbar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Chart1.UI.Toolbar.BorderSkin.PageColor = System.Drawing.Color.Transparent
        Me.Chart1.UI.Toolbar.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        Me.Chart1.UI.Toolbar.Enabled = True
        '
        'frmEstadisticasGrafico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 243)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.Chart1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(519, 248)
        Me.Name = "frmEstadisticasGrafico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmGraficoEstadisticas"
        Me.MenuContextual.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chart1 As Dundas.Charting.WinControl.Chart
End Class
