' Holds one sales-house record in string fields and moves it to and from the casas_de_ventas
' table. The setters fill the fields that guardarCasa_de_Venta inserts and actualizarCasa_de_Venta
' writes, and getCasa_de_Venta refills all of them from a stored row. On the normal path, every
' database method replaces the external conPostgreSQL object with a new connection, opens it and
' closes it before returning. Text values pass through textoSQL before going inside quoted SQL
' literals, and ids are concatenated as Long values.
Imports ClasesConexionGestionQuick

Public Class clsCasa_de_Venta
    Dim util As New clsUtilidades

    ''' <summary>
    ''' Set only by the duplicate and existence checks, and never cleared by them, so call
    ''' limpiarMensajedeError before a check to avoid reading an older message.
    ''' </summary>
    Dim MensajedeError As String

    Dim query As String  'para el query de todas las instrucciones

    'Atributos de la Clase
    Dim v_des_casa_de_venta As String
    Dim v_dir_casa_de_venta As String
    Dim v_barrio_casa_de_venta As String
    Dim v_cp_casa_de_venta As String
    Dim v_loc_casa_de_venta As String
    Dim v_prov_casa_de_venta As String
    ''' <summary>
    ''' Filled from the database by getCasa_de_Venta and by the RETURNING clause in
    ''' guardarCasa_de_Venta. No setter exists, and actualizarCasa_de_Venta takes its id as a
    ''' parameter instead of reading this field.
    ''' </summary>
    Dim v_id_casa_de_venta As String
    Dim v_tel_casa_de_venta As String

    'Duplica las comillas simples para usar el texto dentro de un literal SQL
    Private Function textoSQL(ByVal valor As String) As String
        ' Doubling quotes keeps a value inside its literal: it's becomes it''s, which PostgreSQL
        ' reads back as it's. Only single quotes are changed.
        Return Replace(valor, "'", "''")
    End Function

    'METODOS DE MANEJO DE DATOS
    'Inicializa los datos para el alta de casas de venta
    Public Sub nuevoCasa_de_Venta()
        ' The id is left untouched, so getid_casa_de_venta still returns the previously loaded or
        ' saved id until the next save.
        v_des_casa_de_venta = ""
        v_dir_casa_de_venta = ""
        v_barrio_casa_de_venta = ""
        v_cp_casa_de_venta = ""
        v_loc_casa_de_venta = ""
        v_prov_casa_de_venta = ""
        v_tel_casa_de_venta = ""
    End Sub

    'Guarda la Casa_de_Venta
    Public Sub guardarCasa_de_Venta()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' No id column is given, so the stored id comes from the table's default and is read back
        ' through RETURNING.
        query = "INSERT INTO casas_de_ventas "
        query = query & "(" & _
                  "des_casa_de_venta, " & _
                  "dir_casa_de_venta, " & _
                  "barrio_casa_de_venta, " & _
                  "cp_casa_de_venta, " & _
                  "loc_casa_de_venta, " & _
                  "prov_casa_de_venta, " & _
                  "tel_casa_de_venta) "
        query = query & "VALUES ('" & textoSQL(v_des_casa_de_venta) & "', " & _
                                 "'" & textoSQL(v_dir_casa_de_venta) & "', " & _
                                  "'" & textoSQL(v_barrio_casa_de_venta) & "', " & _
                                   "'" & textoSQL(v_cp_casa_de_venta) & "', " & _
                                    "'" & textoSQL(v_loc_casa_de_venta) & "', " & _
                                     "'" & textoSQL(v_prov_casa_de_venta) & "', " & _
                                      "'" & textoSQL(v_tel_casa_de_venta) & "') "
        ' Sent through consultas, the query call, so the row produced by RETURNING can be read
        ' with getCampo on the next line.
        conPostgreSQL.consultas(query & "RETURNING id_casa_de_venta")
        v_id_casa_de_venta = conPostgreSQL.getCampo("id_casa_de_venta")
        conPostgreSQL.closeConection()
    End Sub
    'FIN METODOS DE MANEJO DE DATOS

    'METODOS DE MANEJO DE ERRORES

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    'FIN METODOS DE MANEJO DE ERRORES

    'SET DE DATOS DE LA CLASE

    Public Sub setdes_casa_de_venta(ByVal des_casa_de_venta As String)
        v_des_casa_de_venta = des_casa_de_venta
    End Sub

    Public Sub setdir_casa_de_venta(ByVal dir_casa_de_venta As String)
        v_dir_casa_de_venta = dir_casa_de_venta
    End Sub

    Public Sub setbarrio_casa_de_venta(ByVal barrio_casa_de_venta As String)
        v_barrio_casa_de_venta = barrio_casa_de_venta
    End Sub

    Public Sub setcp_casa_de_venta(ByVal cp_casa_de_venta As String)
        v_cp_casa_de_venta = cp_casa_de_venta
    End Sub

    Public Sub setloc_casa_de_venta(ByVal loc_casa_de_venta As String)
        v_loc_casa_de_venta = loc_casa_de_venta
    End Sub

    Public Sub setprov_casa_de_venta(ByVal prov_casa_de_venta As String)
        v_prov_casa_de_venta = prov_casa_de_venta
    End Sub

    Public Sub settel_casa_de_venta(ByVal tel_casa_de_venta As String)
        v_tel_casa_de_venta = tel_casa_de_venta
    End Sub


    'Actualiza la casa_de_venta
    Public Sub actualizarCasa_de_Venta(ByVal idCasa_de_Venta As Long)
        ' Overwrites all seven text columns with the current field values, so every field must
        ' hold the wanted value first, for instance by calling getCasa_de_Venta and then the
        ' setters. After nuevoCasa_de_Venta, the row would be written with empty strings.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "UPDATE casas_de_ventas "
        query = query & "SET des_casa_de_venta = '" & textoSQL(v_des_casa_de_venta) & "', "
        query = query & "dir_casa_de_venta = '" & textoSQL(v_dir_casa_de_venta) & "', "
        query = query & "barrio_casa_de_venta = '" & textoSQL(v_barrio_casa_de_venta) & "', "
        query = query & "cp_casa_de_venta = '" & textoSQL(v_cp_casa_de_venta) & "', "
        query = query & "loc_casa_de_venta = '" & textoSQL(v_loc_casa_de_venta) & "', "
        query = query & "prov_casa_de_venta = '" & textoSQL(v_prov_casa_de_venta) & "', "
        query = query & "tel_casa_de_venta = '" & textoSQL(v_tel_casa_de_venta) & "' "
        ' The row is chosen by the idCasa_de_Venta argument, not by v_id_casa_de_venta.
        query = query & "WHERE (id_casa_de_venta = " & idCasa_de_Venta & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()

    End Sub
    'FIN METODOS DE MANEJO DE DATOS

    'GET DE DATOS DE LA CLASE

    Public Function getid_casa_de_venta() As String
        Return v_id_casa_de_venta
    End Function

    Public Function getdes_casa_de_venta() As String
        Return v_des_casa_de_venta
    End Function

    Public Function getdir_casa_de_venta() As String
        Return v_dir_casa_de_venta
    End Function

    Public Function getbarrio_casa_de_venta() As String
        Return v_barrio_casa_de_venta
    End Function

    Public Function getcp_casa_de_venta() As String
        Return v_cp_casa_de_venta
    End Function

    Public Function getloc_casa_de_venta() As String
        Return v_loc_casa_de_venta
    End Function

    Public Function getprov_casa_de_venta() As String
        Return v_prov_casa_de_venta
    End Function

    Public Function gettel_casa_de_venta() As String
        Return v_tel_casa_de_venta
    End Function

    'FIN DEL GET DE DATOS DE LA CLASE

    'PROCESOS DE LA CLASE

    'Obtiene la casa_de_venta y sus datos
    Public Sub getCasa_de_Venta(ByVal idCasa_de_Venta As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT p.id_casa_de_venta, "
        query = query & "p.des_casa_de_venta, "
        query = query & "p.dir_casa_de_venta, "
        query = query & "p.barrio_casa_de_venta, "
        query = query & "p.cp_casa_de_venta, "
        query = query & "p.loc_casa_de_venta, "
        query = query & "p.prov_casa_de_venta, "
        query = query & "p.tel_casa_de_venta "
        query = query & "FROM casas_de_ventas p "
        query = query & "WHERE p.id_casa_de_venta = " & idCasa_de_Venta & " "
        ' The connection is closed before the columns are read; the values are taken from what
        ' consultas left in conPostgreSQL.
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_casa_de_venta"))
        v_des_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_casa_de_venta"))
        v_dir_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("dir_casa_de_venta"))
        v_barrio_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("barrio_casa_de_venta"))
        v_cp_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cp_casa_de_venta"))
        v_loc_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("loc_Casa_de_Venta"))
        v_prov_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("prov_casa_de_venta"))
        v_tel_casa_de_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tel_casa_de_venta"))

    End Sub

    'Verifica si existe la casa_de_venta o no
    Public Function esCasa_de_VentaRepetido(ByVal des_casa_de_venta As String, ByVal tel_casa_de_venta As String) As Boolean
        ' A duplicate means a row with both the same description and the same phone; a matching
        ' description with another phone is not flagged. PostgreSQL compares text with =, so case
        ' must match exactly.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT * "
        query = query & "FROM casas_de_ventas "
        query = query & "WHERE (des_casa_de_venta = '" & textoSQL(des_casa_de_venta) & "')"
        ' The string joins as ')AND (' with no space, which PostgreSQL still parses because the
        ' parenthesis ends the token.
        query = query & "AND (tel_casa_de_venta = '" & textoSQL(tel_casa_de_venta) & "')"
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            conPostgreSQL.closeConection()
            Return False
        End If
        MensajedeError = "La Casa de Venta ya está cargada !!"
        conPostgreSQL.closeConection()
        Return True
    End Function

    'Verifica si existe la casa_de_venta o no para actualizar
    Public Function esCasa_de_VentaRepetidoActualizar(ByVal des_casa_de_venta As String, ByVal tel_casa_de_venta As String, ByVal id_casa_de_venta As Long) As Boolean
        ' Uses the same duplicate rule as esCasa_de_VentaRepetido, but the row being edited is
        ' excluded. When editing id 5 with its stored description and phone, only row 5 matches,
        ' and the id <> 5 condition removes it, so the result is False; a second row 8 with the
        ' same pair makes it True.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT * "
        query = query & "FROM casas_de_ventas "
        query = query & "WHERE ((des_casa_de_venta = '" & textoSQL(des_casa_de_venta) & "')"
        query = query & "AND (tel_casa_de_venta = '" & textoSQL(tel_casa_de_venta) & "')) "
        query = query & "AND (id_casa_de_venta <> " & id_casa_de_venta & ") "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            conPostgreSQL.closeConection()
            Return False
        End If
        MensajedeError = "La Casa de Venta ya está cargada !!"
        conPostgreSQL.closeConection()
        Return True
    End Function

    'Verifica si existe la casa_de_venta o no
    Public Function existeCasa_de_Venta(ByVal idCasa_de_Venta As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT * "
        query = query & "FROM casas_de_ventas "
        query = query & "WHERE (id_casa_de_venta = " & idCasa_de_Venta & ") "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            ' Unlike the duplicate checks, the error message is set on the False path, when no row
            ' has that id.
            MensajedeError = "La Casa de Venta no está cargada !!"
            conPostgreSQL.closeConection()
            Return False
        End If
        conPostgreSQL.closeConection()
        Return True
    End Function

    'Elimina la casa_de_venta de la base de datos
    Public Sub eliminarCasa_de_Venta(ByVal idCasa_de_Venta As Long)
        ' Deletes by id only; an id with no row matches nothing, and the DELETE affects zero rows.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "DELETE "
        query = query & "FROM casas_de_ventas "
        query = query & "WHERE (id_casa_de_venta = " & idCasa_de_Venta & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    'FIN DE PROCESOS DE LA CLASE
End Class
