<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportes))
        Me.VistaPrevia = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.MenuContextual = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.btnExportar = New System.Windows.Forms.ToolStripMenuItem
        Me.Reloj = New System.Windows.Forms.Timer(Me.components)
        Me.MenuContextual.SuspendLayout()
        Me.SuspendLayout()
        '
        'VistaPrevia
        '
        Me.VistaPrevia.ActiveViewIndex = -1
        Me.VistaPrevia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.VistaPrevia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VistaPrevia.DisplayGroupTree = False
        Me.VistaPrevia.EnableDrillDown = False
        Me.VistaPrevia.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VistaPrevia.Location = New System.Drawing.Point(2, 3)
        Me.VistaPrevia.Name = "VistaPrevia"
        Me.VistaPrevia.SelectionFormula = ""
        Me.VistaPrevia.ShowGroupTreeButton = False
        Me.VistaPrevia.ShowRefreshButton = False
        Me.VistaPrevia.Size = New System.Drawing.Size(849, 500)
        Me.VistaPrevia.TabIndex = 2
        Me.VistaPrevia.ViewTimeSelectionFormula = ""
        '
        'MenuContextual
        '
        Me.MenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImprimir, Me.btnExportar})
        Me.MenuContextual.Name = "MenuContextual"
        Me.MenuContextual.Size = New System.Drawing.Size(140, 48)
        '
        'btnImprimir
        '
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.btnImprimir.Size = New System.Drawing.Size(139, 22)
        Me.btnImprimir.Text = "Imprimir"
        '
        'btnExportar
        '
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.btnExportar.Size = New System.Drawing.Size(139, 22)
        Me.btnExportar.Text = "Exportar"
        '
        'Reloj
        '
        Me.Reloj.Enabled = True
        Me.Reloj.Interval = 1000
        '
        'frmReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 506)
        Me.ContextMenuStrip = Me.MenuContextual
        Me.Controls.Add(Me.VistaPrevia)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(500, 500)
        Me.Name = "frmReportes"
        Me.Text = "Vista Previa"
        Me.MenuContextual.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaPrevia As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents MenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Reloj As System.Windows.Forms.Timer
End Class
