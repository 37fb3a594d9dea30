' Shows a Crystal Reports document in the VistaPrevia viewer and lets the user print or export it.
' The caller sets the public fields, above all strNombreReporte, before the form loads. Load then
' picks the report file from the INI settings. For the order and part-request reports it builds a
' record selection formula from an id and calls setearServerDeReporte, which points the report's
' tables at the configured ODBC server and binds the viewer. Closing the form detaches and
' releases the report.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmReportes

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in Load and released in FormClosed. Both setearServerDeReporte and the viewer work
    ''' on this single instance.
    ''' </summary>
    Private myReport As ReportDocument

    'Campos publicos
    Public strNombreReporte As String 'Para saber con cual reporte tengo que trabajar
    Public strNombreArchivo As String 'En el caso que se necesite llamar a un ULTIMO REPORTE se le pasa el nombre
    Public strFechaDesde As String
    Public StrFechaHasta As String
    Public strFiltro As String
    ''' <summary>
    ''' Read only by the ListadoAsignaciones case. It becomes the data of that report's "Datos"
    ''' table.
    ''' </summary>
    Public myDataTable1 As New DataTable
    Public idMarca As Long = 0
    Public idOrden As Long = 0
    Public idRepuestoPedido As Long = 0

    'Campos privados
    Private query As String
    ''' <summary>
    ''' Captured when the form is created, so Reloj_Tick can put the working folder back here every
    ''' second while the form is open, until the first failure.
    ''' </summary>
    Private directorioSistema As String = Directory.GetCurrentDirectory

    Private Sub frmReportes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            myReport = New ReportDocument

            ' Any name not listed here closes the form before a report is loaded. In that case
            ' setearServerDeReporte is never reached.
            Select Case strNombreReporte
                Case "ListadoAsignaciones"
                    myReport.Load(INIAccess.GetCarpetaReportes + INIAccess.GetReporteListadoAsignaciones)

                    ' This report gets its rows from myDataTable1 rather than from the server. For
                    ' that reason this branch exits early and skips the ODBC logon step.
                    myReport.Database.Tables("Datos").SetDataSource(myDataTable1)

                    myReport.ParameterFields("Fecha").CurrentValues.AddValue(strFechaDesde)

                    VistaPrevia.ReportSource = myReport

                    Exit Sub

                Case "Orden"
                    ' The id is concatenated straight into the formula. For example, idOrden = 15
                    ' gives {viewOrden.id_orden} = 15. If the caller leaves the default of 0, the
                    ' formula becomes {viewOrden.id_orden} = 0.
                    query = "{viewOrden.id_orden} = " & idOrden
                    myReport.Load(INIAccess.GetCarpetaReportes + INIAccess.GetReporteOrden)

                Case "DetalleOrden"
                    query = "{viewOrden.id_orden} = " & idOrden
                    myReport.Load(INIAccess.GetCarpetaReportes + INIAccess.GetReporteDetalleOrden)

                Case "Pedido"
                    query = "{viewRepuestosPedidos.id_repuesto_pedido} = " & idRepuestoPedido
                    myReport.Load(INIAccess.GetCarpetaReportes + INIAccess.GetReportePedido)

                Case Else
                    Me.Close()
                    Exit Sub
            End Select

            ' Only the Orden, DetalleOrden and Pedido cases reach this call. Each of them has set
            ' both query and the loaded report file.
            setearServerDeReporte()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmReportes_Load")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImprimir.Click
        VistaPrevia.PrintReport()
    End Sub
    Private Sub btnExportar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportar.Click
        VistaPrevia.ExportReport()
    End Sub

    Private Sub setearServerDeReporte()
        Try
            ' The wait cursor stays on until the final line resets it. This happens even after a
            ' caught error.
            Cursor = Cursors.WaitCursor

            myReport.Refresh()

            myReport.RecordSelectionFormula = query

            'Tablas del reporte
            Dim tabla As Table
            Dim tlis As New TableLogOnInfos
            Dim tli As New TableLogOnInfo
            Dim tablas As Tables

            'Servidor Principal
            Dim con As New ConnectionInfo() With _
                {
                    .ServerName = INIAccess.GetServerNameODBC,
                    .DatabaseName = INIAccess.GetDatabaseNameODBC,
                    .UserID = INIAccess.GetUserIDODBC,
                    .Password = mdlSistema.getPasswordODBC()
                }

            tablas = myReport.Database.Tables
            'conexion archivos principales de la BD
            For Each tabla In tablas
                ' Each table's saved logon is replaced by con. This makes the report read from the
                ' server named in the INI settings instead of the one stored in the report file.
                tli = tabla.LogOnInfo
                tli.ConnectionInfo = con ' conectando la tabla del reporte con la nueva ubicacion
                tabla.ApplyLogOnInfo(tli)
            Next

            ' The formula is assigned again after the tables have been pointed at the new server.
            myReport.RecordSelectionFormula = query

            If strNombreReporte = "Orden" Then
                ' Only the Orden report gets its first section resized. The height comes from the
                ' INI setting, in the report engine's units.
                myReport.ReportDefinition.Sections(0).Height = INIAccess.GetMargenSuperiorOrden
            End If

            VistaPrevia.ReportSource = myReport
            VistaPrevia.Update()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearServerDeReporte")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        Try
            Directory.SetCurrentDirectory(directorioSistema)

        Catch ex As Exception
            ' Stopping the timer first keeps a failing folder reset from showing a new message box
            ' on every tick.
            Reloj.Stop()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Reloj_Tick")
        End Try
    End Sub

    Private Sub frmReportes_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If myReport IsNot Nothing Then
            ' The viewer is detached before the document is closed and disposed. This way it does
            ' not keep a reference to a disposed report.
            VistaPrevia.ReportSource = Nothing
            myReport.Close()
            myReport.Dispose()
            myReport = Nothing
        End If
    End Sub
End Class
