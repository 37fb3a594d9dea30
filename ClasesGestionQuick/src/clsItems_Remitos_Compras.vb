' Lists the line items of one purchase delivery note, either as a DataSet or as rows to walk one
' at a time. For the walking path, getItems_Remitos_Compras must run first; then
' getid_item_remito_compra and getcan_item_remito_compra read the current row of conPostgreSQL and
' siguiente moves to the next. The connection is closed right after each query, while the rows
' stay readable from the connection object.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsItems_Remitos_Compras

    Private query As String

    ''' <summary>
    ''' Returns the highest item id over all notes, not within one note.
    ''' </summary>
    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_item_remito_compra) AS id_item_remito_compra FROM Items_Remitos_Compras"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("id_item_remito_compra")

    End Function

    ''' <summary>
    ''' The unquoted aliases come back as id and cantidad; without ORDER BY, PostgreSQL does not
    ''' guarantee the row order.
    ''' </summary>
    Public Function getItems_Remitos_Compras_DataSet(ByVal idRemitoCompra As Long) As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT irc.id_item_remito_compra AS ID, "
        query &= "irc.can_item_remito_compra AS Cantidad "
        query &= "FROM Items_Remitos_Compras AS irc "
        query &= "WHERE irc.fk_id_remito_compra = " & idRemitoCompra & " "

        getItems_Remitos_Compras_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Loads the items of the note into conPostgreSQL for the row getters below; their order is not
    ''' fixed by the query.
    ''' </summary>
    Public Sub getItems_Remitos_Compras( _
        ByVal idRemitoCompra As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT irc.id_item_remito_compra, "
        query &= "irc.can_item_remito_compra, "
        query &= "irc.fk_id_remito_compra "
        query &= "FROM Items_Remitos_Compras AS irc "
        query &= "WHERE irc.fk_id_remito_compra = " & idRemitoCompra & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

    End Sub

    ''' <summary>
    ''' Reads the current row; CLng throws if no row is loaded or the value is empty.
    ''' </summary>
    Public Function getid_item_remito_compra() As Long
        Return CLng(conPostgreSQL.getCampo("id_item_remito_compra"))
    End Function

    Public Function getcan_item_remito_compra() As Double
        Return CDbl(conPostgreSQL.getCampo("can_item_remito_compra"))
    End Function

    ''' <summary>
    ''' Moves to the next item of the last loaded result.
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
