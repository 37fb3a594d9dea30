' Reads the line items of spare-part orders from PostgreSQL: the highest line ID, the lines of one
' order with their totals, the order lines of one part after a day, and the part's total ordered
' quantity up to a day. Each query method puts a new clsConectarPostgreSQL into conPostgreSQL,
' opens it, runs SQL and closes it. getid_repuesto_en_pedido and the navigation members read
' whatever result that variable holds from the last query run through it.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_en_Pedidos

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Used only by traerCantidad_Repuestos_en_Pedidos_HastaFecha to turn the summed quantity into
    ''' a number.
    ''' </summary>
    Private util As clsUtilidades = New clsUtilidades()

    ''' <summary>
    ''' Returns the highest line ID through the function's own name. Its alias matches the column
    ''' that getid_repuesto_en_pedido reads.
    ''' </summary>
    Public Function MaximoValor() As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_en_pedido) AS id_repuesto_en_pedido FROM Repuestos_en_Pedidos"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        MaximoValor = conPostgreSQL.getCampo("id_repuesto_en_pedido")

    End Function

    ''' <summary>
    ''' Lists the lines of one order. Repuesto joins code and description as "code - description",
    ''' and in PostgreSQL the || result is NULL if either side is NULL.
    ''' </summary>
    Public Function getRepuestos_en_Pedidos_DataSet(ByVal idRepuestoPedido As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rp.id_repuesto_en_pedido AS ""ID"", "
        query = query & "rp.fk_id_repuesto AS ""IDRepuesto"", "
        query = query & "rp.fec_repuesto_en_pedido AS ""Fecha"", "
        query = query & "rp.can_repuesto AS ""Cantidad"", "
        query = query & "r.cod_repuesto "
        query = query & "|| ' - ' || "
        query = query & "r.des_repuesto AS ""Repuesto"", "
        query = query & "rp.precio_neto_repuesto AS ""$ Neto"", "
        query = query & "rp.porc_iva_repuesto AS ""% IVA"", "
        ' $ Total is net price times quantity, plus the VAT percent of that amount. Example: 3
        ' units at 100 with 21% VAT give 300 + 63 = 363.
        query = query & "(rp.precio_neto_repuesto * rp.can_repuesto) "
        query = query & "+ "
        query = query & "(rp.porc_iva_repuesto * (rp.precio_neto_repuesto * rp.can_repuesto) /100 ) "
        query = query & " AS ""$ Total"" "
        query = query & "FROM Repuestos_en_Pedidos AS rp, "
        query = query & "Repuestos_Pedidos AS rped, "
        query = query & "Repuestos AS r "
        query = query & "WHERE rp.fk_id_repuesto = r.id_repuesto "
        query = query & "AND rp.fk_id_repuesto_pedido = rped.id_repuesto_pedido "

        query = query & "AND rped.id_repuesto_pedido = " & idRepuestoPedido & " "

        getRepuestos_en_Pedidos_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Lists every order line of one part whose order is dated after midnight at the start of
    ''' fechaDesde, oldest first, or all lines when fechaDesde is empty. Because this method uses
    ''' &gt; and traerCantidad_Repuestos_en_Pedidos_HastaFecha uses &lt;= on the same midnight, each
    ''' order falls into exactly one of the two for a given day.
    ''' </summary>
    Public Function getPedidos_x_idRepuesto_DesdeFecha_DataSet(ByVal idRepuesto As Long, ByVal fechaDesde As String) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rp.id_repuesto_en_pedido AS ""ID"", "
        query = query & "rp.fk_id_repuesto AS ""IDRepuesto"", "
        query = query & "rp.fk_id_repuesto_pedido AS ""IDRepuestoPedido"", "
        query = query & "rp.can_repuesto AS ""Cantidad"", "
        query = query & "rp.precio_neto_repuesto AS ""Precio Neto"", "
        query = query & "rp.porc_iva_repuesto AS ""% IVA"", "
        query = query & "rped.des_repuesto_pedido AS ""Detalle"", "
        query = query & "rped.fec_repuesto_pedido AS ""Fecha"" "
        query = query & "FROM Repuestos_en_Pedidos AS rp, "
        query = query & "Repuestos_Pedidos AS rped, "
        query = query & "Repuestos AS r "
        query = query & "WHERE rp.fk_id_repuesto = r.id_repuesto "
        query = query & "AND rp.fk_id_repuesto_pedido = rped.id_repuesto_pedido "

        query = query & "AND r.id_repuesto = " & idRepuesto & " "

        If fechaDesde <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (rped.fec_repuesto_pedido > '" & fechaDesde & "') "
        End If

        query = query & "ORDER BY rped.fec_repuesto_pedido"

        getPedidos_x_idRepuesto_DesdeFecha_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Sums the part's quantity over order lines whose order is dated at or before midnight at the
    ''' start of fechaHasta, or over all orders when fechaHasta is empty. Here rp is the orders
    ''' table and rped the lines, the reverse of the aliases used above. When nothing matches, the
    ''' single aggregate row holds NULL, which is passed to util.obtenerNumeroNoNulo.
    ''' </summary>
    Public Function traerCantidad_Repuestos_en_Pedidos_HastaFecha(ByVal idRepuesto As Long, Optional ByVal fechaHasta As String = "") As Double
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query & "SUM(rped.can_repuesto) "
        query = query & "AS Cantidad "
        query = query & "FROM repuestos_pedidos rp, "
        query = query & "repuestos_en_pedidos rped "
        query = query & "WHERE rped.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
        query = query & "AND rped.fk_id_repuesto = " & idRepuesto & " "

        If fechaHasta <> "" Then
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (rp.fec_repuesto_pedido <= '" & fechaHasta & "') "
        End If

        conPostgreSQL.consultas(query)

        If Not conPostgreSQL.estaVacio Then
            traerCantidad_Repuestos_en_Pedidos_HastaFecha = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad"))
        Else
            traerCantidad_Repuestos_en_Pedidos_HastaFecha = 0
        End If

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Reads id_repuesto_en_pedido from the current row of conPostgreSQL as a Long. Of this class's
    ''' queries, only MaximoValor returns a column with that name.
    ''' </summary>
    Public Function getid_repuesto_en_pedido() As Long
        getid_repuesto_en_pedido = conPostgreSQL.getCampo("id_repuesto_en_pedido")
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
