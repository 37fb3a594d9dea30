' Runs list queries over casas_de_ventas: the highest id, a full table with an optional text
' filter, an id/description list, and the distinct neighbourhoods, localities and provinces. Each
' query method opens a new conPostgreSQL, returns a DataSet or value and closes the connection.
' The cursor methods at the end act on whatever conPostgreSQL the latest query left behind.
Imports ClasesConexionGestionQuick

Public Class clsCasas_de_Ventas

    Dim query As String  'para el query de todas las instrucciones

    Public Function MaximoValor() As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' The unquoted name Casas_de_Ventas is folded to lowercase, so this reads the same
        ' casas_de_ventas table. On an empty table, MAX yields NULL.
        query = "SELECT MAX(id_casa_de_venta) AS idCasa_de_Venta FROM Casas_de_Ventas"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        Return conPostgreSQL.getCampo("idCasa_de_Venta")
    End Function

    Public Function getCasas_de_Ventas_DataSet(Optional ByVal Filtro As String = "") As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT cv.id_casa_de_venta AS ID, "
        ' Quoted aliases keep accents, case and dots, so the DataSet columns are named exactly
        ' Descripción, Dirección, C.P. and so on.
        query = query & "cv.des_casa_de_venta AS ""Descripción"", "
        query = query & "cv.dir_casa_de_venta AS ""Dirección"", "
        query = query & "cv.barrio_casa_de_venta AS ""Barrio"", "
        query = query & "cv.tel_casa_de_venta AS ""Telefono"", "
        query = query & "cv.cp_casa_de_venta AS ""C.P."", "
        query = query & "cv.loc_casa_de_venta AS ""Localidad"", "
        query = query & "cv.prov_casa_de_venta AS ""Provincia"" "
        query = query & "FROM casas_de_ventas AS cv "

        ' An empty Filtro adds no WHERE clause and returns every row. Otherwise the same pattern
        ' is tested with LIKE against seven columns, and a match in any of them keeps the row.
        If Filtro <> "" Then
            ' Quotes are doubled and the text is wrapped in %, so a filter of cent becomes
            ' '%cent%', which matches Microcentro but not Centro because LIKE is case-sensitive. A
            ' % or _ typed in the filter still acts as a wildcard.
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            query = query & "WHERE "
            query = query & "((cv.des_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.dir_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.barrio_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.tel_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.loc_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.cp_casa_de_venta LIKE '" & Filtro & "') "
            query = query & "or (cv.prov_casa_de_venta LIKE '" & Filtro & "')) "
        End If

        ' ORDER BY is appended after the optional WHERE, the order SQL requires.
        query = query & "ORDER BY cv.des_casa_de_venta "

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    Public Function getDescripcion_Casas_de_Ventas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT cv.id_casa_de_venta AS ID, "
        query = query & "cv.des_casa_de_venta AS ""Descripcion"" "
        query = query & "FROM casas_de_ventas AS cv "
        query = query & "ORDER BY cv.des_casa_de_venta "

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    Public Function getBarrios_de_Casas_de_Ventas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' DISTINCT returns each neighbourhood once. If any house lacks one, a single NULL row is
        ' included, and ascending order places it last.
        query = "SELECT DISTINCT cv.barrio_casa_de_venta AS Barrio "
        query = query & "FROM casas_de_ventas cv "
        query = query & "ORDER BY cv.barrio_casa_de_venta "

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    Public Function getLocalidades_de_Casas_de_Ventas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT DISTINCT cv.loc_casa_de_venta AS Localidad "
        query = query & "FROM casas_de_ventas cv "
        query = query & "ORDER BY cv.loc_casa_de_venta "

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    Public Function getProvincias_de_Casas_de_Ventas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT DISTINCT cv.prov_casa_de_venta AS Provincia "
        query = query & "FROM casas_de_ventas cv "
        query = query & "ORDER BY cv.prov_casa_de_venta "

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

    ''' <summary>
    ''' These cursor methods run no query; they move over or measure the latest result held by
    ''' conPostgreSQL.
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
