Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Callers set the public fields before showing the form, since Load reads them to choose the
''' report and its parameters.
''' </summary>
Public Class frmReportesTXT
    ' Public declarations must go here
    Public strTotalEnTexto As String = ""       ' Para imprimir el nombre del repuesto.
    Public strNombreReporte As String
    Public strNombreArchivo As String
    Public strFechaDesde As String = ""         ' Utilizado en el Listado de Clientes para imprimir el filtro seleccionado.
    Public StrFechaHasta As String = ""
    Public strRepuesto As String = ""           ' Para imprimir el repuesto de un determinado ID orden con el reporte creado para ello.
    Public strFiltros As String = ""            ' Para mostrar la columna de filtros aplicados en un TXT.
    Public strTitulo As String                  ' Para cambiar el título de un reporte TXT a imprimir.
    Public strCol1 As String                    ' Para cambiar el nombre de la columna 1 en un reporte TXT a imprimir.
    Public strCol2 As String                    ' Para cambiar el nombre de la columna 2 en un reporte TXT a imprimir.

    ' Private declarations must go here.
    Private myReport As ReportDocument
    ''' <summary>
    ''' Taken when the form is created; Reloj_Tick restores it every second while the form is open,
    ''' and stops after the first failure.
    ''' </summary>
    Private directorioSistema As String = System.IO.Directory.GetCurrentDirectory

    Private Sub frmReportesTXT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Reporte por defecto.
            myReport = New ReportDocument()

            ' The report name picks both the report file and the text data file. Folder and file
            ' values are joined with no separator, so folder values must end with one.
            Select Case Me.strNombreReporte
                Case "ListadoClientes"
                    myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteListadoClientes)
                    Me.strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosListadoClientes
                Case "ListadoEstadisticas"
                    myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteListadoEstadisticas)
                    Me.strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosListadoEstadisticas
                Case "ListadoAsignaciones"
                    myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteListadoAsignaciones)
                    Me.strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosListadoAsignaciones
                Case "MovimientosStockRepuesto"
                    myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteMovimientosStockRepuesto)
                    Me.strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosMovimientosStockRepuesto
                Case "ListadoStockRepuestos"
                    myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteListadoStockRepuestos)
                    Me.strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosListadoStockRepuestos
                Case Else
                    Me.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select

            ' Must run after strNombreArchivo is set above.
            setearServerDeReporte()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmReportesTXT_Load")
        End Try
        ' Placed after the Try so the cursor is restored even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Points every report table at the text file, fills the parameters and hands the report to the
    ''' viewer. Errors are shown and logged, not rethrown.
    ''' </summary>
    Private Sub setearServerDeReporte()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Esta función define el origen de datos del reporte a imprimir.
            ' Setea las políticas y propiedades de las tablas y las asocia al reporte actual.

            Dim logOnInfo As New TableLogOnInfo
            Dim conn As New ConnectionInfo()
            Dim tablas As Tables
            Dim tabla As Table

            With conn
                ' Only the data file path is set; no server, user or password.
                .DatabaseName = Me.strNombreArchivo
            End With

            tablas = myReport.Database.Tables
            For Each tabla In tablas
                logOnInfo = tabla.LogOnInfo
                ' All tables share one connection, so they all read the same file.
                logOnInfo.ConnectionInfo = conn
                tabla.ApplyLogOnInfo(logOnInfo)
            Next tabla
            ' Refrescamos.
            myReport.Refresh()

            Select Case Me.strNombreReporte
                Case "ListadoAsignaciones"
                    ' Este reporte tiene parámetros para mostrar leyendas.
                    myReport.ParameterFields("Fecha").CurrentValues.AddValue(Me.strFechaDesde)
                Case "ListadoClientes"
                    ' Este reporte tiene parámetros para mostrar leyendas (filtros).
                    myReport.ParameterFields("Filtro").CurrentValues.AddValue(Me.strFechaDesde)
                Case Else
            End Select

            ' Each parameter is set only when its field is not empty, and its name must exist in
            ' the loaded report.
            If Me.strRepuesto <> "" Then
                ' For example "X" is shown as "REPUESTO: X".
                myReport.ParameterFields("Repuesto").CurrentValues.AddValue("REPUESTO: " & Me.strRepuesto)
            End If

            If Me.strFiltros <> "" Then
                myReport.ParameterFields("Filtros").CurrentValues.AddValue(Me.strFiltros)
            End If

            ' strTitulo, strCol1 and strCol2 start as Nothing, which VB compares equal to "", so
            ' an unset field is skipped too.
            If Me.strTitulo <> "" Then
                myReport.ParameterFields("Titulo").CurrentValues.AddValue(Me.strTitulo)
            End If

            If Me.strCol1 <> "" Then
                myReport.ParameterFields("Col1").CurrentValues.AddValue(Me.strCol1)
            End If

            If Me.strCol2 <> "" Then
                myReport.ParameterFields("Col2").CurrentValues.AddValue(Me.strCol2)
            End If


            ' Mostramos el reporte.
            VistaPrevia.ReportSource = myReport

            VistaPrevia.Update()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearServerDeReporte")
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub frmReportesTXT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If myReport IsNot Nothing Then
            VistaPrevia.ReportSource = Nothing
            myReport.Close()
            myReport.Dispose()
            myReport = Nothing
        End If
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Me.VistaPrevia.PrintReport()
    End Sub

    Private Sub btnExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Me.VistaPrevia.ExportReport()
    End Sub

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reloj.Tick
        Try
            System.IO.Directory.SetCurrentDirectory(Me.directorioSistema)
        Catch ex As Exception
            Reloj.Stop()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Reloj_Tick")
        End Try
    End Sub

End Class
