' Reads customer categories. MaximoValor returns the highest category id, and the DataSet function
' returns id and description pairs sorted by description; each opens and closes a fresh connection
' in conPostgreSQL. The other methods forward to that variable's current result.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb

Public Class clsClientes_Categorias

    Dim query As String

    Function MaximoValor() As String

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT MAX(id_cliente_categoria) AS idCliente_Categoria FROM Clientes_Categorias"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        ' Read after closing, from the row consultas loaded; MAX is SQL NULL when the table is
        ' empty.
        Return conPostgreSQL.getCampo("idCliente_Categoria")

    End Function

    Function getClientes_Categorias_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT cc.id_cliente_categoria AS ""ID"", "
        query += "cc.des_cliente_categoria AS ""Descripción"" "
        query += "FROM clientes_categorias AS cc "
        query += "ORDER BY cc.des_cliente_categoria "

        getClientes_Categorias_DataSet = conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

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
