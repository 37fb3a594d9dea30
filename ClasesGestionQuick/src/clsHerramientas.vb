' Reads and maintains the herramientas table, which holds individual tools, each linked to a
' model, a point of sale and its orders. getHerramientas_DataSet builds a grid-ready DataSet with
' display-named columns and an optional free-text filter, and getTipos_Herramientas_DataSet
' returns the distinct tool types. The cursor methods siguiente, estaVacio, primero and
' CantidadRegistros act on whatever result the conPostgreSQL object last holds, so they must
' follow the query whose rows they are meant to walk. eliminarHerramientasSinOrdenes removes tools
' that have no orders.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramientas

    Private query As String

    ''' <summary>
    ''' Returns the highest tool id as text, read from the result after the connection is closed.
    ''' </summary>
    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_herramienta) AS idHerramienta FROM Herramientas"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idHerramienta")

    End Function

    ''' <summary>
    ''' Quoted aliases keep spaces, dots and accents in the column names the grid shows.
    ''' </summary>
    Public Function getHerramientas_DataSet( _
        Optional ByVal Filtro As String = "") As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT h.id_herramienta AS ""ID"", "
        ' A correlated subquery counts the orders of each tool, so tools without orders show 0
        ' instead of being dropped.
        query &= "(SELECT COUNT(o.id_orden) "
        query &= "FROM ordenes AS o "
        query &= "WHERE o.fk_id_herramienta = h.id_herramienta) "
        query &= "AS ""Cantidad Ordenes"", "
        query &= "hm.cod_herramienta_modelo AS ""Código"", "
        query &= "hm.des_herramienta_modelo AS ""Modelo"", "
        query &= "h.nro_serie_herramienta AS ""Nro. Serie"", "
        query &= "h.fec_fab_herramienta AS ""Fecha Fab."", "
        query &= "h.tipo_herramienta AS ""Tipo"", "
        ' A scalar subquery fetches the point-of-sale name, which gives NULL when the tool has no
        ' matching point of sale instead of hiding the tool.
        query &= "(SELECT "
        query &= "cv.des_casa_de_venta "
        query &= "FROM casas_de_ventas AS cv "
        query &= "WHERE h.fk_id_casa_de_venta = cv.id_casa_de_venta) "
        query &= "AS ""Casa de Venta"", "
        query &= "h.fec_com_herramienta AS ""Fecha Compra"", "
        query &= "h.nro_fac_herramienta AS ""Nro. Factura"" "
        query &= "FROM herramientas h, "
        query &= "herramientas_modelos hm "
        query &= "WHERE h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "

        If Filtro <> "" Then
            ' The filter is wrapped in % so it matches anywhere, for example "12" becomes '%12%'
            ' and matches the id 112 through text(h.id_herramienta); PostgreSQL LIKE is
            ' case-sensitive.
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            query &= "AND ((text(h.id_herramienta) LIKE '" & Filtro & "') "
            query &= "or (hm.des_herramienta_modelo LIKE '" & Filtro & "') "
            query &= "or (h.nro_serie_herramienta LIKE '" & Filtro & "') "
            query &= "or (h.tipo_herramienta LIKE '" & Filtro & "') "
            query &= "or (h.nro_fac_herramienta LIKE '" & Filtro & "')) "
        End If

        query &= "ORDER BY h.id_herramienta "

        getHerramientas_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' DISTINCT gives each tool type once, sorted, for lists of choices.
    ''' </summary>
    Public Function getTipos_Herramientas_DataSet() As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT DISTINCT tipo_herramienta AS ""Tipo"" "
        query &= "FROM herramientas "
        query &= "ORDER BY tipo_herramienta "

        getTipos_Herramientas_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Moves to the next row of the last result loaded into conPostgreSQL.
    ''' </summary>
    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente()
    End Function

    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Public Function CantidadRegistros() As Long
        Return conPostgreSQL.TotalFilas
    End Function

    ''' <summary>
    ''' Deletes every tool whose order count is zero, in a single statement.
    ''' </summary>
    Public Sub eliminarHerramientasSinOrdenes()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query &= "FROM herramientas h "
        query &= "WHERE "
        query &= "(SELECT COUNT(o.id_orden) "
        query &= "FROM ordenes AS o "
        query &= "WHERE o.fk_id_herramienta = h.id_herramienta) "
        query &= "= 0 "

        conPostgreSQL.eliminacion(query)

        conPostgreSQL.closeConection()

    End Sub

End Class
