' Lists purchase concept links joined to their concept descriptions in two ways.
' getConceptos_x_Items_Remitos_Compras loads the rows into conPostgreSQL for stepping with
' primero, siguiente and getid_concepto_x_item_remito_compra, while the DataSet function returns
' the same rows for binding. Neither query has ORDER BY, so PostgreSQL decides the row order.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb
Public Class clsConceptos_x_Items_Remitos_Compras

    Dim query As String

    Function MaximoValor() As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT MAX(id_concepto_x_item_remito_compra) AS idConcepto_x_item_remito_compra FROM Conceptos_x_Items_Remitos_Compras"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        Return conPostgreSQL.getCampo("idConcepto_x_item_remito_compra")
    End Function

    ''' <summary>
    ''' Runs the query through consultas so the rows stay in conPostgreSQL after closing; call it
    ''' before the stepping methods.
    ''' </summary>
    Sub getConceptos_x_Items_Remitos_Compras()

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT circ.id_concepto_x_item_remito_compra, "
        query += "circ.fk_id_concepto_compra, "
        query += "circ.fk_id_item_remito_compra, "
        query += "cc.des_concepto_compra "
        query += "FROM Conceptos_x_Items_Remitos_Compras AS circ, "
        query += "Conceptos_Compras AS cc "
        ' The inner join drops links whose concept id has no Conceptos_Compras row.
        query += "WHERE circ.fk_id_concepto_compra = cc.id_concepto_compra "
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()

    End Sub

    Function getConceptos_x_Items_Remitos_Compras_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT circ.id_concepto_x_item_remito_compra, "
        query += "circ.fk_id_concepto_compra, "
        query += "circ.fk_id_item_remito_compra, "
        query += "cc.des_concepto_compra "
        query += "FROM Conceptos_x_Items_Remitos_Compras AS circ, "
        query += "Conceptos_Compras AS cc "
        query += "WHERE circ.fk_id_concepto_compra = cc.id_concepto_compra "

        getConceptos_x_Items_Remitos_Compras_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()

    End Function

    Function getid_concepto_x_item_remito_compra() As Long
        ' Reads the link id of the current row and converts it implicitly to Long.
        getid_concepto_x_item_remito_compra = conPostgreSQL.getCampo("id_concepto_x_item_remito_compra")
    End Function

    Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente
    End Function

    Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio
    End Function

    Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Function CantidadRegistros() As Long
        CantidadRegistros = conPostgreSQL.TotalFilas()
    End Function

End Class
