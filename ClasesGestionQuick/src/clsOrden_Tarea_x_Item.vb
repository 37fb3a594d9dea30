''' <summary>
''' Manages the rows of ordenes_tareas_x_items that assign a task from Ordenes_Tareas to an order
''' item. The setters fill the two foreign keys before guardarOrden_Tarea_x_Item inserts them.
''' getOrden_Tarea_x_Item and existeTarea_x_Item load a link, joined with its task description, into
''' the buffer read by the getters. eliminarOrden_Tarea_x_Item clears the links of a whole order at
''' once. Each database call opens its own connection through conPostgreSQL and closes it before
''' returning.
''' </summary>
Public Class clsOrden_Tarea_x_Item
    Private util As New clsUtilidades()
    Private MensajedeError As String
    Private query As String
    ''' <summary>
    ''' Ids are stored as strings and the getters apply CLng on each call, so they throw on the
    ''' empty values left by nuevoOrden_Tarea_x_Item until a load or a setter fills them.
    ''' </summary>
    Private v_id_orden_tarea_x_item As String
    Private v_fk_id_orden_item As String
    Private v_fk_id_orden_tarea As String
    ''' <summary>
    ''' Filled only from the join with Ordenes_Tareas on reads; the insert never writes it.
    ''' </summary>
    Private v_des_orden_tarea As String
    Private v_cod_orden_tarea As String


    Public Sub nuevoOrden_Tarea_x_Item()
        v_id_orden_tarea_x_item = ""
        v_des_orden_tarea = ""
        v_fk_id_orden_tarea = ""
        v_fk_id_orden_item = ""
        v_cod_orden_tarea = ""
    End Sub

    ''' <summary>
    ''' Inserts only the two foreign keys and leaves the link id to the database; both setters must
    ''' run first, since CLng on an empty string throws.
    ''' </summary>
    Public Sub guardarOrden_Tarea_x_Item()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "INSERT INTO ordenes_tareas_x_items "
        query = query & "(fk_id_orden_tarea, "
        query = query & "fk_id_orden_item) "
        query = query & "VALUES (" & CLng(v_fk_id_orden_tarea) & ", "
        query = query & "" & CLng(v_fk_id_orden_item) & ") "
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setfk_id_orden_tarea(ByVal fk_id_orden_tarea As String)
        ' CLng checks the text when it is set, and the resulting Long is stored back as a string,
        ' so "12" stays "12", fractional input is rounded, and non-numeric text throws here rather
        ' than at save time.
        v_fk_id_orden_tarea = CLng(fk_id_orden_tarea)
    End Sub

    Public Sub setfk_id_orden_item(ByVal fk_id_orden_item As String)
        v_fk_id_orden_item = CLng(fk_id_orden_item)
    End Sub

    Public Sub getOrden_Tarea_x_Item(ByVal id_orden_tarea_x_item As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "SELECT oti.id_orden_tarea_x_item, "
        query = query & "oti.fk_id_orden_tarea, "
        query = query & "oti.fk_id_orden_item, "
        query = query & "ot.des_orden_tarea "
        query = query & "FROM ordenes_tareas_x_items AS oti, "
        query = query & "Ordenes_Tareas AS ot "
        ' Because of the inner join, a link whose task no longer exists in Ordenes_Tareas returns
        ' no row.
        query = query & "WHERE oti.fk_id_orden_tarea = ot.id_orden_tarea "
        query = query & "AND oti.id_orden_tarea_x_item = " & id_orden_tarea_x_item & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_orden_tarea_x_item = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_orden_tarea_x_item"))
        v_fk_id_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_tarea"))
        v_fk_id_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
        v_des_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tarea"))

    End Sub

    ''' <summary>
    ''' Looks the link up by item id rather than by link id, so it answers whether the item already
    ''' has a task assigned; on a match it also loads the buffer, letting the caller read the
    ''' current task without a second query.
    ''' </summary>
    Public Function existeTarea_x_Item(ByVal idOrdenItem As Long) As Boolean

        'Se verifica si ya habia una tarea cargada para esto acto
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "SELECT oti.id_orden_tarea_x_item, "
        query = query & "oti.fk_id_orden_tarea, "
        query = query & "oti.fk_id_orden_item, "
        query = query & "ot.des_orden_tarea "
        query = query & "FROM ordenes_tareas_x_items AS oti, "
        query = query & "Ordenes_Tareas AS ot "
        query = query & "WHERE oti.fk_id_orden_tarea = ot.id_orden_tarea "
        query = query & "AND oti.fk_id_orden_item = " & idOrdenItem & " "
        conPostgreSQL.consultas(query)

        ' Both branches close the connection before returning; when nothing matches, the buffer
        ' keeps its previous values.
        If conPostgreSQL.estaVacio() Then
            conPostgreSQL.closeConection()
            Return False
        Else
            v_id_orden_tarea_x_item = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_orden_tarea_x_item"))
            v_fk_id_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_tarea"))
            v_fk_id_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
            v_des_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tarea"))
            conPostgreSQL.closeConection()
            Return True
        End If

    End Function

    Public Function getid_orden_tarea_x_item() As Long
        Return CLng(v_id_orden_tarea_x_item)
    End Function

    Public Function getdes_orden_tarea() As String
        Return v_des_orden_tarea
    End Function

    Public Function getfk_id_orden_tarea() As Long
        Return CLng(v_fk_id_orden_tarea)
    End Function

    Public Function getfk_id_orden_item() As Long
        Return CLng(v_fk_id_orden_item)
    End Function

    ''' <summary>
    ''' Removes every link of every item in order idOrden whose es_presupuesto matches, through a
    ''' subquery on ordenes_items; the items themselves stay.
    ''' </summary>
    Public Sub eliminarOrden_Tarea_x_Item(ByVal idOrden As Long, ByVal esPresupuesto As Boolean)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "DELETE "
        query = query & "FROM ordenes_tareas_x_items "
        query = query & "WHERE fk_id_orden_item in "
        query = query & "( SELECT "
        query = query & "oi.id_orden_item "
        query = query & "FROM ordenes_items as oi "
        ' Concatenating the Boolean gives True or False, which PostgreSQL reads inside the quotes
        ' as a boolean literal.
        query = query & "WHERE oi.es_presupuesto = '" & esPresupuesto & "' "
        query = query & "AND oi.fk_id_orden = " & idOrden & " ) "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()

    End Sub

End Class
