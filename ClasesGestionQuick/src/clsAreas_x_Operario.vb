' Lists the areas assigned to one operator by joining areas_x_operario with areas, returning link
' id, area id, operator id and area description in a DataSet. The cursor methods read
' conPostgreSQL, which each query reassigns, so they reflect the most recent query.
Imports ClasesConexionGestionQuick

Public Class clsAreas_x_Operario

    Dim query As String  'para el query de todas las instrucciones

    Public Function getAreas_x_Operario_DataSet(ByVal idOperario As Long) As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' Aliases are double-quoted so PostgreSQL keeps their mixed case, giving idArea rather
        ' than idarea.
        query = "SELECT ao.id_area_x_operario AS ""ID"", "
        query = query & "ao.fk_id_area AS ""idArea"", "
        query = query & "ao.fk_id_operario As ""idOperario"", "
        query = query & "a.des_area As ""desArea"" "
        query = query & "FROM areas_x_operario as ao, "
        query = query & "areas as a "
        ' Links that point to a missing area are dropped by this join.
        query = query & "WHERE ao.fk_id_area = a.id_area "
        query = query & "AND ao.fk_id_operario = " & idOperario & " "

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
