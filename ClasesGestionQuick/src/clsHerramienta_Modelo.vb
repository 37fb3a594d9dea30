' Keeps one tool model row of herramientas_modelos in private string fields and moves it to and
' from PostgreSQL through the shared conPostgreSQL object, which every database method replaces
' with a new instance, opens and closes. A new record goes through nuevoHerramientaModelo, the
' setters and then guardarHerramientaModelo; an edit goes through getHerramientaModelo, the
' setters and actualizarHerramientaModelo. The check methods return a Boolean and, when they find
' a conflict, leave a Spanish message in MensajedeError for getMensajedeError. All SQL is built by
' concatenation: text values pass through textoSQL, numbers through CInt or CLng, and ids arrive
' as Long.
Imports System.Data.Odbc

Public Class clsHerramienta_Modelo

    ''' <summary>
    ''' Helper whose obtenerValorNoNulo wraps every value read back in getHerramientaModelo.
    ''' </summary>
    Dim util As New clsUtilidades()
    ''' <summary>
    ''' Set only when a check method finds a conflict and cleared only by limpiarMensajedeError, so
    ''' after a False result it still holds any earlier message.
    ''' </summary>
    Dim MensajedeError As String
    ''' <summary>
    ''' Shared buffer for SQL text; every database method starts it again with query = before
    ''' appending.
    ''' </summary>
    Dim query As String

    '******************************************************************************************************************************************************************************************************************************************
    '******************************************************************************************************************************************************************************************************************************************
    '******************************************************************************************************************************************************************************************************************************************
    'NUEVO Modelo de Herramienta
    Private v_cod_herramienta_modelo As String
    ''' <summary>
    ''' Every value is held as text, ids and numbers included, and is converted only when SQL is
    ''' built. The three des_..._tipo, _uso and _marca fields have no setters and are filled only by
    ''' getHerramientaModelo.
    ''' </summary>
    Private v_des_herramienta_modelo As String
    Private v_garantia_herramienta_modelo As String
    Private v_precio_neto_herramienta_modelo As String
    Private v_porc_iva_herramienta_modelo As String
    Private v_id_herramienta_modelo As String
    Private v_fk_id_herramienta_modelo_tipo As String
    Private v_des_herramienta_modelo_tipo As String
    Private v_fk_id_herramienta_modelo_uso As String
    Private v_des_herramienta_modelo_uso As String
    Private v_fk_id_herramienta_modelo_marca As String
    Private v_des_herramienta_modelo_marca As String

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a quoted SQL literal; for example 1/2'
    ''' becomes 1/2''.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Clears only the eight editable fields; v_id_herramienta_modelo and the three joined
    ''' descriptions keep whatever an earlier load or save left in them.
    ''' </summary>
    Public Sub nuevoHerramientaModelo()
        v_cod_herramienta_modelo = ""
        v_des_herramienta_modelo = ""
        v_garantia_herramienta_modelo = ""
        v_precio_neto_herramienta_modelo = ""
        v_porc_iva_herramienta_modelo = ""
        v_fk_id_herramienta_modelo_tipo = ""
        v_fk_id_herramienta_modelo_uso = ""
        v_fk_id_herramienta_modelo_marca = ""

    End Sub

    ''' <summary>
    ''' Inserts the fields as a new row and stores the id the database generates. Garantía and the
    ''' three foreign keys must hold numeric text by now, because CInt and CLng raise an exception
    ''' on the empty strings nuevoHerramientaModelo leaves, and this happens before openConection is
    ''' reached.
    ''' </summary>
    Public Sub guardarHerramientaModelo()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()

        ' The numbered column list and the numbered VALUES lines below must stay in the same
        ' order, since values are matched to columns by position.
        query = "INSERT INTO herramientas_modelos "
        query += "(cod_herramienta_modelo, "       '1
        query += "des_herramienta_modelo, "        '2
        query += "garantia_herramienta_modelo, "   '3
        query += "precio_neto_herramienta_modelo, "    '4
        query += "porc_iva_herramienta_modelo, " '5
        query += "fk_id_herramienta_modelo_tipo, " '6
        query += "fk_id_herramienta_modelo_marca, " '7
        query += "fk_id_herramienta_modelo_uso) " '8

        query += "VALUES ('" & textoSQL(v_cod_herramienta_modelo) & "', " '1
        query += "'" & textoSQL(v_des_herramienta_modelo) & "', " '2
        ' Garantía and the foreign keys are written unquoted as numbers, so garantía "12" becomes
        ' 12; precio and the IVA percentage are quoted like text.
        query += "" & CInt(v_garantia_herramienta_modelo) & ", "   '3
        query += "'" & textoSQL(v_precio_neto_herramienta_modelo) & "', "   '4
        query += "'" & textoSQL(v_porc_iva_herramienta_modelo) & "', " '5
        query += "" & CLng(v_fk_id_herramienta_modelo_tipo) & ", " '6
        query += "" & CLng(v_fk_id_herramienta_modelo_marca) & ", " '7
        query += "" & CLng(v_fk_id_herramienta_modelo_uso) & ") " '8

        conPostgreSQL.openConection()
        ' RETURNING makes the INSERT yield the new id_herramienta_modelo as a result row, which
        ' getCampo reads so getid_herramienta_modelo reports the saved row.
        conPostgreSQL.consultas(query & "RETURNING id_herramienta_modelo")
        v_id_herramienta_modelo = conPostgreSQL.getCampo("id_herramienta_modelo")
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setcod_herramienta_modelo(ByVal cod_herramienta_modelo As String)
        v_cod_herramienta_modelo = cod_herramienta_modelo
    End Sub

    Public Sub setdes_herramienta_modelo(ByVal des_herramienta_modelo As String)
        v_des_herramienta_modelo = des_herramienta_modelo
    End Sub

    Public Sub setgarantia_herramienta_modelo(ByVal garantia_herramienta_modelo As String)
        v_garantia_herramienta_modelo = garantia_herramienta_modelo
    End Sub

    Public Sub setprecio_neto_herramienta_modelo(ByVal precio_neto_herramienta_modelo As String)
        v_precio_neto_herramienta_modelo = precio_neto_herramienta_modelo
    End Sub

    Public Sub setfk_id_herramienta_modelo_tipo(ByVal fk_id_herramienta_modelo_tipo As String)
        v_fk_id_herramienta_modelo_tipo = fk_id_herramienta_modelo_tipo
    End Sub

    Public Sub setfk_id_herramienta_modelo_uso(ByVal fk_id_herramienta_modelo_uso As String)
        v_fk_id_herramienta_modelo_uso = fk_id_herramienta_modelo_uso
    End Sub

    Public Sub setfk_id_herramienta_modelo_marca(ByVal fk_id_herramienta_modelo_marca As String)
        v_fk_id_herramienta_modelo_marca = fk_id_herramienta_modelo_marca
    End Sub

    Public Sub setporc_iva_herramienta_modelo(ByVal porc_iva_herramienta_modelo As String)
        v_porc_iva_herramienta_modelo = porc_iva_herramienta_modelo
    End Sub

    ''' <summary>
    ''' Overwrites all eight editable columns of the row with this id from the current fields, so a
    ''' field not set since getHerramientaModelo writes back its loaded value. The same CInt and
    ''' CLng rule as guardarHerramientaModelo applies.
    ''' </summary>
    Public Sub actualizarHerramientaModelo(ByVal idHerramientaModelo As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        query = "UPDATE herramientas_modelos "
        query += "SET cod_herramienta_modelo = '" & textoSQL(v_cod_herramienta_modelo) & "', "
        query += "des_herramienta_modelo = '" & textoSQL(v_des_herramienta_modelo) & "', "
        query += "garantia_herramienta_modelo = " & CInt(v_garantia_herramienta_modelo) & ", "
        query += "precio_neto_herramienta_modelo = '" & textoSQL(v_precio_neto_herramienta_modelo) & "', "
        query += "porc_iva_herramienta_modelo = '" & textoSQL(v_porc_iva_herramienta_modelo) & "', "
        query += "fk_id_herramienta_modelo_tipo = " & CLng(v_fk_id_herramienta_modelo_tipo) & ", "
        query += "fk_id_herramienta_modelo_marca = " & CLng(v_fk_id_herramienta_modelo_marca) & ", "
        query += "fk_id_herramienta_modelo_uso = " & CLng(v_fk_id_herramienta_modelo_uso) & " "
        ' The id is a Long, so it is appended without quotes or escaping.
        query += "WHERE (id_herramienta_modelo = " & idHerramientaModelo & ")"

        conPostgreSQL.openConection()
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()

    End Sub

    ''' <summary>
    ''' Holds the id set by guardarHerramientaModelo or getHerramientaModelo; before either runs it
    ''' is Nothing.
    ''' </summary>
    Public Function getid_herramienta_modelo() As String
        Return v_id_herramienta_modelo
    End Function

    Public Function getdes_herramienta_modelo() As String
        Return v_des_herramienta_modelo
    End Function

    Public Function getcod_herramienta_modelo() As String
        Return v_cod_herramienta_modelo
    End Function

    Public Function getporc_iva_herramienta_modelo() As String
        Return v_porc_iva_herramienta_modelo
    End Function

    Public Function getgarantia_herramienta_modelo() As String
        Return v_garantia_herramienta_modelo
    End Function

    Public Function getprecio_neto_herramienta_modelo() As String
        Return v_precio_neto_herramienta_modelo
    End Function

    Public Function getfk_id_herramienta_modelo_tipo() As String
        Return v_fk_id_herramienta_modelo_tipo
    End Function

    ''' <summary>
    ''' This and the other two description getters return data only after getHerramientaModelo,
    ''' since nothing else writes those fields.
    ''' </summary>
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
    ''' Loads one model plus the descriptions of its tipo, uso and marca. The WHERE clause joins the
    ''' four tables as inner joins, so a model whose tipo, uso or marca id has no matching row
    ''' returns no row.
    ''' </summary>
    Public Sub getHerramientaModelo(ByVal idHerramientaModelo As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT hm.id_herramienta_modelo, "
        query += "hm.cod_herramienta_modelo, "
        query += "hm.porc_iva_herramienta_modelo, "
        query += "hm.des_herramienta_modelo, "
        query += "hm.garantia_herramienta_modelo, "
        query += "hm.precio_neto_herramienta_modelo, "
        query += "hm.fk_id_herramienta_modelo_tipo, "
        query += "hmt.des_herramienta_modelo_tipo, "
        query += "hm.fk_id_herramienta_modelo_uso, "
        query += "hmu.des_herramienta_modelo_uso, "
        query += "hm.fk_id_herramienta_modelo_marca, "
        query += "hmm.des_herramienta_modelo_marca "
        query += "FROM herramientas_modelos hm, "
        query += "herramientas_modelos_tipos hmt, "
        query += "herramientas_modelos_marcas hmm, "
        query += "herramientas_modelos_usos hmu "
        query += "WHERE hm.fk_id_herramienta_modelo_tipo = hmt.id_herramienta_modelo_tipo "
        query += "AND hm.fk_id_herramienta_modelo_uso = hmu.id_herramienta_modelo_uso "
        query += "AND hm.fk_id_herramienta_modelo_marca = hmm.id_herramienta_modelo_marca "
        query += "AND hm.id_herramienta_modelo = " & idHerramientaModelo & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        ' Each column is read by name and passed through util.obtenerValorNoNulo before being
        ' stored, so the order of the select list does not matter here.
        v_id_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_herramienta_modelo"))
        v_cod_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_herramienta_modelo"))
        v_porc_iva_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("porc_iva_herramienta_modelo"))
        v_des_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo"))
        v_garantia_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("garantia_herramienta_modelo"))
        v_precio_neto_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("precio_neto_herramienta_modelo"))
        v_fk_id_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_tipo"))
        v_des_herramienta_modelo_tipo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_tipo"))
        v_fk_id_herramienta_modelo_uso = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_uso"))
        v_des_herramienta_modelo_uso = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_uso"))
        v_fk_id_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo_marca"))
        v_des_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_marca"))

    End Sub

    ''' <summary>
    ''' Returns True when any row already uses exactly this code, and then sets MensajedeError; with
    ''' False the message is left untouched.
    ''' </summary>
    Public Function esCodigoHerramientaRepetido(ByVal cod_herramienta_modelo As String) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos "
        query += "WHERE (cod_herramienta_modelo = '" & textoSQL(cod_herramienta_modelo) & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esCodigoHerramientaRepetido = False
        Else
            MensajedeError = "El Código que intenta ingresar ya se encuentra cargado !!"
            esCodigoHerramientaRepetido = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Edit variant: the id &lt;&gt; condition leaves out the row being edited, so keeping its own
    ''' code is not a repeat. For example, model 7 saved again with code A1 matches only row 7,
    ''' which is excluded, and returns False; if model 9 also has A1 it returns True.
    ''' </summary>
    Public Function esCodigoHerramientaRepetidaActualizar(ByVal cod_herramienta_modelo As String, ByVal id_herramienta_modelo As Long) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM herramientas_modelos "
        query += "WHERE ((cod_herramienta_modelo = '" & textoSQL(cod_herramienta_modelo) & "') "
        query += "AND (id_herramienta_modelo <> " & id_herramienta_modelo & ")) "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esCodigoHerramientaRepetidaActualizar = False
        Else
            MensajedeError = "La herramienta ya está cargada !!"
            esCodigoHerramientaRepetidaActualizar = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Lets a caller learn, before deleting a tipo, whether at least one model still references it;
    ''' True also sets MensajedeError.
    ''' </summary>
    Public Function existeTipo_en_Herramienta_Modelo(ByVal idHerramientaModeloTipo As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos "
        query += "WHERE (fk_id_herramienta_modelo_tipo = " & idHerramientaModeloTipo & ") "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            existeTipo_en_Herramienta_Modelo = False
        Else
            existeTipo_en_Herramienta_Modelo = True
            MensajedeError = "El Tipo de Herramienta esta relacionado a alguna Modelo de Herramienta !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Same pattern as existeTipo_en_Herramienta_Modelo, on the uso foreign key.
    ''' </summary>
    Public Function existeUso_en_Herramienta_Modelo(ByVal idHerramientaModeloUso As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos "
        query += "WHERE (fk_id_herramienta_modelo_uso = " & idHerramientaModeloUso & ") "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            existeUso_en_Herramienta_Modelo = False
        Else
            existeUso_en_Herramienta_Modelo = True
            MensajedeError = "El Uso de Herramienta esta relacionado a alguna Modelo de Herramienta !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Same pattern again, on the marca foreign key.
    ''' </summary>
    Public Function existeMarca_en_Herramienta_Modelo(ByVal idHerramientaModeloMarca As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos "
        query += "WHERE (fk_id_herramienta_modelo_marca = " & idHerramientaModeloMarca & ") "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            existeMarca_en_Herramienta_Modelo = False
        Else
            existeMarca_en_Herramienta_Modelo = True
            MensajedeError = "La Marca de Herramienta esta relacionado a alguna Modelo de Herramienta !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Deletes the row with this id through eliminacion, with no existence or dependency check
    ''' first.
    ''' </summary>
    Public Sub eliminarHerramientaModelo(ByVal idHerramientaModelo As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "DELETE "
        query += "FROM herramientas_modelos "
        query += "WHERE (id_herramienta_modelo = " & idHerramientaModelo & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub
    
End Class
