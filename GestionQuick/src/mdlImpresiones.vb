' Prints order and client-list reports with Crystal Reports, or opens a preview form instead when
' the caller asks for one. All three public subs share one module-level ReportDocument. Each
' direct print closes and disposes the previous document before loading a new one, so at most one
' is held, and the last stays open until the next print. The order reports read from ODBC using
' server, database and user values from INIAccess, with the password from getPasswordODBC, and are
' filtered to one order. The client list reads a text data file and receives its filter as a
' report parameter. Any exception is shown in a message box and logged through TXTAccess, and is
' not rethrown.
Imports System.Data.DataTable
Module mdlImpresiones
    ''' <summary>
    ''' Shared by every print routine and left open after printing; it is released only when the
    ''' next direct print starts.
    ''' </summary>
    Private myReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Record selection formula built for the current order print.
    ''' </summary>
    Private query As String
    Private i As Integer
    Private myDataset As DataSet
    ''' <summary>
    ''' Full path of the text data file used by the client listing; it becomes the DatabaseName of
    ''' every table.
    ''' </summary>
    Private strNombreArchivo As String

    ''' <summary>
    ''' When mostrarVistaPRevia is False, the report is loaded, filtered, attached to the database
    ''' and sent to the default printer. Otherwise a frmReportes preview receives the report name
    ''' "Orden" and the id.
    ''' </summary>
    Public Sub imprimirOrden(ByVal idOrden As Long, ByVal mostrarVistaPRevia As Boolean)
        Try
            If mostrarVistaPRevia = False Then

                ' In a single-line If, every statement after Then belongs to it, so Dispose is
                ' also skipped when myReport is Nothing.
                If myReport IsNot Nothing Then myReport.Close() : myReport.Dispose()
                myReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                ' The id is concatenated without quotes. For example, idOrden 1234 gives
                ' {viewOrden.id_orden} = 1234, which limits the report to that order's rows.
                query = "{viewOrden.id_orden} = " & idOrden

                myReport.Load(INIAccess.GetCarpetaReportes() & INIAccess.GetReporteOrden())

                myReport.Refresh()

                myReport.RecordSelectionFormula = query


                'Defino el servidor
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim logOnInfo As CrystalDecisions.Shared.TableLogOnInfo
                Dim logOnInfos As CrystalDecisions.Shared.TableLogOnInfos
                ' A single ConnectionInfo object is assigned to every table in the loop below.
                Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                logOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
                logOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()

                With connectionInfo
                    .ServerName = INIAccess.GetServerNameODBC
                    .DatabaseName = INIAccess.GetDatabaseNameODBC
                    .UserID = INIAccess.GetUserIDODBC
                    .Password = getPasswordODBC()
                End With

                tables = myReport.Database.Tables
                ' Each table's existing LogOnInfo is kept, and only its ConnectionInfo is swapped,
                ' so all tables read from the configured ODBC server and database.
                For Each table In tables
                    logOnInfo = table.LogOnInfo
                    logOnInfo.ConnectionInfo = connectionInfo
                    table.ApplyLogOnInfo(logOnInfo)

                Next table

                ' The same formula is assigned again after the logon info is applied, so the
                ' filter in effect is the one built above.
                myReport.RecordSelectionFormula = query

                ' Sets the height of the report's first section from the configured top margin. A
                ' non-numeric INI value makes CInt throw, and the Catch block reports it.
                myReport.ReportDefinition.Sections(0).Height = CInt(INIAccess.GetMargenSuperiorOrden())
                ' Arguments are copies, collated, start page and end page, so one copy of page 1
                ' only is printed.
                myReport.PrintToPrinter(1, True, 1, 1)

            Else
                ' The preview form is shown non-modally as an MDI child of frmMenuPrincipal, so
                ' this sub returns at once and the form loads the report itself.
                Dim frmCRVOrden As New frmReportes
                frmCRVOrden.strNombreReporte = "Orden"
                frmCRVOrden.idOrden = idOrden
                frmCRVOrden.MdiParent = frmMenuPrincipal
                frmCRVOrden.Text = "Vista Previa - Orden " & idOrden
                frmCRVOrden.Show()

            End If

        Catch ex As Exception
            ' The error is first shown to the user, then written to the error log tagged with the
            ' module and routine names.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & "mdlImpresiones" & Space(1) & "imprimirOrden")
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as imprimirOrden, but using the detail-report file from INIAccess and leaving the
    ''' first section's height unchanged.
    ''' </summary>
    Public Sub imprimirDetalleOrden(ByVal idOrden As Long, ByVal mostrarVistaPRevia As Boolean)
        Try
            If mostrarVistaPRevia = False Then

                If myReport IsNot Nothing Then myReport.Close() : myReport.Dispose()
                myReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                query = "{viewOrden.id_orden} = " & idOrden

                myReport.Load(INIAccess.GetCarpetaReportes() & INIAccess.GetReporteDetalleOrden())

                myReport.Refresh()

                myReport.RecordSelectionFormula = query


                'Defino el servidor
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim logOnInfo As CrystalDecisions.Shared.TableLogOnInfo
                Dim logOnInfos As CrystalDecisions.Shared.TableLogOnInfos
                Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                logOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
                logOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()

                With connectionInfo
                    .ServerName = INIAccess.GetServerNameODBC
                    .DatabaseName = INIAccess.GetDatabaseNameODBC
                    .UserID = INIAccess.GetUserIDODBC
                    .Password = getPasswordODBC()
                End With

                tables = myReport.Database.Tables
                For Each table In tables
                    logOnInfo = table.LogOnInfo
                    logOnInfo.ConnectionInfo = connectionInfo
                    table.ApplyLogOnInfo(logOnInfo)

                Next table

                myReport.RecordSelectionFormula = query

                ' Prints only page 1 of the detail report.
                myReport.PrintToPrinter(1, True, 1, 1)

            Else
                Dim frmCRVDetalleOrden As New frmReportes
                frmCRVDetalleOrden.strNombreReporte = "DetalleOrden"
                frmCRVDetalleOrden.idOrden = idOrden
                frmCRVDetalleOrden.MdiParent = frmMenuPrincipal
                frmCRVDetalleOrden.Text = "Vista Previa - Detalle Orden " & idOrden
                frmCRVDetalleOrden.Show()

            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & "mdlImpresiones" & Space(1) & "imprimirDetalleOrden")
        End Try

    End Sub

    ''' <summary>
    ''' Prints the client listing from a text data source, or opens a frmReportesTXT preview.
    ''' strFiltro reaches the printed report through its "Filtro" parameter.
    ''' </summary>
    Public Sub imprimirListadoClientes(ByVal mostrarVistaPrevia As Boolean, ByVal strFiltro As String)
        Try
            If mostrarVistaPrevia = False Then 'Imprimo

                If myReport IsNot Nothing Then myReport.Close() : myReport.Dispose()
                myReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument()

                myReport.Load(INIAccess.GetCarpetaReportesTXT & INIAccess.GetReporteListadoClientes)
                ' The data file path is the TXT temp folder joined with the listing's data file
                ' name.
                strNombreArchivo = INIAccess.GetCarpetaReportesTXTTemp & INIAccess.GetDatosListadoClientes

                myReport.Refresh()

                'Pongo la ruta
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim logOnInfo As CrystalDecisions.Shared.TableLogOnInfo
                Dim connectionInfoTXT As New CrystalDecisions.Shared.ConnectionInfo

                logOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()

                ' Only DatabaseName is set, because the connection names a file rather than a
                ' server with user credentials.
                With connectionInfoTXT
                    .DatabaseName = strNombreArchivo
                End With

                tables = myReport.Database.Tables
                For Each table In tables
                    logOnInfo = table.LogOnInfo
                    logOnInfo.ConnectionInfo = connectionInfoTXT
                    table.ApplyLogOnInfo(logOnInfo)
                Next table

                ' Refreshed again after the tables have been pointed at the data file.
                myReport.Refresh()

                ' The report must define a parameter called "Filtro"; if it does not, the lookup
                ' throws and the Catch block handles it.
                myReport.ParameterFields("Filtro").CurrentValues.AddValue(strFiltro)

                ' Start and end page 0 send every page of the listing to the printer.
                myReport.PrintToPrinter(1, True, 0, 0)

            Else ''Vista Previa
                Dim frmCRVListadoClientes As New frmReportesTXT
                frmCRVListadoClientes.strNombreReporte = "ListadoClientes"
                ' The filter text travels to the preview form in its strFechaDesde field.
                frmCRVListadoClientes.strFechaDesde = strFiltro

                frmCRVListadoClientes.MdiParent = frmMenuPrincipal
                frmCRVListadoClientes.Text = "Vista Previa - Listado Clientes"
                frmCRVListadoClientes.Show()

            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & "mdlImpresiones" & Space(1) & "imprimirListadoClientes")
        End Try

    End Sub


End Module
