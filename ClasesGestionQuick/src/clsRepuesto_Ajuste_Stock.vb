Imports ClasesConexionGestionQuick
''' <summary>
''' Holds one stock adjustment as text fields between calls. Every database method assigns a new
''' connection object to conPostgreSQL, opens it and closes it before returning, so no connection is
''' kept from one call to the next.
''' </summary>
Public Class clsRepuesto_Ajuste_Stock

    Dim util As New clsUtilidades

    Dim MensajedeError As String            'Mensaje mostrado al producirse un error
    Dim query As String                     'Consultas en string

    '************** Datos Ajuste Stock  **************
    Dim v_id_repuesto_ajuste_stock As String
    Dim v_fec_repuesto_ajuste_stock As String
    Dim v_can_repuesto_ajuste_stock As String
    Dim v_des_repuesto_ajuste_stock As String

    '************** Datos Repuesto  **************
    Dim v_fk_id_repuesto As String
    Dim v_des_repuesto As String

    '************** Datos Operario  **************
    Dim v_fk_id_operario As String
    Dim v_des_operario As String

    ''' <summary>
    ''' Borra los datos que pudieran estar en memoria
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub nuevoRepuestoAjustesStock()

        ' Clears only the fields written on save. The adjustment id and the operator name keep
        ' their last loaded values.
        v_fec_repuesto_ajuste_stock = ""
        v_des_repuesto = ""
        v_can_repuesto_ajuste_stock = ""
        v_des_repuesto_ajuste_stock = ""
        v_fk_id_repuesto = ""
        v_fk_id_operario = ""

    End Sub

    ''' <summary>
    ''' Guarda los datos de un nuevo repuesto en Ajuste de Stock
    ''' </summary>
    Public Sub guardarRepuestoAjustesStock()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL     'Creo la Conexion a la Base de Datos PostgreSQL
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "INSERT INTO repuestos_ajustes_stock "
        query = query & "(fec_repuesto_ajuste_stock, "
        query = query & "can_repuesto_ajuste_stock, "
        query = query & "des_repuesto_ajuste_stock, "
        query = query & "fk_id_operario, "
        query = query & "fk_id_repuesto) "
        query = query & "VALUES ('" & v_fec_repuesto_ajuste_stock & "', "
        ' CDbl and CLng throw InvalidCastException on an empty or non-numeric string. Quantity,
        ' operator and part must all be set before saving, and an object just cleared by
        ' nuevoRepuestoAjustesStock cannot be saved as it is.
        query = query & "" & CDbl(v_can_repuesto_ajuste_stock).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        ' Single quotes are doubled so the description stays inside its literal. A text like 4'
        ' hose goes in as 4'' hose.
        query = query & "'" & Replace(v_des_repuesto_ajuste_stock, "'", "''") & "', "
        query = query & "" & CLng(v_fk_id_operario) & ", "
        query = query & "" & CLng(v_fk_id_repuesto) & ") "
        conPostgreSQL.insercion(query)

        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Sub

    ''' <summary>
    ''' Retorna el Mensaje de Error
    ''' </summary>
    ''' <returns></returns>
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    ''' <summary>
    '''  Inicializa el Mensaje de Error
    ''' </summary>
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub
    Public Sub setfec_repuesto_ajuste_stock(ByVal fec_repuesto_ajuste_stock As String)
        ' CDate throws on text that is not a date. The stored form keeps the minutes but drops the
        ' seconds, so 14:30:45 is saved as 14:30.
        v_fec_repuesto_ajuste_stock = Format(CDate(fec_repuesto_ajuste_stock), "yyyy-MM-dd HH:mm")
    End Sub

    Public Sub setcan_repuesto_ajuste_stock(ByVal can_repuesto_ajuste_stock As String)
        v_can_repuesto_ajuste_stock = can_repuesto_ajuste_stock
    End Sub

    Public Sub setdes_repuesto_ajuste_stock(ByVal des_repuesto_ajuste_stock As String)
        v_des_repuesto_ajuste_stock = des_repuesto_ajuste_stock
    End Sub

    Public Sub setfk_id_repuesto(ByVal fk_id_repuesto As String)
        v_fk_id_repuesto = fk_id_repuesto
    End Sub

    Public Sub setfk_id_operario(ByVal fk_id_operario As String)
        v_fk_id_operario = fk_id_operario
    End Sub

    Public Sub actualizarRepuestoAjustesStock(ByVal idRepuestoAjustesStock As Long)

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la Consulta SQL
        query = "UPDATE repuestos_ajustes_stock "
        query = query & "SET fec_repuesto_ajuste_stock  = '" & v_fec_repuesto_ajuste_stock & "', "
        query = query & "can_repuesto_ajuste_stock  = " & CDbl(v_can_repuesto_ajuste_stock).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "des_repuesto_ajuste_stock  = '" & Replace(v_des_repuesto_ajuste_stock, "'", "''") & "', "
        ' Only the date, quantity, description and operator are written. The part of an adjustment
        ' is never changed here, whatever setfk_id_repuesto holds.
        query = query & "fk_id_operario  = " & CLng(v_fk_id_operario) & " "
        query = query & "WHERE (id_repuesto_ajuste_stock  = " & idRepuestoAjustesStock & ")"
        conPostgreSQL.actualizacion(query)

        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Sub


    Public Function getid_repuesto_ajuste_stock() As String
        Return v_id_repuesto_ajuste_stock
    End Function
    Public Function getfec_repuesto_ajuste_stock() As String
        Return v_fec_repuesto_ajuste_stock
    End Function
    Public Function getcan_repuesto_ajuste_stock() As String
        Return v_can_repuesto_ajuste_stock
    End Function

    Public Function getdes_repuesto_ajuste_stock() As String
        Return v_des_repuesto_ajuste_stock
    End Function
    Public Function getfk_id_repuesto() As String
        Return v_fk_id_repuesto
    End Function
    Public Function getdes_repuesto() As String
        Return v_des_repuesto
    End Function
    Public Function getfk_id_operario() As String
        Return v_fk_id_operario
    End Function

    Public Function getdes_operario() As String
        Return v_des_operario
    End Function
    ''' <summary>
    ''' Loads one adjustment by id into the fields, together with the part and operator
    ''' descriptions.
    ''' </summary>
    Public Sub getRepuestoAjustesStock(ByVal idRepuestoAjustesStock As Long)

        'Paso1: Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres

        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "SELECT ras.id_repuesto_ajuste_stock, "
        query = query & "ras.fec_repuesto_ajuste_stock, "
        query = query & "ras.can_repuesto_ajuste_stock, "
        query = query & "ras.des_repuesto_ajuste_stock, "
        query = query & "ras.fk_id_repuesto, "
        query = query & "r.des_repuesto, "
        query = query & "ras.fk_id_operario, "
        query = query & "o.des_operario "
        query = query & "FROM repuestos_ajustes_stock ras, "
        query = query & "repuestos r, "
        query = query & "operarios o "
        query = query & "WHERE ras.fk_id_repuesto = r.id_repuesto "
        query = query & "AND ras.fk_id_operario = o.id_operario "
        ' The adjustment is joined to its part and to its operator in the WHERE clause. An
        ' adjustment whose part or operator row cannot be matched returns no row here.
        query = query & "AND ras.id_repuesto_ajuste_stock  = " & idRepuestoAjustesStock & " "
        conPostgreSQL.consultas(query)


        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

        'Paso5:  Asigno a la variables los datos devueltos por la consulta
        v_id_repuesto_ajuste_stock = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_repuesto_ajuste_stock"))
        v_fec_repuesto_ajuste_stock = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_repuesto_ajuste_stock"))
        v_des_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
        v_can_repuesto_ajuste_stock = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("can_repuesto_ajuste_stock"))
        v_des_repuesto_ajuste_stock = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto_ajuste_stock"))
        v_fk_id_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
        v_fk_id_operario = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_operario"))
        v_des_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_operario"))

    End Sub

    ''' <summary>
    ''' Determina si hay un Repuesto relacionado a un Ajuste de Stock
    ''' </summary>
    ''' <param name="idRepuesto"></param>
    ''' <returns></returns>
    Public Function existeRepuesto_en_AjustesStock(ByVal idRepuesto As Long) As Boolean

        'Paso1: Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres

        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "SELECT * "
        query = query & "FROM repuestos_ajustes_stock "
        query = query & "WHERE (fk_id_repuesto = " & idRepuesto & ") "
        conPostgreSQL.consultas(query)

        ' Any matching adjustment, one or many, gives True.
        If (conPostgreSQL.estaVacio()) Then
            existeRepuesto_en_AjustesStock = False
        Else
            existeRepuesto_en_AjustesStock = True
            ' The message is set only when the result is True and is never cleared here. A caller
            ' reusing this object must call limpiarMensajedeError before the next check.
            MensajedeError = "El Repuesto esta relacionado a algun Ajuste de Stock  !!"
        End If

        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Determina si hay un Operario relacionado a un Ajuste de Stock
    ''' </summary>
    ''' <param name="idOperario">Id Operario</param>
    ''' <returns>Boolean</returns>
    Public Function existeOperario_en_AjustesStock(ByVal idOperario As Long) As Boolean

        'Paso1: Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres

        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "SELECT * "
        query = query & "FROM repuestos_ajustes_stock "
        query = query & "WHERE (fk_id_operario = " & idOperario & ") "
        conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            existeOperario_en_AjustesStock = False
        Else
            existeOperario_en_AjustesStock = True
            ' The same rule as the part check applies: the message stays until
            ' limpiarMensajedeError is called.
            MensajedeError = "El Operario esta relacionado a algun Ajuste de Stock  !!"
        End If

        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Elimina un Repuesto en Ajuste de Stock
    ''' </summary>
    ''' <param name="idRepuestoAjustesStock"></param>
    Public Sub eliminarRepuestoAjustesStock(ByVal idRepuestoAjustesStock As Long)

        'Paso1: Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres

        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la Consulta SQL
        query = "DELETE "
        query = query & "FROM repuestos_ajustes_stock "
        query = query & "WHERE (id_repuesto_ajuste_stock  = " & idRepuestoAjustesStock & ") "
        conPostgreSQL.eliminacion(query)

        'Paso4:  Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Sub


End Class
