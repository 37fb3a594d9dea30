' Reads the areas table: MaximoValor returns the highest area id and getAreas_DataSet returns all
' areas sorted by description. The cursor methods use conPostgreSQL, which this class does not
' own, so they act on whatever query last reassigned it.
Imports ClasesConexionGestionQuick

Public Class clsAreas

    Dim query As String  'para el query de todas las instrucciones

    Public Function MaximoValor() As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' On an empty table MAX yields NULL, which is returned just as getCampo gives it.
        query = "SELECT MAX(id_area) AS idArea FROM areas"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        Return conPostgreSQL.getCampo("idArea")
    End Function

    Public Function getAreas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' PostgreSQL folds unquoted aliases to lowercase, so these columns arrive as id and area.
        query = "SELECT a.id_area AS ID, "
        query = query & "a.des_area AS Area "
        query = query & "FROM areas AS a "
        query = query & "ORDER BY a.des_area"

        Dim ds As DataSet
        ds = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
        Return ds
    End Function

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
