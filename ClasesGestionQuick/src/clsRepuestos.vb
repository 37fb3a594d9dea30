' Reads spare-part data from PostgreSQL for list, combo and reorder screens. Each query method
' builds its SQL as text in the query field, replaces conPostgreSQL with a new
' clsConectarPostgreSQL, opens it, runs the statement and closes it. Stock is not stored anywhere;
' it is derived per part in SQL as received quantities plus stock adjustments, minus quantities in
' Repuestos_en_Pedidos, minus non-budget order items on repaired orders. User text goes through
' EscaparTexto before it is placed inside string literals. The siguiente, estaVacio, primero and
' CantidadRegistros methods only forward to the object left in conPostgreSQL, so a query method
' must run first.
Imports ClasesConexionGestionQuick

Public Class clsRepuestos

    '* ************************************************************************************************** *
    '*                                       Atributos Privados                                           *
    '* ************************************************************************************************** *

    Private query As String

    '* ************************************************************************************************** *
    '*                                            Metodos                                                 *
    '* ************************************************************************************************** *
    Public Function MaximoValor() As String
        ' The method opens a fresh connection, runs the aggregate through consultas and closes the
        ' connection. Only after that does it read idRepuesto with getCampo, so the value comes
        ' from the result consultas kept and not from a live connection. The alias written in the
        ' SQL must match the name passed to getCampo.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT MAX(id_repuesto) AS idRepuesto " _
              & "FROM Repuestos"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        Return conPostgreSQL.getCampo("idRepuesto")
    End Function
    
    ''' <summary>
    ''' Returns one row per part joined to its brand, with the VAT-inclusive price, current stock
    ''' and a shelf/row/column location. Exact location filters and a substring search can narrow
    ''' the rows. Precio Final adds VAT as a percentage of the net price: net 100 at 21 % gives 21 +
    ''' 100 = 121.
    ''' </summary>
    Public Function getRepuestos_DataSet(Optional ByVal strFiltro As String = "", Optional strUbiEstanteria As String = "", Optional strUbiFila As String = "", Optional strUbiColumna As String = "") As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Each Coalesce turns the NULL that SUM returns for a part with no matching rows into 0,
        ' so one empty source does not make the whole Stock NULL. Example: 10 received + (-2)
        ' adjusted - 3 in pedidos - 1 used on orders gives Stock 4. Only items with es_presupuesto
        ' 'False' on orders whose fec_reparado_orden compares greater than the literal are
        ' counted, so a NULL repair date leaves the item out. Ubicación joins the three location
        ' columns with '/', and a NULL in any of them makes it NULL.
        query = "SELECT r.id_repuesto AS ID, " _
        & "r.cod_repuesto AS ""Código"", " _
        & "r.des_repuesto AS ""Descripción"", " _
        & "r.costo_neto_repuesto AS ""Costo Neto"", " _
        & "r.precio_neto_repuesto AS ""Precio Neto"", " _
        & "r.porc_iva_repuesto AS ""% IVA"", " _
        & "((r.porc_iva_repuesto * r.precio_neto_repuesto)/100) +  r.precio_neto_repuesto AS ""Precio Final"", " _
        & "rm.des_repuesto_marca AS ""Marca"", " _
        & "r.stock_min_repuesto AS ""Stock Mínimo"", " _
        & "r.stock_ide_repuesto AS ""Stock Ideal"", " _
        & "Coalesce( " _
            & "(SELECT SUM(irc.can_item_remito_compra) " _
            & "FROM items_remitos_compras irc, " _
            & "repuestos_x_items_remitos_compras rirc " _
            & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
            & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "+" _
        & "Coalesce( " _
            & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
            & "FROM repuestos_ajustes_stock ras " _
            & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "-" _
        & "Coalesce(" _
            & "(SELECT sum(rp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS rp " _
            & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & " -	" _
        & "Coalesce( " _
            & "(SELECT SUM(oi.cantidad_orden_item) " _
            & "FROM Ordenes_Items AS oi, " _
            & "Ordenes AS o, " _
            & "repuestos_x_items AS ri " _
            & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
            & "AND oi.fk_id_orden = o.id_orden " _
            & "AND ri.fk_id_repuesto = r.id_repuesto " _
            & "AND o.fec_reparado_orden > '01/01/1999' " _
            & "AND oi.es_presupuesto = 'False' ) " _
        & ",0) " _
        & "AS ""Stock"", " _
        & "r.ubi_estanteria_repuesto " _
        & "|| '/' || " _
        & "r.ubi_fila_repuesto " _
        & "|| '/' || " _
        & "r.ubi_columna_repuesto " _
        & "AS ""Ubicación"" " _
        & "FROM repuestos r, " _
        & "repuestos_marcas rm " _
        & "WHERE r.fk_id_repuesto_marca = rm.id_repuesto_marca "

        ' Each location part applies only when it is non-empty, as an exact match, and the parts
        ' combine with AND. Giving only a shelf therefore returns every row and column on that
        ' shelf. Values go into E'' literals, where EscaparTexto's doubled backslash and doubled
        ' quote each read back as one character.
        If strUbiEstanteria <> "" Then
            query += "AND (r.ubi_estanteria_repuesto = E'" & EscaparTexto(strUbiEstanteria) & "') "
        End If
        If strUbiFila <> "" Then
            query += "AND (r.ubi_fila_repuesto = E'" & EscaparTexto(strUbiFila) & "') "
        End If
        If strUbiColumna <> "" Then
            query += "AND (r.ubi_columna_repuesto = E'" & EscaparTexto(strUbiColumna) & "') "
        End If

        ' The search text is wrapped in % so LIKE matches it anywhere in the code, brand name or
        ' description. The three tests are ORed inside one parenthesised group so that, as a
        ' whole, they stay ANDed with the join and location conditions. LIKE is case-sensitive
        ' here, and any % or _ the user types still acts as a wildcard.
        If strFiltro <> "" Then
            strFiltro = "%" + EscaparTexto(strFiltro) + "%"
            query += "AND ((r.cod_repuesto LIKE E'" & strFiltro & "') "
            query += "or (rm.des_repuesto_marca LIKE E'" & strFiltro & "') "
            query += "or (r.des_repuesto LIKE E'" & strFiltro & "')) "
        End If

        ' The GROUP BY repeats every selected expression that is not a subquery, including the
        ' price and location expressions word for word. Keep it in step with the SELECT list
        ' whenever a column is added or changed. Results are sorted by part code.
        query += "GROUP BY " _
        & "r.id_repuesto, " _
        & "r.cod_repuesto, " _
        & "r.des_repuesto, " _
        & "r.costo_neto_repuesto, " _
        & "r.precio_neto_repuesto, " _
        & "r.porc_iva_repuesto, " _
        & "((r.porc_iva_repuesto * r.precio_neto_repuesto)/100) +  r.precio_neto_repuesto, " _
        & "rm.des_repuesto_marca, " _
        & "r.stock_min_repuesto, " _
        & "r.stock_ide_repuesto, " _
        & "r.ubi_estanteria_repuesto " _
        & "|| '/' || " _
        & "r.ubi_fila_repuesto " _
        & "|| '/' || " _
        & "r.ubi_columna_repuesto " _
        & "ORDER BY r.cod_repuesto "

        ' There is no Finally here, so closeConection runs only when consultas_DataSet returns
        ' normally.
        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function


    ''' <summary>
    ''' Builds a reorder list showing, for each part, movement totals inside an optional date range
    ''' next to its all-time stock. It also shows the quantity still missing to reach the ideal
    ''' stock and, with FiltroSoloPedido, what that quantity costs. FiltroSoloPedido and
    ''' FiltroConMovimientos add WHERE conditions, and FiltroIDMarca 0 means every brand.
    ''' FiltroRepuesto searches code and description only, not the brand.
    ''' </summary>
    Public Function getRepuestos_para_GestorCompras_DataSet(Optional ByVal fechaDesde As String = "", Optional ByVal fechaHasta As String = "", Optional ByVal FiltroRepuesto As String = "", Optional ByVal FiltroIDMarca As Long = 0, Optional ByVal FiltroConMovimientos As Boolean = False, Optional ByVal FiltroSoloPedido As Boolean = False) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' Everything after openConection runs inside Try, so the Finally block closes the
        ' connection even when CDate rejects a date or the query fails.
        Try

        ' Dates are widened from the first to the last second of each day, so a one-day range
        ' covers that whole day; a start with no end leaves the range open. CDate parses with the
        ' current culture and throws on text it cannot read.
        If fechaDesde <> "" And fechaHasta <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"
        ElseIf fechaDesde <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            fechaHasta = "infinity"
        End If
        ' Both bounds are escaped for the quoted literals used in the BETWEEN clauses. When only
        ' fechaHasta was supplied, neither branch above ran and fechaDesde is still empty. In that
        ' case no date condition is added anywhere, so an end date on its own has no effect.
        fechaDesde = EscaparTexto(fechaDesde)
        fechaHasta = EscaparTexto(fechaHasta)


        ' Pedidos and Ordenes are text, not numbers: '-' is concatenated in front of each in-range
        ' sum to show it as an outflow. With no matching rows SUM gives NULL, and '-' || NULL
        ' stays NULL, so those cells are empty rather than '-0'.
        query = "SELECT r.id_repuesto AS ID, " _
        & "r.cod_repuesto AS ""Código"", " _
        & "r.des_repuesto AS ""Descripción"", " _
        & "r.costo_neto_repuesto AS ""Costo Neto"", " _
        & "rm.des_repuesto_marca AS ""Marca"", " _
        & "r.stock_min_repuesto AS ""Stock Mínimo"", " _
        & "r.stock_ide_repuesto AS ""Stock Ideal"", " _
        & "'-' || " _
            & "(SELECT sum(renp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS renp, " _
            & "Repuestos_Pedidos AS rp " _
            & "WHERE renp.fk_id_repuesto = r.id_repuesto " _
            & "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
            ' Each optional date condition is appended between a subquery's WHERE conditions and
            ' the closing parenthesis added on the next statement, so these string pieces must
            ' stay in this order. One fechaDesde/fechaHasta pair filters pedidos by
            ' fec_repuesto_pedido, order items by fec_reparado_orden and adjustments by
            ' fec_repuesto_ajuste_stock.
            If fechaDesde <> "" Then
                query += "AND rp.fec_repuesto_pedido BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            ' Ordenes sums order-item quantities with the same joins and conditions as the stock
            ' formula, plus the optional range on the repair date.
            query += ") AS ""Pedidos"", " _
        & "'-' || " _
        & "(SELECT SUM(oi.cantidad_orden_item) " _
        & "FROM Ordenes_Items AS oi, " _
        & "Ordenes AS o, " _
        & "repuestos_x_items AS ri " _
        & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
        & "AND oi.fk_id_orden = o.id_orden " _
        & "AND ri.fk_id_repuesto = r.id_repuesto " _
        & "AND o.fec_reparado_orden > '01/01/1999' " _
        & "AND oi.es_presupuesto = 'False' "
        If fechaDesde <> "" Then
            query += "AND o.fec_reparado_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
        End If
        ' Ajustes is a plain numeric sum of the adjustments in range, keeps its own sign, and
        ' stays NULL when there are none. Total, by contrast, wraps the same subquery in Coalesce.
        query += ") AS ""Ordenes"", " _
        & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
            & "FROM repuestos_ajustes_stock ras " _
            & "WHERE ras.fk_id_repuesto = r.id_repuesto "
            If fechaDesde <> "" Then
                query += "AND ras.fec_repuesto_ajuste_stock BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            ' Total is the net movement in range: adjustments minus pedidos minus order usage,
            ' each Coalesced to 0. Example: adjustments +2, pedidos 5 and order usage 3 give 2 - 5
            ' - 3 = -6.
            query += ") AS ""Ajustes"", " _
        & "Coalesce( " _
            & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
            & "FROM repuestos_ajustes_stock ras " _
            & "WHERE ras.fk_id_repuesto = r.id_repuesto "
            If fechaDesde <> "" Then
                query += "AND ras.fec_repuesto_ajuste_stock BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            query += ") ,0)" _
            & "- " _
            & "Coalesce(" _
            & "(SELECT sum(renp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS renp, " _
            & "Repuestos_Pedidos AS rp " _
            & "WHERE renp.fk_id_repuesto = r.id_repuesto " _
            & "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
            If fechaDesde <> "" Then
                query += "AND rp.fec_repuesto_pedido BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            query += ") ,0)" _
            & "- " _
            & "Coalesce( " _
            & "(SELECT SUM(oi.cantidad_orden_item) " _
            & "FROM Ordenes_Items AS oi, " _
            & "Ordenes AS o, " _
            & "repuestos_x_items AS ri " _
            & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
            & "AND oi.fk_id_orden = o.id_orden " _
            & "AND ri.fk_id_repuesto = r.id_repuesto " _
            & "AND o.fec_reparado_orden > '01/01/1999' " _
            & "AND oi.es_presupuesto = 'False' "
            If fechaDesde <> "" Then
                query += "AND o.fec_reparado_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            ' S/Ajustes adds only the two outflows in range, pedidos plus order usage, so the
            ' example above gives 5 + 3 = 8 whatever the adjustments are.
            query += ") ,0) " _
              & "AS ""Total"", " _
        & "Coalesce(" _
            & "(SELECT sum(renp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS renp, " _
            & "Repuestos_Pedidos AS rp " _
            & "WHERE renp.fk_id_repuesto = r.id_repuesto " _
            & "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
            If fechaDesde <> "" Then
                query += "AND rp.fec_repuesto_pedido BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            query += ") ,0)" _
            & " + " _
            & "Coalesce( " _
            & "(SELECT SUM(oi.cantidad_orden_item) " _
            & "FROM Ordenes_Items AS oi, " _
            & "Ordenes AS o, " _
            & "repuestos_x_items AS ri " _
            & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
            & "AND oi.fk_id_orden = o.id_orden " _
            & "AND ri.fk_id_repuesto = r.id_repuesto " _
            & "AND o.fec_reparado_orden > '01/01/1999' " _
            & "AND oi.es_presupuesto = 'False' "
            If fechaDesde <> "" Then
                query += "AND o.fec_reparado_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
            End If
            ' Stock uses the same all-time formula as getRepuestos_DataSet and ignores the date
            ' range. So does Pedido after it, which is stock_ide_repuesto minus that stock.
            ' Example: ideal 20 and stock 4 give Pedido 16, and a stock above the ideal gives a
            ' negative Pedido.
            query += ") ,0) " _
            & "AS ""S/Ajustes"", " _
            & "Coalesce( " _
            & "(SELECT SUM(irc.can_item_remito_compra) " _
            & "FROM items_remitos_compras irc, " _
            & "repuestos_x_items_remitos_compras rirc " _
            & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
            & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "+" _
        & "Coalesce( " _
            & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
            & "FROM repuestos_ajustes_stock ras " _
            & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "-" _
        & "Coalesce(" _
            & "(SELECT sum(rp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS rp " _
            & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & " -	" _
        & "Coalesce( " _
            & "(SELECT SUM(oi.cantidad_orden_item) " _
            & "FROM Ordenes_Items AS oi, " _
            & "Ordenes AS o, " _
            & "repuestos_x_items AS ri " _
            & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
            & "AND oi.fk_id_orden = o.id_orden " _
            & "AND ri.fk_id_repuesto = r.id_repuesto " _
            & "AND o.fec_reparado_orden > '01/01/1999' " _
            & "AND oi.es_presupuesto = 'False' ) " _
         & ",0) " _
        & "AS ""Stock"", " _
        & "r.stock_ide_repuesto " _
        & "-" _
        & "(" _
        & "Coalesce( " _
            & "(SELECT SUM(irc.can_item_remito_compra) " _
            & "FROM items_remitos_compras irc, " _
            & "repuestos_x_items_remitos_compras rirc " _
            & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
            & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "+" _
        & "Coalesce( " _
            & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
            & "FROM repuestos_ajustes_stock ras " _
            & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
        & ",0)" _
        & "-" _
        & "Coalesce(" _
            & "(SELECT sum(rp.can_repuesto) " _
            & "FROM Repuestos_en_Pedidos AS rp " _
            & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
         & ",0)" _
        & " -	" _
        & "Coalesce( " _
            & "(SELECT SUM(oi.cantidad_orden_item) " _
            & "FROM Ordenes_Items AS oi, " _
            & "Ordenes AS o, " _
            & "repuestos_x_items AS ri " _
            & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
            & "AND oi.fk_id_orden = o.id_orden " _
            & "AND ri.fk_id_repuesto = r.id_repuesto " _
            & "AND o.fec_reparado_orden > '01/01/1999' " _
            & "AND oi.es_presupuesto = 'False' ) " _
         & ",0) " _
         & ") " _
        & "AS ""Pedido"" "
        ' Costo is costo_neto_repuesto times the Pedido quantity. The formula is written out in
        ' full because a SELECT alias cannot be used inside another expression of the same list.
        ' With net cost 50 and Pedido 16 it is 800. The column exists only with FiltroSoloPedido,
        ' so the DataSet has one more column in that mode.
        If FiltroSoloPedido Then
            query += ", " _
                   & "r.costo_neto_repuesto " _
                   & "* " _
                   & "( " _
                   & "r.stock_ide_repuesto " _
                   & "-" _
                   & "(" _
                   & "Coalesce( " _
                       & "(SELECT SUM(irc.can_item_remito_compra) " _
                       & "FROM items_remitos_compras irc, " _
                       & "repuestos_x_items_remitos_compras rirc " _
                       & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
                       & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
                   & ",0)" _
                   & "+" _
                   & "Coalesce( " _
                       & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
                       & "FROM repuestos_ajustes_stock ras " _
                       & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
                   & ",0)" _
                   & "-" _
                   & "Coalesce(" _
                       & "(SELECT sum(rp.can_repuesto) " _
                       & "FROM Repuestos_en_Pedidos AS rp " _
                       & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
                   & ",0)" _
                   & " -	" _
                   & "Coalesce( " _
                       & "(SELECT SUM(oi.cantidad_orden_item) " _
                       & "FROM Ordenes_Items AS oi, " _
                       & "Ordenes AS o, " _
                       & "repuestos_x_items AS ri " _
                       & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
                       & "AND oi.fk_id_orden = o.id_orden " _
                       & "AND ri.fk_id_repuesto = r.id_repuesto " _
                       & "AND o.fec_reparado_orden > '01/01/1999' " _
                       & "AND oi.es_presupuesto = 'False' ) " _
                   & ",0) " _
                   & ") " _
                   & ") " _
                   & "AS ""Costo"" "
        End If
        ' FROM is appended after the optional Costo column so that the SELECT list is complete
        ' before it. The join condition drops parts without a matching repuestos_marcas row.
        query += "FROM repuestos r, " _
        & "repuestos_marcas rm " _
        & "WHERE r.fk_id_repuesto_marca = rm.id_repuesto_marca "
        ' With FiltroSoloPedido, a part stays only if its minimum is above 0, its stock is at or
        ' below that minimum, and its Pedido is above 0. Example with minimum 5 and ideal 20:
        ' stock 4 gives 4 - 5 = -1 <= 0 and 20 - 4 = 16 > 0, so the part is kept. Stock 5 is kept
        ' too, and stock 6 is dropped. The stock formula is repeated in each test because WHERE
        ' cannot refer to SELECT aliases.
        If FiltroSoloPedido Then
            query += "AND (r.stock_min_repuesto > 0) " _
            & "AND " _
            & "( " _
            & "Coalesce( " _
                & "(SELECT SUM(irc.can_item_remito_compra) " _
                & "FROM items_remitos_compras irc, " _
                & "repuestos_x_items_remitos_compras rirc " _
                & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
                & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & "+" _
            & "Coalesce( " _
                & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
                & "FROM repuestos_ajustes_stock ras " _
                & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & "-" _
            & "Coalesce(" _
                & "(SELECT sum(rp.can_repuesto) " _
                & "FROM Repuestos_en_Pedidos AS rp " _
                & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & " -	" _
            & "Coalesce( " _
                & "(SELECT SUM(oi.cantidad_orden_item) " _
                & "FROM Ordenes_Items AS oi, " _
                & "Ordenes AS o, " _
                & "repuestos_x_items AS ri " _
                & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
                & "AND oi.fk_id_orden = o.id_orden " _
                & "AND ri.fk_id_repuesto = r.id_repuesto " _
                & "AND o.fec_reparado_orden > '01/01/1999' " _
                & "AND oi.es_presupuesto = 'False' ) " _
            & ",0) " _
            & "- " _
            & "r.stock_min_repuesto " _
            & "<= 0) " _
            & "AND " _
            & "( " _
            & "r.stock_ide_repuesto " _
            & "-" _
            & "(" _
            & "Coalesce( " _
                & "(SELECT SUM(irc.can_item_remito_compra) " _
                & "FROM items_remitos_compras irc, " _
                & "repuestos_x_items_remitos_compras rirc " _
                & "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra " _
                & "AND rirc.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & "+" _
            & "Coalesce( " _
                & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
                & "FROM repuestos_ajustes_stock ras " _
                & "WHERE ras.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & "-" _
            & "Coalesce(" _
                & "(SELECT sum(rp.can_repuesto) " _
                & "FROM Repuestos_en_Pedidos AS rp " _
                & "WHERE rp.fk_id_repuesto = r.id_repuesto) " _
            & ",0)" _
            & " -	" _
            & "Coalesce( " _
                & "(SELECT SUM(oi.cantidad_orden_item) " _
                & "FROM Ordenes_Items AS oi, " _
                & "Ordenes AS o, " _
                & "repuestos_x_items AS ri " _
                & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
                & "AND oi.fk_id_orden = o.id_orden " _
                & "AND ri.fk_id_repuesto = r.id_repuesto " _
                & "AND o.fec_reparado_orden > '01/01/1999' " _
                & "AND oi.es_presupuesto = 'False' ) " _
            & ",0) " _
            & ") " _
            & "> 0) "
        End If
        ' With FiltroConMovimientos, a part stays only if adjustments plus pedidos plus order
        ' usage inside the range add up to something other than 0. Adjustments keep their sign in
        ' this sum, so an adjustment of -3 and pedidos of 3 total 0 and the part is dropped.
        If FiltroConMovimientos Then
            query += "AND (" _
            & "Coalesce( " _
                & "(SELECT SUM(ras.can_repuesto_ajuste_stock) " _
                & "FROM repuestos_ajustes_stock ras " _
                & "WHERE ras.fk_id_repuesto = r.id_repuesto "
                If fechaDesde <> "" Then
                    query += "AND ras.fec_repuesto_ajuste_stock BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
                End If
                query += ") ,0)" _
                & "+ " _
                & "Coalesce(" _
                & "(SELECT sum(renp.can_repuesto) " _
                & "FROM Repuestos_en_Pedidos AS renp, " _
                & "Repuestos_Pedidos AS rp " _
                & "WHERE renp.fk_id_repuesto = r.id_repuesto " _
                & "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
                If fechaDesde <> "" Then
                    query += "AND rp.fec_repuesto_pedido BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
                End If
                query += ") ,0)" _
                & " +	" _
                & "Coalesce( " _
                & "(SELECT SUM(oi.cantidad_orden_item) " _
                & "FROM Ordenes_Items AS oi, " _
                & "Ordenes AS o, " _
                & "repuestos_x_items AS ri " _
                & "WHERE oi.id_orden_item = ri.fk_id_orden_item " _
                & "AND oi.fk_id_orden = o.id_orden " _
                & "AND ri.fk_id_repuesto = r.id_repuesto " _
                & "AND o.fec_reparado_orden > '01/01/1999' " _
                & "AND oi.es_presupuesto = 'False' "
                If fechaDesde <> "" Then
                    query += "AND o.fec_reparado_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "' "
                End If
                query += ") ,0) " _
                & ") <> 0 "
        End If


        ' The brand id is a Long and is concatenated as a number without quotes; 0 skips this
        ' filter.
        If FiltroIDMarca <> 0 Then
            query += "AND (r.fk_id_repuesto_marca = " & FiltroIDMarca & ") "
        End If


        ' Uses the same %…% substring search as getRepuestos_DataSet, but tests only the part code
        ' and description.
        If FiltroRepuesto <> "" Then
            FiltroRepuesto = "%" + EscaparTexto(FiltroRepuesto) + "%"
            query += "AND ((r.cod_repuesto LIKE E'" & FiltroRepuesto & "') "
            query += "or (r.des_repuesto LIKE E'" & FiltroRepuesto & "')) "
        End If

        ' Only the plain part and brand columns are grouped. Every other output is a correlated
        ' subquery on r.id_repuesto, which is among the grouped columns. Rows are sorted by part
        ' code.
        query += "GROUP BY " _
        & "r.id_repuesto, " _
        & "r.cod_repuesto, " _
        & "r.des_repuesto, " _
        & "r.costo_neto_repuesto, " _
        & "rm.des_repuesto_marca, " _
        & "r.stock_min_repuesto, " _
        & "r.stock_ide_repuesto " _
        & "ORDER BY r.cod_repuesto "

        ' Returning inside Try still runs the Finally block, so the connection is closed after the
        ' DataSet is obtained and before the caller receives it.
        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        Return ds
        Finally
            conPostgreSQL.closeConection()
        End Try
    End Function

    ''' <summary>
    ''' Returns id, code, description and a 'code - description - brand' display text, sorted by
    ''' code and then description. Código and Modelo are unquoted aliases, which PostgreSQL folds to
    ''' lower case, while the quoted "Repuesto" keeps its case. A NULL in any of the three joined
    ''' parts makes the display text NULL.
    ''' </summary>
    Public Function getRepuestos_Combo_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT r.id_repuesto AS ID, " _
        & "r.cod_repuesto AS Código, " _
        & "r.des_repuesto AS Modelo, " _
        & "r.cod_repuesto " _
          & "|| ' - ' || " _
          & "r.des_repuesto " _
          & "|| ' - ' || " _
          & "rm.des_repuesto_marca " _
        & "AS ""Repuesto"" " _
        & "FROM repuestos r, " _
        & "repuestos_marcas rm " _
        & "WHERE r.fk_id_repuesto_marca = rm.id_repuesto_marca " _
        & "ORDER BY r.cod_repuesto, " _
        & "r.des_repuesto "

        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function


    ''' <summary>
    ''' Lists each distinct shelf value once in ascending order: the values that strUbiEstanteria in
    ''' getRepuestos_DataSet matches exactly. A NULL shelf appears as a row of its own.
    ''' </summary>
    Public Function getUbi_Estanterias_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT DISTINCT r.ubi_estanteria_repuesto AS ""Estanterias"" " _
              & "FROM repuestos r " _
              & "ORDER BY r.ubi_estanteria_repuesto "

        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    ''' <summary>
    ''' Distinct row values in ascending order, the values strUbiFila in getRepuestos_DataSet
    ''' matches exactly.
    ''' </summary>
    Public Function getUbi_Filas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT DISTINCT r.ubi_fila_repuesto AS ""Filas"" " _
              & "FROM repuestos r " _
              & "ORDER BY r.ubi_fila_repuesto "

        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    ''' <summary>
    ''' Distinct column values in ascending order, the values strUbiColumna in getRepuestos_DataSet
    ''' matches exactly.
    ''' </summary>
    Public Function getUbi_Columnas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT DISTINCT r.ubi_columna_repuesto AS ""Columnas"" " _
              & "FROM repuestos r " _
              & "ORDER BY r.ubi_columna_repuesto "

        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted literal. Nothing becomes an empty string, and each
    ''' backslash and each single quote is doubled. Example: a'b\c becomes a''b\\c, which an E''
    ''' literal reads back as a'b\c, so the quote cannot end the literal early.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' These four members keep no state of their own; they read whatever object was last assigned
    ''' to conPostgreSQL. Call them after the query whose results they should reflect, since any
    ''' later query method replaces that object.
    ''' </summary>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente
    End Function

    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function


End Class
