' Keeps one accessory description in memory and moves it to and from the ordenes_accesorios table.
' A caller fills the description with setdes_orden_accesorio or loads a row with
' getOrdenAccesorio, then saves it with guardarOrdenAccesorio or actualizarOrdenAccesorio. The two
' repeat checks can be called before saving to test for a duplicate. Each database method builds
' its SQL text in the query field, puts a new clsConectarPostgreSQL in conPostgreSQL, opens it,
' runs one statement and closes it. The repeat checks report through MensajedeError, which keeps
' its text until limpiarMensajedeError is called.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Accesorio
    ''' <summary>
    ''' Used only to pass values read from the database through obtenerValorNoNulo before they are
    ''' stored in the fields.
    ''' </summary>
    Private util As New clsUtilidades

    ''' <summary>
    ''' Only the two repeat checks set this, and only when they find a match. They never clear it,
    ''' so a caller that reuses the instance should call limpiarMensajedeError before a new check or
    ''' it may read an old message.
    ''' </summary>
    Private MensajedeError As String
    ''' <summary>
    ''' Holds only the SQL text of the statement being built. Each database method starts it again
    ''' with a plain assignment before appending to it.
    ''' </summary>
    Private query As String
    '---------------------------
    'Variables de la Base de Datos
    '---------------------------
    Private v_id_orden_accesorio As String
    ''' <summary>
    ''' Both values are kept as strings. Only getOrdenAccesorio fills v_id_orden_accesorio, because
    ''' guardarOrdenAccesorio does not read back the id it creates.
    ''' </summary>
    Private v_des_orden_accesorio As String

    '---------------------------------------------------------
    'Constructor
    '---------------------------------------------------------
    Public Sub New()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Nuevo OrdenAccesorio
    ' -------------------------------------------------------
    Public Sub nuevoOrdenAccesorio()
        ' Clears both fields so a new record can be built. It does not touch the database.
        v_id_orden_accesorio = ""
        v_des_orden_accesorio = ""
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Guardar OrdenAccesorio
    ' -------------------------------------------------------
    Public Sub guardarOrdenAccesorio()
        ' Every call creates its own connection object and replaces whatever conPostgreSQL held
        ' before.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Inserto el nuevo accesorio
        query = "INSERT INTO ordenes_accesorios "
        query &= "(des_orden_accesorio) "
        ' Only the description is inserted, so the table assigns the id. Single quotes are doubled
        ' so the text stays inside one SQL string literal, for example O'Ring becomes 'O''Ring'.
        query &= "VALUES ('" & Replace(v_des_orden_accesorio, "'", "''") & "') "

        conPostgreSQL.insercion(query)

        conPostgreSQL.closeConection()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get Mensaje de Error
    ' -------------------------------------------------------
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Limpiar Mensaje de Error
    ' -------------------------------------------------------
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Set des_orden_accesorio
    ' -------------------------------------------------------
    Public Sub setdes_orden_accesorio(ByVal des_orden_accesorio As String)
        ' Only stores the value. Nothing reaches the database until guardarOrdenAccesorio or
        ' actualizarOrdenAccesorio runs.
        v_des_orden_accesorio = des_orden_accesorio
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Actualizar OrdenAccesorio
    ' -------------------------------------------------------
    Public Sub actualizarOrdenAccesorio(ByVal idOrdenAccesorio As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Actualizo en la base de datos
        query = "UPDATE ordenes_accesorios "
        ' The new description comes from the v_des_orden_accesorio field, not from a parameter, so
        ' setdes_orden_accesorio must be called first. For example, with id 4 and "Funda" the
        ' statement is UPDATE ordenes_accesorios SET des_orden_accesorio = 'Funda' WHERE
        ' (id_orden_accesorio = 4).
        query &= "SET des_orden_accesorio = '" & Replace(v_des_orden_accesorio, "'", "''") & "' "
        query &= "WHERE (id_orden_accesorio = " & idOrdenAccesorio & ")"

        conPostgreSQL.actualizacion(query)

        conPostgreSQL.closeConection()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get idOrdenAccesorio
    ' -------------------------------------------------------
    Public Function getid_orden_accesorio() As String
        ' Returns an empty string after nuevoOrdenAccesorio, and the id as text after
        ' getOrdenAccesorio.
        Return v_id_orden_accesorio
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get des_orden_accesorio
    ' -------------------------------------------------------
    Public Function getdes_orden_accesorio() As String
        Return v_des_orden_accesorio
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get de ordenes_accesorios por su id
    ' -------------------------------------------------------
    Public Sub getOrdenAccesorio(ByVal idOrdenAccesorio As Long)
        'Abro la conexion
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oa.id_orden_accesorio, "
        query &= "oa.des_orden_accesorio "
        query &= "FROM ordenes_accesorios oa "
        ' The id is a Long, so it is joined in as plain digits without quotes.
        query &= "WHERE oa.id_orden_accesorio = " & idOrdenAccesorio & " "

        'Hago la consulta
        conPostgreSQL.consultas(query)

        'Cierro la conexion
        conPostgreSQL.closeConection()

        'Cargo los datos en las variables de clase
        v_id_orden_accesorio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_accesorio"))
        ' The fields are read after closeConection, so this order depends on conPostgreSQL still
        ' holding the result of consultas once the connection is closed.
        v_des_orden_accesorio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_accesorio"))
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si la descripcion del accesorio ya está cargada
    ' -------------------------------------------------------
    Public Function esOrdenAccesorioRepetido(ByVal des_orden_accesorio As String) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'en principio no está cargada esa descripcion
        esOrdenAccesorioRepetido = False

        'Chequeo si existe en la base
        query = "SELECT * "
        query &= "FROM ordenes_accesorios "
        ' This is an exact match on the whole description. Any row with the same text counts,
        ' including the record itself, so an edit should use esOrdenAccesorioRepetidoActualizar
        ' instead.
        query &= "WHERE (des_orden_accesorio = '" & Replace(des_orden_accesorio, "'", "''") & "')"

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        'Si está cargado devuelvo true
        If conPostgreSQL.estaVacio() = False Then
            ' This is the only place this check writes the message. When there is no match the
            ' message is left as it was.
            MensajedeError = "El accesorio ya está cargado !!"
            esOrdenAccesorioRepetido = True
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si la descripcion del accesorio ya está cargada, pero en la actualizacion del registro
    ' -------------------------------------------------------
    Public Function esOrdenAccesorioRepetidoActualizar(ByVal des_orden_accesorio As String, _
                                                       ByVal idOrdenAccesorio As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'en principio no está cargada esa descripcion
        esOrdenAccesorioRepetidoActualizar = False

        'Chequeo si existe en la base
        query = "SELECT * "
        query &= "FROM ordenes_accesorios "
        query &= "WHERE (des_orden_accesorio = '" & Replace(des_orden_accesorio, "'", "''") & "') "
        ' Leaves out the record being edited. If id 4 keeps "Funda", its own row is skipped and
        ' the result is False. If id 9 also holds "Funda", the result is True.
        query &= "AND (id_orden_accesorio <> " & idOrdenAccesorio & ") "

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        'Si está cargado devuelvo true
        If conPostgreSQL.estaVacio() = False Then
            MensajedeError = "El accesorio ya está cargado !!"
            esOrdenAccesorioRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Eliminar OrdenAccesorio
    ' -------------------------------------------------------
    Public Sub eliminarOrdenAccesorio(ByVal idOrdenAccesorio As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Borro el accesorio de la base de datos
        query = "DELETE "
        query &= "FROM ordenes_accesorios "
        ' Deletes by id without looking at ordenes_accesorios_x_ordenes. Those links are found by
        ' accessory id with clsOrden_Accesorio_x_Orden.existeOrdenAccesorio_x_Orden.
        query &= "WHERE (id_orden_accesorio = " & idOrdenAccesorio & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub


End Class
