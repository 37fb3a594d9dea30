' Manages the herramientas_modelos_tipos catalog of tool type descriptions, with the same
' structure as the marca class: an id and a description held as strings and one SQL statement per
' method. Every database method replaces the shared conPostgreSQL object, opens it, runs its
' statement and closes it. Repeat checks match descriptions exactly and leave their message in
' MensajedeError, while clsHerramienta_Modelo.existeTipo_en_Herramienta_Modelo reports whether
' models still use a tipo.
Imports System.Data.Odbc

Public Class clsHerramienta_Modelo_Tipo
    Dim util As New clsUtilidades()
    Dim MensajedeError As String
    Dim query As String

    Private v_id_herramienta_modelo_tipo As String
    Private v_des_herramienta_modelo_tipo As String

    ''' <summary>
    ''' Doubles single quotes so the description cannot end the quoted literal early; 1/2' becomes
    ''' 1/2''.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Clears the description only; the id from an earlier getHerramienta_Modelo_Tipo stays.
    ''' </summary>
    Public Sub nuevoHerramienta_Modelo_Tipo()
        v_des_herramienta_modelo_tipo = ""
    End Sub

    ''' <summary>
    ''' Inserts just the description, with the id assigned by the database and not read back, so the
    ''' id getter does not report the new row.
    ''' </summary>
    Public Sub guardarHerramienta_Modelo_Tipo()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "INSERT INTO herramientas_modelos_tipos "
        query += "(des_herramienta_modelo_tipo) "    '1
        query += "VALUES ('" & textoSQL(v_des_herramienta_modelo_tipo) & "') " '1

        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setdes_herramienta_modelo_tipo(ByVal des_herramienta_modelo_tipo As String)
        v_des_herramienta_modelo_tipo = des_herramienta_modelo_tipo
    End Sub

    ''' <summary>
    ''' Changes only the description of the row with this id.
    ''' </summary>
    Public Sub actualizarHerramienta_Modelo_Tipo(ByVal idHerramienta_Modelo_Tipo As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE herramientas_modelos_tipos "
        query += "SET des_herramienta_modelo_tipo = '" & textoSQL(v_des_herramienta_modelo_tipo) & "' "
        query += "WHERE (id_herramienta_modelo_tipo = " & idHerramienta_Modelo_Tipo & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getid_herramienta_modelo_tipo() As String
        Return v_id_herramienta_modelo_tipo
    End Function

    Public Function getdes_herramienta_modelo_tipo() As String
        Return v_des_herramienta_modelo_tipo
    End Function

    ''' <summary>
    ''' Fills id and description by column name through util.obtenerValorNoNulo.
    ''' </summary>
    Public Sub getHerramienta_Modelo_Tipo(ByVal idHerramienta_Modelo_Tipo As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT hmt.id_herramienta_modelo_tipo, "
        query += "hmt.des_herramienta_modelo_tipo "
        query += "FROM herramientas_modelos_tipos AS hmt "
        query += "WHERE hmt.id_herramienta_modelo_tipo = " & idHerramienta_Modelo_Tipo & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_herramienta_modelo_tipo"))
        v_des_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_tipo"))

    End Sub

    ''' <summary>
    ''' True, with a message in MensajedeError, when any tipo already carries exactly this
    ''' description; False does not clear an older message.
    ''' </summary>
    Public Function esHerramienta_Modelo_TipoRepetido(ByVal des_herramienta_modelo_tipo As String) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos_tipos "
        query += "WHERE (des_herramienta_modelo_tipo = '" & textoSQL(des_herramienta_modelo_tipo) & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_TipoRepetido = False
        Else
            MensajedeError = "Ya hay un Tipo con esa Descripción !!"
            esHerramienta_Modelo_TipoRepetido = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Edit variant: the id &lt;&gt; filter leaves the tipo being edited out, so resaving its
    ''' current description returns False.
    ''' </summary>
    Public Function esHerramienta_Modelo_TipoRepetidoActualizar(ByVal des_herramienta_modelo_tipo As String, ByVal id_herramienta_modelo_tipo As Long) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM herramientas_modelos_tipos "
        query += "WHERE (des_herramienta_modelo_tipo = '" & textoSQL(des_herramienta_modelo_tipo) & "')"
        query += "AND (id_herramienta_modelo_tipo <> " & id_herramienta_modelo_tipo & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_TipoRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay un Tipo con esa Descripción !!"
            esHerramienta_Modelo_TipoRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Deletes the tipo by id with no check for models that reference it.
    ''' </summary>
    Public Sub eliminarHerramienta_Modelo_Tipo(ByVal idHerramienta_Modelo_Tipo As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "DELETE "
        query += "FROM herramientas_modelos_tipos "
        query += "WHERE (id_herramienta_modelo_tipo = " & idHerramienta_Modelo_Tipo & ")"

        conPostgreSQL.eliminacion(query)

        conPostgreSQL.closeConection()

    End Sub

End Class
