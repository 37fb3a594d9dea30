''' <summary>
''' Reads the tipos_iva table ordered by description, either into conPostgreSQL for row-by-row
''' reading or as a DataSet. getTiposIVA opens, queries and closes, after which siguiente,
''' estaVacio, primero and CantidadRegistros walk that result through the same conPostgreSQL object.
''' For that reason they must follow getTiposIVA with no other class reassigning conPostgreSQL in
''' between.
''' </summary>
Public Class clsTiposIVA
    Dim query As String
    Public Sub getTiposIVA()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query & "id_tipo_iva, "
        query = query & "des_tipo_iva "
        query = query & "FROM tipos_iva "
        query = query & "ORDER BY des_tipo_iva "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Function getTiposIVA_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        ' Unquoted aliases are folded to lower case by PostgreSQL, so the DataSet columns arrive
        ' as id and descripción.
        query = query & "id_tipo_iva AS ID, "
        query = query & "des_tipo_iva AS Descripción "
        query = query & "FROM tipos_iva "
        query = query & "ORDER BY des_tipo_iva "

        getTiposIVA_DataSet = conPostgreSQL.consultas_DataSet(query)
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
