' Reads customer data from PostgreSQL: a filtered, joined customer grid, a name-plus-phones list,
' and lists of distinct neighbourhoods, towns and provinces, each returned as a DataSet. Every
' query method assigns a new clsConectarPostgreSQL to the conPostgreSQL variable declared outside
' this class, opens it, runs one SQL string built in the query field, and closes it. The stepping
' and counting methods act on whatever object conPostgreSQL holds at that moment, so they report
' on the latest query run through it.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb
Public Class clsClientes

    Dim query As String

    ''' <summary>
    ''' Returns the highest customer id as text; MAX is SQL NULL when Clientes has no rows.
    ''' </summary>
    Function MaximoValor() As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT MAX(id_cliente) AS idCliente FROM Clientes"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        ' The field is read after closeConection, from the row that consultas already loaded.
        Return conPostgreSQL.getCampo("idCliente")
    End Function

    ''' <summary>
    ''' Double-quoted aliases keep their accents, dots and capitals as the column names the caller
    ''' sees. An empty Filtro and an idClienteCategoria of 0 each mean no restriction.
    ''' </summary>
    Function getClientes_DataSet(Optional ByVal Filtro As String = "", Optional ByVal idClienteCategoria As Long = 0) _
        As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT c.id_cliente AS ""ID"", "
        query += "c.des_cliente AS ""Descripción"", "
        query += "c.dir_cliente AS ""Dirección"", "
        query += "c.barrio_cliente AS ""Barrio"", "
        query += "c.tel_cliente AS ""Telefono"", "
        query += "c.cel_cliente AS ""Celular"", "
        query += "c.mail_cliente AS ""Mail"", "
        query += "c.cp_cliente AS ""C.P."", "
        query += "c.loc_cliente AS ""Localidad"", "
        query += "c.prov_cliente AS ""Provincia"", "
        query += "c.cuit_cliente AS ""CUIT"", "
        query += "c.ib_cliente AS ""Ing. Brutos"", "
        query += "c.fec_ing_cliente AS ""Ingreso"", "
        query += "ti.des_tipo_iva AS ""sit. IVA"", "
        query += "c.cont_cliente AS ""Contacto"", "
        query += "cc.des_cliente_categoria AS ""Categoría"", "
        query += "c.obs_cliente AS ""Nota"", "
        ' A correlated subquery rather than a join, so a customer with no transport still appears,
        ' with a NULL Transporte.
        query += "(SELECT t.des_transporte FROM transportes AS t "
        query += "WHERE t.id_transporte = c.fk_id_transporte) "
        query += "AS ""Transporte"" "
        ' These comma joins, with the WHERE conditions below, act as inner joins, so a customer
        ' whose IVA type or category has no matching row is left out.
        query += "FROM clientes AS c, "
        query += "clientes_categorias AS cc, "
        query += "tipos_iva AS ti "
        query += "WHERE c.fk_id_tipo_iva = ti.id_tipo_iva "
        query += "AND c.fk_id_cliente_categoria = cc.id_cliente_categoria "
        If idClienteCategoria <> 0 Then
            query += "AND c.fk_id_cliente_categoria = " & idClienteCategoria & " "
        End If
        If Filtro <> "" Then
            ' Doubling quotes keeps a typed apostrophe inside the literal, and the surrounding %
            ' makes a contains match: O'Hara becomes %O''Hara%. A % or _ typed by the user still
            ' acts as a wildcard, and PostgreSQL LIKE is case-sensitive.
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            ' The OR group sits inside one outer parenthesis so it is ANDed with the join
            ' conditions. Without it, AND binding tighter than OR would let the later ORs match
            ' rows outside the joins.
            query += "AND ((c.des_cliente LIKE '" & Filtro & "') "
            query += "or (c.dir_cliente LIKE '" & Filtro & "') "
            query += "or (c.barrio_cliente LIKE '" & Filtro & "') "
            query += "or (c.tel_cliente LIKE '" & Filtro & "') "
            query += "or (c.cel_cliente LIKE '" & Filtro & "') "
            query += "or (c.mail_cliente LIKE '" & Filtro & "') "
            query += "or (c.loc_cliente LIKE '" & Filtro & "') "
            query += "or (c.cp_cliente LIKE '" & Filtro & "') "
            query += "or (c.prov_cliente LIKE '" & Filtro & "') "
            query += "or (c.obs_cliente LIKE '" & Filtro & "') "
            query += "or (c.cuit_cliente LIKE '" & Filtro & "') "
            query += "or (c.ib_cliente LIKE '" & Filtro & "') "
            query += "or (ti.des_tipo_iva LIKE '" & Filtro & "')) "
        End If
        query += "ORDER BY c.des_cliente "

        getClientes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    Function getDescripcionTelefonos_Clientes_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' Builds one display string per customer. For example, the description Kiosco Centro with
        ' phone 4555123 and no cell gives Kiosco Centro - 4555123 - .
        query = "SELECT c.id_cliente AS ID, "
        query += "c.des_cliente "
        ' In PostgreSQL, || with NULL gives NULL, so a missing phone or cell number is taken as
        ' an empty string to keep the Cliente value.
        query += "|| ' - ' || "
        query += "COALESCE(c.tel_cliente, '') "
        query += "|| ' - ' || "
        query += "COALESCE(c.cel_cliente, '') "
        query += "AS ""Cliente"" "
        query += "FROM clientes AS c "
        query += "ORDER BY c.des_cliente "

        getDescripcionTelefonos_Clientes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    Function getBarrios_de_Clientes_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' DISTINCT collapses repeated neighbourhoods to one row each. A NULL appears as a single
        ' row, sorted last by PostgreSQL's default ascending order.
        query = "SELECT DISTINCT c.barrio_cliente AS Barrio "
        query += "FROM clientes c "
        query += "ORDER BY c.barrio_cliente "

        getBarrios_de_Clientes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    Function getLocalidades_de_Clientes_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT DISTINCT c.loc_cliente AS Localidad "
        query += "FROM clientes c "
        query += "ORDER BY c.loc_cliente "

        getLocalidades_de_Clientes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    Function getProvincias_de_Clientes_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT DISTINCT c.prov_cliente AS Provincia "
        query += "FROM clientes c "
        query += "ORDER BY c.prov_cliente "

        getProvincias_de_Clientes_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Forwards to conPostgreSQL.Siguiente to step through the rows of the latest query; primero
    ''' rewinds them.
    ''' </summary>
    Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente
    End Function

    Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio
    End Function

    Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Function CantidadRegistros() As Long
        CantidadRegistros = conPostgreSQL.TotalFilas()
    End Function

End Class
