' Holds one line item of a purchase delivery note, with a quantity and the id of its note, and
' saves, loads or deletes these items. Values are kept as strings and converted only when written
' to SQL or returned by the getters. The caller sets the quantity and note id and then calls
' guardarItem_Remito_Compra, which stores the generated id, or loads an existing item with
' getItem_Remito_Compra.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsItem_Remito_Compra

    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String

    Private v_id_item_remito_compra As String
    Private v_can_item_remito_compra As String
    Private v_fk_id_remito_compra As String

    ''' <summary>
    ''' After this call the getters throw, because CLng and CDbl cannot convert an empty string.
    ''' </summary>
    Public Sub nuevoItem_Remito_Compra()
        v_id_item_remito_compra = ""
        v_can_item_remito_compra = ""
        v_fk_id_remito_compra = ""
    End Sub

    Public Sub guardarItem_Remito_Compra()

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' Finally closes the connection even when a conversion or the insert throws.
        Try

        query = "INSERT INTO Items_Remitos_Compras "

        query &= "(can_item_remito_compra, "
        query &= "fk_id_remito_compra) "

        ' CDbl reads the text using the current culture, and the invariant format writes a dot,
        ' for example "2,5" under a comma culture becomes 2.5 in the SQL.
        query &= "VALUES (" & CDbl(v_can_item_remito_compra).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query &= "" & CLng(v_fk_id_remito_compra) & ") "

        ' RETURNING sends back the id the database generated, so the object holds the new key
        ' without another query.
        conPostgreSQL.consultas(query & "RETURNING id_item_remito_compra")
        v_id_item_remito_compra = conPostgreSQL.getCampo("id_item_remito_compra")
        Finally
        conPostgreSQL.closeConection()
        End Try

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setcan_item_remito_compra(ByVal can_item_remito_compra As String)
        v_can_item_remito_compra = can_item_remito_compra
    End Sub

    Public Sub setfk_id_remito_compra(ByVal fk_id_remito_compra As String)
        v_fk_id_remito_compra = fk_id_remito_compra
    End Sub

    ''' <summary>
    ''' Loads quantity and note id as text; the id goes through the number helper instead of the
    ''' value helper.
    ''' </summary>
    Public Sub getItem_Remito_Compra(ByVal id_item_remito_compra As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT irc.id_item_remito_compra, "
        query &= "irc.can_item_remito_compra, "
        query &= "irc.fk_id_remito_compra "
        query &= "FROM Items_Remitos_Compras AS irc "
        query &= "WHERE irc.id_item_remito_compra = " & id_item_remito_compra & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_item_remito_compra = _
         util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_item_remito_compra"))
        v_can_item_remito_compra = _
         util.obtenerValorNoNulo(conPostgreSQL.getCampo("can_item_remito_compra"))
        v_fk_id_remito_compra = _
         util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_remito_compra"))
    End Sub

    ''' <summary>
    ''' CLng throws when the id is empty or not a number.
    ''' </summary>
    Public Function getid_item_remito_compra() As Long
        Return CLng(v_id_item_remito_compra)
    End Function

    Public Function getcan_item_remito_compra() As Double
        Return CDbl(v_can_item_remito_compra)
    End Function

    Public Function getfk_id_remito_compra() As Long
        Return CLng(v_fk_id_remito_compra)
    End Function

    ''' <summary>
    ''' Deletes every item of the given delivery note in one statement.
    ''' </summary>
    Public Sub eliminarItem_Remito_Compra_x_idRemitoCompra(ByVal idRemitoCompra As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query &= "FROM Items_Remitos_Compras "
        query &= "WHERE (fk_id_remito_compra = " & idRemitoCompra & ") "

        conPostgreSQL.eliminacion(query)

        conPostgreSQL.closeConection()
    End Sub

End Class
