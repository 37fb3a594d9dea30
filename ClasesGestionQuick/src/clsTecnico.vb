''' <summary>
''' Holds one technician record in string fields and moves it to and from the tecnicos table through
''' the conPostgreSQL connection object. A caller fills the fields with nuevoTecnico and the set
''' methods, or loads them with getTecnico, then writes them with guardarTecnico or
''' actualizarTecnico, while eliminarTecnico deletes by id. Before saving, the code and name checks,
''' and their Actualizar variants for edits, look for clashing rows and leave a message in
''' MensajedeError when they find one. Each database method creates a fresh connection object,
''' builds its SQL by concatenation with single quotes doubled, runs it and closes the connection.
''' </summary>
Public Class clsTecnico
    ''' <summary>
    ''' Used only in getTecnico, to pass column values through obtenerValorNoNulo.
    ''' </summary>
    Dim util As New clsUtilidades
    ''' <summary>
    ''' Set only when a duplicate check finds a clash and cleared only by limpiarMensajedeError, so
    ''' a message survives a later check that returns False.
    ''' </summary>
    Dim MensajedeError As String
    Dim query As String
    ''' <summary>
    ''' Filled only by getTecnico; guardarTecnico never writes it and nuevoTecnico does not reset
    ''' it, so after nuevoTecnico it still holds the last loaded id.
    ''' </summary>
    Dim v_id_tecnico As String
    Dim v_des_tecnico As String
    Dim v_cod_tecnico As String
    ''' <summary>
    ''' Kept as text but sent inside quotes to a column that getTecnicos_Habilitados_DataSet
    ''' compares with True, so it must hold a string PostgreSQL reads as a boolean, such as true or
    ''' false.
    ''' </summary>
    Dim v_habilitado As String

    ''' <summary>
    ''' v_habilitado becomes an empty string, which PostgreSQL does not accept as a boolean, so
    ''' sethabilitado must be called before guardarTecnico.
    ''' </summary>
    Public Sub nuevoTecnico()
        v_des_tecnico = ""
        v_cod_tecnico = ""
        v_habilitado = ""
    End Sub
    Public Sub guardarTecnico()
        ' conPostgreSQL is not declared in this class, so each assignment replaces the connection
        ' object that clsTecnicos' siguiente, estaVacio and the other readers of it will see next.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' id_tecnico is not listed, so the database supplies it and the new id is not read back
        ' into v_id_tecnico.
        query = "INSERT INTO tecnicos "
        query = query & "(cod_tecnico, "
        query = query & "des_tecnico, "
        query = query & "habilitado) "
        ' Replace doubles every single quote so the value stays one SQL literal: a code T'1 is
        ' sent as 'T''1'.
        query = query & "VALUES ('" & Replace(v_cod_tecnico, "'", "''") & "', "
        query = query & "'" & Replace(v_des_tecnico, "'", "''") & "', "
        query = query & "'" & Replace(v_habilitado, "'", "''") & "') "

        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub
    Public Sub setdes_tecnico(ByVal des_tecnico As String)
        v_des_tecnico = des_tecnico
    End Sub
    Public Sub setcod_tecnico(ByVal cod_tecnico As String)
        v_cod_tecnico = cod_tecnico
    End Sub
    Public Sub sethabilitado(ByVal habilitado As String)
        v_habilitado = habilitado
    End Sub
    ''' <summary>
    ''' Overwrites all three columns of the matching row with the current fields, so any field not
    ''' loaded or set first is written as it stands; an id with no row changes nothing.
    ''' </summary>
    Public Sub actualizarTecnico(ByVal idTecnico As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "UPDATE tecnicos "
        query = query & "SET des_tecnico = '" & Replace(v_des_tecnico, "'", "''") & "', "
        query = query & "cod_tecnico = '" & Replace(v_cod_tecnico, "'", "''") & "', "
        query = query & "habilitado = '" & Replace(v_habilitado, "'", "''") & "' "
        ' idTecnico is an Int64, so concatenating it yields only digits and needs no quoting.
        query = query & "WHERE (id_tecnico = " & idTecnico & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Function getid_tecnico() As String
        Return v_id_tecnico
    End Function
    Public Function gethabilitado() As String
        Return v_habilitado
    End Function
    Public Function getcod_tecnico() As String
        Return v_cod_tecnico
    End Function
    Public Function getdes_tecnico() As String
        Return v_des_tecnico
    End Function
    ''' <summary>
    ''' Replaces all four fields with the values of the row whose id_tecnico equals idTecnico,
    ''' discarding whatever the set methods or nuevoTecnico left there.
    ''' </summary>
    Public Sub getTecnico(ByVal idTecnico As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT t.id_tecnico, "
        query = query & "t.des_tecnico, "
        query = query & "t.cod_tecnico, "
        query = query & "t.habilitado "
        query = query & "FROM tecnicos AS t "
        query = query & "WHERE t.id_tecnico = " & idTecnico & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        ' The fields are read after closeConection, so getCampo must work from the result that
        ' consultas kept in conPostgreSQL rather than from the open connection.
        v_id_tecnico = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_tecnico"))
        v_des_tecnico = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_tecnico"))
        v_habilitado = conPostgreSQL.getCampo("habilitado")
        v_cod_tecnico = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_tecnico"))
    End Sub
    ''' <summary>
    ''' Used before inserting: True when any row already has exactly this code; text equality is
    ''' case-sensitive, so t1 and T1 count as different codes.
    ''' </summary>
    Public Function esCodigoRepetido(ByVal cod_tecnico As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM tecnicos "
        query = query & "WHERE (cod_tecnico = '" & Replace(cod_tecnico, "'", "''") & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            esCodigoRepetido = False
        Else
            MensajedeError = "Ya hay un técnico con ese código !!"
            esCodigoRepetido = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Edit variant that leaves out the row being edited: technician 5 saved again with its own
    ''' code T1 queries for T1 with id_tecnico &lt;&gt; 5, finds nothing and returns False, but
    ''' returns True if technician 8 also has T1.
    ''' </summary>
    Public Function esCodigoRepetidoActualizar(ByVal cod_tecnico As String, ByVal id_tecnico As Int64) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM tecnicos "
        query = query & "WHERE (cod_tecnico = '" & Replace(cod_tecnico, "'", "''") & "')"
        query = query & "AND (id_tecnico <> " & id_tecnico & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            esCodigoRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay un técnico con ese código !!"
            esCodigoRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Same check as esCodigoRepetido applied to des_tecnico, with its own message.
    ''' </summary>
    Public Function esTecnicoRepetido(ByVal des_tecnico As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM tecnicos "
        query = query & "WHERE (des_tecnico = '" & Replace(des_tecnico, "'", "''") & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            esTecnicoRepetido = False
        Else
            MensajedeError = "Ya hay un técnico con ese nombre !!"
            esTecnicoRepetido = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Name check for edits, excluding the given id so the technician's unchanged name does not
    ''' count against it.
    ''' </summary>
    Public Function esTecnicoRepetidoActualizar(ByVal des_tecnico As String, ByVal id_tecnico As Int64) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM tecnicos "
        query = query & "WHERE (des_tecnico = '" & Replace(des_tecnico, "'", "''") & "')"
        query = query & "AND (id_tecnico <> " & id_tecnico & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            esTecnicoRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay un técnico con ese nombre !!"
            esTecnicoRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Deletes by id with no prior check; an id with no row deletes nothing.
    ''' </summary>
    Public Sub eliminarTecnico(ByVal idTecnico As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query = query & "FROM tecnicos "
        query = query & "WHERE (id_tecnico = " & idTecnico & ")"
        conPostgreSQL.eliminacion(query)

        conPostgreSQL.closeConection()
    End Sub
End Class
