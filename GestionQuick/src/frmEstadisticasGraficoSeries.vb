' Shows two series on one chart: repairs in serie1 and warranties in serie2. The caller fills both
' public Series objects with points and sets the title fields before the form loads. Load then
' replaces the chart's existing series with these two, gives both the same border and label style,
' sets their legend text and applies the titles.
Imports ClasesGestionQuick
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports GestionQuick.ClasesGestionQuick.clsDefinicionClases
Imports NpgsqlTypes
Imports Npgsql
Imports Dundas.Charting.WinControl
Imports ClasesConexionGestionQuick.ClasesConexion

Public Class frmEstadisticasGraficoSeries

#Region "Variables Públicas"
    Public serie1 As New Dundas.Charting.WinControl.Series
    Public serie2 As New Dundas.Charting.WinControl.Series
    Public tituloGrafico As String = ""
    Public tituloEjeX As String = ""
    Public tituloEjeY As String = ""
#End Region

#Region "Load Form"

    Private Sub frmEstadisticasGraficoSeries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' Clearing first leaves only the two caller-supplied series on the chart.
            Chart1.Series.Clear()
            'serie1 (reparaciones)
            serie1.BorderColor = Color.White
            serie1.BorderWidth = 1
            serie1.LabelFormat = "0"
            serie1.ShowLabelAsValue = True
            serie1.LegendText = "Reparaciones"

            'serie2 (garantias)
            serie2.BorderColor = Color.White
            serie2.BorderWidth = 1
            serie2.LabelFormat = "0"
            serie2.ShowLabelAsValue = True
            serie2.LegendText = "Garantias"

            ' The order of adding sets drawing and legend order, with repairs first.
            Chart1.Series.Add(serie1)
            Chart1.Series.Add(serie2)

            ' Item(0) requires a title and a chart area already defined on the chart.
            Chart1.Titles.Item(0).Text = Me.tituloGrafico
            Chart1.ChartAreas.Item(0).AxisX.Title = Me.tituloEjeX
            Chart1.ChartAreas.Item(0).AxisY.Title = Me.tituloEjeY

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEstadisticasGraficoSeries_Load")
        End Try

    End Sub

#End Region

#Region "MenuContextual"

    Private Sub MenuItemCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCerrar.Click
        Me.Close()
    End Sub

#End Region

End Class
