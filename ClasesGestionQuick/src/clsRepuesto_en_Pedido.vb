Imports ClasesConexionGestionQuick
''' <summary>
''' Holds one part line of an order as text fields. Ids and amounts are kept as strings and
''' converted with CLng or CDbl when saved or read back, so an empty field makes those calls throw.
''' </summary>
Public Class clsRepuesto_en_Pedido

    Dim util As New clsUtilidades

    Dim MensajedeError As String            'Mensaje mostrado al producirse un error
    Dim query As String                     'Consultas en string

    '************** Datos del Repuesto en Pedido **************
    Dim v_id_repuesto_en_pedido As String
    Dim v_fk_id_repuesto_pedido As String
    Dim v_fk_id_repuesto As String
    Dim v_des_repuesto As String
    Dim v_cod_repuesto As String
    Dim v_fec_repuesto_en_pedido As String
    Dim v_can_repuesto As String
    Dim v_precio_neto_repuesto As String
    Dim v_porc_iva_repuesto As String


    ''' <summary>
    ''' Clears every field, including the id. The getters that convert with CLng or CDbl throw until
    ''' new values are set or loaded.
    ''' </summary>
    Public Sub nuevoRepuesto_en_Pedido()

        '************** Datos del Repuesto en Pedido  **************
        v_id_repuesto_en_pedido = ""
        v_des_repuesto = ""
        v_fk_id_repuesto = ""
        v_fk_id_repuesto_pedido = ""
        v_cod_repuesto = ""
        v_can_repuesto = ""
        v_precio_neto_repuesto = ""
        v_porc_iva_repuesto = ""
        v_fec_repuesto_en_pedido = ""

    End Sub

    Public Sub guardarRepuesto_en_Pedido()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres


        query = "INSERT INTO Repuestos_en_Pedidos "
        query = query & "(fk_id_repuesto, "
        query = query & "can_repuesto, "
        query = query & "fec_repuesto_en_pedido, "
        query = query & "precio_neto_repuesto, "
        query = query & "porc_iva_repuesto, "
        query = query & "fk_id_repuesto_pedido) "
        ' Quantity, net price and VAT percentage pass through CDbl, so each must hold a number
        ' before saving. Their setters store the text unchecked.
        query = query & "VALUES (" & CLng(v_fk_id_repuesto) & ", "
        query = query & "" & CDbl(v_can_repuesto).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "'" & v_fec_repuesto_en_pedido & "', "
        query = query & "" & CDbl(v_precio_neto_repuesto).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "" & CDbl(v_porc_iva_repuesto).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "" & CLng(v_fk_id_repuesto_pedido) & ") "
        conPostgreSQL.openConection() 'open conexion
        conPostgreSQL.insercion(query) 'execute query
        conPostgreSQL.closeConection() 'close connection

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

    Public Sub setfk_id_repuesto(ByVal fk_id_repuesto As String)
        ' CLng runs when the value is set, so text that is not a number throws here and not on
        ' save. A fraction is rounded with ties to even, so 2.5 becomes 2 and 3.5 becomes 4. The
        ' result is stored back as a string.
        v_fk_id_repuesto = CLng(fk_id_repuesto)
    End Sub

    Public Sub setfec_repuesto_en_pedido(ByVal fec_repuesto_en_pedido As String)
        ' Seconds are kept here, unlike the stock adjustment date, so 14:30:45 stays 14:30:45.
        ' CDate throws on text that is not a date.
        v_fec_repuesto_en_pedido = Format(CDate(fec_repuesto_en_pedido), "yyyy-MM-dd HH:mm:ss")
    End Sub

    Public Sub setfk_id_repuesto_pedido(ByVal fk_id_repuesto_pedido As String)
        ' Converted at set time and stored as text, the same as setfk_id_repuesto.
        v_fk_id_repuesto_pedido = CLng(fk_id_repuesto_pedido)
    End Sub

    Public Sub setcan_repuesto(ByVal can_repuesto As String)
        v_can_repuesto = can_repuesto
    End Sub

    Public Sub setprecio_neto_repuesto(ByVal precio_neto_repuesto As String)
        v_precio_neto_repuesto = precio_neto_repuesto
    End Sub

    Public Sub setporc_iva_repuesto(ByVal porc_iva_repuesto As String)
        v_porc_iva_repuesto = porc_iva_repuesto
    End Sub

    Public Sub getRepuesto_en_Pedido(ByVal id_repuesto_en_pedido As Long)

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        query = "SELECT rp.id_repuesto_en_pedido, "
        query = query & "rp.fk_id_repuesto, "
        query = query & "rp.fk_id_repuesto_pedido, "
        query = query & "rp.can_repuesto, "
        query = query & "rp.fec_repuesto_en_pedido, "
        query = query & "rp.precio_neto_repuesto, "
        query = query & "rp.porc_iva_repuesto, "
        query = query & "r.cod_repuesto, "
        query = query & "r.des_repuesto "
        query = query & "FROM Repuestos_en_Pedidos AS rp, "
        query = query & "Repuestos AS r "
        ' The join is made in the WHERE clause, so a line whose part row is missing returns no
        ' row.
        query = query & "WHERE rp.fk_id_repuesto = r.id_repuesto "
        query = query & "AND rp.id_repuesto_en_pedido = " & id_repuesto_en_pedido & " "
        conPostgreSQL.consultas(query)

        'Paso4: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

        'Paso5: Asigno vor valor a las respectivas variables
        v_id_repuesto_en_pedido = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_repuesto_en_pedido"))
        v_fk_id_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
        v_fk_id_repuesto_pedido = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto_pedido"))
        v_des_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
        v_cod_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
        v_fec_repuesto_en_pedido = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_repuesto_en_pedido"))
        v_can_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("can_repuesto"))
        v_porc_iva_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_iva_repuesto"))
        v_precio_neto_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("precio_neto_repuesto"))

    End Sub

    ''' <summary>
    ''' Returns the code and description of a part in the order, joined as code - description: A12
    ''' and Filtro give A12 - Filtro. An order with several parts still yields a single pair, taken
    ''' from whichever row getCampo reads.
    ''' </summary>
    Public Function getcod_repuesto_y_des_repuesto_en_Pedido(ByVal idPedido As Long) As String

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query & "r.cod_repuesto, "
        query = query & "r.des_repuesto "
        query = query & "FROM Repuestos_en_Pedidos AS rp, "
        query = query & "Repuestos AS r "
        query = query & "WHERE rp.fk_id_repuesto = r.id_repuesto "
        query = query & "AND rp.fk_id_repuesto_pedido = " & idPedido & " "
        conPostgreSQL.consultas(query)

        'Paso3: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

        getcod_repuesto_y_des_repuesto_en_Pedido = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto")) & " - " & util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))

    End Function

    ''' <summary>
    ''' Si hay un Repuesto en el Pedido, en la BD, devuelve True, 
    ''' En caso contrario, devuelve False
    ''' </summary>
    ''' <param name="idRepuestoPedido">ID del Pedido</param>
    ''' <returns>True o False</returns>
    Public Function existeRepuesto_en_Pedido(ByVal idRepuestoPedido As Long) As Boolean

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "SELECT rp.id_repuesto_en_pedido, "
        query = query & "rp.fk_id_repuesto, "
        query = query & "rp.fk_id_repuesto_pedido, "
        query = query & "rp.can_repuesto, "
        query = query & "rp.fec_repuesto_en_pedido, "
        query = query & "rp.precio_neto_repuesto, "
        query = query & "rp.porc_iva_repuesto, "
        query = query & "r.cod_repuesto, "
        query = query & "r.des_repuesto "
        query = query & "FROM Repuestos_en_Pedidos AS rp, "
        query = query & "repuestos AS r "
        query = query & "WHERE rp.fk_id_repuesto = r.id_repuesto "
        query = query & "AND rp.fk_id_repuesto_pedido = " & idRepuestoPedido & " "
        conPostgreSQL.consultas(query)

        ' Unlike the other checks, a match loads the fields from the result instead of setting an
        ' error message. This makes the method a lookup of a part line by order id as well.
        ' Nothing changes when there is no match.
        If conPostgreSQL.estaVacio Then
            existeRepuesto_en_Pedido = False
        Else
            v_id_repuesto_en_pedido = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_repuesto_en_pedido"))
            v_fk_id_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
            v_fk_id_repuesto_pedido = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto_pedido"))
            v_des_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
            v_cod_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
            v_fec_repuesto_en_pedido = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_repuesto_en_pedido"))
            v_can_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("can_repuesto"))
            v_porc_iva_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_iva_repuesto"))
            v_precio_neto_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("precio_neto_repuesto"))
            existeRepuesto_en_Pedido = True
        End If

        'Paso4: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

    End Function

    ''' <summary>
    ''' Determina si hay un Repuesto relacionado a un Pedido
    ''' </summary>
    ''' <param name="idRepuesto">ID del Repuesto</param>
    ''' <returns>True o False</returns>
    Public Function existeRepuesto_en_RepuestoPedido(ByVal idRepuesto As Long) As Boolean

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "SELECT * "
        query = query & "FROM repuestos_en_pedidos "
        query = query & "WHERE (fk_id_repuesto = " & idRepuesto & ") "
        conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            existeRepuesto_en_RepuestoPedido = False
        Else
            existeRepuesto_en_RepuestoPedido = True
            ' The message is set only when the result is True and stays until
            ' limpiarMensajedeError is called.
            MensajedeError = "El Repuesto esta relacionado a algun Pedido !!"
        End If

        'Paso4: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

    End Function

    ''' <summary>
    ''' Retorna el ID del Repuesto en Pedido
    ''' </summary>
    ''' <returns>Long</returns>
    Public Function getid_repuesto_en_pedido() As Long
        ' CLng throws on an empty string, which is what this field holds after
        ' nuevoRepuesto_en_Pedido and before a load.
        Return CLng(v_id_repuesto_en_pedido)
    End Function

    ''' <summary>
    ''' Retorna la Descripcion del Repuesto en Pedido
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getdes_repuesto() As String
        Return v_des_repuesto
    End Function

    ''' <summary>
    ''' Retorna el Codigo del Repuesto en Pedido
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getcod_repuesto() As String
        Return v_cod_repuesto
    End Function

    ''' <summary>
    ''' Retorna la Fecha del Repuesto en Pedido
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getfec_repuesto_en_pedido() As String
        Return v_fec_repuesto_en_pedido
    End Function

    ''' <summary>
    ''' Retorna el ID del Repuesto del Pedido
    ''' </summary>
    ''' <returns>Long</returns>
    Public Function getfk_id_repuesto() As Long
        Return CLng(v_fk_id_repuesto)
    End Function

    ''' <summary>
    ''' Retorna el ID del Pedido
    ''' </summary>
    ''' <returns>Long</returns>
    Public Function getfk_id_repuesto_pedido() As Long
        Return CLng(v_fk_id_repuesto_pedido)
    End Function

    ''' <summary>
    ''' Retorna la Cantidad del Repuesto en Pedido
    ''' </summary>
    ''' <returns>Double</returns>
    Public Function getcan_repuesto() As Double
        ' The amounts follow the same rule: CDbl throws while the field is empty.
        Return CDbl(v_can_repuesto)
    End Function

    ''' <summary>
    ''' Retorna el Porcentaje de IVA del Repuesto en Pedido
    ''' </summary>
    ''' <returns>Double</returns>
    Public Function getporc_iva_repuesto() As Double
        Return CDbl(v_porc_iva_repuesto)
    End Function

    ''' <summary>
    ''' Retorna el Precio Neto del Repuesto en Pedido
    ''' </summary>
    ''' <returns>Double</returns>
    Public Function getprecio_neto_repuesto() As Double
        Return CDbl(v_precio_neto_repuesto)
    End Function

    ''' <summary>
    ''' Elimina un Repuesto en Pedido
    ''' </summary>
    ''' <param name="idRespuestoEnPedido">ID del Repuesto en Pedido</param>
    Public Sub eliminarRepuesto_en_Pedido_x_IDRespuestoEnPedido(ByVal idRespuestoEnPedido As Long)

        'Paso1: Creo la Conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "DELETE "
        query = query & "FROM Repuestos_en_Pedidos "
        query = query & "WHERE id_repuesto_en_pedido = " & idRespuestoEnPedido & " "
        conPostgreSQL.eliminacion(query)

        'Paso4: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

    End Sub

    ''' <summary>
    ''' Elimina todos los Repuesto de un Pedido
    ''' </summary>
    ''' <param name="idPedido">ID del Pedido</param>
    Public Sub eliminarRepuesto_en_Pedido(ByVal idPedido As Long)

        'Paso1: Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Paso2: Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Paso3: Armo y Ejecuto la consulta SQL
        query = "DELETE "
        query = query & "FROM Repuestos_en_Pedidos "
        ' Deletes every part line of the order, not just one. Use
        ' eliminarRepuesto_en_Pedido_x_IDRespuestoEnPedido to remove a single line.
        query = query & "WHERE fk_id_repuesto_pedido = " & idPedido & " "
        conPostgreSQL.eliminacion(query)

        'Paso4: Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection() 'close connection

    End Sub

End Class
