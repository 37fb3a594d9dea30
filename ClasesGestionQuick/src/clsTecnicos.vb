''' <summary>
''' Gives list-level access to the tecnicos table: MaximoValor returns the highest id, and two
''' methods return DataSets of every technician or only the enabled ones, ordered by code. The last
''' four methods run no query themselves; they delegate to the conPostgreSQL object as the most
''' recent assignment to it left it, which may have been made by another class.
''' </summary>
Public Class clsTecnicos
    Dim query As String
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' MAX gives the largest id, for example 9 for ids 3, 7 and 9, and NULL on an empty table;
        ' the value is read after the connection is closed.
        query = "SELECT MAX(id_tecnico) AS idTecnico FROM tecnicos"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idTecnico")
    End Function
    Public Function getTecnicos_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Double-quoted aliases keep their case in PostgreSQL, so the DataSet columns are named
        ' exactly ID, Codigo, Nombre and Habilitado.
        query = "SELECT t.id_tecnico AS ""ID"", "
        query = query & "t.cod_tecnico AS ""Codigo"", "
        query = query & "t.des_tecnico AS ""Nombre"", "
        query = query & "t.habilitado AS ""Habilitado"" "
        query = query & "FROM tecnicos AS t "
        query = query & "ORDER BY t.cod_tecnico"

        getTecnicos_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    Public Function getTecnicos_Habilitados_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT t.id_tecnico AS ""ID"", "
        query = query & "t.cod_tecnico AS ""Codigo"", "
        query = query & "t.des_tecnico AS ""Nombre"", "
        ' The || operator joins code and name, so T01 and Soporte give T01 - Soporte; if either
        ' column is NULL the whole CodigoNombre is NULL.
        query = query & "t.cod_tecnico "
        query = query & "|| ' - ' || "
        query = query & "t.des_tecnico AS ""CodigoNombre"", "
        query = query & "t.habilitado AS ""Habilitado"" "
        query = query & "FROM tecnicos AS t "
        ' Only rows with habilitado true are returned; rows that are false or NULL are both left
        ' out.
        query = query & "WHERE t.habilitado = True "
        query = query & "ORDER BY t.cod_tecnico"

        getTecnicos_Habilitados_DataSet = conPostgreSQL.consultas_DataSet(query)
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
