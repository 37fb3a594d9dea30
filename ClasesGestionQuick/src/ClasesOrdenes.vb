''' <summary>
''' Clase con los metodos
''' para realizar consultas
''' en la tabla ordenes_accesorios
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Accesorios
    Private query As String
    ''' <summary>
    ''' Retorna el maximo valor de la tabla
    ''' ordenes accesorios
    ''' </summary>
    ''' <returns>Un string</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        ' Each query method creates a new connection object and replaces conPostgreSQL. Rows from
        ' an earlier call can no longer be reached through siguiente, primero or the getters after
        ' that.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' On an empty table MAX still returns one row, holding NULL. Callers that turn the
        ' returned text into a number must allow for that.
        query = "SELECT MAX(id_orden_accesorio) AS idOrdenAccesorio FROM ordenes_accesorios"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        ' The field is read after closeConection, so the value must already be held by
        ' conPostgreSQL once consultas has run.
        Return (conPostgreSQL.getCampo("idOrdenAccesorio"))
    End Function
    ''' <summary>
    ''' Devuelve un dataset con las ordenes accesorios
    ''' </summary>
    ''' <returns>Un Dataset</returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Accesorios_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' PostgreSQL folds these unquoted aliases to lower case, so the DataSet columns arrive as
        ' "id" and "descripción".
        query = "SELECT oa.id_orden_accesorio AS ID, "
        query &= "oa.des_orden_accesorio AS Descripción "
        query &= "FROM ordenes_accesorios AS oa "
        query &= "ORDER BY oa.des_orden_accesorio"

        'Consultar a la tabla.
        getOrdenes_Accesorios_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        ' conPostgreSQL is not a field of this class, so this class shares it with the other
        ' classes here. These navigation calls act on whatever query last ran through it. Call a
        ' query method of this class first, and run no other class's query in between.
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        ' Answers for the last query run through conPostgreSQL. A MAX or SUM query always has one
        ' row, so it is never empty.
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        ' Moves back to the first row of the last query run through conPostgreSQL. Any getter then
        ' reads that row.
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        ' Counts the rows of the last query run through conPostgreSQL, which need not be one from
        ' this class.
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase con los metodos para
''' realizar consultas en la
''' tabla ordenes_accesorios_x_ordenes
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Accesorios_x_Ordenes
    Private query As String

    ''' <summary>
    ''' Permite ver las ordenes accesorios que estan
    ''' relacionadas con una orden
    ''' </summary>
    ''' <param name="idOrden"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Accesorios_x_Ordenes_DataSet(ByVal idOrden As Long) As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Unquoted aliases come back in lower case, for example "idorden" and "desordenaccesorio".
        query = "SELECT oao.id_orden_accesorio_x_orden AS ID, "
        query &= "oao.fk_id_orden AS idOrden, "
        query &= "oao.fk_id_orden_accesorio As idOrdenAccesorio, "
        query &= "oa.des_orden_accesorio As desOrdenAccesorio "
        query &= "FROM ordenes_accesorios_x_ordenes AS oao, "
        query &= "ordenes_accesorios AS oa "
        query &= "WHERE oao.fk_id_orden_accesorio = oa.id_orden_accesorio "
        ' idOrden is a Long, so its text here is only a whole number; a missing order gives an
        ' empty DataSet, not an error.
        query &= "AND oao.fk_id_orden = " & idOrden & " "

        'Consultar a la tabla.
        getOrdenes_Accesorios_x_Ordenes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function


    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase con los metodos
''' para realizar consultas
''' en la tabla ordenes_conceptos
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Conceptos
    Private query As String
    ''' <summary>
    ''' Retorna el maximo valor de la tabla
    ''' ordenes conceptos
    ''' </summary>
    ''' <returns>Un string</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_orden_concepto) AS idOrdenConcepto FROM ordenes_conceptos"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("idOrdenConcepto"))
    End Function
    ''' <summary>
    ''' Devuelve un dataset con las ordenes conceptos
    ''' </summary>
    ''' <returns>Un Dataset</returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Conceptos_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oc.id_orden_concepto AS ID, "
        query &= "oc.des_orden_concepto AS Descripción "
        query &= "FROM ordenes_conceptos AS oc "
        query &= "ORDER BY oc.des_orden_concepto"

        'Consultar a la tabla.
        getOrdenes_Conceptos_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Devuelve un dataset con las distintas
    ''' descripciones de conceptos 
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getDescripciones_de_Conceptos_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' DISTINCT merges concepts that share a description, so the list has one row per text and
        ' no IDs to pick a single concept by.
        query = "SELECT DISTINCT oc.des_orden_concepto AS Concepto "
        query &= "FROM ordenes_conceptos AS oc "
        query &= "ORDER BY oc.des_orden_concepto "

        'Consultar a la tabla.
        getDescripciones_de_Conceptos_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class
''' <summary>
''' Clase con los metodos para
''' realizar consultas en la tabla 
''' ordenes_conceptos_x_items
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Conceptos_x_Items
    Private query As String

    ''' <summary>
    ''' Devuelve un dataset con los
    ''' conceptos que contiene una orden
    ''' </summary>
    ''' <param name="idOrden"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Conceptos_x_Ordenes_DataSet(ByVal idOrden As Long) As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oci.id_orden_concepto_x_item AS ID, "
        query &= "oci.fk_id_orden_item AS idOrdenItem, "
        query &= "oci.fk_id_orden_concepto As idOrdenConcepto, "
        query &= "oc.des_orden_concepto As desOrdenConcepto "
        query &= "FROM ordenes_conceptos_x_items AS oci, "
        query &= "ordenes_conceptos AS oc "
        query &= "WHERE oci.fk_id_orden_concepto = oc.id_orden_concepto "
        ' idOrden is compared with fk_id_orden_item, not with an order id. The value passed must
        ' be an order item id, and the result lists the concepts linked to that one item.
        query &= "AND oci.fk_id_orden_item = " & idOrden & " "

        'Consultar a la tabla.
        getOrdenes_Conceptos_x_Ordenes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase con los metodos
''' para realizar consultas
''' en la tabla ordenes_estados
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Estados
    Private query As String
    ''' <summary>
    ''' Retorna el maximo valor de la tabla
    ''' ordenes_estados
    ''' </summary>
    ''' <returns>Un string</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_orden_estado) AS idOrdenEstado FROM ordenes_estados"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("idOrdenEstado"))
    End Function
    ''' <summary>
    ''' Devuelve todas las ordenes_estados en un
    ''' dataset
    ''' </summary>
    ''' <value></value>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getOrdenesEstados_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Double-quoted aliases keep their case in PostgreSQL, so these DataSet columns are named
        ' exactly "ID" and "Descripción".
        query = "SELECT oe.id_orden_estado AS ""ID"", "
        query &= "oe.des_orden_estado AS ""Descripción"" "
        query &= "FROM ordenes_estados AS oe "
        query &= "ORDER BY oe.des_orden_estado"

        'Consultar a la tabla.
        getOrdenesEstados_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase para realizar consultas
''' en la tabla ordenes_estados_x_ordenes
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Estados_x_Ordenes
    Private query As String
    ''' <summary>
    ''' Retorna los estados para una orden
    ''' </summary>
    ''' <param name="idOrden"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Estados_x_Ordenes_DataSet(ByVal idOrden As Long) As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The id column is unquoted and arrives as "id", while the other four keep their quoted
        ' names.
        query = "SELECT oeo.id_orden_estado_x_orden AS ID, "
        query &= "ots.des_orden_tipo_de_servicio As ""Servicio"", "
        query &= "oe.des_orden_estado As ""Estado"", "
        query &= "oeo.fec_orden_estado_x_orden As ""Fecha"", "
        query &= "o.des_operario As ""Operario"" "
        query &= "FROM ordenes_estados_x_ordenes As oeo, "
        query &= "ordenes_estados AS oe,  "
        query &= "ordenes_tipos_de_servicios AS ots, "
        query &= "operarios AS o  "
        query &= "WHERE oeo.fk_id_orden_estado = oe.id_orden_estado "
        query &= "AND oeo.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "
        query &= "AND oeo.fk_id_operario = o.id_operario "
        query &= "AND oeo.fk_id_orden = " & idOrden & " "
        query &= "ORDER BY "
        ' Sorting by fec_orden_estado_x_orden gives the status history oldest first. The inner
        ' joins drop any status row whose status, service type or operator row is missing.
        query &= "oeo.fec_orden_estado_x_orden "

        'Consultar a la tabla.
        getOrdenes_Estados_x_Ordenes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase con los metodos para realizar
''' consultar en la tabla ordenes_items
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Items
    Private query As String
    Private util As clsUtilidades
    Public Sub New()
        ' util is needed by traerCantidad_Repuestos_Ordenes_HastaFecha to read the summed
        ' quantity.
        util = New clsUtilidades()
    End Sub
    ''' <summary>
    ''' Retorna el maximo valor de la tabla
    ''' </summary>
    ''' <returns>Un string</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Like the other MaximoValor methods, an empty table gives a NULL maximum, not a missing
        ' row.
        query = "SELECT MAX(id_orden_item) AS id_orden_item FROM Ordenes_Items"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("id_orden_item"))
    End Function
    ''' <summary>
    ''' Retorna las ordenes-Item en un DataSet
    ''' </summary>
    ''' <param name="idOrden"></param>
    ''' <param name="esPresupuesto"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Items_DataSet(ByVal idOrden As Long, ByVal esPresupuesto As Boolean) As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oi.id_orden_item AS ID, "
        query &= "oi.cantidad_orden_item AS Cantidad, "
        query &= "oi.porc_iva_orden_item AS IVA, "
        query &= "oi.precio_neto_orden_item AS Neto, "
        ' Line total is quantity times net price, plus VAT on that amount. For example, 2 units at
        ' 100 with 21 percent give 200 + 21 * 200 / 100 = 242.
        query &= "(oi.cantidad_orden_item * oi.precio_neto_orden_item) "
        query &= " + "
        query &= "(oi.porc_iva_orden_item "
        query &= "* "
        query &= "(oi.cantidad_orden_item * oi.precio_neto_orden_item) "
        query &= "/100 ) "
        query &= "AS Total, "
        ' Each of these scalar subqueries must find at most one row per item. PostgreSQL raises an
        ' error if an item is linked to two parts, tasks or concepts, and gives NULL if it is
        ' linked to none.
        query &= "(select r.id_repuesto "
        query &= "from repuestos as r, "
        query &= "repuestos_x_items as ri "
        query &= "where (r.id_repuesto = ri.fk_id_repuesto) "
        query &= "and ri.fk_id_orden_item = oi.id_orden_item "
        query &= ")"
        query &= "AS IDRepuesto, "
        query &= "(select r.cod_repuesto "
        query &= "from repuestos as r, "
        query &= "repuestos_x_items as ri "
        query &= "where (r.id_repuesto = ri.fk_id_repuesto) "
        query &= "and ri.fk_id_orden_item = oi.id_orden_item "
        query &= ")"
        ' "||" with a NULL side yields NULL, so CodDesRepuesto is empty for items with no part.
        ' Otherwise it reads code, space, description: code "A12" and description "Filtro" give
        ' "A12 Filtro".
        query &= " || ' ' || "
        query &= "(select r.des_repuesto "
        query &= "from repuestos as r, "
        query &= "repuestos_x_items as ri "
        query &= "where (r.id_repuesto = ri.fk_id_repuesto) "
        query &= "and ri.fk_id_orden_item = oi.id_orden_item "
        query &= ") "
        query &= "AS CodDesRepuesto, "
        query &= "(select ot.des_orden_tarea "
        query &= "from ordenes_tareas as ot, "
        query &= "ordenes_tareas_x_items as oti "
        query &= "where (ot.id_orden_tarea = oti.fk_id_orden_tarea) "
        query &= "and oti.fk_id_orden_item = oi.id_orden_item "
        query &= ") "
        query &= "AS DesTarea, "
        query &= "(select oc.des_orden_concepto "
        query &= "from ordenes_conceptos as oc, "
        query &= "ordenes_conceptos_x_items as oci "
        query &= "where (oc.id_orden_concepto = oci.fk_id_orden_concepto) "
        query &= "and oci.fk_id_orden_item = oi.id_orden_item "
        query &= ") "
        query &= "AS DesConcepto "
        query &= "FROM Ordenes_Items AS oi "
        query &= "WHERE oi.fk_id_orden = " & idOrden & " "
        ' The Boolean becomes the text "True" or "False" here, which PostgreSQL accepts as a
        ' boolean literal.
        query &= "AND oi.es_presupuesto = '" & esPresupuesto & "' "

        'Consultar a la tabla.
        getOrdenes_Items_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Retorna el importe total de una orden
    ''' </summary>
    ''' <param name="idOrden"></param>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function getImporteTotalOrden(ByVal idOrden As Long, Optional ByVal esPresupuesto As String = "") As Double
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT SUM( "
        query &= "(oi.cantidad_orden_item * oi.precio_neto_orden_item) "
        query &= "+ "
        ' Same per-line formula as the Total column of getOrdenes_Items_DataSet. Change both
        ' together, or the order total will stop matching the sum of its lines.
        query &= "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) / 100) "
        query &= ") AS Importe "
        query &= "FROM Ordenes_Items AS oi, "
        query &= "Ordenes AS o "
        ' The join with Ordenes keeps out items whose order row does not exist.
        query &= "WHERE oi.fk_id_orden = o.id_orden "
        query &= "AND oi.fk_id_orden = " & idOrden & " "
        ' An empty esPresupuesto leaves this filter off, so budget and non-budget items are summed
        ' together. Any other value is lowercased with its quotes doubled. It must be text
        ' PostgreSQL reads as a boolean, such as "true" or "false".
        If Not (esPresupuesto = "") Then
            query &= "AND oi.es_presupuesto = '" & Replace(LCase(esPresupuesto), "'", "''") & "' "
        End If

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        getImporteTotalOrden = CDbl(util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Importe")))
        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Retorna la cantidad de reparaciones de un repuesto
    ''' hasta cierta fecha.
    ''' </summary>
    ''' <param name="idRepuesto"></param>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function traerCantidad_Repuestos_Ordenes_HastaFecha(ByVal idRepuesto As Long, Optional ByVal fechaHasta As String = "") As Double
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query &= "SUM(oi.cantidad_orden_item) "
        query &= "AS Cantidad "
        query &= "FROM Ordenes_Items AS oi, "
        query &= "Ordenes AS o, "
        query &= "repuestos_x_items AS ri "
        query &= "WHERE oi.id_orden_item = ri.fk_id_orden_item "
        query &= "AND oi.fk_id_orden = o.id_orden "
        query &= "AND ri.fk_id_repuesto = " & idRepuesto & " "
        ' Only items that are not budgets count as parts used. Budget lines never add to the
        ' quantity.
        query &= "AND oi.es_presupuesto = False "
        If fechaHasta <> "" Then
            ' CDate reads the text with the current culture and throws InvalidCastException if it
            ' is not a date. The time is fixed at midnight, so with "<=" repairs later on that
            ' same day are left out of the total.
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 00:00:00"
            query &= "AND (o.fec_reparado_orden <= '" & fechaHasta & "') "
        End If

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        ' SUM over no matching rows still returns one row holding NULL. So this check is not false
        ' when the part was never used, and that NULL reaches obtenerNumeroNoNulo, not the Else
        ' branch.
        If Not conPostgreSQL.estaVacio Then
            traerCantidad_Repuestos_Ordenes_HastaFecha = CDbl(util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad")))
        Else
            traerCantidad_Repuestos_Ordenes_HastaFecha = 0.0
        End If
        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Retorna un dataset con las reparaciones de un
    ''' id de repuesto en los items de las ordenes desde
    ''' cierta fecha.
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getOrdenesItems_idRepuesto_DesdeFecha_DataSet(ByVal idRepuesto As Long, ByVal fechaDesde As String) As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query &= "o.id_orden AS IDOrden, "
        ' Quoted alias with a space, so the DataSet column must be looked up as "Fecha Reparado"
        ' exactly.
        query &= "o.fec_reparado_orden AS ""Fecha Reparado"", "
        query &= "SUM(oi.cantidad_orden_item) "
        query &= "AS Cantidad "
        query &= "FROM Ordenes_Items AS oi, "
        query &= "Ordenes AS o, "
        query &= "repuestos_x_items AS ri "
        query &= "WHERE oi.id_orden_item = ri.fk_id_orden_item "
        query &= "AND oi.fk_id_orden = o.id_orden "
        query &= "AND ri.fk_id_repuesto = " & idRepuesto & " "
        query &= "AND oi.es_presupuesto = False "
        If fechaDesde <> "" Then
            ' Same date conversion as in traerCantidad_Repuestos_Ordenes_HastaFecha, but compared
            ' with ">". The list starts right after midnight of the given day. For the same date
            ' text, the two methods split the repairs at one instant with no overlap. When a date
            ' is given, orders with no fec_reparado_orden fall in neither.
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            query &= "AND (o.fec_reparado_orden > '" & fechaDesde & "') "
        End If
        ' One row per order, so quantities of the same part on several items of one order are
        ' added together.
        query &= "GROUP BY "
        query &= "o.id_orden,"
        query &= "o.fec_reparado_orden "
        query &= "ORDER BY o.fec_reparado_orden"

        'Consultar a la tabla.
        getOrdenesItems_idRepuesto_DesdeFecha_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Retorna el id_orden_item de Ordenes Items
    ''' </summary>
    ''' <returns>Un entero Largo</returns>
    ''' <remarks></remarks>
    Public Function getid_orden_item() As Long
        ' Reads from the current row of the last query run through conPostgreSQL. That query must
        ' return a column with this exact name.
        Return (conPostgreSQL.getCampo("id_orden_item"))
    End Function
    ''' <summary>
    ''' Retorna la cantidad_orden_item de Ordenes Items
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function getcantidad_orden_item() As Double
        ' Same rule as getid_orden_item: the last query through conPostgreSQL must have returned
        ' cantidad_orden_item.
        Return (conPostgreSQL.getCampo("cantidad_orden_item"))
    End Function
    ''' <summary>
    ''' Retorna el precio_neto_orden_item de Ordenes Items
    ''' </summary>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function getprecio_neto_orden_item() As Double
        Return (conPostgreSQL.getCampo("precio_neto_orden_item"))
    End Function
    ''' <summary>
    ''' Retorna el porc_iva_orden_item de Ordenes Items
    ''' </summary>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function getporc_iva_orden_item() As Double
        Return (conPostgreSQL.getCampo("porc_iva_orden_item"))
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase para hacer consultas
''' a la tabla ordenes_tareas
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Tareas
    Private query As String
    Private util As clsUtilidades
    Public Sub New()
        ' util is created with the object, so it is ready before any method runs.
        util = New clsUtilidades()
    End Sub
    ''' <summary>
    ''' Retorna el maximo id de ordenes_tareas
    ''' </summary>
    ''' <returns>Un String</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_orden_tarea) AS id_orden_tarea FROM Ordenes_Tareas"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("id_orden_tarea"))
    End Function
    ''' <summary>
    ''' Retorna las ordenes_tareas en un DataSet
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getOrdenes_Tareas_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oi.id_orden_tarea AS ID, "
        query &= "oi.des_orden_tarea AS ""Descripción"", "
        query &= "oi.porc_iva_orden_tarea AS IVA, "
        query &= "oi.precio_neto_orden_tarea AS Neto "
        ' No ORDER BY, so PostgreSQL may return the tasks in any order from one call to the next.
        query &= "FROM Ordenes_Tareas AS oi "

        'Consultar a la tabla.
        getOrdenes_Tareas_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Retorna el id de la orden tarea
    ''' </summary>
    ''' <returns>Un Long.</returns>
    ''' <remarks></remarks>
    Public Function getid_orden_tarea() As Long
        ' Reads the current row of the last query through conPostgreSQL, which must include
        ' id_orden_tarea.
        Return (conPostgreSQL.getCampo("id_orden_tarea"))
    End Function
    ''' <summary>
    ''' Retorna la descripción de Ordenes
    ''' Tareas.
    ''' </summary>
    ''' <returns>Un String</returns>
    ''' <remarks></remarks>
    Public Function getdes_orden_tarea() As String
        Return (conPostgreSQL.getCampo("des_orden_tarea"))
    End Function
    ''' <summary>
    ''' Retorna el precio Neto de
    ''' la orden tarea.
    ''' </summary>
    ''' <returns>Un Double</returns>
    ''' <remarks></remarks>
    Public Function getprecio_neto_orden_tarea() As Double
        Return (conPostgreSQL.getCampo("precio_neto_orden_tarea"))
    End Function
    ''' <summary>
    ''' Retorna el porc_iva_orden tarea
    ''' </summary>
    ''' <returns>Un double</returns>
    ''' <remarks></remarks>
    Public Function getporc_iva_orden_tarea() As Double
        Return (conPostgreSQL.getCampo("porc_iva_orden_tarea"))
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase para hacer consultas
''' a la tabla ordenes_tareas_x_items
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Tareas_x_Items
    Private query As String

    ''' <summary>
    ''' Retorna el maximo id de ordenes_tareas_x_items
    ''' </summary>
    ''' <returns>Un String</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_orden_tarea_x_item) AS id_orden_tarea_x_item FROM ordenes_tareas_x_items"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("id_orden_tarea_x_item"))
    End Function
    ''' <summary>
    ''' Retorna las ordenes_tareas_x_items en un DataSet
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getordenes_tareas_x_items_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT ri.id_orden_tarea_x_item, "
        query &= "ri.fk_id_orden_tarea, "
        query &= "ri.fk_id_orden_item, "
        query &= "r.des_orden_tarea, "
        query &= "r.cod_orden_tarea "
        query &= "FROM ordenes_tareas_x_items AS ri, "
        query &= "Ordenes_Tareas AS r "
        ' No filter by order or item, so this returns every task-to-item link in the table.
        query &= "WHERE ri.fk_id_orden_tarea = r.id_orden_tarea "

        'Consultar a la tabla.
        getordenes_tareas_x_items_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Retorna el id de la orden tarea por item
    ''' </summary>
    ''' <returns>Un Long.</returns>
    ''' <remarks></remarks>
    Public Function getid_orden_tarea_x_item() As Long
        ' Reads the current row of the last query through conPostgreSQL, which must include
        ' id_orden_tarea_x_item. getordenes_tareas_x_items_DataSet selects it without an alias.
        Return (conPostgreSQL.getCampo("id_orden_tarea_x_item"))
    End Function

    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class

''' <summary>
''' Clase con los metodos para
''' realizar consultar a la tabla
''' ordenes_tipos_de_servicios
''' </summary>
''' <remarks></remarks>
Public Class clsOrdenes_Tipos_de_Servicios
    Private query As String
    ''' <summary>
    ''' Retorna el maximo valor de la tabla
    ''' ordenes_tipos_de_ servicios
    ''' </summary>
    ''' <returns>Un string</returns>
    ''' <remarks></remarks>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_orden_tipo_de_servicio) AS idServicio FROM ordenes_tipos_de_servicios"

        'Consultar a la tabla.
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()
        Return (conPostgreSQL.getCampo("idServicio"))
    End Function
    ''' <summary>
    ''' Retorna las ordenes_tipos_de_servicios en
    ''' un dataset
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function getOrdenesTiposDeServicios_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT ots.id_orden_tipo_de_servicio AS ID, "
        ' Quoted and written without the accent, so callers must look up "Descripcion" here. The
        ' other lookup lists use "Descripción" or its lower-case form.
        query &= "ots.des_orden_tipo_de_servicio AS ""Descripcion"" "
        query &= "FROM ordenes_tipos_de_servicios AS ots "
        query &= "ORDER BY ots.des_orden_tipo_de_servicio"

        'Consultar a la tabla.
        getOrdenesTiposDeServicios_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Indica si hay siguiente Registro
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function
    ''' <summary>
    ''' Indica si el recordset esta vacio
    ''' </summary>
    ''' <returns>Booleano</returns>
    ''' <remarks></remarks>
    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function
    ''' <summary>
    ''' Va al primer registro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    ''' <summary>
    ''' Cantidad de Registros
    ''' </summary>
    ''' <value></value>
    ''' <returns>Un Long</returns>
    ''' <remarks></remarks>
    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function
End Class
