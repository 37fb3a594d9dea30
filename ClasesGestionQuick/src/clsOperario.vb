Imports System.Data.OleDb


Public Class clsOperario

    ''' <summary>
    ''' Helper that turns database values into non-null strings when a record is loaded; the
    ''' password hash is read without it.
    ''' </summary>
    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String

    ''' <summary>
    ''' Set by guardarOperario from RETURNING, by getOperario, or by a successful validarOperario,
    ''' and read back through getid_operario.
    ''' </summary>
    Private v_id_operario As String
    Private v_des_operario As String
    Private v_nombre_usuario As String
    Private v_contrasena_usuario As String

    'Para la creación de una entidad
    Public Sub nuevoOperario()
        ' Only the three editable fields are cleared; v_id_operario keeps any id from an earlier
        ' load or save.
        v_des_operario = ""
        v_nombre_usuario = ""
        v_contrasena_usuario = ""
    End Sub

    'Para guardar un registro
    Public Sub guardarOperario()

        ' Each data method builds a new connection object in conPostgreSQL, opens it, and calls
        ' closeConection before returning.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "INSERT INTO operarios "
        query &= "(des_operario, "
        query &= "nombre_usuario, "
        query &= "contrasena_usuario) "
        ' Text values are embedded as literals with each single quote doubled, so a description
        ' a'b becomes 'a''b' and the literal ends at the intended quote.
        query &= "VALUES ('" & Replace(v_des_operario, "'", "''") & "', "
        query &= "'" & Replace(v_nombre_usuario, "'", "''") & "', "
        ' The password goes in as parameter @p0 and is hashed by crypt with a fresh bcrypt salt
        ' from gen_salt('bf'), so only the hash is stored.
        query &= "crypt(@p0, gen_salt('bf'))) "

        ' RETURNING hands back the id of the inserted row, which is then read into v_id_operario.
        conPostgreSQL.consultas(query & "RETURNING id_operario", v_contrasena_usuario)
        v_id_operario = conPostgreSQL.getCampo("id_operario")
        conPostgreSQL.closeConection()

    End Sub

    'Para obtener el mensaje de error
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    'Para limpiar el mensaje de error
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    'Para Asignar o setear los datos del objeto
    #Region "Set"
    Public Sub setdes_operario(ByVal des_operario As String)
        v_des_operario = des_operario
    End Sub

    Public Sub setnombre_usuario(ByVal nombre_usuario As String)
        v_nombre_usuario = nombre_usuario
    End Sub

    Public Sub setcontrasena_usuario(ByVal contrasena_usuario As String)
        v_contrasena_usuario = contrasena_usuario
    End Sub
#End Region


    'Para actualizar un registro
    Public Sub actualizarOperario(ByVal idOperario As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE operarios "
        query &= "SET des_operario = '" & Replace(v_des_operario, "'", "''") & "', "
        query &= "nombre_usuario = '" & Replace(v_nombre_usuario, "'", "''") & "', "
        ' The password is kept as a bcrypt hash; the hash itself, as getOperario loaded it, keeps it.
        query &= "contrasena_usuario = CASE WHEN contrasena_usuario = @p0 THEN contrasena_usuario ELSE crypt(@p0, gen_salt('bf')) END "
        query &= "WHERE (id_operario = " & idOperario & ")"

        ' Only the password travels as a parameter; the other values and the id are already
        ' written into the query text.
        conPostgreSQL.actualizacion(query, v_contrasena_usuario)
        conPostgreSQL.closeConection()

    End Sub

    #Region "Get"
     'Obtenemos o devolvemos los datos del objeto
    Public Function getid_operario() As String
        Return v_id_operario
    End Function

    Public Function getcontrasena_usuario() As String
        Return v_contrasena_usuario
    End Function

    Public Function getnombre_usuario() As String
        Return v_nombre_usuario
    End Function

    Public Function getdes_operario() As String
        Return v_des_operario
    End Function

#End Region

    'Para devolver -> llenar los datos de una Entidad en particular
    Public Sub getOperario(ByVal idOperario As Long)
        ' Loads one record into the fields, replacing whatever nuevoOperario or the setters left
        ' there.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT o.id_operario, "
        query &= "o.des_operario, "
        query &= "o.nombre_usuario, "
        query &= "o.contrasena_usuario "
        query &= "FROM operarios AS o "
        query &= "WHERE o.id_operario = " & idOperario & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        ' The fields are read after closeConection, from the same conPostgreSQL instance that ran
        ' the query.
        v_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_operario"))
        v_des_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_operario"))
        ' The stored hash is kept as it is, so calling actualizarOperario without setting a new
        ' password sends it back unchanged.
        v_contrasena_usuario = conPostgreSQL.getCampo("contrasena_usuario")
        v_nombre_usuario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nombre_usuario"))

    End Sub

    Public Function validarOperario(ByVal strNombre As String, ByVal strContrasena As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT o.id_operario, "
        query &= "o.area_operario "
        query &= "FROM operarios AS o "
        query &= "WHERE (o.nombre_usuario = '" & Replace(strNombre, "'", "''") & "') "
        ' crypt with the stored hash as its second argument reuses that hash's salt, so the result
        ' equals the stored value only when the given password is the one that was hashed.
        query &= "AND (o.contrasena_usuario = crypt(@p0, o.contrasena_usuario)) "

        conPostgreSQL.consultas(query, strContrasena)

        Dim resultado As Boolean
        ' No matching row means either an unknown user or a wrong password, and both give the same
        ' message.
        If conPostgreSQL.estaVacio Then
            MensajedeError = "Incorrecto!!. Verifique nombre de usuario y contraseña."
            resultado = False
        Else
            ' On success only the id is loaded; the other fields keep their previous values.
            v_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_operario"))
            resultado = True
        End If

        conPostgreSQL.closeConection()
        Return resultado

    End Function

    'Funciones para validar
    Public Function esOperarioRepetido(ByVal des_operario As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM operarios "
        query &= "WHERE (des_operario = '" & Replace(des_operario, "'", "''") & "')"

        conPostgreSQL.consultas(query)

        Dim resultado As Boolean
        ' MensajedeError is set only when a duplicate is found and is not cleared here, so callers
        ' clear it with limpiarMensajedeError before checking.
        If conPostgreSQL.estaVacio Then
            resultado = False
        Else
            MensajedeError = "Ya hay un operario con ese nombre !!"
            resultado = True
        End If

        conPostgreSQL.closeConection()
        Return resultado
    End Function

    'Funciones para validar
    Public Function esOperarioRepetidoActualizar(ByVal des_operario As String, ByVal id_operario As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM operarios "
        query &= "WHERE (des_operario = '" & Replace(des_operario, "'", "''") & "')"
        ' Leaves out the record being edited: if operario 5 already has description X, checking
        ' (X, 5) finds no row and returns False, while another operario 7 with X makes it True.
        query &= "AND (id_operario <> " & id_operario & ") "

        conPostgreSQL.consultas(query)

        Dim resultado As Boolean
        If conPostgreSQL.estaVacio Then
            resultado = False
        Else
            MensajedeError = "Ya hay un operario con ese nombre !!"
            resultado = True
        End If

        conPostgreSQL.closeConection()
        Return resultado
    End Function

    ''' <summary>
    ''' Same check as esOperarioRepetido, but on the login name that validarOperario uses to find
    ''' the user.
    ''' </summary>
    Public Function esNombreUsuarioRepetido(ByVal nombre_usuario As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM operarios "
        query &= "WHERE (nombre_usuario = '" & Replace(nombre_usuario, "'", "''") & "')"

        conPostgreSQL.consultas(query)

        Dim resultado As Boolean
        If conPostgreSQL.estaVacio Then
            resultado = False
        Else
            MensajedeError = "Ya hay un operario con ese nombre de usuario !!"
            resultado = True
        End If

        conPostgreSQL.closeConection()
        Return resultado
    End Function

    Public Function esNombreUsuarioRepetidoActualizar(ByVal nombre_usuario As String, ByVal id_operario As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query &= "FROM operarios "
        query &= "WHERE (nombre_usuario = '" & Replace(nombre_usuario, "'", "''") & "')"
        ' Same exclusion by id as esOperarioRepetidoActualizar, so a record can keep its own login
        ' name on update.
        query &= "AND (id_operario <> " & id_operario & ") "

        conPostgreSQL.consultas(query)

        Dim resultado As Boolean
        If conPostgreSQL.estaVacio Then
            resultado = False
        Else
            MensajedeError = "Ya hay un operario con ese nombre de usuario !!"
            resultado = True
        End If

        conPostgreSQL.closeConection()
        Return resultado
    End Function

    'Para eliminar un registro
    Public Sub eliminarOperario(ByVal idOperario As Long)
        ' Deletes by id without first checking that the row exists; an unknown id removes nothing.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query &= "FROM operarios "
        query &= "WHERE (id_operario = " & idOperario & ")"

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

End Class
