Imports System.IO

Module TXTAccess

    ''' <summary>
    ''' Appends Now in the current culture's format, a space and strError. StreamWriter with True
    ''' creates a missing file but not a missing folder, which throws.
    ''' </summary>
    Public Sub escribirLineaError(ByVal strError As String)
        'Esta función recibe el parámetro strError y lo inserta en el log de errores del sistema .txt, estableciendo la carpeta y el archivo de errores en el .ini
        Dim objStreamWriter As StreamWriter

        'Abrir el archivo
        'Utiliza StreamWriter para abrir o crear el archivo (con el parámetro True le indica si añade al texto o crea un archivo nuevo)
        objStreamWriter = New StreamWriter(GetCarpetaErroresSistema() & GetArchivoErroresSistema(), True)

        'Escribir directamente una línea en el archivo (Escribimos la fecha y la hora antes del parametro strError para saber
        'con exactitud cuando ocurre)
        objStreamWriter.WriteLine(Now & Space(1) & strError)

        'Cerrar el archivo y liberar recursos
        objStreamWriter.Close()
    End Sub

End Module
