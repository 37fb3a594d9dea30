' Inserts, loads, checks and deletes rows of Conceptos_x_Items_Remitos_Compras, each pairing a
' Conceptos_Compras id with an item id. The ids are kept as strings in fields: the setters
' validate them through CLng, inserts and loads use or fill them, and the Long getters convert
' them back with CLng. After nuevoConcepto_x_Item_Remito_Compra clears the fields to empty
' strings, those getters throw until a setter or a load fills them. Each database method uses a
' fresh connection in conPostgreSQL.
Imports ClasesConexionGestionQuick
Imports System.Data.OleDb
Public Class clsConcepto_x_Item_Remito_Compra

    Dim util As New clsUtilidades()

    Private MensajedeError As String

    'Campos de la tabla Conceptos_x_Items_Remitos_Compras
    Dim query As String
    Dim v_id_concepto_x_item_remito_compra As String
    Dim v_fk_id_item_remito_compra As String
    Dim v_fk_id_concepto_compra As String
    Dim v_des_concepto_compra As String

    Sub nuevoConcepto_x_Item_Remito_Compra()
        Me.v_id_concepto_x_item_remito_compra = ""
        Me.v_des_concepto_compra = ""
        Me.v_fk_id_concepto_compra = ""
        Me.v_fk_id_item_remito_compra = ""
    End Sub

    Sub guardarConcepto_x_Item_Remito_Compra()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "INSERT INTO Conceptos_x_Items_Remitos_Compras "
        query += "(fk_id_concepto_compra, "
        query += "fk_id_item_remito_compra) "
        ' CLng turns the stored strings into numbers before concatenation, so only digits reach
        ' the SQL. An empty or non-numeric field throws InvalidCastException here, before
        ' insercion runs.
        query += "VALUES (" & CLng(Me.v_fk_id_concepto_compra) & ", "
        query += "" & CLng(Me.v_fk_id_item_remito_compra) & ") "
        ' The generated link id is not read back, so getid_concepto_x_item_remito_compra keeps its
        ' earlier value after an insert.
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()
    End Sub

    Function getMensajedeError() As String
        getMensajedeError = Me.MensajedeError
    End Function

    Sub limpiarMensajedeError()
        Me.MensajedeError = ""
    End Sub

    Sub setfk_id_concepto_compra(ByVal fk_id_concepto_compra As String)
        ' CLng rejects a non-numeric argument and normalises it before storing it back as text;
        ' for example, 007 is stored as 7.
        Me.v_fk_id_concepto_compra = CLng(fk_id_concepto_compra)
    End Sub

    Sub setfk_id_item_remito_compra(ByVal fk_id_item_remito_compra As String)
        Me.v_fk_id_item_remito_compra = CLng(fk_id_item_remito_compra)
    End Sub

    ''' <summary>
    ''' Loads one link by its own id together with the concept description. The inner join returns
    ''' no row for a link whose concept is missing. The fields are read after closing, from the
    ''' result that consultas loaded.
    ''' </summary>
    Sub getConcepto_x_Item_Remito_Compra(ByVal id_concepto_x_item_remito_compra As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT circ.id_concepto_x_item_remito_compra, "
        query += "circ.fk_id_concepto_compra, "
        query += "circ.fk_id_item_remito_compra, "
        query += "cc.des_concepto_compra "
        query += "FROM Conceptos_x_Items_Remitos_Compras AS circ, "
        query += "Conceptos_Compras AS cc "
        query += "WHERE circ.fk_id_concepto_compra = cc.id_concepto_compra "
        query += "AND circ.id_concepto_x_item_remito_compra = " & id_concepto_x_item_remito_compra & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Me.v_id_concepto_x_item_remito_compra = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_concepto_x_item_remito_compra"))
        Me.v_fk_id_concepto_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_concepto_compra"))
        Me.v_fk_id_item_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_item_remito_compra"))
        Me.v_des_concepto_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_concepto_compra"))

    End Sub

    ''' <summary>
    ''' Searches by item id, not by link id. On a match it fills only v_fk_id_concepto_compra, and
    ''' the other fields keep their previous values.
    ''' </summary>
    Function existeConcepto_x_Item_Remito_Compra(ByVal id_item_remito_compra As Long) As Boolean
        Dim encontro As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "SELECT circ.id_concepto_x_item_remito_compra, "
        query += "circ.fk_id_concepto_compra "
        query += "FROM Conceptos_x_Items_Remitos_Compras AS circ "
        query += "WHERE circ.fk_id_item_remito_compra = " & id_item_remito_compra & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        If conPostgreSQL.estaVacio Then
            encontro = False
        Else
            encontro = True
            v_fk_id_concepto_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_concepto_compra"))
        End If
        existeConcepto_x_Item_Remito_Compra = encontro

    End Function

    Function getid_concepto_x_item_remito_compra() As Long
        getid_concepto_x_item_remito_compra = CLng(Me.v_id_concepto_x_item_remito_compra)
    End Function

    Function getdes_concepto_compra() As String
        getdes_concepto_compra = Me.v_des_concepto_compra
    End Function

    Function getfk_id_concepto_compra() As Long
        getfk_id_concepto_compra = CLng(Me.v_fk_id_concepto_compra)
    End Function

    Function getfk_id_item_remito_compra() As Long
        getfk_id_item_remito_compra = CLng(Me.v_fk_id_item_remito_compra)
    End Function

    ''' <summary>
    ''' Deletes every link of the given item, not one link by its own id.
    ''' </summary>
    Sub eliminarConcepto_x_Item_Remito_Compra(ByVal iditem_remito_compra As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = "DELETE "
        query += "FROM Conceptos_x_Items_Remitos_Compras "
        query += "WHERE (fk_id_item_remito_compra = " & iditem_remito_compra & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

End Class
