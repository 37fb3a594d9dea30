' Builds PostgreSQL statistics queries over service orders, tool models, technicians and spare
' parts, and returns the results as a DataSet, or as a single count for the two total methods.
' Each public method follows the same path: it replaces conPostgreSQL with a new connection, opens
' it, rebuilds the shared query field from scratch, runs it, closes the connection and returns the
' result. Most date filters compare only year and month, so the day of desdeFecha and hastaFecha
' has no effect. The monthly series label each group with Spanish month abbreviations and sort on
' the earliest date in the group.
Imports ClasesConexionGestionQuick

Public Class clsEstadisticas
    ''' <summary>
    ''' Shared SQL buffer for every method. Each method starts it again with an assignment of
    ''' "SELECT ", so nothing carries over between calls.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Used only by the two total-count methods, to turn the raw "Cantidad" field into the returned
    ''' Double.
    ''' </summary>
    Private util As clsUtilidades

    Public Sub New()
        util = New clsUtilidades()
    End Sub

#Region "Demora Ordenes"
    ''' <summary>
    ''' Counts orders by how many days passed between intake and a later event. evento "R" uses the
    ''' repair date, "P" the budget date and "E" the exit date. idServicio 0 means all service
    ''' types.
    ''' </summary>
    Public Function getDemoraOrdenes_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal evento As String, ByVal idServicio As Long) As DataSet
        ' Every method opens its own connection and closes it before returning, so calls do not
        ' share an open connection.
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' The first selected column is a plain order count. The day difference and the "Cantidad"
        ' count come after it.
        query = "SELECT "
        query += "COUNT"
        query += "(o.id_orden), "

        ' The same evento switch appears four times: in SELECT, WHERE, GROUP BY and ORDER BY. It
        ' must pick the same date column each time, or the grouped expression will not match the
        ' selected one.
        Select Case evento
            Case "R"
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') as ""Días"", "
            Case "P"
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') as ""Días"", "
            Case "E"
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') as ""Días"", "
            Case Else
        End Select

        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o "

        ' The later date minus the intake date is null when the later date is missing, and
        ' comparing null with '' is not true. Orders that have not reached the event are therefore
        ' dropped.
        Select Case evento
            Case "R"
                query += "WHERE to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') <> '' "
            Case "P"
                query += "WHERE to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') <> '' "
            Case "E"
                query += "WHERE to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') <> '' "
            Case Else
        End Select

        ' A service id of 0 adds no condition, so every service type is counted.
        If (idServicio <> 0) Then
            query += "AND o.fk_id_orden_tipo_de_servicio = " & CStr(idServicio) & " "
        End If

        ' Lower bound, at month precision: a row passes if its year is later, or if its year and
        ' month are not earlier. With desdeFecha in month 5 of year Y, month 3 of Y+1 passes
        ' through the first branch, and month 3 of Y fails both branches.
        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        ' Upper bound, mirrored: a row passes if its year is earlier, or if its year and month are
        ' not later than hastaFecha's. Every day of hastaFecha's month is included.
        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        query += "GROUP BY "

        ' Groups by the formatted day-difference text, so each distinct day count becomes one row.
        Select Case evento
            Case "R"
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') "
            Case "P"
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') "
            Case "E"
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') "
            Case Else
        End Select

        query += "ORDER BY "

        Select Case evento
            Case "R"
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') "
            Case "P"
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') "
            Case "E"
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') "
            Case Else
        End Select

        ' The sort runs on the formatted text, not on a number.
        query += "ASC "

        Dim data As DataSet
        ' The DataSet is filled before the connection is closed on the next step.
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function
#End Region

#Region "Ordenes de Trabajo"
    ''' <summary>
    ''' Monthly order counts by intake date within the month range, optionally limited to one
    ''' service type (0 means all).
    ''' </summary>
    Public Function getOrdenesAgrupadasPorMes_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal idServicio As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "

        ' numeromesano is the two-digit year, a slash and the month number without padding. An
        ' August intake gives "yy/8".
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        query += "as numeromesano, "

        ' to_char with 'MON' gives English upper-case abbreviations. The four nested replaces
        ' change only JAN, APR, AUG and DEC, the ones that differ in Spanish, so an August intake
        ' shows as "AGO/yy".
        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += " as ""Meses"", "

        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o "

        ' The month-precision range filter opens the WHERE clause here, because this query has no
        ' join condition before it.
        query += "WHERE ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        If (idServicio <> 0) Then
            query += "AND o.fk_id_orden_tipo_de_servicio = " & CStr(idServicio) & " "
        End If

        ' Both the label and numeromesano expressions are grouped, so that each can appear in
        ' SELECT without an aggregate. Together they still mean one group per calendar month.
        query += "GROUP BY "
        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy'), "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        ' Ordering is on the earliest intake date of each month, so months follow calendar order.
        query += "ORDER BY "
        query += "MIN(o.fec_ingreso_orden) "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function

    ''' <summary>
    ''' Daily order counts for the single month and year of periodo. Its day is ignored. idServicio
    ''' 0 means all service types.
    ''' </summary>
    Public Function getOrdenesAgrupadasPorDia_Dataset(ByVal periodo As DateTime, ByVal idServicio As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        ' The day text is selected twice: once as an unnamed column and once under the "Dias"
        ' alias.
        query += "to_char(o.fec_ingreso_orden, 'dd'), "

        query += "to_char(o.fec_ingreso_orden, 'dd') "
        query += " as ""Dias"", "

        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o "

        ' An exact year and month match, rather than the range form used elsewhere.
        query += "WHERE (date_part('year', o.fec_ingreso_orden) = " & periodo.Year & " "
        query += "AND date_part('month', o.fec_ingreso_orden) = " & periodo.Month & ") "

        If (idServicio <> 0) Then
            query += "AND o.fk_id_orden_tipo_de_servicio = " & CStr(idServicio) & " "
        End If

        query += "GROUP BY "
        query += "to_char(o.fec_ingreso_orden, 'dd') "
        ' 'dd' pads the day to two digits, so a text sort already puts days in numeric order, for
        ' example "02" before "10".
        query += "ORDER BY "
        query += "to_char(o.fec_ingreso_orden, 'dd') "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function
#End Region

#Region "Estadisticas Modelos Herramientas"
    ''' <summary>
    ''' Ranks tool models by how many orders in the month range involve a tool of that model,
    ''' keeping at most limite rows.
    ''' </summary>
    Public Function getTopModelosHerramientas_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal limite As Integer) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "hm.cod_herramienta_modelo, "
        query += "hm.cod_herramienta_modelo as ""Código"", "

        query += "COUNT"
        query += "(h.fk_id_herramienta_modelo) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "herramientas AS h, "
        query += "herramientas_modelos as hm "

        ' Comma joins restricted in WHERE link each order to its tool and each tool to its model.
        ' Orders whose tool has no matching model row drop out.
        query += "WHERE o.fk_id_herramienta = h.id_herramienta "
        query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "

        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        query += "GROUP BY "
        ' The grouping is by model code only, so models that share a code are counted together.
        query += "hm.cod_herramienta_modelo "
        query += "ORDER BY "
        query += "COUNT"
        query += "(h.fk_id_herramienta_modelo) "

        ' Sorted from most to fewest orders, so LIMIT keeps the top entries. Ties at the cut-off
        ' are broken by the database.
        query += "DESC "

        query += "LIMIT " & limite & " "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function

    ''' <summary>
    ''' Monthly order counts for one tool model, using the same Spanish labels and earliest-date
    ''' ordering as the monthly order series.
    ''' </summary>
    Public Function getEvolucionModelosHerramientas_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal idHerramientaModelo As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        query += "as numeromesano, "

        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += " as ""Meses"", "

        query += "COUNT"
        query += "(h.fk_id_herramienta_modelo) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "herramientas AS h, "
        query += "herramientas_modelos as hm "

        query += "WHERE o.fk_id_herramienta = h.id_herramienta "
        query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "

        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        ' The model is filtered by id, while the ranking method groups by code.
        query += "AND hm.id_herramienta_modelo = " & idHerramientaModelo & " "

        query += "GROUP BY "
        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy'), "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        query += "ORDER BY "
        query += "MIN(o.fec_ingreso_orden) "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function

    ''' <summary>
    ''' Total orders in the month range for one tool model, returned as a Double.
    ''' </summary>
    Public Function getCantidadTotalModeloHerramienta(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal idHerramientaModelo As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' COUNT without GROUP BY gives exactly one row, 0 when nothing matches.
        query = "SELECT "
        query += "COUNT"
        query += "(h.fk_id_herramienta_modelo) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "herramientas AS h, "
        query += "herramientas_modelos as hm "

        query += "WHERE o.fk_id_herramienta = h.id_herramienta "
        query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "

        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        query += "AND hm.id_herramienta_modelo = " & idHerramientaModelo & " "

        ' Runs the query through consultas instead of consultas_DataSet, so the result is then
        ' read with estaVacio and getCampo on the same connection.
        conPostgreSQL.consultas(query)

        Dim cantidad As Double

        If Not conPostgreSQL.estaVacio Then
            ' The field is read before closeConection runs.
            cantidad = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad"))
        Else
            cantidad = 0
        End If

        conPostgreSQL.closeConection()

        Return cantidad
    End Function
#End Region

#Region "Estadisticas Tecnicos"
    ''' <summary>
    ''' Counts orders per technician in the intake month range. boolReparada selects repair
    ''' technicians when True and budget technicians when False.
    ''' </summary>
    Public Function getOrdenesReparadasPresupuestasAgrupadasPorTecnico_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal boolReparada As Boolean) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "t.id_tecnico as ""ID"", "
        query += "t.des_tecnico as ""Técnico"", "
        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "tecnicos t "

        ' The flag only changes which order column joins to tecnicos. Orders with no technician in
        ' that column are left out.
        If boolReparada = True Then
            query += "WHERE o.fk_id_tecnico_reparacion = t.id_tecnico "
        Else
            query += "WHERE o.fk_id_tecnico_presupuesto = t.id_tecnico "
        End If

        ' The range always uses the intake date, even when counting repairs.
        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        query += "GROUP BY "
        ' Grouping on both id and name allows both to be selected. Each technician id gives one
        ' row.
        query += "t.id_tecnico, "
        query += "t.des_tecnico "
        query += "ORDER BY "
        query += "COUNT"
        query += "(o.id_orden) "
        ' The busiest technician comes first.
        query += "DESC "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function
#End Region

#Region "Eficiencia de Repuestos"
    ''' <summary>
    ''' Ranks spare parts by quantity in the month range. chkPed adds quantities from part orders,
    ''' dated by the part-order date. chkRep adds quantities used on order items, dated by the
    ''' repair date. With both flags set, the two are added together.
    ''' </summary>
    Public Function getRankingRepuestos_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal limite As Integer, ByVal chkRep As Boolean, ByVal chkPed As Boolean) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "r.id_repuesto AS ""ID"", "
        query += "r.cod_repuesto AS ""Código"", "

        ' This correlated subquery sums the ordered quantity of the current part. Coalesce turns
        ' the null sum of an empty match into 0.
        If chkPed = True Then
            query += "Coalesce("

            query += "(SELECT sum(renp.can_repuesto) "
            query += "FROM Repuestos_en_Pedidos AS renp, "
            query += "repuestos_pedidos as rp "
            query += "WHERE renp.fk_id_repuesto = r.id_repuesto "
            query += "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "

            query += "AND ((date_part('year', rp.fec_repuesto_pedido) > " & desdeFecha.Year & ") "
            query += "OR (date_part('month', rp.fec_repuesto_pedido) >= " & desdeFecha.Month & " "
            query += "AND date_part('year', rp.fec_repuesto_pedido) >= " & desdeFecha.Year & ")) "

            query += "AND ((date_part('year', rp.fec_repuesto_pedido) < " & hastaFecha.Year & ") "
            query += "OR (date_part('month', rp.fec_repuesto_pedido) <= " & hastaFecha.Month & " "
            ' The third closing parenthesis here ends the subquery that opened before SELECT sum.
            query += "AND date_part('year', rp.fec_repuesto_pedido) <= " & hastaFecha.Year & "))) "
            query += ",0)"
        End If

        If chkRep = True Then
            If chkPed = True Then
                ' The " +" joins the two Coalesce terms into one expression, and only when both
                ' flags are set. The tab is just whitespace in the SQL.
                query += " +" + vbTab
            End If

            ' Sums item quantities for this part on orders whose repair date is in the month
            ' range. Orders with no repair date fail the date test and add nothing.
            query += "Coalesce( "
            query += "(SELECT SUM(oi.cantidad_orden_item) "
            query += "FROM Ordenes_Items AS oi, "
            query += "Ordenes AS o, "
            query += "repuestos_x_items AS ri "
            query += "WHERE oi.id_orden_item = ri.fk_id_orden_item "
            query += "AND oi.fk_id_orden = o.id_orden "
            query += "AND ri.fk_id_repuesto = r.id_repuesto "

            query += "AND ((date_part('year', o.fec_reparado_orden) > " & desdeFecha.Year & ") "
            query += "OR (date_part('month', o.fec_reparado_orden) >= " & desdeFecha.Month & " "
            query += "AND date_part('year', o.fec_reparado_orden) >= " & desdeFecha.Year & ")) "

            query += "AND ((date_part('year', o.fec_reparado_orden) < " & hastaFecha.Year & ") "
            query += "OR (date_part('month', o.fec_reparado_orden) <= " & hastaFecha.Month & " "
            query += "AND date_part('year', o.fec_reparado_orden) <= " & hastaFecha.Year & ")) "

            ' Only items with es_presupuesto 'False' count, so budget-only lines are excluded. The
            ' parenthesis after it closes the subquery.
            query += "AND oi.es_presupuesto = 'False' ) "
            query += ",0) "
        End If

        query += "AS ""Cantidad"" "
        ' The outer query reads every part, so parts with no activity still get a row with
        ' Cantidad 0 and can fill the list when few parts have activity.
        query += "FROM repuestos r "

        query += "GROUP BY "
        query += "r.id_repuesto, "
        query += "r.cod_repuesto "

        ' The ORDER BY rebuilds the exact Cantidad expression from the same flags. Any change to
        ' the SELECT terms must be copied here to keep the sort consistent.
        query += "ORDER BY "

        If chkPed = True Then
            query += "Coalesce("

            query += "(SELECT sum(renp.can_repuesto) "
            query += "FROM Repuestos_en_Pedidos AS renp, "
            query += "repuestos_pedidos as rp "
            query += "WHERE renp.fk_id_repuesto = r.id_repuesto "
            query += "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "

            query += "AND ((date_part('year', rp.fec_repuesto_pedido) > " & desdeFecha.Year & ") "
            query += "OR (date_part('month', rp.fec_repuesto_pedido) >= " & desdeFecha.Month & " "
            query += "AND date_part('year', rp.fec_repuesto_pedido) >= " & desdeFecha.Year & ")) "

            query += "AND ((date_part('year', rp.fec_repuesto_pedido) < " & hastaFecha.Year & ") "
            query += "OR (date_part('month', rp.fec_repuesto_pedido) <= " & hastaFecha.Month & " "
            query += "AND date_part('year', rp.fec_repuesto_pedido) <= " & hastaFecha.Year & "))) "
            query += ",0)"
        End If

        If chkRep = True Then
            If chkPed = True Then
                query += " +" + vbTab
            End If

            query += "Coalesce( "
            query += "(SELECT SUM(oi.cantidad_orden_item) "
            query += "FROM Ordenes_Items AS oi, "
            query += "Ordenes AS o, "
            query += "repuestos_x_items AS ri "
            query += "WHERE oi.id_orden_item = ri.fk_id_orden_item "
            query += "AND oi.fk_id_orden = o.id_orden "
            query += "AND ri.fk_id_repuesto = r.id_repuesto "

            query += "AND ((date_part('year', o.fec_reparado_orden) > " & desdeFecha.Year & ") "
            query += "OR (date_part('month', o.fec_reparado_orden) >= " & desdeFecha.Month & " "
            query += "AND date_part('year', o.fec_reparado_orden) >= " & desdeFecha.Year & ")) "

            query += "AND ((date_part('year', o.fec_reparado_orden) < " & hastaFecha.Year & ") "
            query += "OR (date_part('month', o.fec_reparado_orden) <= " & hastaFecha.Month & " "
            query += "AND date_part('year', o.fec_reparado_orden) <= " & hastaFecha.Year & ")) "

            query += "AND oi.es_presupuesto = 'False' ) "
            query += ",0) "
        End If

        query += "DESC "

        ' limite caps the number of ranked parts returned.
        query += "LIMIT " & limite & " "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function
#End Region

#Region "Estadisticas Tecnicos"
    ''' <summary>
    ''' Monthly order counts for one technician, in the role chosen by boolReparada, grouped and
    ''' labelled like the other monthly series.
    ''' </summary>
    Public Function getEvolucionOrdenesReparadasPresupuestasAgrupadasPorTecnico_Dataset(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal boolReparada As Boolean, ByVal idTecnico As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        query += "as numeromesano, "

        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += " as ""Meses"", "

        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "tecnicos t "

        If boolReparada = True Then
            query += "WHERE o.fk_id_tecnico_reparacion = t.id_tecnico "
        Else
            query += "WHERE o.fk_id_tecnico_presupuesto = t.id_tecnico "
        End If

        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        ' Restricts the join to the single technician whose series is being built.
        query += "AND t.id_tecnico = " & idTecnico & " "

        query += "GROUP BY "
        query += "replace("
        query += "replace("
        query += "replace("
        query += "replace("
        query += "to_char(o.fec_ingreso_orden, 'MON') "
        query += ",'JAN','ENE')"
        query += ",'APR','ABR')"
        query += ",'AUG','AGO')"
        query += ",'DEC','DIC')"
        query += "|| '/' || "
        query += "to_char(o.fec_ingreso_orden, 'yy'), "
        query += "to_char(o.fec_ingreso_orden, 'yy') "
        query += "|| '/' || "
        query += "date_part('month', o.fec_ingreso_orden) "
        query += "ORDER BY "
        query += "MIN(o.fec_ingreso_orden) "
        ' Unlike the other monthly series, this one is sorted descending.
        query += "DESC "

        Dim data As DataSet
        data = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

        Return data
    End Function

    ''' <summary>
    ''' Total orders in the month range for one technician, in the role chosen by boolReparada,
    ''' returned as a Double.
    ''' </summary>
    Public Function getCantidadTotalOrdenesPorTecnico(ByVal desdeFecha As DateTime, ByVal hastaFecha As DateTime, ByVal boolReparada As Boolean, ByVal idTecnico As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' A single aggregate row with no GROUP BY, so Cantidad is 0 when the technician has no
        ' matching orders.
        query = "SELECT "
        query += "COUNT"
        query += "(o.id_orden) "
        query += "AS ""Cantidad"" "
        query += "FROM ordenes AS o, "
        query += "tecnicos t "

        If boolReparada = True Then
            query += "WHERE o.fk_id_tecnico_reparacion = t.id_tecnico "
        Else
            query += "WHERE o.fk_id_tecnico_presupuesto = t.id_tecnico "
        End If

        query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "

        query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
        query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
        query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "

        query += "AND t.id_tecnico = " & idTecnico & " "

        ' Runs the query through consultas, as the model total does, so the count is read from the
        ' connection before it is closed.
        conPostgreSQL.consultas(query)

        Dim cantidad As Double

        If Not conPostgreSQL.estaVacio Then
            cantidad = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad"))
        Else
            cantidad = 0
        End If

        conPostgreSQL.closeConection()

        Return cantidad
    End Function
#End Region
End Class
