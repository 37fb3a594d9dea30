' Reads spare-part orders from PostgreSQL: the highest order ID, and a list with one row per order
' showing its total after discount. The list can be filtered by detail text and by a date range.
' Both methods put a new clsConectarPostgreSQL into conPostgreSQL, open it, run concatenated SQL
' and close it. siguiente, estaVacio, primero and CantidadRegistros then read the result left in
' that variable.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_Pedidos

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Returns the largest order ID as text. On an empty table MAX gives a single row whose value
    ''' is NULL.
    ''' </summary>
    Public Function MaximoValor() As String
        Dim idRepuestoPedido As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_pedido) AS idRepuestoPedido FROM repuestos_pedidos"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        idRepuestoPedido = conPostgreSQL.getCampo("idRepuestoPedido")
        Return idRepuestoPedido
    End Function

    ''' <summary>
    ''' Builds one row per order by joining its line items and its operator. An order without line
    ''' items, or without a matching operator, is not listed. The detail filter applies only when
    ''' given, and the date range applies only when both ends are given, so a single date is
    ''' ignored.
    ''' </summary>
    Public Function getRepuestosPedidos_DataSet(Optional ByVal fechaDesde As String = "", Optional ByVal fechaHasta As String = "", Optional ByVal FiltroDetalle As String = "") As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rp.id_repuesto_pedido AS ""ID"", "
        query = query & "rp.fec_repuesto_pedido AS ""Fecha"", "
        query = query & "rp.des_repuesto_pedido AS ""Detalle"", "
        query = query & "o.des_operario AS ""Usuario"", "
        query = query & "rp.porc_desc_repuesto_pedido AS ""Descuento"", "
        ' Importe is the sum of line totals including VAT, minus the order's discount percent of
        ' that sum. Example: a line of 2 × 100 at 21% VAT gives 242, and a line of 1 × 50 at 10%
        ' gives 55, for a total of 297. A 10% discount then leaves 297 − 29.7 = 267.3.
        query = query & "SUM("
        query = query & "(renp.can_repuesto * renp.precio_neto_repuesto) "
        query = query & "+"
        query = query & "(renp.porc_iva_repuesto * (renp.can_repuesto * renp.precio_neto_repuesto) /100) "
        query = query & ") "
        query = query & "- "
        query = query & "(rp.porc_desc_repuesto_pedido"
        query = query & " * "
        query = query & "SUM("
        query = query & "(renp.can_repuesto * renp.precio_neto_repuesto) "
        query = query & "+"
        query = query & "(renp.porc_iva_repuesto * (renp.can_repuesto * renp.precio_neto_repuesto) /100) "
        query = query & ") "
        query = query & "/ 100)"
        query = query & "AS ""Importe"" "
        query = query & "FROM repuestos_pedidos rp, "
        query = query & "repuestos_en_pedidos renp, "
        query = query & "operarios o "
        query = query & "WHERE rp.fk_id_operario = o.id_operario "
        query = query & "AND rp.id_repuesto_pedido = renp.fk_id_repuesto_pedido "

        If FiltroDetalle <> "" Then
            ' Doubling apostrophes keeps a quote typed in the filter inside the SQL literal. The
            ' surrounding % signs make it a contains match, and LIKE in PostgreSQL is
            ' case-sensitive.
            FiltroDetalle = "%" & Replace(FiltroDetalle, "'", "''") & "%"
            query = query & "AND (rp.des_repuesto_pedido LIKE '" & FiltroDetalle & "') "
        End If

        If fechaDesde <> "" And fechaHasta <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            ' The range covers whole days, from midnight of fechaDesde to 23:59:59 of fechaHasta,
            ' and BETWEEN includes both ends.
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"
            query = query & "AND (rp.fec_repuesto_pedido BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "
        End If

        query = query & "GROUP BY "
        query = query & "rp.id_repuesto_pedido, "
        query = query & "rp.fec_repuesto_pedido, "
        query = query & "rp.des_repuesto_pedido, "
        query = query & "o.des_operario, "
        query = query & "rp.porc_desc_repuesto_pedido "
        query = query & "ORDER BY rp.fec_repuesto_pedido "

        getRepuestosPedidos_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    Public Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente
    End Function

    Public Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Public Function CantidadRegistros() As Long
        CantidadRegistros = conPostgreSQL.TotalFilas
    End Function

End Class
