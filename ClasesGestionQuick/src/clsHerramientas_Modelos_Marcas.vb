' Reads the brand lookup table used by tool models. MaximoValor returns the highest id, and the
' DataSet method lists every brand sorted by description. The cursor methods act on whatever
' result conPostgreSQL, declared outside this class, last holds.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramientas_Modelos_Marcas

    Private query As String

    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The unquoted alias reaches getCampo in lowercase, which matches here because getCampo is
        ' given the same name.
        query = "SELECT MAX(id_herramienta_modelo_marca) AS idHerramienta_Modelo_Marca FROM herramientas_modelos_marcas"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idHerramienta_Modelo_Marca")

    End Function

    Public Function getHerramientas_Modelos_Marcas_DataSet() As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' ID and Descripción are not quoted, so PostgreSQL returns them as id and descripción, and
        ' binding code must use those names.
        query = "SELECT hmm.id_herramienta_modelo_marca AS ID, "
        query &= "hmm.des_herramienta_modelo_marca AS Descripción "
        query &= "FROM herramientas_modelos_marcas AS hmm "
        query &= "ORDER BY hmm.des_herramienta_modelo_marca"

        getHerramientas_Modelos_Marcas_DataSet = _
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
