' Holds one client category, an id and a description, and reads and writes it in the
' clientes_categorias table. The description is set through setdes_cliente_categoria and written
' by guardarCliente_Categoria or actualizarCliente_Categoria, and getCliente_Categoria loads both
' fields by id. Each database method assigns a new clsConectarPostgreSQL to conPostgreSQL, builds
' SQL by concatenation with text passed through escaparTexto, and closes the connection
' afterwards. The check functions leave a message in MensajedeError until limpiarMensajedeError
' clears it.
Imports ClasesConexionGestionQuick

Public Class clsCliente_Categoria
    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String
    Private v_des_cliente_categoria As String
    Private v_id_cliente_categoria As String

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, for example a'b
    ''' becomes a''b; Nothing becomes "".
    ''' </summary>
    Private Function escaparTexto(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Blanks only the description; v_id_cliente_categoria keeps its previous value.
    ''' </summary>
    Sub nuevoCliente_Categoria()
        v_des_cliente_categoria = ""
    End Sub

    ''' <summary>
    ''' Inserts through insercion and does not read back the generated key, so
    ''' v_id_cliente_categoria is not updated by saving.
    ''' </summary>
    Sub guardarCliente_Categoria()
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "INSERT INTO clientes_categorias "
        query += "(des_cliente_categoria) "
        query += "VALUES ('" & escaparTexto(v_des_cliente_categoria) & "') "
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()
    End Sub

    Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Sub setdes_cliente_categoria(des_cliente_categoria As String)
        v_des_cliente_categoria = des_cliente_categoria
    End Sub

    Sub actualizarCliente_Categoria(idCliente_Categoria As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE clientes_categorias "
        query += "SET des_cliente_categoria = '" & escaparTexto(v_des_cliente_categoria) & "' "
        query += "WHERE (id_cliente_categoria = " & idCliente_Categoria & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Function getid_cliente_categoria() As String
        Return v_id_cliente_categoria
    End Function

    Function getdes_cliente_categoria() As String
        Return v_des_cliente_categoria
    End Function

    Sub getCliente_Categoria(idCliente_Categoria As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT cc.id_cliente_categoria, "
        query += "cc.des_cliente_categoria "
        query += "FROM clientes_categorias cc "
        query += "WHERE cc.id_cliente_categoria = " & idCliente_Categoria & " "
        conPostgreSQL.consultas(query)
        ' The connection is closed before getCampo is read, so both fields come from the result
        ' that consultas already fetched.
        conPostgreSQL.closeConection()
        v_id_cliente_categoria = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_cliente_categoria"))
        v_des_cliente_categoria = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_cliente_categoria"))
    End Sub

    ''' <summary>
    ''' Returns True on an exact match of the whole description, and only then sets the message.
    ''' </summary>
    Function esCliente_CategoriaRepetido(des_cliente_categoria As String) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM clientes_categorias "
        query += "WHERE (des_cliente_categoria = '" & escaparTexto(des_cliente_categoria) & "') "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            esCliente_CategoriaRepetido = False
        Else
            MensajedeError = "La Categoría ya está cargada !!"
            esCliente_CategoriaRepetido = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Leaves out the category being edited, so saving it under its own unchanged description is
    ''' not reported as a duplicate.
    ''' </summary>
    Function esCliente_CategoriaRepetidoActualizar(des_cliente_categoria As String, id_cliente_categoria As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM clientes_categorias "
        query += "WHERE (des_cliente_categoria = '" & escaparTexto(des_cliente_categoria) & "')"
        query += "AND (id_cliente_categoria <> " & id_cliente_categoria & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            esCliente_CategoriaRepetidoActualizar = False
        Else
            MensajedeError = "La Categoría ya está cargada !!"
            esCliente_CategoriaRepetidoActualizar = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Sets the message when no category has this id, the reverse of the duplicate checks.
    ''' </summary>
    Function existeCliente_Categoria(idCliente_Categoria As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM clientes_categorias "
        query += "WHERE (id_cliente_categoria = " & idCliente_Categoria & ") "
        conPostgreSQL.consultas(query)
        If (conPostgreSQL.estaVacio = True) Then
            existeCliente_Categoria = False
            MensajedeError = "La Categoría no está cargada !!"
        Else
            existeCliente_Categoria = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Deletes with no reference check; existeCategoria_en_Cliente in clsCliente is the separate
    ''' test for customers still using the category.
    ''' </summary>
    Sub eliminarCliente_Categoria(idCliente_Categoria As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "DELETE "
        query += "FROM clientes_categorias "
        query += "WHERE (id_cliente_categoria = " & idCliente_Categoria & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

End Class
