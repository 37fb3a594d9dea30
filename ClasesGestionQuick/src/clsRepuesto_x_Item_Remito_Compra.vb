' Stores and queries rows of Repuestos_x_Items_Remitos_Compras, each pairing a part from Repuestos
' with an item_remito_compra key. The two setters convert the keys with CLng, and
' guardarRepuesto_x_Item_Remito_Compra inserts them. The lookup methods join Repuestos and return
' either fields for the getters or a single text or id for a given item. Every database call
' creates, opens and closes its own conPostgreSQL, and existeRepuesto_x_Item_Remito_Compra leaves
' a message in MensajedeError until limpiarMensajedeError runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class clsRepuesto_x_Item_Remito_Compra
    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String
    ''' <summary>
    ''' This is held as text, but getid_repuesto_x_item_remito_compra returns Long, so the value is
    ''' converted on every read.
    ''' </summary>
    Private v_id_repuesto_x_item_remito_compra As String
    Private v_fk_id_item_remito_compra As String
    Private v_fk_id_repuesto As String
    Private v_des_repuesto As String
    ''' <summary>
    ''' Only getRepuesto_x_Item_Remito_Compra fills this field, and nuevo blanks it.
    ''' </summary>
    Private v_cod_repuesto As String

    ''' <summary>
    ''' Blanks every field. The Long getters and the save fail on these empty strings until the
    ''' setters or a lookup fill them again.
    ''' </summary>
    Public Sub nuevoRepuesto_x_Item_Remito_Compra()
        Me.v_id_repuesto_x_item_remito_compra = ""
        Me.v_des_repuesto = ""
        Me.v_fk_id_repuesto = ""
        Me.v_fk_id_item_remito_compra = ""
        Me.v_cod_repuesto = ""
    End Sub

    ''' <summary>
    ''' Only the two keys are inserted, and the generated link id is not read back, so the id field
    ''' keeps its previous value.
    ''' </summary>
    Public Sub guardarRepuesto_x_Item_Remito_Compra()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "INSERT INTO Repuestos_x_Items_Remitos_Compras "
        Me.query &= "(fk_id_repuesto, "
        Me.query &= "fk_id_item_remito_compra) "
        Me.query &= "VALUES (" & CLng(Me.v_fk_id_repuesto) & ", "
        Me.query &= "" & CLng(Me.v_fk_id_item_remito_compra) & ") "
        conPostgreSQL.insercion(Me.query)

        conPostgreSQL.closeConection()
    End Sub

    Public Function getMensajedeError() As String
        getMensajedeError = Me.MensajedeError
    End Function
    Public Sub limpiarMensajedeError()
        Me.MensajedeError = ""
    End Sub

    Public Sub setfk_id_repuesto(ByVal fk_id_repuesto As String)
        ' Converting here makes a bad key throw at set time. The number is stored back as text, so
        ' " 15" becomes "15".
        Me.v_fk_id_repuesto = CLng(fk_id_repuesto)
    End Sub
    Public Sub setfk_id_item_remito_compra(ByVal fk_id_item_remito_compra As String)
        ' Same rule as setfk_id_repuesto: the text must convert to a Long or the call throws.
        Me.v_fk_id_item_remito_compra = CLng(fk_id_item_remito_compra)
    End Sub

    ''' <summary>
    ''' Fills every field, including cod_repuesto, from the link with this id and its joined part.
    ''' No row comes back if the part row is missing.
    ''' </summary>
    Public Sub getRepuesto_x_Item_Remito_Compra(ByVal id_repuesto_x_item_remito_compra As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT rirc.id_repuesto_x_item_remito_compra, "
        Me.query &= "rirc.fk_id_repuesto, "
        Me.query &= "rirc.fk_id_item_remito_compra, "
        Me.query &= "r.cod_repuesto, "
        Me.query &= "r.des_repuesto "
        Me.query &= "FROM Repuestos_x_Items_Remitos_Compras AS rirc, "
        Me.query &= "Repuestos AS r "
        Me.query &= "WHERE rirc.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND rirc.id_repuesto_x_item_remito_compra = " & id_repuesto_x_item_remito_compra & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        ' Values are read after closeConection and filtered through the util helpers; the id
        ' column goes through obtenerNumeroNoNulo.
        Me.v_id_repuesto_x_item_remito_compra = Me.util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_Repuesto_x_item_remito_compra"))
        Me.v_fk_id_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
        Me.v_fk_id_item_remito_compra = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_item_remito_compra"))
        Me.v_des_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
        Me.v_cod_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
    End Sub
    ''' <summary>
    ''' The description comes first, then the code, so Filtro and A12 give "Filtro - A12". This is
    ''' the reverse of getcod_repuesto_y_des_repuesto_x_Item in clsRepuesto_x_Item.
    ''' </summary>
    Public Function getdes_repuesto_y_cod_repuesto_x_Item_Remito_Compra(ByVal id_item_remito_compra As Long) As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT "
        Me.query &= "r.cod_repuesto, "
        Me.query &= "r.des_repuesto "
        Me.query &= "FROM Repuestos_x_Items_Remitos_Compras AS rirc, "
        Me.query &= "Repuestos AS r "
        Me.query &= "WHERE rirc.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND rirc.fk_id_item_remito_compra = " & id_item_remito_compra & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        Return Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto")) & " - " & Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
    End Function
    ''' <summary>
    ''' Looks up the part id linked to a remito item, using the same join as the text lookup above.
    ''' The text from obtenerValorNoNulo is implicitly converted to Long on return.
    ''' </summary>
    Public Function getidRepuesto_x_Item_Remito_Compra(ByVal id_item_remito_compra As Long) As Long
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT "
        Me.query &= "r.id_repuesto "
        Me.query &= "FROM Repuestos_x_Items_Remitos_Compras AS rirc, "
        Me.query &= "Repuestos AS r "
        Me.query &= "WHERE rirc.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND rirc.fk_id_item_remito_compra = " & id_item_remito_compra & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        Return Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_repuesto"))
    End Function
    Public Function getid_repuesto_x_item_remito_compra() As Long
        getid_repuesto_x_item_remito_compra = Me.v_id_repuesto_x_item_remito_compra
    End Function
    Public Function getdes_repuesto() As String
        getdes_repuesto = Me.v_des_repuesto
    End Function
    Public Function getfk_id_repuesto() As Long
        getfk_id_repuesto = Me.v_fk_id_repuesto
    End Function
    Public Function getfk_id_item_remito_compra() As Long
        getfk_id_item_remito_compra = Me.v_fk_id_item_remito_compra
    End Function

    ''' <summary>
    ''' Deletes every link of one item, not just one link, because the filter is on the item key.
    ''' </summary>
    Public Sub eliminarRepuesto_x_Item_Remito_Compra(ByVal idItem_remito_compra As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "DELETE "
        Me.query &= "FROM Repuestos_x_Items_Remitos_Compras "
        Me.query &= "WHERE (fk_id_item_remito_compra = " & idItem_remito_compra & ") "

        conPostgreSQL.eliminacion(Me.query)
        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Returns True when any row uses the part, and sets the message only then; the message stays
    ''' until limpiarMensajedeError.
    ''' </summary>
    Public Function existeRepuesto_x_Item_Remito_Compra(ByVal idRepuesto As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT * "
        Me.query &= "FROM Repuestos_x_Items_Remitos_Compras "
        Me.query &= "WHERE (fk_id_repuesto = " & idRepuesto & ") "
        conPostgreSQL.consultas(Me.query)
        If conPostgreSQL.estaVacio Then
            existeRepuesto_x_Item_Remito_Compra = False
        Else
            existeRepuesto_x_Item_Remito_Compra = True
            Me.MensajedeError = "El Repuesto esta relacionado a algun Remito de Compra !!"
        End If
        conPostgreSQL.closeConection()
    End Function

End Class
