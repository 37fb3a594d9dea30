' Reads the links between spare parts and order items from PostgreSQL: the highest link ID, and a
' list of all links with each part's description and code. Each query method puts a new connection
' into conPostgreSQL, runs SQL and closes it. The remaining members read the current result held
' in that variable.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_x_Items

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Returns the highest link ID through the function name. An empty table yields a single NULL
    ''' value.
    ''' </summary>
    Public Function MaximoValor() As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_x_item) AS id_repuesto_x_item FROM Repuestos_x_Items"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        MaximoValor = conPostgreSQL.getCampo("id_repuesto_x_item")

    End Function

    ''' <summary>
    ''' Returns every link, with no filter and no ordering. A link whose part row is missing is
    ''' dropped by the join.
    ''' </summary>
    Public Function getRepuestos_x_Items_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT ri.id_repuesto_x_item, "
        query = query & "ri.fk_id_repuesto, "
        query = query & "ri.fk_id_orden_item, "
        query = query & "r.des_repuesto, "
        query = query & "r.cod_repuesto "
        query = query & "FROM Repuestos_x_Items AS ri, "
        query = query & "Repuestos AS r "
        query = query & "WHERE ri.fk_id_repuesto = r.id_repuesto "

        getRepuestos_x_Items_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' Reads id_repuesto_x_item from the current row of conPostgreSQL as a Long. MaximoValor's
    ''' result carries that column.
    ''' </summary>
    Public Function getid_repuesto_x_item() As Long
        getid_repuesto_x_item = conPostgreSQL.getCampo("id_repuesto_x_item")
    End Function

    Public Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente
    End Function

    Public Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Public Function CantidadRegistros() As Long
        CantidadRegistros = conPostgreSQL.TotalFilas
    End Function

End Class
