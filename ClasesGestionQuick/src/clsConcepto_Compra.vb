' Creates, looks up and deletes purchase concepts one at a time, holding the current concept's id
' and description in fields. To create one, call nuevoConcepto_Compra, then
' setdes_concepto_compra, then guardarConcepto_Compra, after which getid_concepto_compra returns
' the id the database assigned. existeConcepto_Compra also loads the found description into the
' same field that guardarConcepto_Compra inserts. Each database method opens a fresh connection in
' conPostgreSQL and closes it before returning.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb
Public Class clsConcepto_Compra

    Dim util As New clsUtilidades()

    Private MensajedeError As String

    'Campos de la tabla Conceptos_Compras
    Dim query As String
    Dim v_id_concepto_compra As String
    Dim v_des_concepto_compra As String

    Sub nuevoConcepto_Compra()
        Me.v_id_concepto_compra = ""
        Me.v_des_concepto_compra = ""
    End Sub

    Sub guardarConcepto_Compra()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "INSERT INTO Conceptos_Compras "
        query += "(des_concepto_compra) "
        ' Apostrophes are doubled so a description such as Don't stays one SQL literal; the id
        ' column is left for the database to fill.
        query += "VALUES ('" & Replace(Me.v_des_concepto_compra, "'", "''") & "') "
        ' RETURNING makes the INSERT yield the generated id as a result row, so getCampo can read
        ' it before the connection closes.
        conPostgreSQL.consultas(query & "RETURNING id_concepto_compra")
        Me.v_id_concepto_compra = conPostgreSQL.getCampo("id_concepto_compra")
        conPostgreSQL.closeConection()
    End Sub

    Function getMensajedeError() As String
        getMensajedeError = Me.MensajedeError
    End Function

    Sub limpiarMensajedeError()
        Me.MensajedeError = ""
    End Sub

    Function getid_concepto_compra() As String
        getid_concepto_compra = Me.v_id_concepto_compra
    End Function

    Sub setdes_concepto_compra(ByVal des_concepto_compra As String)
        Me.v_des_concepto_compra = des_concepto_compra
    End Sub

    Sub eliminarConcepto_Compra(ByVal id_concepto_compra As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "DELETE "
        query += "FROM Conceptos_Compras "
        query += "WHERE (id_concepto_compra = " & id_concepto_compra & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Function getdes_concepto(ByVal id_concepto_compra As Long) As String
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT des_concepto_compra "
        query += "FROM Conceptos_Compras "
        query += "WHERE (id_concepto_compra = " & id_concepto_compra & ") "
        conPostgreSQL.consultas(query)
        getdes_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_concepto_compra"))
        conPostgreSQL.closeConection()
    End Function

    Function existeConcepto_Compra(ByVal id_concepto_compra As Long) As Boolean
        Dim encontro As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT id_concepto_compra, "
        query += "des_concepto_compra "
        query += "FROM Conceptos_Compras "
        query += "WHERE (id_concepto_compra = " & id_concepto_compra & ") "
        conPostgreSQL.consultas(query)

        ' The description is copied into v_des_concepto_compra only when a row exists; on a miss
        ' the previous description stays.
        If conPostgreSQL.estaVacio Then
            encontro = False
        Else
            encontro = True
            v_des_concepto_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_concepto_compra"))
        End If

        conPostgreSQL.closeConection()
        existeConcepto_Compra = encontro

    End Function

End Class
