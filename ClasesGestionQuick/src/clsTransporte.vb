''' <summary>
''' Holds one transport record in six string fields and moves it to and from the transportes table.
''' A caller clears the fields with nuevoTransporte and sets them before saving with
''' guardarTransporte or actualizarTransporte, or loads them by id with getTransporte, while
''' eliminarTransporte deletes by id. The duplicate checks look for an existing transport with the
''' same description and phone, and existeTransporte checks an id; each writes a message to
''' MensajedeError when its check fails. Every database method creates a new conPostgreSQL object,
''' builds its SQL by concatenation with single quotes doubled, runs it and closes it.
''' </summary>
Public Class clsTransporte
    Dim util As New clsUtilidades
    ''' <summary>
    ''' Written by the two duplicate checks when they return True and by existeTransporte when it
    ''' returns False; only limpiarMensajedeError clears it.
    ''' </summary>
    Dim MensajedeError As String
    Dim query As String

    Dim v_des_transporte As String
    Dim v_dir_transporte As String
    Dim v_barrio_transporte As String
    Dim v_loc_transporte As String
    ''' <summary>
    ''' Set only by getTransporte; nuevoTransporte leaves it holding the last loaded id, and the
    ''' save methods never use it.
    ''' </summary>
    Dim v_id_transporte As String
    Dim v_tel_transporte As String

    ''' <summary>
    ''' Every editable field becomes an empty string rather than NULL, so a save made right after
    ''' this writes empty strings to all five columns.
    ''' </summary>
    Public Sub nuevoTransporte()
        v_des_transporte = ""
        v_dir_transporte = ""
        v_barrio_transporte = ""
        v_loc_transporte = ""
        v_tel_transporte = ""
    End Sub
    Public Sub guardarTransporte()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' id_transporte is not inserted, so the database assigns it and v_id_transporte is not
        ' updated.
        query = "INSERT INTO transportes "
        query = query & "(des_transporte, "
        query = query & "dir_transporte, "
        query = query & "barrio_transporte, "
        query = query & "loc_transporte, "
        query = query & "tel_transporte) "
        ' Each value has its single quotes doubled, so a locality typed as d'Oro goes in as
        ' 'd''Oro'.
        query = query & "VALUES ('" & Replace(v_des_transporte, "'", "''") & "', "
        query = query & "'" & Replace(v_dir_transporte, "'", "''") & "', "
        query = query & "'" & Replace(v_barrio_transporte, "'", "''") & "', "
        query = query & "'" & Replace(v_loc_transporte, "'", "''") & "', "
        query = query & "'" & Replace(v_tel_transporte, "'", "''") & "') "
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub
    Public Sub setdes_transporte(ByVal des_transporte As String)
        v_des_transporte = des_transporte
    End Sub
    Public Sub setdir_transporte(ByVal dir_transporte As String)
        v_dir_transporte = dir_transporte
    End Sub
    Public Sub setbarrio_transporte(ByVal barrio_transporte As String)
        v_barrio_transporte = barrio_transporte
    End Sub
    Public Sub setloc_transporte(ByVal loc_transporte As String)
        v_loc_transporte = loc_transporte
    End Sub
    Public Sub settel_transporte(ByVal tel_transporte As String)
        v_tel_transporte = tel_transporte
    End Sub
    ''' <summary>
    ''' Rewrites all five data columns from the fields in one statement, so any field not loaded by
    ''' getTransporte or set beforehand overwrites the stored value.
    ''' </summary>
    Public Sub actualizarTransporte(ByVal idTransporte As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "UPDATE transportes "
        query = query & "SET des_transporte = '" & Replace(v_des_transporte, "'", "''") & "', "
        query = query & "dir_transporte = '" & Replace(v_dir_transporte, "'", "''") & "', "
        query = query & "barrio_transporte = '" & Replace(v_barrio_transporte, "'", "''") & "', "
        query = query & "loc_transporte = '" & Replace(v_loc_transporte, "'", "''") & "', "
        query = query & "tel_transporte = '" & Replace(v_tel_transporte, "'", "''") & "' "
        ' idTransporte is an Int64, so it is concatenated as bare digits without quotes.
        query = query & "WHERE (id_transporte = " & idTransporte & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Function getid_transporte() As String
        Return v_id_transporte
    End Function
    Public Function getdes_transporte() As String
        Return v_des_transporte
    End Function
    Public Function getdir_transporte() As String
        Return v_dir_transporte
    End Function
    Public Function getbarrio_transporte() As String
        Return v_barrio_transporte
    End Function
    Public Function getloc_transporte() As String
        Return v_loc_transporte
    End Function
    Public Function gettel_transporte() As String
        Return v_tel_transporte
    End Function
    ''' <summary>
    ''' Replaces all six fields with the row's values, each passed through obtenerValorNoNulo; they
    ''' are read after closeConection, from the result consultas left in conPostgreSQL.
    ''' </summary>
    Public Sub getTransporte(ByVal idTransporte As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT t.id_transporte, "
        query = query & "t.des_transporte, "
        query = query & "t.dir_transporte, "
        query = query & "t.barrio_transporte, "
        query = query & "t.loc_transporte, "
        query = query & "t.tel_transporte "
        query = query & "FROM transportes t "
        query = query & "WHERE t.id_transporte = " & idTransporte & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_transporte"))
        v_des_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_transporte"))
        v_dir_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("dir_transporte"))
        v_barrio_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("barrio_transporte"))
        v_loc_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("loc_Transporte"))
        v_tel_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tel_transporte"))
    End Sub
    ''' <summary>
    ''' A clash needs both description and phone to match: an existing Carga Uno with phone 4444
    ''' clashes with Carga Uno and 4444, but not with Carga Uno and 5555.
    ''' </summary>
    Public Function esTransporteRepetido(ByVal des_transporte As String, ByVal tel_transporte As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM transportes "
        query = query & "WHERE (des_transporte = '" & Replace(des_transporte, "'", "''") & "') "
        query = query & "AND (tel_transporte = '" & Replace(tel_transporte, "'", "''") & "') "

        conPostgreSQL.consultas(query)

        ' A False result leaves MensajedeError as it was.
        If conPostgreSQL.estaVacio() = True Then
            esTransporteRepetido = False
        Else
            MensajedeError = "El Transporte ya está cargado !!"
            esTransporteRepetido = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Edit variant: the outer parentheses group the two equalities, then id_transporte &lt;&gt;
    ''' the edited id leaves out the row itself, so saving transport 4 with its own description and
    ''' phone returns False.
    ''' </summary>
    Public Function esTransporteRepetidoActualizar(ByVal des_transporte As String, ByVal tel_transporte As String, ByVal id_transporte As Int64) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM transportes "
        query = query & "WHERE ((des_transporte = '" & Replace(des_transporte, "'", "''") & "') "
        query = query & "AND (tel_transporte = '" & Replace(tel_transporte, "'", "''") & "')) "
        query = query & "AND (id_transporte <> " & id_transporte & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            esTransporteRepetidoActualizar = False
        Else
            MensajedeError = "El Transporte ya está cargado !!"
            esTransporteRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Inverse of the duplicate checks: True when a row with this id exists, and the message is set
    ''' only when none does.
    ''' </summary>
    Public Function existeTransporte(ByVal idTransporte As Int64) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL

        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM transportes "
        query = query & "WHERE (id_transporte = " & idTransporte & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() = True Then
            existeTransporte = False
            MensajedeError = "El Transporte no está cargado !!"
        Else
            existeTransporte = True
        End If

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Deletes by id with no existence check; existeTransporte can run first to get a message for a
    ''' missing id.
    ''' </summary>
    Public Sub eliminarTransporte(ByVal idTransporte As Int64)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query = query & "FROM transportes "
        query = query & "WHERE (id_transporte = " & idTransporte & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub
End Class
