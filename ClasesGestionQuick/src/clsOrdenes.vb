' Builds and runs PostgreSQL queries over repair orders, returning either a DataSet for grids and
' reports or single values such as the highest order id or a count of orders for one promised day.
' Every query method assigns a new connection object to conPostgreSQL, which is a shared member of
' clsConectarPostgreSQL brought into scope by the Imports, then opens it, runs SQL assembled in
' the query field and closes it. The cursor helpers at the end act on whichever object that shared
' member holds when they run. So they follow the latest query method, from this class or any other
' code that reassigns it.
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports System.Data

''' <summary>
''' Clases para las ordenes de reparación.
''' </summary>
Public Class clsOrdenes

	''' <summary>
	''' Holds the SQL text being assembled; each method starts it with "=" and not "+=", so text
	''' from an earlier call never leaks into the next one.
	''' </summary>
	Dim query As String
	''' <summary>
	''' Only getCantidad_de_Ordenes_Fecha_Prometido uses this helper, to turn the count field into a
	''' number before CLng.
	''' </summary>
	Dim util As New clsUtilidades

	''' <summary>
	''' Returns the highest id_orden as text, read through getCampo from the result that consultas
	''' left in conPostgreSQL.
	''' </summary>
	Function MaximoValor() As String

		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		conPostgreSQL.openConection()
		query = "SELECT MAX(id_orden) AS idOrden FROM ordenes"
		conPostgreSQL.consultas(query)
		conPostgreSQL.closeConection()

		' The field is read after closeConection, so this relies on consultas having already kept
		' the row in the connection object.
		Return conPostgreSQL.getCampo("idOrden")

	End Function

	''' <summary>
	''' Devuelve todas las ordenes.
	''' </summary>
	''' <returns>DataSet</returns>
	Function getOrdenes_DataSet(Optional fechaDesde As String = "",
								Optional fechaHasta As String = "",
								Optional FiltroIDOrden As String = "",
								Optional FiltroIDHerramienta As String = "",
								Optional FiltroCliente As String = "",
								Optional FiltroIDEstado As Long = 0 _
								 ) As DataSet


		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		conPostgreSQL.openConection()
		' The Try starts after openConection, so the Finally closes the connection whether the
		' query text, CDate or consultas_DataSet throws.
		Try

		'Query
		query = "SELECT o.id_orden AS ""ID"", "
		query += "ots.des_orden_tipo_de_servicio AS ""Servicio"", "
		query += "o.fk_id_herramienta AS ""Herramienta"", "
		query += "hm.cod_herramienta_modelo "
		query += "|| ' - ' || "
		query += "hm.des_herramienta_modelo AS ""Modelo"", "
		query += "o.prioridad_orden AS ""Prioridad"", "
		query += "o.fec_ingreso_orden AS ""Fecha Ingreso"", "
		query += "o.fec_prometido_orden AS ""Fecha Prometido"", "
		query += "o.des_orden_tipo_de_servicio_inicial AS ""Serv. Inicial"", "
		query += "o.diag_cliente_orden AS ""Diag. Cliente"", "
		query += "c.des_cliente AS ""Cliente"", "
		query += "oe.des_orden_estado AS ""Estado"", "
		query += "h.nro_serie_herramienta AS ""Nro. Serie"", "
		query += "h.nro_fac_herramienta AS ""Nro. Factura"", "
		query += "h.fec_com_herramienta AS ""Fec. Factura"",  "
		query += "o.obs_orden AS ""Observaciones"", "
		query += "o.imp_senia_orden AS ""Seña"", "
		' Correlated subquery that turns the budget technician id into a name; an order with no
		' matching technician gets NULL here and is not dropped from the result.
		query += "(SELECT tp.des_tecnico FROM tecnicos AS tp "
		query += "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto) "
		query += "AS ""Tecnico Presupuesto"" ,  "
		query += "o.fec_presupuestado_orden AS ""Fecha Presupuesto"", "
		' Budget total: for each item flagged es_presupuesto, quantity times net price plus that
		' amount's IVA percentage. Then porc_desc_presupuesto percent of that sum is added.
		' Example: two items of 2 × 100 at 21% give 200 + 42 = 242 each, 484 in all; with
		' porc_desc_presupuesto 10 the column is 484 + 48.4 = 532.4.
		query += "(SELECT "
		query += "Coalesce("
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += " + "
		query += "(o.porc_desc_presupuesto "
		query += " * "
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += "/100) "
		' With no matching items SUM yields NULL and makes the whole sum NULL, so Coalesce turns
		' it into 0 and the grid shows zero instead of an empty cell.
		query += ", 0) "
		query += "FROM ordenes_items AS oi "
		query += "WHERE o.id_orden = oi.fk_id_orden "
		query += "AND oi.es_presupuesto = True "
		query += ") "
		' Column headers are double-quoted aliases, so the DataSet column names keep their spaces,
		' dots and "$" sign exactly as written.
		query += "AS ""$ Presupuesto"", "
		query += "(SELECT tr.des_tecnico FROM tecnicos AS tr "
		query += "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion) "
		query += "AS ""Tecnico Reparacion"", "
		query += "o.fec_reparado_orden AS ""Fecha Reparado"", "
		' Same calculation as the budget column, but over items with es_presupuesto = False and
		' using porc_desc_orden.
		query += "(SELECT "
		query += "Coalesce("
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += " + "
		query += "(o.porc_desc_orden "
		query += " * "
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += "/100) "
		query += ", 0) "
		query += "FROM ordenes_items AS oi "
		query += "WHERE o.id_orden = oi.fk_id_orden "
		query += "AND oi.es_presupuesto = False "
		query += ") "
		query += "AS ""$ Reparacion"", "
		query += "o.fec_egreso_orden AS ""Fecha Egreso"" "
		' Comma joins act as inner joins through the WHERE conditions below, so an order lacking a
		' client, state, tool, model or service type row does not appear at all.
		query += "FROM ordenes AS o, "
		query += "clientes AS c, "
		query += "ordenes_estados AS oe, "
		query += "herramientas AS h, "
		query += "herramientas_modelos hm, "
		query += "ordenes_tipos_de_servicios AS ots "
		query += "WHERE o.fk_id_cliente = c.id_cliente "
		query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
		query += "AND o.fk_id_orden_estado = oe.id_orden_estado "
		query += "AND o.fk_id_herramienta = h.id_herramienta "
		query += "AND o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "

		'Si tiene filtro de estados
		If Not FiltroIDEstado = 0 Then
			query += "AND (o.fk_id_orden_estado = " & FiltroIDEstado & ") "
		End If

		'Si tiene filtro de IDOrden
		If (Not FiltroIDOrden = "") And IsNumeric(FiltroIDOrden) Then
			query += "AND (o.id_orden = " & CLng(FiltroIDOrden) & ") "
		End If

		'Si tiene filtro de IDHerramienta
		If (Not FiltroIDHerramienta = "") And IsNumeric(FiltroIDHerramienta) Then
			query += "AND (o.fk_id_herramienta = " & CLng(FiltroIDHerramienta) & ") "
		End If

		'Si tiene filtro de cliente
		If Not FiltroCliente = "" Then
			' Single quotes are doubled so the text stays inside the SQL literal ("abc'd" becomes
			' "%abc''d%"); the % on both sides makes it a substring match, and PostgreSQL LIKE is
			' case-sensitive.
			FiltroCliente = "%" & Replace(FiltroCliente, "'", "''") & "%"
			query += "AND (c.des_cliente LIKE '" & FiltroCliente & "') "
		End If

		'Filtro Fecha Ingreso
		If (Not fechaDesde = "") And (Not fechaHasta = "") Then
			' The dates are widened to whole days: day D runs from "D 00:00:00" to "D 23:59:59",
			' and BETWEEN includes both ends. CDate reads the text with the current culture, so an
			' unparsable string throws here.
			fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
			fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_ingreso_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "

		End If

		' The GROUP BY repeats every selected expression, including the technician subqueries and
		' both discount percentages the total subqueries reference; o.id_orden makes it one row
		' per order. A column added to the SELECT needs adding here too.
		query += "GROUP BY "
		query += "o.id_orden, "
		query += "ots.des_orden_tipo_de_servicio, "
		query += "o.fk_id_herramienta, "
		query += "hm.cod_herramienta_modelo "
		query += "|| ' - ' || "
		query += "hm.des_herramienta_modelo, "
		query += "o.fec_ingreso_orden, "
		query += "o.fec_prometido_orden, "
		query += "o.des_orden_tipo_de_servicio_inicial, "
		query += "o.diag_cliente_orden, "
		query += "c.des_cliente, "
		query += "oe.des_orden_estado, "
		query += "h.nro_serie_herramienta, "
		query += "h.nro_fac_herramienta, "
		query += "h.fec_com_herramienta,  "
		query += "o.imp_senia_orden, "
		query += "o.obs_orden, "
		query += "o.porc_desc_presupuesto, "
		query += "o.porc_desc_orden, "
		query += "(SELECT tp.des_tecnico FROM tecnicos AS tp "
		query += "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto), "
		query += "o.fec_presupuestado_orden, "
		query += "(SELECT tr.des_tecnico FROM tecnicos AS tr "
		query += "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion), "
		query += "o.fec_reparado_orden, "
		query += "o.fec_egreso_orden, "
		query += "o.prioridad_orden "
		query += "ORDER BY "
		' Rows come out in ascending order id.
		query += "o.id_orden "

		'Devuelvo el DataSet
		Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
		Return ds
		Finally
		' Runs after the DataSet is built and before it reaches the caller.
		conPostgreSQL.closeConection()
		End Try

	End Function

	''' <summary>
	''' Devuelve todas las ordenes.
	''' </summary>
	''' <returns>DataSet</returns>
	Function getOrdenes_Parametrizado_DataSet(Optional FiltroIDOrden As String = "",
												Optional FiltroIDHerramienta As String = "",
												Optional FiltroIDHerramientaModeloMarca As Long = 0,
												Optional FiltroIDHerramientaModeloTipo As Long = 0,
												Optional FiltroIDHerramientaModeloUso As Long = 0,
												Optional FiltroCliente As String = "",
												Optional FiltroIDEstado As Long = 0,
												Optional fechaDesdeIngreso As String = "",
												Optional fechaHastaIngreso As String = "",
												Optional fechaDesdeEgreso As String = "",
												Optional fechaHastaEgreso As String = "",
												Optional fechaDesdeReparado As String = "",
												Optional fechaHastaReparado As String = "",
												Optional fechaDesdePresupuestado As String = "",
												Optional fechaHastaPresupuestado As String = "",
												Optional fechaDesdePrometido As String = "",
												Optional fechaHastaPrometido As String = ""
												 ) As DataSet


		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		' Opened before the Try, so a failure inside openConection itself is not followed by the
		' close in the Finally.
		conPostgreSQL.openConection()
		Try

		'Query
		query = "SELECT o.id_orden AS ""ID"", "
		query += "hm.cod_herramienta_modelo "
		query += "|| ' - ' || "
		query += "hm.des_herramienta_modelo AS ""Modelo"", "
		' Brand, type and use descriptions come from the model's lookup rows joined below.
		query += "hmm.des_herramienta_modelo_marca AS ""Marca"", "
		query += "hmt.des_herramienta_modelo_tipo AS ""Tipo"", "
		query += "hmu.des_herramienta_modelo_uso AS ""Uso"", "
		query += "c.des_cliente AS ""Cliente"", "
		query += "oe.des_orden_estado AS ""Estado"", "
		query += "(SELECT "
		query += "Coalesce("
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += " + "
		query += "(o.porc_desc_presupuesto "
		query += " * "
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += "/100) "
		query += ",0) "
		query += "FROM ordenes_items AS oi "
		query += "WHERE o.id_orden = oi.fk_id_orden "
		query += "AND oi.es_presupuesto = True "
		query += ") "
		query += "AS ""$ Presupuesto"", "
		query += "(SELECT "
		query += "Coalesce("
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += " + "
		query += "(o.porc_desc_orden "
		query += " * "
		query += "SUM("
		query += "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
		query += " + "
		query += "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
		query += ")"
		query += "/100) "
		query += ",0) "
		query += "FROM ordenes_items AS oi "
		query += "WHERE o.id_orden = oi.fk_id_orden "
		query += "AND oi.es_presupuesto = False "
		query += ") "
		query += "AS ""$ Reparacion"", "
		query += "o.fec_egreso_orden AS ""Fecha Egreso"", "
		query += "ots.des_orden_tipo_de_servicio AS ""Servicio"", "
		query += "o.fk_id_herramienta AS ""Herramienta"", "
		query += "o.fec_ingreso_orden AS ""Fecha Ingreso"", "
		query += "o.fec_prometido_orden AS ""Fecha Prometido"", "
		query += "o.des_orden_tipo_de_servicio_inicial AS ""Serv. Inicial"", "
		query += "o.diag_cliente_orden AS ""Diag. Cliente"", "
		query += "h.nro_serie_herramienta AS ""Nro. Serie"", "
		query += "h.nro_fac_herramienta AS ""Nro. Factura"", "
		query += "h.fec_com_herramienta AS ""Fec. Factura"",  "
		query += "o.obs_orden AS ""Observaciones"", "
		query += "(SELECT tp.des_tecnico FROM tecnicos AS tp "
		query += "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto) "
		query += "AS ""Tecnico Presupuesto"" ,  "
		query += "o.fec_presupuestado_orden AS ""Fecha Presupuesto"", "
		query += "(SELECT tr.des_tecnico FROM tecnicos AS tr "
		query += "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion) "
		query += "AS ""Tecnico Reparacion"", "
		query += "o.fec_reparado_orden AS ""Fecha Reparado"" "
		query += "FROM ordenes AS o, "
		query += "clientes AS c, "
		query += "ordenes_estados AS oe, "
		query += "herramientas AS h, "
		query += "herramientas_modelos hm, "
		query += "herramientas_modelos_marcas hmm, "
		query += "herramientas_modelos_tipos hmt, "
		query += "herramientas_modelos_usos hmu, "
		query += "ordenes_tipos_de_servicios AS ots "
		query += "WHERE o.fk_id_cliente = c.id_cliente "
		query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
		' These three joins mean a model missing its brand, type or use row removes its orders
		' from the result.
		query += "AND hm.fk_id_herramienta_modelo_marca = hmm.id_herramienta_modelo_marca "
		query += "AND hm.fk_id_herramienta_modelo_tipo = hmt.id_herramienta_modelo_tipo "
		query += "AND hm.fk_id_herramienta_modelo_uso = hmu.id_herramienta_modelo_uso "
		query += "AND o.fk_id_orden_estado = oe.id_orden_estado "
		query += "AND o.fk_id_herramienta = h.id_herramienta "
		query += "AND o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "

		'Si tiene filtro de estados
		If Not FiltroIDEstado = 0 Then
			query += "AND (o.fk_id_orden_estado = " & FiltroIDEstado & ") "
		End If

		'Si tiene filtro de IDOrden
		If (Not FiltroIDOrden = "") And IsNumeric(FiltroIDOrden) Then
			query += "AND (o.id_orden = " & CLng(FiltroIDOrden) & ") "
		End If

		'Si tiene filtro de IDHerramienta
		If (Not FiltroIDHerramienta = "") And IsNumeric(FiltroIDHerramienta) Then
			query += "AND (o.fk_id_herramienta = " & CLng(FiltroIDHerramienta) & ") "
		End If

		'Si tiene filtro de IDHerramientaModeloMarca
		If Not FiltroIDHerramientaModeloMarca = 0 Then
			query += "AND (hmm.id_herramienta_modelo_marca = " & FiltroIDHerramientaModeloMarca & ") "
		End If

		'Si tiene filtro de IDHerramientaModeloTipo
		If Not FiltroIDHerramientaModeloTipo = 0 Then
			query += "AND (hmt.id_herramienta_modelo_tipo = " & FiltroIDHerramientaModeloTipo & ") "
		End If

		'Si tiene filtro de IDHerramientaModeloUso
		If Not FiltroIDHerramientaModeloUso = 0 Then
			query += "AND (hmu.id_herramienta_modelo_uso = " & FiltroIDHerramientaModeloUso & ") "
		End If

		'Si tiene filtro de cliente
		If Not FiltroCliente = "" Then
			FiltroCliente = "%" & Replace(FiltroCliente, "'", "''") & "%"
			query += "AND (c.des_cliente LIKE '" & FiltroCliente & "') "
		End If

		'Filtro Fecha Ingreso
		If (Not fechaDesdeIngreso = "") And (Not fechaHastaIngreso = "") Then
			' Each of the five date pairs filters its own column, and any combination may apply
			' together; each pair needs both ends.
			fechaDesdeIngreso = Format(CDate(fechaDesdeIngreso), "yyyy-MM-dd") & " 00:00:00"
			fechaHastaIngreso = Format(CDate(fechaHastaIngreso), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_ingreso_orden BETWEEN '" & fechaDesdeIngreso & "' AND '" & fechaHastaIngreso & "') "

		End If

		'Filtro Fecha Egreso
		If (Not fechaDesdeEgreso = "") And (Not fechaHastaEgreso = "") Then
			fechaDesdeEgreso = Format(CDate(fechaDesdeEgreso), "yyyy-MM-dd") & " 00:00:00"
			fechaHastaEgreso = Format(CDate(fechaHastaEgreso), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_egreso_orden BETWEEN '" & fechaDesdeEgreso & "' AND '" & fechaHastaEgreso & "') "

		End If

		'Filtro Fecha Presupuestado
		If (Not fechaDesdePresupuestado = "") And (Not fechaHastaPresupuestado = "") Then
			fechaDesdePresupuestado = Format(CDate(fechaDesdePresupuestado), "yyyy-MM-dd") & " 00:00:00"
			fechaHastaPresupuestado = Format(CDate(fechaHastaPresupuestado), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_presupuestado_orden BETWEEN '" & fechaDesdePresupuestado & "' AND '" & fechaHastaPresupuestado & "') "

		End If

		'Filtro Fecha Reparado
		If (Not fechaDesdeReparado = "") And (Not fechaHastaReparado = "") Then
			fechaDesdeReparado = Format(CDate(fechaDesdeReparado), "yyyy-MM-dd") & " 00:00:00"
			fechaHastaReparado = Format(CDate(fechaHastaReparado), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_reparado_orden BETWEEN '" & fechaDesdeReparado & "' AND '" & fechaHastaReparado & "') "

		End If

		'Filtro Fecha Prometido
		If (Not fechaDesdePrometido = "") And (Not fechaHastaPrometido = "") Then
			fechaDesdePrometido = Format(CDate(fechaDesdePrometido), "yyyy-MM-dd") & " 00:00:00"
			fechaHastaPrometido = Format(CDate(fechaHastaPrometido), "yyyy-MM-dd") & " 23:59:59"

			query += "AND (o.fec_prometido_orden BETWEEN '" & fechaDesdePrometido & "' AND '" & fechaHastaPrometido & "') "

		End If

		' The GROUP BY leaves out prioridad_orden and imp_senia_orden because this SELECT does not
		' return them; keep it matching the SELECT list.
		query += "GROUP BY "
		query += "o.id_orden, "
		query += "ots.des_orden_tipo_de_servicio, "
		query += "o.fk_id_herramienta, "
		query += "hm.cod_herramienta_modelo "
		query += "|| ' - ' || "
		query += "hm.des_herramienta_modelo, "
		query += "hmm.des_herramienta_modelo_marca, "
		query += "hmt.des_herramienta_modelo_tipo, "
		query += "hmu.des_herramienta_modelo_uso, "
		query += "o.fec_ingreso_orden, "
		query += "o.fec_prometido_orden, "
		query += "o.des_orden_tipo_de_servicio_inicial, "
		query += "o.diag_cliente_orden, "
		query += "c.des_cliente, "
		query += "oe.des_orden_estado, "
		query += "h.nro_serie_herramienta, "
		query += "h.nro_fac_herramienta, "
		query += "h.fec_com_herramienta,  "
		query += "o.obs_orden, "
		query += "o.porc_desc_presupuesto, "
		query += "o.porc_desc_orden, "
		query += "(SELECT tp.des_tecnico FROM tecnicos AS tp "
		query += "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto), "
		query += "o.fec_presupuestado_orden, "
		query += "(SELECT tr.des_tecnico FROM tecnicos AS tr "
		query += "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion), "
		query += "o.fec_reparado_orden, "
		query += "o.fec_egreso_orden "
		query += "ORDER BY "
		query += "o.id_orden "

		'Devuelvo el DataSet
		Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
		Return ds
		Finally
		conPostgreSQL.closeConection()
		End Try

	End Function

	''' <summary>
	''' Devuelve una tabla de ordenes para su asignación.
	''' </summary>
	''' <returns>DataSet</returns>
	Function getOrdenes_Para_Asignar_DataSet(Optional fechaDesde As String = "",
											 Optional fechaHasta As String = "",
											 Optional FiltroIDOrden As String = "",
											 Optional FiltroIDHerramienta As String = "",
											 Optional FiltroCliente As String = "",
											 Optional FiltroIDEstado As Long = 0 _
											  ) As DataSet


		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		conPostgreSQL.openConection()
		Try

		'Query
		query = "SELECT o.id_orden AS ""ID"", "
		query += "ots.des_orden_tipo_de_servicio AS ""Servicio"", "
		query += "o.fk_id_herramienta AS ""Herramienta"", "
		query += "hm.cod_herramienta_modelo "
		query += "|| ' - ' || "
		query += "hm.des_herramienta_modelo AS ""Modelo"", "
		query += "o.fec_ingreso_orden AS ""Fecha Ingreso"", "
		query += "o.fec_prometido_orden AS ""Fecha Prometido"", "
		query += "o.des_orden_tipo_de_servicio_inicial AS ""Serv. Inicial"", "
		query += "o.diag_cliente_orden AS ""Diag. Cliente"", "
		query += "c.des_cliente AS ""Cliente"", "
		query += "oe.des_orden_estado AS ""Estado"", "
		query += "h.nro_serie_herramienta AS ""Nro. Serie"", "
		query += "h.nro_fac_herramienta AS ""Nro. Factura"", "
		query += "h.fec_com_herramienta AS ""Fec. Factura"",  "
		query += "o.obs_orden AS ""Observaciones"", "
		query += "o.prioridad_orden AS ""Prioridad"", "
		query += "(SELECT tp.des_tecnico FROM tecnicos AS tp "
		query += "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto) "
		query += "AS ""Tecnico Presupuesto"" ,  "
		query += "(SELECT tr.des_tecnico FROM tecnicos AS tr "
		query += "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion) "
		query += "AS ""Tecnico Reparacion"" "
		query += "FROM ordenes AS o, "
		query += "clientes AS c, "
		query += "ordenes_estados AS oe, "
		query += "herramientas AS h, "
		query += "herramientas_modelos hm, "
		query += "ordenes_tipos_de_servicios AS ots "
		query += "WHERE o.fk_id_cliente = c.id_cliente "
		query += "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
		query += "AND o.fk_id_orden_estado = oe.id_orden_estado "
		query += "AND o.fk_id_herramienta = h.id_herramienta "
		query += "AND o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "

		'Si tiene filtro de estados
		If Not FiltroIDEstado = 0 Then
			query += "AND (o.fk_id_orden_estado = " & FiltroIDEstado & ") "
		End If

		'Si tiene filtro de IDOrden
		If (Not FiltroIDOrden = "") And IsNumeric(FiltroIDOrden) Then
			query += "AND (o.id_orden = " & CLng(FiltroIDOrden) & ") "
		End If

		'Si tiene filtro de IDHerramienta
		If (Not FiltroIDHerramienta = "") And IsNumeric(FiltroIDHerramienta) Then
			query += "AND (o.fk_id_herramienta = " & CLng(FiltroIDHerramienta) & ") "
		End If

		'Si tiene filtro de cliente
		If Not FiltroCliente = "" Then
			FiltroCliente = "%" & Replace(FiltroCliente, "'", "''") & "%"
			query += "AND (c.des_cliente LIKE '" & FiltroCliente & "') "
		End If

		'Filtro Fecha Prometido
		If (Not fechaDesde = "") And (Not fechaHasta = "") Then
			fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
			fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"

			' Unlike getOrdenes_DataSet, this date range filters the promised date, not the intake
			' date.
			query += "AND (o.fec_prometido_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "

		End If

		' Lower prioridad_orden values come first, then older intake dates within the same
		' priority.
		query += "ORDER BY "
		query += "o.prioridad_orden, "
		query += "o.fec_ingreso_orden "

		'Devuelvo el DataSet
		Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)

		Return ds
		Finally
		conPostgreSQL.closeConection()
		End Try

	End Function

	''' <summary>
	''' Devuelve la consulta para la planilla de ordenes de reparación por técnico.
	''' </summary>
	''' <returns>DataSet</returns>
	''' <remarks>Created 2018-01-07.</remarks>
	Function getOrdenesReparadasPorTecnico_DataSet(ByVal desdeFecha As Date,
												   ByVal hastaFecha As Date,
												   ByVal FiltroIDTecnico As Long _
												   ) As DataSet


		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		' This method has no Try/Finally; the close below runs after consultas_DataSet returns.
		conPostgreSQL.openConection()

		'Query
		query = "SELECT o.id_orden AS ""ID"", "
		query += "o.fec_ingreso_orden AS ""Fecha Ingreso"", "
		query += "o.fec_egreso_orden AS ""Fecha Egreso"", "
		query += "o.fk_id_herramienta AS ""idHerramienta"" "
		query += "FROM ordenes AS o, "
		query += "ordenes_tipos_de_servicios AS ots "
		query += "WHERE o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "
		' Only orders whose service type is flagged es_reparacion and whose repair technician is
		' the given id are counted.
		query += "AND ots.es_reparacion = True "
		query += "AND o.fk_id_tecnico_reparacion = " & FiltroIDTecnico & " "
		' Compares year and month of the intake date, so days are ignored and whole months are
		' included. With the start at month 3 of year Y, an intake in month 1 of Y+1 passes
		' because its year is greater, while month 1 of Y fails both branches.
		query += "AND ((date_part('year', o.fec_ingreso_orden) > " & desdeFecha.Year & ") "
		query += "OR (date_part('month', o.fec_ingreso_orden) >= " & desdeFecha.Month & " "
		query += "AND date_part('year', o.fec_ingreso_orden) >= " & desdeFecha.Year & ")) "
		' Mirror of the lower bound. With the end at month 2 of year Y+1, intake in month 1 of Y+1
		' passes through the second branch, and any month of Y passes through the first.
		query += "AND ((date_part('year', o.fec_ingreso_orden) < " & hastaFecha.Year & ") "
		query += "OR (date_part('month', o.fec_ingreso_orden) <= " & hastaFecha.Month & " "
		query += "AND date_part('year', o.fec_ingreso_orden) <= " & hastaFecha.Year & ")) "
		query += "ORDER BY "
		query += "o.prioridad_orden, "
		query += "o.fec_ingreso_orden "

		'Devuelvo el DataSet
		Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
		conPostgreSQL.closeConection()

		Return ds

	End Function

	''' <summary>
	''' Devuelve la cantidad de orden para la fecha elegida.
	''' </summary>
	''' <returns>Long</returns>
	''' <remarks>Created 2018-01-21.</remarks>
	Function getCantidad_de_Ordenes_Fecha_Prometido(ByVal fechaPrometido As String) As Long

		'Declaro una conexion a la clase
		conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
		conPostgreSQL.openConection()
		Try

		'Query
		query = "SELECT COUNT(o.id_orden) AS Cantidad "
		query += "FROM ordenes AS o "

		'Filtro Fecha Prometido
		Dim fechaDesde As String = Format(CDate(fechaPrometido), "yyyy-MM-dd") & " 00:00:00"
		Dim fechaHasta As String = Format(CDate(fechaPrometido), "yyyy-MM-dd") & " 23:59:59"

		query += "WHERE "
		query += "(o.fec_prometido_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "

		' consultas leaves a single-row result in the connection object, where estaVacio and
		' getCampo read it.
		conPostgreSQL.consultas(query)

		Dim valor As Long
		' An empty result is treated as 0; otherwise the count passes through the utility helper
		' and then CLng.
		If conPostgreSQL.estaVacio Then
			valor = 0
		Else
			valor = CLng(util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad")))
		End If

		Return valor
		Finally
		conPostgreSQL.closeConection()
		End Try

	End Function


	''' <summary>
	''' Moves the shared connection object's cursor on; meaningful only after a query method filled
	''' that object.
	''' </summary>
	Function siguiente() As Boolean
		Return conPostgreSQL.Siguiente
	End Function

	''' <summary>
	''' Reports emptiness of the result held by the shared connection object at call time.
	''' </summary>
	Function estaVacio() As Boolean
		Return conPostgreSQL.estaVacio
	End Function

	''' <summary>
	''' Returns the cursor of the shared connection object to its first row.
	''' </summary>
	Sub primero()
		conPostgreSQL.Primero()
	End Sub

	''' <summary>
	''' Row count of the result held by the shared connection object, as reported by its TotalFilas.
	''' </summary>
	Function CantidadRegistros() As Long
		Return conPostgreSQL.TotalFilas
	End Function

End Class
