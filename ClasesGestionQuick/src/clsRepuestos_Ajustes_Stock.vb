' Reads spare-part stock adjustments from PostgreSQL: the highest adjustment ID, all adjustments
' of one part, that part's adjustments after a given day, and its summed adjusted quantity up to a
' day. Each query method puts a new clsConectarPostgreSQL into conPostgreSQL, a variable not
' declared in this class, then opens it, runs SQL built by concatenation and closes it. siguiente,
' estaVacio, primero and CantidadRegistros only forward to that variable, so they act on the
' result of the last query run through it. Other classes such as clsRepuestos_Marcas assign the
' same variable.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_Ajustes_Stock

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Used only by traerCantidad_RepuestosAjustesStock_HastaFecha to turn the summed quantity into
    ''' a number.
    ''' </summary>
    Private util As clsUtilidades = New clsUtilidades()

    ''' <summary>
    ''' Returns the largest adjustment ID as text. MAX over an empty table still yields one row, and
    ''' its value is NULL.
    ''' </summary>
    Public Function MaximoValor() As String
        Dim idRepuestoAjustesStock As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_ajuste_stock) AS idRepuestoAjustesStock "
        query = query & " FROM repuestos_ajustes_stock"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        idRepuestoAjustesStock = conPostgreSQL.getCampo("idRepuestoAjustesStock")
        Return idRepuestoAjustesStock
    End Function

    ''' <summary>
    ''' Lists every adjustment of one part, oldest first, with the part's code and description and
    ''' the operator's name. The joins are inner, so an adjustment without a matching part or
    ''' operator row is left out. The unquoted alias ID comes back from PostgreSQL as lowercase id,
    ''' while the quoted aliases keep their case and accents.
    ''' </summary>
    Public Function getRepuestosAjustesStock_DataSet(ByVal idRepuesto As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT ras.id_repuesto_ajuste_stock AS ID, "
        query = query & "ras.fec_repuesto_ajuste_stock AS ""Fecha"", "
        query = query & "ras.can_repuesto_ajuste_stock AS ""Cantidad"", "
        query = query & "ras.des_repuesto_ajuste_stock AS ""Detalle"", "
        query = query & "r.cod_repuesto AS ""Código"", "
        query = query & "r.des_repuesto AS ""Descripción"", "
        query = query & "o.des_operario AS ""Usuario"" "
        query = query & "FROM repuestos_ajustes_stock ras, "
        query = query & "repuestos r, "
        query = query & "operarios o "

        query = query & "WHERE ras.fk_id_repuesto = r.id_repuesto "
        query = query & "AND ras.fk_id_operario = o.id_operario "
        ' idRepuesto is a Long, so the concatenated text holds only digits and an optional sign.
        query = query & "AND ras.fk_id_repuesto = " & idRepuesto & " "

        query = query & "ORDER BY ras.fec_repuesto_ajuste_stock "

        getRepuestosAjustesStock_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Lists a part's adjustments after the start of fechaDesde, oldest first, with one group per
    ''' combination of ID, date, detail and operator. An empty fechaDesde removes the date limit.
    ''' Unlike the other methods, this one opens the connection only after the SQL is built.
    ''' </summary>
    Public Function getAjustes_idRepuesto_DesdeFecha_DataSet(ByVal idRepuesto As Long, ByVal fechaDesde As String) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL

        query = "SELECT "
        query = query & "ras.id_repuesto_ajuste_stock AS ID, "
        query = query & "ras.fec_repuesto_ajuste_stock AS ""Fecha"", "
        query = query & "ras.des_repuesto_ajuste_stock AS ""Detalle"", "
        query = query & "o.des_operario AS ""Usuario"", "
        query = query & "SUM(ras.can_repuesto_ajuste_stock) "
        query = query & "AS Cantidad "
        query = query & "FROM repuestos_ajustes_stock ras, "
        query = query & "repuestos r, "
        query = query & "operarios o "
        query = query & "WHERE ras.fk_id_repuesto = r.id_repuesto "
        query = query & "AND ras.fk_id_operario = o.id_operario "

        query = query & "AND ras.fk_id_repuesto = " & idRepuesto & " "

        If fechaDesde <> "" Then
            ' CDate parses using the current culture, and the result is set to midnight. The
            ' strict > leaves out an adjustment stamped exactly at that midnight, while
            ' traerCantidad_RepuestosAjustesStock_HastaFecha counts it for the same day, so the
            ' two methods split the history with no overlap and no gap.
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (ras.fec_repuesto_ajuste_stock > '" & fechaDesde & "') "
        End If

        query = query & "GROUP BY "
        query = query & "ras.id_repuesto_ajuste_stock, "
        query = query & "ras.fec_repuesto_ajuste_stock, "
        query = query & "ras.des_repuesto_ajuste_stock, "
        query = query & "o.des_operario "
        query = query & "ORDER BY ras.fec_repuesto_ajuste_stock"

        conPostgreSQL.openConection()
        getAjustes_idRepuesto_DesdeFecha_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Sums all adjustment quantities of a part up to and including midnight at the start of
    ''' fechaHasta, or over all time when fechaHasta is empty. Without GROUP BY the aggregate
    ''' returns one row, with a NULL sum when nothing matches, and that value is passed to
    ''' util.obtenerNumeroNoNulo. The method returns 0 if estaVacio reports no rows.
    ''' </summary>
    Public Function traerCantidad_RepuestosAjustesStock_HastaFecha(ByVal idRepuesto As Long, Optional ByVal fechaHasta As String = "") As Double
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query & "SUM(ras.can_repuesto_ajuste_stock) "
        query = query & "AS Cantidad "
        query = query & "FROM repuestos_ajustes_stock ras "
        query = query & "WHERE ras.fk_id_repuesto = " & idRepuesto & " "

        If fechaHasta <> "" Then
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (ras.fec_repuesto_ajuste_stock <= '" & fechaHasta & "') "
        End If

        conPostgreSQL.consultas(query)

        If Not conPostgreSQL.estaVacio Then
            traerCantidad_RepuestosAjustesStock_HastaFecha = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad"))
        Else
            traerCantidad_RepuestosAjustesStock_HastaFecha = 0
        End If

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Forwards to whatever conPostgreSQL currently holds, which may be a result loaded by another
    ''' class. The same applies to the three members below.
    ''' </summary>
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
