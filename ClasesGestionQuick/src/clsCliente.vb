' Holds one customer record as string fields and moves it to and from the clientes table in
' PostgreSQL. Callers fill the fields through the set methods, or blank them with nuevoCliente,
' then call guardarCliente to insert or actualizarCliente to update. getCliente loads a row by id
' back into the same fields, which the get methods return. Every database method assigns a new
' clsConectarPostgreSQL to conPostgreSQL, builds SQL text in query by concatenation, and opens and
' closes the connection itself; the check functions leave a message in MensajedeError that stays
' until limpiarMensajedeError is called.
Imports ClasesConexionGestionQuick

Public Class clsCliente
    Private util As New clsUtilidades
    ''' <summary>
    ''' Written only when a check finds a problem and never reset by a passing check, so callers
    ''' clear it with limpiarMensajedeError before running a new round of checks.
    ''' </summary>
    Private MensajedeError As String
    ''' <summary>
    ''' Holds the last SQL text built by any method; each database method overwrites it from
    ''' scratch.
    ''' </summary>
    Private query As String
    Private v_cuit_cliente As String
    Private v_des_cliente As String
    Private v_dir_cliente As String
    Private v_barrio_cliente As String
    Private v_mail_cliente As String
    Private v_cp_cliente As String
    Private v_loc_cliente As String
    Private v_prov_cliente As String
    Private v_cel_cliente As String
    Private v_ib_cliente As String
    Private v_fec_ing_cliente As String
    ''' <summary>
    ''' Set only by guardarCliente, from the RETURNING clause, and by getCliente; there is no
    ''' setter, and actualizarCliente takes the id as a parameter rather than reading this field.
    ''' </summary>
    Private v_id_cliente As String
    Private v_tel_cliente As String
    Private v_cont_cliente As String
    Private v_obs_cliente As String
    ''' <summary>
    ''' Foreign keys are kept as text and converted with CLng only when SQL is built. The
    ''' description fields and letra_comprobante_venta have no setter and are filled only by
    ''' getCliente from the joined tables.
    ''' </summary>
    Private v_fk_id_cliente_categoria As String
    Private v_des_cliente_categoria As String
    Private v_fk_id_tipo_iva As String
    Private v_des_tipo_iva As String
    Private v_letra_comprobante_venta As String
    Private v_fk_id_transporte As String
    Private v_des_transporte As String

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil; Nothing becomes an empty literal instead of raising an error.
    ''' </summary>
    Private Function escaparTexto(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Blanks the seventeen fields that guardarCliente writes. It leaves v_id_cliente, the
    ''' description fields and letra_comprobante_venta as they were.
    ''' </summary>
    Sub nuevoCliente()
        v_cuit_cliente = ""
        v_des_cliente = ""
        v_dir_cliente = ""
        v_barrio_cliente = ""
        v_mail_cliente = ""
        v_cp_cliente = ""
        v_loc_cliente = ""
        v_prov_cliente = ""
        v_cel_cliente = ""
        v_ib_cliente = ""
        v_fec_ing_cliente = ""
        v_tel_cliente = ""
        v_fk_id_tipo_iva = ""
        v_fk_id_transporte = ""
        v_cont_cliente = ""
        v_fk_id_cliente_categoria = ""
        v_obs_cliente = ""
    End Sub

    ''' <summary>
    ''' Builds one INSERT with the seventeen columns in the same order as the VALUES list; text
    ''' columns are quoted and escaped, and the three foreign keys are written as bare numbers.
    ''' </summary>
    Sub guardarCliente()
        conPostgreSQL = New clsConectarPostgreSQL()
        query = "INSERT INTO clientes "
        query += "(cuit_cliente, "
        query += "des_cliente, "
        query += "dir_cliente, "
        query += "barrio_cliente, "
        query += "mail_cliente, "
        query += "cp_cliente, "
        query += "loc_cliente, "
        query += "prov_cliente, "
        query += "cel_cliente, "
        query += "obs_cliente, "
        query += "ib_cliente, "
        query += "fec_ing_cliente, "
        query += "tel_cliente, "
        query += "cont_cliente, "
        query += "fk_id_transporte, "
        query += "fk_id_cliente_categoria, "
        query += "fk_id_tipo_iva) "
        query += "VALUES ('" & escaparTexto(v_cuit_cliente) & "', "
        query += "'" & escaparTexto(v_des_cliente) & "', "
        query += "'" & escaparTexto(v_dir_cliente) & "', "
        query += "'" & escaparTexto(v_barrio_cliente) & "', "
        query += "'" & escaparTexto(v_mail_cliente) & "', "
        query += "'" & escaparTexto(v_cp_cliente) & "', "
        query += "'" & escaparTexto(v_loc_cliente) & "', "
        query += "'" & escaparTexto(v_prov_cliente) & "', "
        query += "'" & escaparTexto(v_cel_cliente) & "', "
        query += "'" & escaparTexto(v_obs_cliente) & "', "
        query += "'" & escaparTexto(v_ib_cliente) & "', "
        query += "'" & escaparTexto(v_fec_ing_cliente) & "', "
        query += "'" & escaparTexto(v_tel_cliente) & "', "
        query += "'" & escaparTexto(v_cont_cliente) & "', "
        ' An empty transport is stored as SQL NULL, so a customer may have no transport; any other
        ' value must convert with CLng.
        If v_fk_id_transporte = "" Then
            query += "NULL, "
        Else
            query += "" & CLng(v_fk_id_transporte) & ", "
        End If
        ' Category and tax type have no empty-string branch: CLng("") throws InvalidCastException,
        ' so both must be set to numeric text such as "3" before saving.
        query += "" & CLng(v_fk_id_cliente_categoria) & ", "
        query += "" & CLng(v_fk_id_tipo_iva) & ") "
        conPostgreSQL.openConection()
        ' RETURNING makes the insert yield the generated key, which is read back into v_id_cliente
        ' so the caller can get it through getid_cliente right after saving.
        conPostgreSQL.consultas(query & "RETURNING id_cliente")
        v_id_cliente = conPostgreSQL.getCampo("id_cliente")
        conPostgreSQL.closeConection()
    End Sub

    Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Sub setcuit_cliente(cuit_cliente As String)
        v_cuit_cliente = cuit_cliente
    End Sub

    Sub setdes_cliente(des_cliente As String)
        v_des_cliente = des_cliente
    End Sub

    Sub setdir_cliente(dir_cliente As String)
        v_dir_cliente = dir_cliente
    End Sub

    Sub setmail_cliente(mail_cliente As String)
        v_mail_cliente = mail_cliente
    End Sub

    Sub setbarrio_cliente(barrio_cliente As String)
        v_barrio_cliente = barrio_cliente
    End Sub

    Sub setcp_cliente(cp_cliente As String)
        v_cp_cliente = cp_cliente
    End Sub

    Sub setloc_cliente(loc_cliente As String)
        v_loc_cliente = loc_cliente
    End Sub

    Sub setobs_cliente(obs_cliente As String)
        v_obs_cliente = obs_cliente
    End Sub

    Sub setprov_cliente(prov_cliente As String)
        v_prov_cliente = prov_cliente
    End Sub

    Sub setcel_cliente(cel_cliente As String)
        v_cel_cliente = cel_cliente
    End Sub

    Sub setib_cliente(ib_cliente As String)
        v_ib_cliente = ib_cliente
    End Sub

    ''' <summary>
    ''' Parses the text with CDate under the current culture and stores it as yyyy-MM-dd, so the
    ''' quoted value in SQL has one fixed layout. Text that cannot be parsed, including "", throws
    ''' InvalidCastException. nuevoCliente bypasses this method and stores "" directly.
    ''' </summary>
    Sub setfec_ing_cliente(fec_ing_cliente As String)
        v_fec_ing_cliente = Format(CDate(fec_ing_cliente), "yyyy-MM-dd")
    End Sub

    Sub settel_cliente(tel_cliente As String)
        v_tel_cliente = tel_cliente
    End Sub

    Sub setfk_id_tipo_iva(fk_id_tipo_iva As String)
        v_fk_id_tipo_iva = fk_id_tipo_iva
    End Sub

    Sub setfk_id_transporte(fk_id_transporte As String)
        v_fk_id_transporte = fk_id_transporte
    End Sub

    Sub setcont_cliente(cont_cliente As String)
        v_cont_cliente = cont_cliente
    End Sub

    Sub setfk_id_cliente_categoria(fk_id_cliente_categoria As String)
        v_fk_id_cliente_categoria = fk_id_cliente_categoria
    End Sub

    ''' <summary>
    ''' Writes every field to the row whose id_cliente equals idCliente, with the same quoting and
    ''' CLng rules as guardarCliente; an empty transport becomes NULL, clearing any earlier link.
    ''' </summary>
    Sub actualizarCliente(idCliente As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE clientes "
        query += "SET cuit_cliente = '" & escaparTexto(v_cuit_cliente) & "', "
        query += "des_cliente = '" & escaparTexto(v_des_cliente) & "', "
        query += "dir_cliente = '" & escaparTexto(v_dir_cliente) & "', "
        query += "barrio_cliente = '" & escaparTexto(v_barrio_cliente) & "', "
        query += "mail_cliente = '" & escaparTexto(v_mail_cliente) & "', "
        query += "cp_cliente = '" & escaparTexto(v_cp_cliente) & "', "
        query += "loc_cliente = '" & escaparTexto(v_loc_cliente) & "', "
        query += "prov_cliente = '" & escaparTexto(v_prov_cliente) & "', "
        query += "obs_cliente = '" & escaparTexto(v_obs_cliente) & "', "
        query += "cel_cliente = '" & escaparTexto(v_cel_cliente) & "', "
        query += "ib_cliente = '" & escaparTexto(v_ib_cliente) & "', "
        query += "fec_ing_cliente = '" & escaparTexto(v_fec_ing_cliente) & "', "
        query += "tel_cliente = '" & escaparTexto(v_tel_cliente) & "', "
        query += "cont_cliente = '" & escaparTexto(v_cont_cliente) & "', "
        query += "fk_id_tipo_iva = " & CLng(v_fk_id_tipo_iva) & ", "
        query += "fk_id_cliente_categoria = " & CLng(v_fk_id_cliente_categoria) & ", "
        If v_fk_id_transporte = "" Then
            query += "fk_id_transporte = NULL "
        Else
            query += "fk_id_transporte = " & CLng(v_fk_id_transporte) & " "
        End If
        ' Only this WHERE limits the update to one row; an id with no matching row leaves the
        ' table unchanged.
        query += "WHERE (id_cliente = " & idCliente & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Function getid_cliente() As String
        Return v_id_cliente
    End Function

    Function getdes_cliente() As String
        Return v_des_cliente
    End Function

    Function getcuit_cliente() As String
        Return v_cuit_cliente
    End Function

    Function getdir_cliente() As String
        Return v_dir_cliente
    End Function

    Function getbarrio_cliente() As String
        Return v_barrio_cliente
    End Function

    Function getmail_cliente() As String
        Return v_mail_cliente
    End Function

    Function getcp_cliente() As String
        Return v_cp_cliente
    End Function

    Function getloc_cliente() As String
        Return v_loc_cliente
    End Function

    Function getprov_cliente() As String
        Return v_prov_cliente
    End Function

    Function getcel_cliente() As String
        Return v_cel_cliente
    End Function

    Function getib_cliente() As String
        Return v_ib_cliente
    End Function

    Function getfec_ing_cliente() As String
        Return v_fec_ing_cliente
    End Function

    Function gettel_cliente() As String
        Return v_tel_cliente
    End Function

    Function getfk_id_tipo_iva() As String
        Return v_fk_id_tipo_iva
    End Function

    Function getdes_tipo_iva() As String
        Return v_des_tipo_iva
    End Function

    Function getletra_comprobante_venta() As String
        Return v_letra_comprobante_venta
    End Function

    Function getfk_id_transporte() As String
        Return v_fk_id_transporte
    End Function

    Function getdes_transporte() As String
        Return v_des_transporte
    End Function

    Function getcont_cliente() As String
        Return v_cont_cliente
    End Function

    Function getobs_cliente() As String
        Return v_obs_cliente
    End Function

    Function getfk_id_cliente_categoria() As String
        Return v_fk_id_cliente_categoria
    End Function

    Function getdes_cliente_categoria() As String
        Return v_des_cliente_categoria
    End Function

    ''' <summary>
    ''' Loads one customer into the fields, along with the category description, the tax-type
    ''' description and letter, and the transport name. Each column passes through
    ''' util.obtenerValorNoNulo before it is stored.
    ''' </summary>
    Sub getCliente(idCliente As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT c.id_cliente, "
        query += "c.cuit_cliente, "
        query += "c.des_cliente, "
        query += "c.dir_cliente, "
        query += "c.barrio_cliente, "
        query += "c.mail_cliente, "
        query += "c.cp_cliente, "
        query += "c.loc_cliente, "
        query += "c.prov_cliente, "
        query += "c.cel_cliente, "
        query += "c.obs_cliente, "
        query += "c.ib_cliente, "
        query += "c.fec_ing_cliente, "
        query += "c.tel_cliente, "
        query += "c.cont_cliente, "
        query += "c.fk_id_cliente_categoria, "
        query += "cc.des_cliente_categoria, "
        ' The transport name comes from a scalar subquery rather than a join, so a customer with a
        ' NULL or unmatched fk_id_transporte still returns its row, with des_transporte NULL.
        query += "(SELECT t.des_transporte FROM transportes AS t "
        query += "WHERE t.id_transporte = c.fk_id_transporte) "
        query += "AS ""des_transporte"", "
        query += "c.fk_id_tipo_iva, "
        query += "ti.des_tipo_iva, "
        query += "ti.letra_comprobante_venta "
        ' Categories and tax types are inner-joined through the WHERE clause, so a customer
        ' lacking a matching row in either table yields no result at all.
        query += "FROM clientes c, "
        query += "clientes_categorias AS cc, "
        query += "tipos_iva AS ti "
        query += "WHERE c.fk_id_tipo_iva = ti.id_tipo_iva "
        query += "AND c.fk_id_cliente_categoria = cc.id_cliente_categoria "
        query += "AND c.id_cliente = " & idCliente & " "
        conPostgreSQL.consultas(query)
        ' The connection is closed before the getCampo calls, so the fields are read from the
        ' result that consultas already fetched.
        conPostgreSQL.closeConection()
        v_id_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_cliente"))
        v_cuit_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cuit_cliente"))
        v_des_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_cliente"))
        v_dir_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("dir_cliente"))
        v_barrio_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("barrio_cliente"))
        v_mail_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("mail_cliente"))
        v_cp_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cp_cliente"))
        v_loc_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("loc_Cliente"))
        v_prov_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("prov_cliente"))
        v_cel_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cel_cliente"))
        v_ib_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("ib_cliente"))
        v_fec_ing_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_ing_cliente"))
        v_tel_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tel_cliente"))
        v_fk_id_tipo_iva = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_tipo_iva"))
        v_des_tipo_iva = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_tipo_iva"))
        v_letra_comprobante_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("letra_comprobante_venta"))
        v_des_transporte = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_transporte"))
        v_des_cliente_categoria = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_cliente_categoria"))
        v_fk_id_cliente_categoria = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_cliente_categoria"))
        v_cont_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cont_cliente"))
        v_obs_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("obs_cliente"))
    End Sub

    ''' <summary>
    ''' Returns True when any row has exactly this des_cliente and this tel_cliente; a match on only
    ''' one of the two does not count. The message is set only when it returns True.
    ''' </summary>
    Function esClienteRepetido(des_cliente As String, tel_cliente As String) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM clientes "
        query += "WHERE (des_cliente = '" & escaparTexto(des_cliente) & "')"
        query += "AND (tel_cliente = '" & escaparTexto(tel_cliente) & "')"
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            esClienteRepetido = False
        Else
            MensajedeError = "El cliente ya está cargado !!"
            esClienteRepetido = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Runs the same duplicate test as esClienteRepetido but leaves out the row being edited. A
    ''' customer saved with its own unchanged name and phone is therefore not reported; only another
    ''' id with both values matching is.
    ''' </summary>
    Function esClienteRepetidoActualizar(des_cliente As String, tel_cliente As String, id_cliente As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM clientes "
        query += "WHERE ((des_cliente = '" & escaparTexto(des_cliente) & "')"
        query += "AND (tel_cliente = '" & escaparTexto(tel_cliente) & "')) "
        query += "AND (id_cliente <> " & id_cliente & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            esClienteRepetidoActualizar = False
        Else
            MensajedeError = "El cliente ya está cargado !!"
            esClienteRepetidoActualizar = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Reads tas_gen_iva from the customer's tax type through an inner join, and converts it with
    ''' util.obtenerNumeroNoNulo.
    ''' </summary>
    Function getTasa_General_IVA(id_cliente As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT ti.tas_gen_iva "
        query += "FROM clientes c, "
        query += "tipos_iva as ti "
        query += "WHERE c.fk_id_tipo_iva = ti.id_tipo_iva "
        query += "AND c.id_cliente = " & id_cliente & " "
        conPostgreSQL.consultas(query)
        getTasa_General_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("tas_gen_iva"))
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Runs the same join as getTasa_General_IVA but returns the differential rate tas_dif_iva.
    ''' </summary>
    Function getTasa_Diferencial_IVA(id_cliente As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT ti.tas_dif_iva "
        query += "FROM Clientes c, "
        query += "tipos_iva as ti "
        query += "WHERE c.fk_id_tipo_iva = ti.id_tipo_iva "
        query += "AND c.id_cliente = " & id_cliente & " "
        conPostgreSQL.consultas(query)
        getTasa_Diferencial_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("tas_dif_iva"))
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Returns the customer's fk_id_tipo_iva as a number, read straight from clientes with no join.
    ''' </summary>
    Function getSituacion_IVA(id_cliente As Long) As Long
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT c.fk_id_tipo_iva "
        query += "FROM Clientes c "
        query += "WHERE c.id_cliente = " & id_cliente & " "
        conPostgreSQL.consultas(query)
        getSituacion_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_tipo_iva"))
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Unlike the duplicate checks, this sets the message when the result is False, that is, when
    ''' no row has the id.
    ''' </summary>
    Function existeCliente(idCliente As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM Clientes "
        query += "WHERE (id_cliente = " & idCliente & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            existeCliente = False
            MensajedeError = "El cliente no está cargado !!"
        Else
            existeCliente = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Returns True when at least one customer references the transport, and only then sets the
    ''' message.
    ''' </summary>
    Function existeTransporte_en_Cliente(idTransporte As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM Clientes "
        query += "WHERE (fk_id_transporte = " & idTransporte & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            existeTransporte_en_Cliente = False
        Else
            existeTransporte_en_Cliente = True
            MensajedeError = "El transporte está relacionado a algun cliente !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Returns True when at least one customer references the category, and only then sets the
    ''' message.
    ''' </summary>
    Function existeCategoria_en_Cliente(idClienteCategoria As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM Clientes "
        query += "WHERE (fk_id_cliente_categoria = " & idClienteCategoria & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            existeCategoria_en_Cliente = False
        Else
            existeCategoria_en_Cliente = True
            MensajedeError = "La Categoría está relacionada a algun cliente !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Runs the DELETE directly with no checks of its own; existeCliente is a separate call that
    ''' this method does not make.
    ''' </summary>
    Sub eliminarCliente(idCliente As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "DELETE "
        query += "FROM Clientes "
        query += "WHERE (id_cliente = " & idCliente & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

End Class
