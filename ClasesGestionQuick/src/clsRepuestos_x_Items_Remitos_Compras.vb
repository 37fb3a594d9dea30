' Reads links between spare parts and the items of purchase remitos, along with the quantities
' recorded on those items. The link listing is offered two ways: loaded into conPostgreSQL for
' row-by-row reading, or returned as a DataSet. Two more methods give a part's quantity on remitos
' up to a day and the remitos after a day. Each query method replaces conPostgreSQL with a new
' connection, opens it, queries and closes it. getid_repuesto_x_item_remito_compra and the
' navigation members read the last result it holds.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_x_Items_Remitos_Compras

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Used only by traerCantidad_Repuestos_en_RemitosCompras_HastaFecha to turn the summed
    ''' quantity into a number.
    ''' </summary>
    Private util As clsUtilidades = New clsUtilidades()

    ''' <summary>
    ''' Returns the highest link ID as text. An empty table yields a single NULL value.
    ''' </summary>
    Public Function MaximoValor() As String
        Dim idRepuesto_x_item_remito_compra As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_x_item_remito_compra) AS idRepuesto_x_item_remito_compra FROM Repuestos_x_Items_Remitos_Compras"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        idRepuesto_x_item_remito_compra = conPostgreSQL.getCampo("idRepuesto_x_item_remito_compra")
        Return idRepuesto_x_item_remito_compra
    End Function


    ''' <summary>
    ''' Runs the same link query as getRepuestos_x_Items_Remitos_Compras_DataSet, but through
    ''' consultas, so the rows stay in conPostgreSQL for siguiente, primero and
    ''' getid_repuesto_x_item_remito_compra. A change to either query has to be made in both.
    ''' </summary>
    Public Sub getRepuestos_x_Items_Remitos_Compras()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rirc.id_repuesto_x_item_remito_compra, "
        query = query & "rirc.fk_id_repuesto, "
        query = query & "rirc.fk_id_item_remito_compra, "
        query = query & "r.des_repuesto, "
        query = query & "r.cod_repuesto "
        query = query & "FROM Repuestos_x_Items_Remitos_Compras AS rirc, "
        query = query & "Repuestos AS r "
        query = query & "WHERE rirc.fk_id_repuesto = r.id_repuesto "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Function getRepuestos_x_Items_Remitos_Compras_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rirc.id_repuesto_x_item_remito_compra, "
        query = query & "rirc.fk_id_repuesto, "
        query = query & "rirc.fk_id_item_remito_compra, "
        query = query & "r.des_repuesto, "
        query = query & "r.cod_repuesto "
        query = query & "FROM Repuestos_x_Items_Remitos_Compras AS rirc, "
        query = query & "Repuestos AS r "
        query = query & "WHERE rirc.fk_id_repuesto = r.id_repuesto "

        getRepuestos_x_Items_Remitos_Compras_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Sums item quantities over remito items linked to the part, counting only remitos dated at or
    ''' before midnight at the start of fechaHasta, or all remitos when it is empty. An item linked
    ''' to the part by several link rows is counted once per link, because the sum runs over the
    ''' joined rows. When nothing matches, the single aggregate row holds NULL, which is passed to
    ''' util.obtenerNumeroNoNulo.
    ''' </summary>
    Public Function traerCantidad_Repuestos_en_RemitosCompras_HastaFecha(ByVal idRepuesto As Long, Optional ByVal fechaHasta As String = "") As Double
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query & "SUM(irc.can_item_remito_compra) "
        query = query & "AS Cantidad "
        query = query & "FROM items_remitos_compras irc, "
        query = query & "remitos_compras rc, "
        query = query & "repuestos_x_items_remitos_compras rirc "
        query = query & "WHERE irc.fk_id_remito_compra = rc.id_remito_compra "
        query = query & "AND irc.id_item_remito_compra = rirc.fk_id_item_remito_compra "
        query = query & "AND rirc.fk_id_repuesto = " & idRepuesto & " "

        If fechaHasta <> "" Then
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (rc.fec_remito_compra <= '" & fechaHasta & "') "
        End If

        conPostgreSQL.consultas(query)

        If Not conPostgreSQL.estaVacio Then
            traerCantidad_Repuestos_en_RemitosCompras_HastaFecha = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Cantidad"))
        Else
            traerCantidad_Repuestos_en_RemitosCompras_HastaFecha = 0
        End If

        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Lists one row per linked remito item of the part, oldest first, with the remito's number,
    ''' branch number and item quantity. Only remitos dated after midnight at the start of
    ''' fechaDesde are included, unless fechaDesde is empty. Used with
    ''' traerCantidad_Repuestos_en_RemitosCompras_HastaFecha for the same day, each remito falls
    ''' into exactly one of the two.
    ''' </summary>
    Public Function getRemitosCompras_x_idRepuesto_DesdeFecha_DataSet(ByVal idRepuesto As Long, ByVal fechaDesde As String) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT rc.id_remito_compra AS ""IDRemitoCompra"", "
        query = query & "rc.fec_remito_compra AS ""Fecha"", "
        query = query & "rc.nro_remito_compra AS ""Nro"", "
        query = query & "rc.nro_suc_remito_compra AS ""NroSuc"", "
        query = query & "irc.can_item_remito_compra AS ""Cantidad"" "

        query = query & "FROM items_remitos_compras irc, "
        query = query & "remitos_compras rc, "
        query = query & "repuestos_x_items_remitos_compras rirc "
        query = query & "WHERE irc.fk_id_remito_compra = rc.id_remito_compra "
        query = query & "AND irc.id_item_remito_compra = rirc.fk_id_item_remito_compra "
        query = query & "AND rirc.fk_id_repuesto = " & idRepuesto & " "

        If fechaDesde <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            query = query & "AND (rc.fec_remito_compra > '" & fechaDesde & "') "
        End If

        query = query & "ORDER BY rc.fec_remito_compra"

        getRemitosCompras_x_idRepuesto_DesdeFecha_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Reads id_repuesto_x_item_remito_compra from the current row as a Long.
    ''' getRepuestos_x_Items_Remitos_Compras loads rows that carry that column.
    ''' </summary>
    Public Function getid_repuesto_x_item_remito_compra() As Long
        getid_repuesto_x_item_remito_compra = conPostgreSQL.getCampo("id_repuesto_x_item_remito_compra")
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
