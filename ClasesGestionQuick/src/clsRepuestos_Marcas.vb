' Reads spare-part brands from PostgreSQL: the highest brand ID and a list of all brands ordered
' by description. Each query method replaces conPostgreSQL with a new connection, runs its SQL and
' closes it. The four navigation members at the end forward to that same variable, so they reflect
' the last query run through it.
Imports System.Data
Imports System.Data.SqlClient

Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesConexionGestionQuick.clsErrores

Public Class clsRepuestos_Marcas

    '/// Declaro una variable para las diferentes consultas
    Private query As String

    ''' <summary>
    ''' Returns the largest brand ID as text. An empty table still yields one row, and its MAX is
    ''' NULL.
    ''' </summary>
    Public Function MaximoValor() As String
        Dim idRepuesto_Marca As String

        ' COMPROBAR SI EXISTE ID
        ' POSTGRESQL
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_repuesto_marca) AS idRepuesto_Marca FROM repuestos_marcas"
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        idRepuesto_Marca = conPostgreSQL.getCampo("idRepuesto_Marca")
        Return idRepuesto_Marca
    End Function

    Public Function getRepuestos_Marcas_DataSet() As DataSet
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Descripción is not quoted, so PostgreSQL returns the column name in lowercase as
        ' descripción. ID likewise comes back as id.
        query = "SELECT rm.id_repuesto_marca AS ID, "
        query = query & "rm.des_repuesto_marca AS Descripción "
        query = query & "FROM repuestos_marcas AS rm "
        query = query & "ORDER BY rm.des_repuesto_marca"

        getRepuestos_Marcas_DataSet = conPostgreSQL.consultas_DataSet(query)
        conPostgreSQL.closeConection()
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
