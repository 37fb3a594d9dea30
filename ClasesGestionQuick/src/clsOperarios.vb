Imports System.Data.OleDb

Public Class clsOperarios

    Private query As String

    ''' <summary>
    ''' Returns the highest id_operario, read through getCampo after the connection is closed.
    ''' </summary>
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_operario) AS idOperario FROM operarios"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idOperario")
    End Function

    ''' <summary>
    ''' Runs the listing query and leaves its result in conPostgreSQL for siguiente, primero,
    ''' estaVacio and CantidadRegistros to walk; nothing is returned directly.
    ''' </summary>
    Public Sub getOperarios()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT o.id_operario, "
        query &= "o.des_operario, "
        query &= "o.nombre_usuario, "
        query &= "o.contrasena_usuario "
        query &= "FROM operarios AS o "
        query &= "ORDER BY o.des_operario"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
    End Sub

    'Para devolver un DataSet de la tabla operarios
    Public Function getOperarios_DataSet() As DataSet
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' The aliases become the DataSet's column names, and the password column is left out of
        ' this listing.
        query = "SELECT o.id_operario AS ID, "
        query &= "o.des_operario AS Descripción, "
        query &= "o.nombre_usuario AS Usuario "
        query &= "FROM operarios AS o "
        query &= "ORDER BY o.des_operario"

        ' This also replaces conPostgreSQL, so navigation methods called afterwards act on this
        ' instance rather than on the getOperarios result.
        Dim ds As DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()

        Return ds

    End Function

    'Para poder movernos por los registros obtenidos
    Public Function siguiente() As Boolean
        ' These navigation members act on whatever conPostgreSQL holds at the time, so
        ' getOperarios must run first.
        Return conPostgreSQL.Siguiente()
    End Function

    'Chequear si esta o no vacía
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
