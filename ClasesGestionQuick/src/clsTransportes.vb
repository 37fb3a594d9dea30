''' <summary>
''' Provides list-level queries on transportes: MaximoValor returns the highest id,
''' getTransportes_DataSet returns all transports or a filtered set, and three methods return the
''' descriptions and the distinct neighbourhoods and localities. The last four methods delegate to
''' whatever conPostgreSQL last held, and MaximoValor is the only method here that uses consultas.
''' </summary>
Public Class clsTransportes
    Dim query As String
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The unquoted name Transportes folds to transportes, so it names the same table as the
        ' other queries; MAX gives NULL on an empty table.
        query = "SELECT MAX(id_transporte) AS idTransporte FROM Transportes"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idTransporte")
    End Function
    ''' <summary>
    ''' With an empty Filtro every transport is returned; otherwise a row is kept when any of its
    ''' five text columns contains the filter text.
    ''' </summary>
    Public Function getTransportes_DataSet(Optional ByVal Filtro As String = "") As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' ID is unquoted and comes back as id, while the double-quoted aliases keep their case and
        ' accents.
        query = "SELECT t.id_transporte AS ID, "
        query = query & "t.des_transporte AS ""Descripción"", "
        query = query & "t.dir_transporte AS ""Dirección"", "
        query = query & "t.barrio_transporte AS ""Barrio"", "
        query = query & "t.tel_transporte AS ""Telefono"", "
        query = query & "t.loc_transporte AS ""Localidad"" "
        query = query & "FROM transportes AS t "

        If Not Filtro = "" Then
            ' Wrapping the filter in % gives a contains match, so Sur becomes '%Sur%' and matches
            ' Zona Sur. LIKE is case-sensitive, a % or _ typed in the filter acts as a wildcard,
            ' and a NULL column never matches. Filtro is ByVal, so this change does not reach the
            ' caller.
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            query = query & "WHERE "
            query = query & "((t.des_transporte LIKE '" & Filtro & "') "
            query = query & "or (t.dir_transporte LIKE '" & Filtro & "') "
            query = query & "or (t.barrio_transporte LIKE '" & Filtro & "') "
            query = query & "or (t.tel_transporte LIKE '" & Filtro & "') "
            query = query & "or (t.loc_transporte LIKE '" & Filtro & "')) "
        End If

        query = query & "ORDER BY t.des_transporte "

        getTransportes_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    Public Function getDescripcion_Transportes_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT t.id_transporte AS ID, "
        query = query & "t.des_transporte AS ""Descripcion"" "
        query = query & "FROM transportes AS t "
        query = query & "ORDER BY t.des_transporte "

        getDescripcion_Transportes_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    Public Function getBarrios_de_Transportes_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' DISTINCT yields one row per neighbourhood, with all NULL values collapsed into one row
        ' that PostgreSQL sorts last in ascending order.
        query = "SELECT DISTINCT t.barrio_transporte AS Barrio "
        query = query & "FROM transportes t "
        query = query & "ORDER BY t.barrio_transporte "

        getBarrios_de_Transportes_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    Public Function getLocalidades_de_Transportes_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Built the same way as the neighbourhood list, but over loc_transporte.
        query = "SELECT DISTINCT t.loc_transporte AS Localidad "
        query = query & "FROM transportes t "
        query = query & "ORDER BY t.loc_transporte "

        getLocalidades_de_Transportes_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    Public Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente
    End Function
    Public Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio()
    End Function
    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub
    Public Function CantidadRegistros() As Int64
        CantidadRegistros = conPostgreSQL.TotalFilas()
    End Function
End Class
