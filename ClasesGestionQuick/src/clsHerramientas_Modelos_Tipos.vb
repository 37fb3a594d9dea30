' Reads the type lookup table used by tool models. MaximoValor returns the highest id, and the
' DataSet method lists every type sorted by description. The cursor methods act on whatever result
' conPostgreSQL, declared outside this class, last holds.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramientas_Modelos_Tipos

    Private query As String

    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The unquoted alias reaches getCampo in lowercase, which matches here because getCampo is
        ' given the same name.
        query = "SELECT MAX(id_herramienta_modelo_tipo) AS idHerramienta_Modelo_Tipo FROM herramientas_modelos_tipos"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idHerramienta_Modelo_Tipo")

    End Function

    Public Function getHerramientas_Modelos_Tipos_DataSet() As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' ID and Descripción are not quoted, so PostgreSQL returns them as id and descripción, and
        ' binding code must use those names.
        query = "SELECT hmt.id_herramienta_modelo_tipo AS ID, "
        query &= "hmt.des_herramienta_modelo_tipo AS Descripción "
        query &= "FROM herramientas_modelos_tipos AS hmt "
        query &= "ORDER BY hmt.des_herramienta_modelo_tipo"

        getHerramientas_Modelos_Tipos_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Advances the last result loaded into conPostgreSQL, not a result held by this class.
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

End Class
