Imports System.Runtime.InteropServices

''' <summary>
''' All reads and writes go through the Win32 private-profile API, which opens the file on every
''' call. Nothing is cached here, so a value written with a setter is what the next getter returns.
''' </summary>
Module INIAccess
    'Módulo que gestiona todos los accesos al archivo INI de configuración

    Private Declare Function WritePrivateProfileString Lib "kernel32" _
            Alias "WritePrivateProfileStringA" ( _
                    ByVal lpApplicationName As String, _
                    ByVal lpKeyName As String, _
                    ByVal lpString As String, _
                    ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The ...A aliases pass strings in the system ANSI code page, so characters outside it are not
    ''' kept in keys, values or paths. The Declare form lets the API write its result into the
    ''' string passed as lpReturnedString.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" _
            Alias "GetPrivateProfileStringA" ( _
                    ByVal lpApplicationName As String, _
                    ByVal lpKeyName As String, _
                    ByVal lpDefault As String, _
                    ByVal lpReturnedString As String, _
                    ByVal nSize As Integer, _
                    ByVal lpFileName As String) As Integer

    '## DOC #################################################################
    '## Nombre Función: INIRead
    '##
    '## Descripción: Leer una variable de un archivo INI
    '##
    '## Datos Retornados: Valor de la key indicada. Si no existe retorna una cadena vacía
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '##         SectionName: Sección del archivo INI
    '##         KeyName: Llave a leer
    '##         DefaultValue: Valor por defecto que se asigna cuando no se encuentra la key indicada
    '########################################################################
    Function INIRead( _
            ByVal INIPath As String, _
            ByVal SectionName As String, _
            ByVal KeyName As String, _
            ByVal DefaultValue As String) As String


        Dim Value As String
        Dim ValueLength As Integer
        ' Fixed 1024-character buffer: a longer value comes back cut to fit, with no error raised.
        Value = Space$(1024)
        ' For a missing key the API copies DefaultValue itself into the buffer, so the returned
        ' length is that of the default; this is how the default reaches the caller.
        ValueLength = GetPrivateProfileString(SectionName, _
                                                KeyName, _
                                                DefaultValue, _
                                                Value, _
                                                Value.Length, _
                                                INIPath)
        ' Zero means nothing was copied: a missing key with an empty default, or a key whose
        ' stored value is empty.
        If ValueLength > 0 Then

            ' Only the first ValueLength characters are real; the rest of the buffer is padding.
            ' When SectionName or KeyName is Nothing, as the shorter overloads pass, the text is a
            ' list of section or key names separated by null characters, kept as is.
            INIRead = Value.Substring(0, ValueLength)

        Else
            INIRead = ""
        End If
    End Function
    '## DOC #################################################################
    '## Nombre Función: INIRead
    '##
    '## Descripción: Leer una variable de un archivo INI sin tomar en cuenta el valor por default
    '##
    '## Datos Retornados: Valor de la key indicada. Si no existe retorna una cadena vacía
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '##         SectionName: Sección del archivo INI
    '##         KeyName: Llave a leer
    '########################################################################
    Function INIRead(ByVal INIPath As String, _
         ByVal SectionName As String, _
         ByVal KeyName As String) As String


        ' Parámetros de entrada
        ' INIPath: Ruta del archivo INI
        ' SectionName: Sección del archivo INI
        ' KeyName: Llave a leer

        INIRead = INIRead(INIPath, SectionName, KeyName, "")
    End Function
    '## DOC #################################################################
    '## Nombre Función: INIRead
    '##
    '## Descripción: Leer una variable de un archivo INI. Sin tomar en cuenta la KeyName ni el Valor por defecto
    '##
    '## Datos Retornados: Valor de la key indicada. Si no existe retorna una cadena vacía
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '##         SectionName; Sección del archivo INI
    '########################################################################
    Function INIRead(ByVal INIPath As String, _
        ByVal SectionName As String) As String

        ' Parámetros de entrada
        ' INIPath: Ruta del archivo INI
        ' SectionName: Sección del archivo INI

        INIRead = INIRead(INIPath, SectionName, Nothing, "")
    End Function
    '## DOC #################################################################
    '## Nombre Función: INIRead
    '##
    '## Descripción: Leer una variable de un archivo INI. Sin tomar en cuenta la SectionName, los keys de ese section
    '##
    '## Datos Retornados: Valor de la key indicada. Si no existe retorna una cadena vacía
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '########################################################################
    Function INIRead(ByVal INIPath As String) As String
        ' Parámetros de entrada
        ' INIPath: Ruta del archivo INI

        INIRead = INIRead(INIPath, Nothing, Nothing, "")
    End Function
    '## DOC #################################################################
    '## Nombre Función: INIWrite
    '##
    '## Descripción: Escribir una variable en un archivo INI
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '##         SectionName: Sección del archivo INI
    '##         KeyName: Llave a escribir
    '##         TheValue: Valor a escribir
    '########################################################################
    Sub INIWrite(ByVal INIPath As String, _
         ByVal SectionName As String, _
         ByVal KeyName As String, _
         ByVal TheValue As String)
        ' Parámetros de entrada
        ' INIPath: Ruta del archivo INI
        ' SectionName: Sección del archivo INI
        ' KeyName: Llave a escribir
        ' TheValue: Valor a escribir

        ' escribe el valor
        WritePrivateProfileString(SectionName, _
                                    KeyName, _
                                    TheValue, _
                                    INIPath)
    End Sub
    '## DOC #################################################################
    '## Nombre Función: INIDelete
    '##
    '## Descripción: Borra una variable de un archivo INI.
    '##
    '## Variables de Entrada:
    '##         INIPath: Ruta del archivo INI
    '##         SectionName; Sección del archivo INI
    '##         KeyName: Llave a borrar
    '########################################################################
    Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, _
    ByVal KeyName As String)
        ' Parámetros de entrada
        ' INIPath: Ruta del archivo INI
        ' SectionName: Sección del archivo INI
        ' KeyName: Llave a borrar

        ' Borra la variable
        WritePrivateProfileString(SectionName, _
                                    KeyName, _
                                    Nothing, _
                                    INIPath)
    End Sub

    ''' <summary>
    ''' Reads strConexion1 from [BaseDeDatos] and drops its first 7 characters and its last one, so
    ''' the stored value must be at least 8 characters long.
    ''' </summary>
    Public Function GetServerConexionDatos() As String
        Dim strConex As String

        strConex = INIRead(GetArchivoConfigINI(), "BaseDeDatos", "strConexion1", "Unknown")

        ' With a 20-character value this leaves 13 characters, and the next step leaves 12. A
        ' value shorter than 8 characters, such as the 7-character default "Unknown", gives an
        ' empty string.
        If strConex.Length < 8 Then
            Return ""
        End If
        strConex = strConex.Substring(7)
        strConex = strConex.Substring(0, strConex.Length - 1)

        Return strConex

    End Function

    ''' <summary>
    ''' escribirLineaError joins this folder and GetArchivoErroresSistema with no separator between
    ''' them, so the stored folder must end in a path separator.
    ''' </summary>
    Public Function GetCarpetaErroresSistema() As String
        'Obtenemos la carpeta por default para guardar los errores del sistema.
        Return INIRead(GetArchivoConfigINI(), "Errores", "CarpetaErroresSistema", "")
    End Function

    ''' <summary>
    ''' WritePrivateProfileString creates the section or key when absent. Its result is discarded,
    ''' so a failed write raises nothing. Passing Nothing removes the key, the same as INIDelete.
    ''' </summary>
    Public Sub SetCarpetaErroresSistema(ByVal strPath As String)
        'Establecemos la carpeta por default para guardar los errores del sistema.
        INIWrite(GetArchivoConfigINI(), "Errores", "CarpetaErroresSistema", strPath)
    End Sub

    Public Sub SetCarpetaErroresConexion(ByVal strPath As String)
        'Establecemos la carpeta por default para guardar los errores de conexión.
        INIWrite(GetArchivoConfigINI(), "Errores", "CarpetaErroresConexion", strPath)
    End Sub

    ''' <summary>
    ''' An empty result leaves escribirLineaError with the folder alone as the file path.
    ''' </summary>
    Public Function GetArchivoErroresSistema() As String
        'Obtenemos el nombre del archivo por default para guardar los errores del sistema.
        Return INIRead(GetArchivoConfigINI(), "Errores", "ArchivoErroresSistema", "")
    End Function

#Region "Getters y setters para reportes"

    ''' <summary>
    ''' Each getter re-reads the file through GetArchivoConfigINI() and returns "" when the key is
    ''' missing, so callers must handle the empty string.
    ''' </summary>
    Public Function GetCarpetaReportes() As String
        'Obtenemos la carpeta donde se encuentran los reportes
        Return INIRead(GetArchivoConfigINI(), "Reportes", "Carpeta", "")
    End Function

    Public Function GetReporteOrden() As String
        'Obtenemos el nombre del reporte de una ORDEN
        Return INIRead(GetArchivoConfigINI(), "Reportes", "Orden", "")
    End Function

    Public Function GetReporteDetalleOrden() As String
        'Obtenemos el nombre del reporte del detalle de una ORDEN
        Return INIRead(GetArchivoConfigINI(), "Reportes", "DetalleOrden", "")
    End Function

    Public Function GetReportePedido() As String
        'Obtenemos el nombre del reporte de un Pedido
        Return INIRead(GetArchivoConfigINI(), "Reportes", "Pedido", "")
    End Function

    Public Function GetServerNameODBC() As String
        'Obtenemos el serverName para la génesis del ODBC
        Return INIRead(GetArchivoConfigINI(), "ODBC", "ServerName", "")
    End Function

    Public Function GetDatabaseNameODBC() As String
        'Obtenemos el DatabaseName para la génesis del ODBC
        Return INIRead(GetArchivoConfigINI(), "ODBC", "DatabaseName", "")
    End Function

    Public Function GetUserIDODBC() As String
        'Obtenemos el UserID para la génesis del ODBC
        Return INIRead(GetArchivoConfigINI(), "ODBC", "UserID", "")
    End Function

#End Region

    Public Function GetCarpetaReportesTXT() As String
        'Obtenemos la carpeta donde se encuentran los reportes en texto plano
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "Carpeta", "")
    End Function

    Public Function GetCarpetaReportesTXTTemp() As String
        'Obtenemos la carpeta donde se encuentran los reportes en texto plano generados
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "CarpetaTemp", "")
    End Function

    Public Function GetCarpetaTemp() As String
        'Obtenemos la carpeta de datos temporales
        Return INIRead(GetArchivoConfigINI(), "ConfiguracionGeneral", "CarpetaTemp", "")
    End Function

    ''' <summary>
    ''' Returned as text and "" when unset; any numeric conversion is left to the caller and has to
    ''' cope with the empty value.
    ''' </summary>
    Public Function GetMargenSuperiorOrden() As String

        'Devuelve el margen superior del reporte de la orden, porque varia según el server de impresión.

        Return INIRead(GetArchivoConfigINI(), "ConfiguracionGeneral", "MargenSuperiorOrden", "")

    End Function

    Public Sub SetMargenSuperiorOrden(ByVal strMargenSuperiorOrden As String)
        'Establece el valor de margen superior para la impresión del reporte de órdenes
        INIWrite(GetArchivoConfigINI(), "ConfiguracionGeneral", "MargenSuperiorOrden", strMargenSuperiorOrden)
    End Sub

    ''' <summary>
    ''' The profile API trims surrounding blanks from values, so a separator made only of spaces or
    ''' tabs reads back empty.
    ''' </summary>
    Public Function GetSeparadorReportesTXT() As String
        'Obtenemos el separador de los reportes en texto plano
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "Separador", "")
    End Function

    Public Function GetDelimitadorImportacionRepuestos() As String
        'Obtenemos el delimitador del archivo txt que se utiliza para importar los repuestos
        Return INIRead(GetArchivoConfigINI(), "ConfiguracionGeneral", "DelimitadorImportacionRepuestos", "")
    End Function

    Public Function GetReporteListadoAsignaciones() As String
        'Obtenemos el nombre del reporte de "Listado de Asignaciones" para la pantalla de asignaciones
        Return INIRead(GetArchivoConfigINI(), "Reportes", "ListadoAsignaciones", "")
    End Function

    Public Function GetDatosListadoAsignaciones() As String
        'Obtenemos el nombre del archivo de texto que se usara para el reporte "Listado de Asignaciones"
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "DatosListadoAsignaciones", "")
    End Function

    ''' <summary>
    ''' Unlike GetReporteOrden and the other [Reportes] getters, this report name and the Reporte
    ''' getters below are read from [ReportesTXT].
    ''' </summary>
    Public Function GetReporteMovimientosStockRepuesto() As String
        'Obtenemos el nombre del reporte de "Movimientos Stock Repuestos" para la pantalla de Consulta de Movimientos de Stock de un repuesto
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "MovimientosStockRepuesto", "")
    End Function

    Public Function GetDatosMovimientosStockRepuesto() As String
        'Obtenemos el nombre del archivo de texto que se usara para el reporte "Movimientos Stock Repuestos" para la pantalla de Consulta de Movimientos de Stock de un repuesto
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "DatosMovimientosStockRepuesto", "")
    End Function

    Public Function GetReporteListadoStockRepuestos() As String
        'Obtenemos el nombre del reporte de "Listado de Stock Repuestos" para la pantalla de Listado de Stock de Repuestos.
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "ListadoStockRepuestos", "")
    End Function

    Public Function GetDatosListadoStockRepuestos() As String
        'Obtenemos el nombre del archivo de texto que se usara para el reporte "Listado de Stock de Repuestos" para la pantalla de Listado de Stock de Repuestos.
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "DatosListadoStockRepuestos", "")
    End Function

    Public Function GetReporteListadoEstadisticas() As String
        'Obtenemos el nombre del reporte de "Listado de Estadísticas" para la pantalla de Estadísticas.
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "ListadoEstadisticas", "")
    End Function

    Public Function GetDatosListadoEstadisticas() As String
        'Obtenemos el nombre del archivo de texto que se usara para el reporte "Listado de Estadísticas" para la pantalla de Estadísticas
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "DatosListadoEstadisticas", "")
    End Function

    Public Function GetDatosListadoClientes() As String
        'Obtenemos el nombre del archivo de texto que se usara para el reporte "Listado de Clientes" para la pantalla de ABM Clientes
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "DatosListadoClientes", "")
    End Function

    Public Function GetReporteListadoClientes() As String
        'Obtenemos el nombre del reporte de "Listado de Clientes" para la pantalla de ABM Clientes
        Return INIRead(GetArchivoConfigINI(), "ReportesTXT", "ListadoClientes", "")
    End Function

    ''' <summary>
    ''' Company data lives in [InfoEmpresa]. Each getter has a setter writing the same key, and a
    ''' missing key reads back as "".
    ''' </summary>
    Public Function GetRazonSocial() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "RazonSocial", "")
    End Function

    ''' <summary>
    ''' Written as given, with no trimming or checks. An empty string stores an empty value, while
    ''' Nothing deletes the key.
    ''' </summary>
    Public Sub SetRazonSocial(ByVal strRazonSocial As String)
        'Establecemos el valor de Razón Social en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "RazonSocial", strRazonSocial)
    End Sub

    Public Function GetDomicilio() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Domicilio", "")
    End Function

    Public Sub SetDomicilio(ByVal strDomicilio As String)
        'Establecemos el valor de Domicilio en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Domicilio", strDomicilio)
    End Sub

    Public Function GetLocalidad() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Localidad", "")
    End Function

    Public Sub SetLocalidad(ByVal strLocalidad As String)
        'Establecemos el valor de Localidad en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Localidad", strLocalidad)
    End Sub

    Public Function GetCodigoPostal() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "CodigoPostal", "")
    End Function

    Public Sub SetCodigoPostal(ByVal strCodigoPostal As String)
        'Establecemos el valor del Código Postal en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "CodigoPostal", strCodigoPostal)
    End Sub

    Public Function GetTelefono() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Telefono", "")
    End Function

    Public Sub SetTelefono(ByVal strTelefono As String)
        'Establecemos el valor del Teléfono en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Telefono", strTelefono)
    End Sub

    Public Function GetFax() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Fax", "")
    End Function

    Public Sub SetFax(ByVal strFax As String)
        'Establecemos el valor del Fax en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Fax", strFax)
    End Sub

    Public Function GetMail() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Mail", "")
    End Function

    Public Sub SetMail(ByVal strMail As String)
        'Establecemos el valor del Mail en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Mail", strMail)
    End Sub

    Public Function GetProvincia() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "Provincia", "")
    End Function

    Public Sub SetProvincia(ByVal strProvincia As String)
        'Establecemos el valor de la Provincia en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "Provincia", strProvincia)
    End Sub

    ''' <summary>
    ''' Kept as plain text exactly as entered; no format or check digit is validated here.
    ''' </summary>
    Public Function GetCUIT() As String
        Return INIRead(GetArchivoConfigINI(), "InfoEmpresa", "CUIT", "")
    End Function

    Public Sub SetCUIT(ByVal strCUIT As String)
        'Establecemos el valor del CUIT en el archivo INI de configuración
        INIWrite(GetArchivoConfigINI(), "InfoEmpresa", "CUIT", strCUIT)
    End Sub

End Module
