Imports ClasesConexionGestionQuick

''' <summary>
''' Holds one row of areas_x_operario as strings. Each data method below replaces conPostgreSQL
''' with a new connection, so calls must not interleave.
''' </summary>
Public Class clsArea_x_Operario
    Dim util As New clsUtilidades

    Dim MensajedeError As String

    Dim query As String  'para el query de todas las instrucciones

    'Atributos de la Clase
    Dim v_id_area_x_operario As String
    Dim v_fk_id_area As String
    Dim v_fk_id_operario As String

    'METODOS DE MANEJO DE DATOS
    'Inicializa los datos para el alta
    Public Sub nuevoArea_x_Operario()
        ' The id is cleared too. guardarArea_x_Operario never reads the new id back, so
        ' getid_area_x_operario stays "" after saving.
        v_id_area_x_operario = ""
        v_fk_id_area = ""
        v_fk_id_operario = ""
    End Sub

    'Guarda un Area_x_Operario
    Public Sub guardarArea_x_Operario()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Try
        query = "INSERT INTO areas_x_operario "
        query = query & "(" & _
                  "fk_id_area, " & _
                  "fk_id_operario) "
        ' CLng turns each id into a plain integer before it is put into the SQL. For example,
        ' "12" becomes 12 and "2.5" rounds to 2. A blank or non-numeric value throws
        ' InvalidCastException, so both setters must be called before saving. No id column is
        ' sent, so the table has to supply it.
        query = query & "VALUES (" & _
                                 CStr(CLng(v_fk_id_area)) & ", " & _
                                 CStr(CLng(v_fk_id_operario)) & _
                               ") "
        conPostgreSQL.insercion(query)
        Finally
            conPostgreSQL.closeConection()
        End Try
    End Sub
    'FIN METODOS DE MANEJO DE DATOS

    'METODOS DE MANEJO DE ERRORES

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    'FIN METODOS DE MANEJO DE ERRORES

    'SET DE DATOS DE LA CLASE

    Public Sub setfk_id_area(ByVal fk_id_area As String)
        v_fk_id_area = fk_id_area
    End Sub

    Public Sub setfk_id_operario(ByVal fk_id_operario As String)
        v_fk_id_operario = fk_id_operario
    End Sub


    'FIN DEL SET DE DATOS DE LA CLASE

    'GET DE DATOS DE LA CLASE

    Public Function getid_area_x_operario() As String
        Return v_id_area_x_operario
    End Function

    Public Function getfk_id_area() As String
        Return v_fk_id_area
    End Function

    Public Function getfk_id_operario() As String
        Return v_fk_id_operario
    End Function


    'FIN DEL GET DE DATOS DE LA CLASE

    'PROCESOS DE LA CLASE

    'Obtiene el Area_x_Operario y sus datos
    Public Sub getArea_x_Operario(ByVal idArea_x_Operario As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT id_area_x_operario, "
        query = query & "fk_id_area, "
        query = query & "fk_id_operario "
        query = query & "FROM areas_x_operario "
        query = query & "WHERE id_area_x_operario = " & idArea_x_Operario & " "
        ' The fields are read after closeConection, so they must be read from this same
        ' conPostgreSQL instance that ran the query.
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_area_x_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_area_x_operario"))
        v_fk_id_area = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_area"))
        v_fk_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_operario"))

    End Sub

    'Verifica si existe la Area_x_Operario o no
    Public Function existeArea_x_Operario(ByVal idOperario As Long) As Boolean
        ' This looks up by operator, not by row id. If the operator has several areas, it
        ' loads whichever row comes back first, since there is no ORDER BY. If it returns
        ' False, the fields keep their previous values.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT id_area_x_operario, "
        query = query & "fk_id_area, "
        query = query & "fk_id_operario "
        query = query & "FROM areas_x_operario "
        query = query & "WHERE fk_id_operario = " & idOperario & " "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            conPostgreSQL.closeConection()
            Return False
        End If
        v_id_area_x_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_area_x_operario"))
        v_fk_id_area = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_area"))
        v_fk_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_operario"))

        conPostgreSQL.closeConection()
        Return True
    End Function

    'Elimina la Area_x_Operario de la base de datos
    Public Sub eliminarAreas_x_Operario(ByVal idOperario As Long)
        ' This removes every area of the operator in one statement, not a single row.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "DELETE "
        query = query & "FROM areas_x_operario  "
        query = query & "WHERE (fk_id_operario = " & idOperario & ")"
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    'FIN DE PROCESOS DE LA CLASE
End Class
