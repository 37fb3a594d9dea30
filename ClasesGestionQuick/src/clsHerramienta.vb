' Maps rows of the herramientas table to and from a set of string fields. Callers fill the fields
' through the set methods, or load them by id with getHerramienta, then write them with
' guardarHerramienta, guardarHerramientaAnterior or actualizarHerramienta and read them back
' through the get methods. Every database method puts a new clsConectarPostgreSQL in the shared
' conPostgreSQL variable, builds SQL in the query field by concatenation, runs it and closes the
' connection. Text values pass through textoSQL and numeric keys through CLng or a Long parameter
' before they are spliced in. The existence and duplicate checks return a Boolean and leave a
' Spanish message in MensajedeError, which stays until limpiarMensajedeError is called.
Imports ClasesConexionGestionQuick

Public Class clsHerramienta
    Private util As New clsUtilidades
    ''' <summary>
    ''' Written only by the check functions and cleared only by limpiarMensajedeError, so a message
    ''' from an earlier failed check is still there after a later check passes.
    ''' </summary>
    Private MensajedeError As String
    ''' <summary>
    ''' Rebuilt from scratch at the start of each database method, so nothing carries over between
    ''' calls.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' All values are held as strings; an empty string marks a missing purchase date or vendor,
    ''' which the write methods send as SQL NULL.
    ''' </summary>
    Private v_nro_serie_herramienta As String
    Private v_fec_com_herramienta As String
    Private v_nro_fac_herramienta As String
    Private v_id_herramienta As String
    Private v_fec_fab_herramienta As String
    Private v_tipo_herramienta As String
    Private v_fk_id_casa_de_venta As String
    ''' <summary>
    ''' The description, code, warranty and model type/use/brand fields have no setters; only
    ''' getHerramienta fills them.
    ''' </summary>
    Private v_des_casa_de_venta As String
    Private v_fk_id_herramienta_modelo As String
    Private v_des_herramienta_modelo As String
    Private v_cod_herramienta_modelo As String
    Private v_garantia_herramienta_modelo As String
    Private v_fk_id_herramienta_modelo_tipo As String
    Private v_des_herramienta_modelo_tipo As String
    Private v_fk_id_herramienta_modelo_uso As String
    Private v_des_herramienta_modelo_uso As String
    Private v_fk_id_herramienta_modelo_marca As String
    Private v_des_herramienta_modelo_marca As String


    ''' <summary>
    ''' Clears only the seven fields that the write methods send; the id and the model and vendor
    ''' details from an earlier getHerramienta keep their values.
    ''' </summary>
    Public Sub nuevaHerramienta()
        v_nro_serie_herramienta = ""
        v_fk_id_herramienta_modelo = ""
        v_fec_com_herramienta = ""
        v_fk_id_casa_de_venta = ""
        v_nro_fac_herramienta = ""
        v_fec_fab_herramienta = ""
        v_tipo_herramienta = ""
    End Sub


    ''' <summary>
    ''' Inserts a new row from the current fields and lets the database assign the key; the
    ''' RETURNING clause sends the new id_herramienta back as a result row, which is stored for
    ''' getid_herramienta.
    ''' </summary>
    Public Sub guardarHerramienta()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "INSERT INTO " & _
                "herramientas "
        query += "(nro_serie_herramienta, " & _
                "fk_id_herramienta_modelo, " & _
                "fec_com_herramienta, " & _
                "fec_fab_herramienta, " & _
                "tipo_herramienta, " & _
                "nro_fac_herramienta, " & _
                "fk_id_casa_de_venta) "
        query += "VALUES ('" & textoSQL(v_nro_serie_herramienta) & "', "
        ' CLng throws if the model id is empty or not numeric, so setfk_id_herramienta_modelo must
        ' be called first; for example "12" is written unquoted as 12.
        query += "" & CLng(v_fk_id_herramienta_modelo) & ", "
        ' An empty purchase date becomes NULL rather than an empty quoted literal.
        If v_fec_com_herramienta = "" Then
            query += "NULL, "
        Else
            query += "'" & textoSQL(v_fec_com_herramienta) & "', "
        End If
        ' Quoted exactly as set, because setfec_fab_herramienta does not normalize the date the
        ' way the purchase date setter does.
        query += "'" & textoSQL(v_fec_fab_herramienta) & "', "
        query += "'" & textoSQL(v_tipo_herramienta) & "', "
        query += "'" & textoSQL(v_nro_fac_herramienta) & "', "
        ' The vendor is optional: empty gives NULL, anything else must pass CLng or the insert is
        ' never sent.
        If v_fk_id_casa_de_venta = "" Then
            query += "NULL) "

        Else
            query += "" & CLng(v_fk_id_casa_de_venta) & ") "
        End If
        ' consultas is used here instead of insercion because the RETURNING clause produces a row
        ' that getCampo has to read.
        conPostgreSQL.consultas(query & "RETURNING id_herramienta")
        v_id_herramienta = conPostgreSQL.getCampo("id_herramienta")

        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Inserts with a key supplied by the caller instead of one assigned by the database. The
    ''' column list has no fec_fab_herramienta or tipo_herramienta, so those two fields are not
    ''' written by this method even when set.
    ''' </summary>
    Public Sub guardarHerramientaAnterior(ByVal idHerr As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "INSERT INTO " & _
                "herramientas "
        query += "(id_herramienta, " & _
                "nro_serie_herramienta, " & _
                "fk_id_herramienta_modelo, " & _
                "fec_com_herramienta, " & _
                "nro_fac_herramienta, " & _
                "fk_id_casa_de_venta) "
        query += "VALUES (" & idHerr & ", "
        query += "'" & textoSQL(v_nro_serie_herramienta) & "', "
        query += "" & CLng(v_fk_id_herramienta_modelo) & ", "
        If v_fec_com_herramienta = "" Then
            query += "NULL, "
        Else
            query += "'" & textoSQL(v_fec_com_herramienta) & "', "
        End If
        query += "'" & textoSQL(v_nro_fac_herramienta) & "', "
        If v_fk_id_casa_de_venta = "" Then
            query += "NULL) "
        Else
            query += "" & CLng(v_fk_id_casa_de_venta) & ") "
        End If

        ' No RETURNING here: the key is already known, so v_id_herramienta is left as it was.
        conPostgreSQL.insercion(query)

        conPostgreSQL.closeConection()
    End Sub


    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setnro_serie_herramienta(ByVal nro_serie_herramienta As String)
        v_nro_serie_herramienta = nro_serie_herramienta
    End Sub

    Public Sub setfk_id_herramienta_modelo(ByVal fk_id_herramienta_modelo As String)
        v_fk_id_herramienta_modelo = fk_id_herramienta_modelo
    End Sub

    ''' <summary>
    ''' CDate parses the text by the current culture and Format rewrites it as yyyy-MM-dd; for
    ''' example "15/03/2020" under a day-first culture becomes "2020-03-15". An empty or unparsable
    ''' string throws, so an empty purchase date can only come from nuevaHerramienta or
    ''' getHerramienta.
    ''' </summary>
    Public Sub setfec_com_herramienta(ByVal fec_com_herramienta As String)
        v_fec_com_herramienta = Format(CDate(fec_com_herramienta), "yyyy-MM-dd")
    End Sub

    Public Sub setfk_id_casa_de_venta(ByVal fk_id_casa_de_venta As String)
        v_fk_id_casa_de_venta = fk_id_casa_de_venta
    End Sub

    Public Sub setnro_fac_herramienta(ByVal nro_fac_herramienta As String)
        v_nro_fac_herramienta = nro_fac_herramienta
    End Sub

    Public Sub setfec_fab_herramienta(ByVal fec_fab_herramienta As String)
        v_fec_fab_herramienta = fec_fab_herramienta
    End Sub

    ''' <summary>
    ''' Trimmed before storing, so "  A " is kept as "A"; a Nothing argument throws on Trim.
    ''' </summary>
    Public Sub settipo_herramienta(ByVal tipo_herramienta As String)
        v_tipo_herramienta = tipo_herramienta.Trim
    End Sub

    ''' <summary>
    ''' Overwrites every writable column of the row whose key is idHerramienta with the current
    ''' fields. Empty purchase date and vendor become NULL as in guardarHerramienta, and a
    ''' non-numeric model id makes CLng throw before anything is sent.
    ''' </summary>
    Public Sub actualizarHerramienta(ByVal idHerramienta As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE " & _
                "herramientas "
        query += "SET nro_serie_herramienta = '" & textoSQL(v_nro_serie_herramienta) & "', "
        query += "fk_id_herramienta_modelo = " & CLng(v_fk_id_herramienta_modelo) & ", "
        If v_fec_com_herramienta = "" Then
            query += "fec_com_herramienta = NULL, "
        Else
            query += "fec_com_herramienta = '" & textoSQL(v_fec_com_herramienta) & "', "
        End If
        query += "fec_fab_herramienta = '" & textoSQL(v_fec_fab_herramienta) & "', "
        query += "nro_fac_herramienta = '" & textoSQL(v_nro_fac_herramienta) & "', "
        query += "tipo_herramienta = '" & textoSQL(v_tipo_herramienta) & "', "
        If v_fk_id_casa_de_venta = "" Then
            query += "fk_id_casa_de_venta = NULL "
        Else
            query += "fk_id_casa_de_venta = " & CLng(v_fk_id_casa_de_venta) & " "
        End If

        ' This filter limits the UPDATE to the one row; without it every row in the table would be
        ' overwritten.
        query += "WHERE " & _
                "(id_herramienta = " & idHerramienta & ")"
        conPostgreSQL.actualizacion(query)

        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Nothing until guardarHerramienta or getHerramienta has run on this instance.
    ''' </summary>
    Public Function getid_herramienta() As String
        Return v_id_herramienta
    End Function

    Public Function getnro_serie_herramienta() As String
        Return v_nro_serie_herramienta
    End Function

    Public Function getnro_fac_herramienta() As String
        Return v_nro_fac_herramienta
    End Function

    Public Function getfec_com_herramienta() As String
        Return v_fec_com_herramienta
    End Function

    Public Function getfk_id_casa_de_venta() As String
        Return v_fk_id_casa_de_venta
    End Function

    Public Function getdes_casa_de_venta() As String
        Return v_des_casa_de_venta
    End Function

    Public Function getcod_herramienta_modelo() As String
        Return v_cod_herramienta_modelo
    End Function

    Public Function gettipo_herramienta() As String
        Return v_tipo_herramienta
    End Function

    Public Function getfec_fab_herramienta() As String
        Return v_fec_fab_herramienta
    End Function

    Public Function getgarantia_herramienta_modelo() As String
        Return v_garantia_herramienta_modelo
    End Function

    Public Function getfk_id_herramienta_modelo() As String
        Return v_fk_id_herramienta_modelo
    End Function

    Public Function getdes_herramienta_modelo() As String
        Return v_des_herramienta_modelo
    End Function

    Public Function getfk_id_herramienta_modelo_tipo() As String
        Return v_fk_id_herramienta_modelo_tipo
    End Function

    Public Function getdes_herramienta_modelo_tipo() As String
        Return v_des_herramienta_modelo_tipo
    End Function

    Public Function getfk_id_herramienta_modelo_marca() As String
        Return v_fk_id_herramienta_modelo_marca
    End Function

    Public Function getdes_herramienta_modelo_marca() As String
        Return v_des_herramienta_modelo_marca
    End Function

    Public Function getfk_id_herramienta_modelo_uso() As String
        Return v_fk_id_herramienta_modelo_uso
    End Function

    Public Function getdes_herramienta_modelo_uso() As String
        Return v_des_herramienta_modelo_uso
    End Function

    ''' <summary>
    ''' Loads one tool and its model details into the fields. The model, type, use and brand tables
    ''' are joined through plain WHERE equalities, so the query returns no row if the tool is absent
    ''' or its model lacks any of those three links.
    ''' </summary>
    Public Sub getHerramienta(ByVal idHerramienta As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT h.id_herramienta, "
        query += "h.nro_serie_herramienta, "
        query += "h.nro_fac_herramienta, "
        query += "hm.cod_herramienta_modelo, "
        query += "hm.des_herramienta_modelo, "
        query += "hm.garantia_herramienta_modelo, "
        query += "h.fk_id_herramienta_modelo, "
        query += "h.fec_com_herramienta, "
        query += "h.fec_fab_herramienta, "
        query += "h.tipo_herramienta, "
        ' The vendor columns come from scalar subqueries instead of a join, so a tool whose
        ' fk_id_casa_de_venta is NULL still returns its row, with NULL in both vendor columns.
        query += "(SELECT "
        query += "cv.id_casa_de_venta "
        query += "FROM casas_de_ventas AS cv "
        query += "WHERE h.fk_id_casa_de_venta = cv.id_casa_de_venta) "
        query += "AS fk_id_casa_de_venta, "
        query += "(SELECT "
        query += "cv.des_casa_de_venta "
        query += "FROM casas_de_ventas AS cv "
        query += "WHERE h.fk_id_casa_de_venta = cv.id_casa_de_venta) "
        query += "AS des_casa_de_venta, "
        query += "hm.fk_id_herramienta_modelo_tipo, "
        query += "hmt.des_herramienta_modelo_tipo, "
        query += "hm.fk_id_herramienta_modelo_uso, "
        query += "hmu.des_herramienta_modelo_uso, "
        query += "hm.fk_id_herramienta_modelo_marca, "
        query += "hmm.des_herramienta_modelo_marca "
        query += "FROM herramientas h, "
        query += "herramientas_modelos hm, "
        query += "herramientas_modelos_tipos hmt, "
        query += "herramientas_modelos_marcas hmm, "
        query += "herramientas_modelos_usos hmu "
        query += "WHERE h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
        query += "AND hm.fk_id_herramienta_modelo_tipo = hmt.id_herramienta_modelo_tipo "
        query += "AND hm.fk_id_herramienta_modelo_uso = hmu.id_herramienta_modelo_uso "
        query += "AND hm.fk_id_herramienta_modelo_marca = hmm.id_herramienta_modelo_marca "
        query += "AND h.id_herramienta = " & idHerramienta & " "

        conPostgreSQL.consultas(query)
        ' The connection is closed before any field is read; getCampo is then called on the same
        ' object.
        conPostgreSQL.closeConection()

        ' Each column passes through util.obtenerValorNoNulo before it is stored in its string
        ' field.
        v_id_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_herramienta"))
        v_nro_serie_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_serie_herramienta"))
        v_nro_fac_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_fac_herramienta"))
        v_des_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo"))
        v_garantia_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("garantia_herramienta_modelo"))
        v_tipo_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tipo_herramienta"))
        v_fk_id_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo"))
        v_fec_com_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_com_herramienta"))
        v_fec_fab_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_fab_herramienta"))
        v_fk_id_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_casa_de_venta"))
        v_des_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_casa_de_venta"))
        v_cod_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_herramienta_modelo"))
        v_garantia_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("garantia_herramienta_modelo"))
        v_fk_id_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_tipo"))
        v_des_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_tipo"))
        v_fk_id_herramienta_modelo_uso = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_uso"))
        v_des_herramienta_modelo_uso = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_uso"))
        v_fk_id_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_marca"))
        v_des_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_marca"))
    End Sub

    ''' <summary>
    ''' Returns True when a row with the same invoice number and model already exists, and sets the
    ''' message; for example invoice "A-100" with model 7 already stored gives True.
    ''' </summary>
    Public Function esHerramientaRepetida(ByVal nro_fac_herramienta As String, ByVal idCasaVenta As Long, ByVal idHerramientaModelo As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM herramientas "
        query += "WHERE (nro_fac_herramienta = '" & textoSQL(nro_fac_herramienta) & "') "
        query += "AND (fk_id_herramienta_modelo = " & idHerramientaModelo & ") "

        conPostgreSQL.consultas(query)
        ' An empty result means no match, and in that case MensajedeError is left untouched.
        If conPostgreSQL.estaVacio Then
            esHerramientaRepetida = False
        Else
            MensajedeError = "La herramienta ya está cargada. Verifique el Número de Factura !!"
            esHerramientaRepetida = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Adds the vendor to the match. The row being updated is excluded, so it cannot match itself.
    ''' </summary>
    Public Function esHerramientaRepetidaActualizar(ByVal nro_fac_herramienta As String, ByVal idCasaVenta As Long, ByVal idHerramientaModelo As Long, ByVal id_herramienta As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM herramientas "
        query += "WHERE (nro_fac_herramienta = '" & textoSQL(nro_fac_herramienta) & "') "
        query += "AND (fk_id_casa_de_venta = " & idCasaVenta & ") "
        query += "AND (fk_id_herramienta_modelo = " & idHerramientaModelo & ") "
        query += "AND (id_herramienta <> " & id_herramienta & ") "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            esHerramientaRepetidaActualizar = False
        Else
            ' The message is the same as in esHerramientaRepetida, so the caller cannot tell from
            ' it which check failed.
            MensajedeError = "La herramienta ya está cargada. Verifique el Número de Factura !!"
            esHerramientaRepetidaActualizar = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Checks a vendor before it is removed: True when at least one tool references it, with the
    ''' message set; False leaves MensajedeError unchanged.
    ''' </summary>
    Public Function existeCasa_de_Venta_en_Herramienta(ByVal idCasa_de_Venta As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        ' PostgreSQL folds unquoted identifiers to lower case, so Herramientas names the same
        ' table as herramientas in the other queries.
        query += "FROM Herramientas "
        query += "WHERE (fk_id_casa_de_venta = " & idCasa_de_Venta & ") "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeCasa_de_Venta_en_Herramienta = False
        Else
            existeCasa_de_Venta_en_Herramienta = True
            MensajedeError = "La Casa de Venta esta relacionada a alguna Herramienta !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' True when the vendor already has a tool with invoice strNroFac, whatever the model; for
    ''' example vendor 3 with "0001" stored gives True, while esHerramientaRepetida matches on
    ''' invoice and model instead of vendor.
    ''' </summary>
    Public Function existeNumeroFactura_Repetido(ByVal idCasa_de_Venta As Long, ByVal strNroFac As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM Herramientas "
        query += "WHERE (fk_id_casa_de_venta = " & idCasa_de_Venta & ") "
        query += "AND (nro_fac_herramienta = '" & textoSQL(strNroFac) & "') "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeNumeroFactura_Repetido = False
        Else
            existeNumeroFactura_Repetido = True
            MensajedeError = "Este número de factura ya Existe !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Checks a tool model before it is removed: True when any tool still points to it, with the
    ''' message set.
    ''' </summary>
    Public Function existeModeloHerramienta_en_Herramienta(ByVal idHerramientaModelo As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM Herramientas "
        query += "WHERE (fk_id_herramienta_modelo = " & idHerramientaModelo & ") "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeModeloHerramienta_en_Herramienta = False
        Else
            existeModeloHerramienta_en_Herramienta = True
            MensajedeError = "El Modelo de herramienta esta relacionado a alguna Herramienta !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' The reverse of the other checks: here the message is set when the row is missing, and True
    ''' leaves it unchanged.
    ''' </summary>
    Public Function existeHerramienta(ByVal idHerramienta As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM Herramientas "
        query += "WHERE (id_herramienta = " & idHerramienta & ") "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeHerramienta = False
            MensajedeError = "La herramienta no está cargada !!"
        Else
            existeHerramienta = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' No existence check is made here; when the key has no row, the DELETE matches zero rows.
    ''' </summary>
    Public Sub eliminarHerramienta(ByVal idHerramienta As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query += "FROM Herramientas "
        query += "WHERE (id_herramienta = " & idHerramienta & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' tool's becomes tool''s. It is applied only to text; numbers go into the SQL through CLng or
    ''' Long parameters.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

End Class
