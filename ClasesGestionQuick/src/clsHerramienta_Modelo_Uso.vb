' Stores and edits a single tool "usage" record in the herramientas_modelos_usos table of
' PostgreSQL, keeping its id and description in private fields between calls. A caller fills the
' description with the setter or loads a row with getHerramienta_Modelo_Uso, then saves it with
' the insert or update method. Every database method replaces the conPostgreSQL object, which is
' declared outside this class, opens it, runs one statement and closes it. The two duplicate
' checks write MensajedeError only when they find a match, so the caller reads it with
' getMensajedeError and resets it with limpiarMensajedeError.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramienta_Modelo_Uso

    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String

    ''' <summary>
    ''' Both values are held as strings; the id is filled only by getHerramienta_Modelo_Uso, because
    ''' inserting does not read the generated key back.
    ''' </summary>
    Private v_id_herramienta_modelo_uso As String
    Private v_des_herramienta_modelo_uso As String

    ''' <summary>
    ''' Clears only the description, so an id loaded earlier stays in place.
    ''' </summary>
    Public Sub nuevoHerramienta_Modelo_Uso()
        v_des_herramienta_modelo_uso = ""
    End Sub

    ''' <summary>
    ''' Inserts the current description and lets the database assign the id.
    ''' </summary>
    Public Sub guardarHerramienta_Modelo_Uso()

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "INSERT INTO herramientas_modelos_usos "
        query &= "(des_herramienta_modelo_uso) "

        ' Doubling each single quote keeps the text inside the SQL literal, for example O'Brien
        ' becomes 'O''Brien'.
        query &= "VALUES ('" & Replace(v_des_herramienta_modelo_uso, "'", "''") & "') "

        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setdes_herramienta_modelo_uso(ByVal des_herramienta_modelo_uso As String)
        v_des_herramienta_modelo_uso = des_herramienta_modelo_uso
    End Sub

    ''' <summary>
    ''' Writes the held description over the row whose id is passed in, not over the id held in the
    ''' field.
    ''' </summary>
    Public Sub actualizarHerramienta_Modelo_Uso( _
      ByVal idHerramienta_Modelo_Uso As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE herramientas_modelos_usos "
        query &= "SET des_herramienta_modelo_uso = '" & Replace(v_des_herramienta_modelo_uso, "'", "''") & "' "
        query &= "WHERE (id_herramienta_modelo_uso = " & idHerramienta_Modelo_Uso & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getid_herramienta_modelo_uso() As String
        Return v_id_herramienta_modelo_uso
    End Function

    Public Function getdes_herramienta_modelo_uso() As String
        Return v_des_herramienta_modelo_uso
    End Function

    ''' <summary>
    ''' Fills both fields from the row with the given id through the helper's null-to-value
    ''' conversion.
    ''' </summary>
    Public Sub getHerramienta_Modelo_Uso(ByVal idHerramienta_Modelo_Uso As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT hmu.id_herramienta_modelo_uso, "
        query &= "hmu.des_herramienta_modelo_uso "
        query &= "FROM herramientas_modelos_usos AS hmu "
        query &= "WHERE hmu.id_herramienta_modelo_uso = " & idHerramienta_Modelo_Uso & " "

        conPostgreSQL.consultas(query)
        ' The fields are read after closing, so the result stays available in the connection
        ' object once the connection is closed.
        conPostgreSQL.closeConection()

        v_id_herramienta_modelo_uso = _
         util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_herramienta_modelo_uso"))

        v_des_herramienta_modelo_uso = _
         util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_uso"))

    End Sub

    ''' <summary>
    ''' Returns True when any row already has exactly this description, and only in that case sets
    ''' the error message; a False result leaves any earlier message unchanged.
    ''' </summary>
    Public Function esHerramienta_Modelo_UsoRepetido(ByVal des_herramienta_modelo_uso As String) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL

        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM herramientas_modelos_usos "
        query &= "WHERE (des_herramienta_modelo_uso = '" & Replace(des_herramienta_modelo_uso, "'", "''") & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_UsoRepetido = False
        Else
            MensajedeError = "Ya hay un Uso con esa descripción !!"
            esHerramienta_Modelo_UsoRepetido = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Same check as esHerramienta_Modelo_UsoRepetido but skips the row being edited, so keeping a
    ''' record's own description is not reported as a duplicate.
    ''' </summary>
    Public Function esHerramienta_Modelo_UsoRepetidoActualizar(ByVal des_herramienta_modelo_uso As String, ByVal id_herramienta_modelo_uso As Long) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL

        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM herramientas_modelos_usos "
        query &= "WHERE (des_herramienta_modelo_uso = '" & Replace(des_herramienta_modelo_uso, "'", "''") & "')"
        query &= "AND (id_herramienta_modelo_uso <> " & id_herramienta_modelo_uso & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_UsoRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay un Uso con esa descripción !!"
            esHerramienta_Modelo_UsoRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Deletes at most the one row with this id; an id that is not found deletes nothing.
    ''' </summary>
    Public Sub eliminarHerramienta_Modelo_Uso(ByVal idHerramienta_Modelo_Uso As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query &= "FROM herramientas_modelos_usos "
        query &= "WHERE (id_herramienta_modelo_uso = " & idHerramienta_Modelo_Uso & ")"
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()

    End Sub

End Class
