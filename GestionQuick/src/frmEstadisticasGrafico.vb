' Draws a statistics chart from a SQL query when the form loads. The caller must set query,
' campoColumnas and the three title fields before showing the form, because Load reads them only
' once. armarQuery opens a PostgreSQL connection, binds the reader's rows to Chart1, then sets the
' titles and styles the second series. Errors are shown in a message box and written to the error
' log, and the form stays open.
#Region "Imports"

Imports ClasesGestionQuick
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports GestionQuick.ClasesGestionQuick.clsDefinicionClases
Imports NpgsqlTypes
Imports Npgsql
Imports Dundas.Charting.WinControl
Imports ClasesConexionGestionQuick.ClasesConexion

#End Region

Public Class frmEstadisticasGrafico


#Region "Variables Públicas"
    Public query As String
    Public campoColumnas As String
    Public tituloGrafico As String = ""
    Public tituloEjeX As String = ""
    Public tituloEjeY As String = ""
#End Region

#Region "Load Form"

    ''' <summary>
    ''' Only delegates to armarQuery. That method catches its own errors, so this outer handler is
    ''' reached only by failures outside it.
    ''' </summary>
    Private Sub frmGraficoEstadisticas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            armarQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmGraficoEstadisticas_Load")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Funciones"

    Private Sub armarQuery()

        Try
            Dim comm As NpgsqlCommand
            Dim conn As NpgsqlConnection
            Dim strConn As String
            Dim reader As NpgsqlDataReader

            '
            'Defino lo que va a devolver el chart
            '
            strConn = mdlDefinicionClases.clsUtilidades.getStringConection()
            conn = New NpgsqlConnection(strConn)
            comm = New NpgsqlCommand(query, conn)
            ' The connection must be open before ExecuteReader runs.
            comm.Connection.Open()
            Try
            ' CloseConnection makes reader.Close also close the connection. The Finally block
            ' closes it again so it is released even if binding or styling throws first.
            reader = comm.ExecuteReader(CommandBehavior.CloseConnection)

            '
            'Armo el Chart
            '
            Chart1.DataBindTable(CType(reader, IEnumerable), Me.campoColumnas)

            Chart1.Legend.Enabled = False

            ' Item(0) on Titles and ChartAreas requires at least one title and one chart area
            ' defined on the chart beforehand.
            Chart1.Titles.Item(0).Text = Me.tituloGrafico

            Chart1.ChartAreas.Item(0).AxisX.Title = Me.tituloEjeX
            Chart1.ChartAreas.Item(0).AxisY.Title = Me.tituloEjeY

            'series
            Chart1.Series.Item(1).Palette = ChartColorPalette.None
            Chart1.Series.Item(1).BorderColor = Color.White
            Chart1.Series.Item(1).BorderWidth = 1
            Chart1.Series.Item(1).ShowLabelAsValue = True
            ' "0" shows each point's label as a whole number, so 12.6 displays as 13.
            Chart1.Series.Item(1).LabelFormat = "0"

            reader.Close()
            Finally
            conn.Close()
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "armarQuery")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "MenuContextual"

    Private Sub MenuItemCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCerrar.Click
        Me.Close()
    End Sub

#End Region

    Private Sub Chart1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Chart1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
