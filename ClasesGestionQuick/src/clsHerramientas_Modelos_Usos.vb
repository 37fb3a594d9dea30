' Reads the usage lookup table used by tool models; single rows are edited through
' clsHerramienta_Modelo_Uso. MaximoValor returns the highest id, and the DataSet method lists
' every usage sorted by description. The cursor methods act on whatever result conPostgreSQL last
' holds.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramientas_Modelos_Usos

    Private query As String

    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The unquoted alias reaches getCampo in lowercase, which matches here because getCampo is
        ' given the same name.
        query = "SELECT MAX(id_herramienta_modelo_uso) AS idHerramienta_Modelo_Uso FROM herramientas_modelos_usos"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idHerramienta_Modelo_Uso")

    End Function

    Public Function getHerramientas_Modelos_Usos_DataSet() As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' ID and Descripción are not quoted, so PostgreSQL returns them as id and descripción, and
        ' binding code must use those names.
        query = "SELECT hmu.id_herramienta_modelo_uso AS ID, "
        query &= "hmu.des_herramienta_modelo_uso AS Descripción "
        query &= "FROM herramientas_modelos_usos AS hmu "
        query &= "ORDER BY hmu.des_herramienta_modelo_uso"

        getHerramientas_Modelos_Usos_DataSet = _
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
