' Returns the highest purchase-concept id through MaximoValor on a fresh connection in
' conPostgreSQL. It forwards row stepping, emptiness checks and row counts to whatever result that
' variable holds.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb
Public Class clsConceptos_Compras

    Dim query As String

    Function MaximoValor() As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT MAX(id_concepto_compra) AS idConceptoCompra FROM Conceptos_Compras"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        ' Read after closing, from the row consultas loaded.
        Return conPostgreSQL.getCampo("idConceptoCompra")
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
