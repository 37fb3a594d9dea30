' Manages the rows of Repuestos_x_Items that link a spare part to an order item, and reads part
' details through joins with Repuestos and repuestos_marcas. Callers set the two foreign keys and
' call guardarRepuesto_x_Item to insert, or call getRepuesto_x_Item or existeRepuesto_x_Item to
' fill the fields for the getters. Each database method builds its SQL in the query field and runs
' it on a newly created conPostgreSQL that it opens and closes. Keys are held as strings and
' converted to Long in the setters and in the Long getters, so a field must hold a number before
' those getters are used.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class clsRepuesto_x_Item
    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String
    ''' <summary>
    ''' This is a text field, but getid_repuesto_x_item returns Long, so the value is converted on
    ''' each read.
    ''' </summary>
    Private v_id_repuesto_x_item As String
    Private v_fk_id_orden_item As String
    Private v_fk_id_repuesto As String
    Private v_des_repuesto As String
    Private v_cod_repuesto As String
    ''' <summary>
    ''' Only existeRepuesto_x_Item sets this, as the one query that joins repuestos_marcas.
    ''' </summary>
    Private v_des_repuesto_marca As String

    ''' <summary>
    ''' Resets the id, both keys and the part text, while the brand name keeps its last value.
    ''' Saving straight after this fails in CLng on the empty keys.
    ''' </summary>
    Public Sub nuevoRepuesto_x_Item()
        Me.v_id_repuesto_x_item = ""
        Me.v_des_repuesto = ""
        Me.v_fk_id_repuesto = ""
        Me.v_fk_id_orden_item = ""
        Me.v_cod_repuesto = ""
    End Sub

    ''' <summary>
    ''' Only the two foreign keys are sent, and the generated link id is not read back, so
    ''' getid_repuesto_x_item keeps its previous value.
    ''' </summary>
    Public Sub guardarRepuesto_x_Item()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "INSERT INTO Repuestos_x_Items "
        Me.query &= "(fk_id_repuesto, "
        Me.query &= "fk_id_orden_item) "
        Me.query &= "VALUES (" & CLng(Me.v_fk_id_repuesto) & ", "
        Me.query &= "" & CLng(Me.v_fk_id_orden_item) & ") "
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
        ' CLng rejects non-numeric text at set time, and the result is stored back as text, so
        ' "007" is kept as "7".
        Me.v_fk_id_repuesto = CLng(fk_id_repuesto)
    End Sub
    Public Sub setfk_id_orden_item(ByVal fk_id_orden_item As String)
        Me.v_fk_id_orden_item = CLng(fk_id_orden_item)
    End Sub
    ''' <summary>
    ''' The join is in the WHERE clause, so a link whose part row is missing returns no row. Fields
    ''' are read after closeConection and passed through the util helpers.
    ''' </summary>
    Public Sub getRepuesto_x_Item(ByVal id_repuesto_x_item As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT ri.id_repuesto_x_item, "
        Me.query &= "ri.fk_id_repuesto, "
        Me.query &= "ri.fk_id_orden_item, "
        Me.query &= "r.des_repuesto "
        Me.query &= "FROM Repuestos_x_Items AS ri, "
        Me.query &= "Repuestos AS r "
        Me.query &= "WHERE ri.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND ri.id_repuesto_x_item = " & id_repuesto_x_item & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        Me.v_id_repuesto_x_item = Me.util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_repuesto_x_item"))
        Me.v_fk_id_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
        Me.v_fk_id_orden_item = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
        Me.v_des_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
    End Sub
    ''' <summary>
    ''' Returns the code and description of the part linked to the order item, joined as "cod -
    ''' des". For example, A12 and Filtro give "A12 - Filtro".
    ''' </summary>
    Public Function getcod_repuesto_y_des_repuesto_x_Item(ByVal idOrdenItem As Long) As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT "
        Me.query &= "r.cod_repuesto, "
        Me.query &= "r.des_repuesto "
        Me.query &= "FROM Repuestos_x_Items AS ri, "
        Me.query &= "Repuestos AS r "
        Me.query &= "WHERE ri.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND ri.fk_id_orden_item = " & idOrdenItem & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        Return Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto")) & " - " & Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
    End Function
    ''' <summary>
    ''' Answers whether the item has a linked part and, when it does, fills the fields, including
    ''' the brand. Because of the extra join on repuestos_marcas, a part with no matching brand row
    ''' counts as not linked. Here the fields are read before the connection closes, unlike in
    ''' getRepuesto_x_Item.
    ''' </summary>
    Public Function existeRepuesto_x_Item(ByVal idOrdenItem As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT ri.id_repuesto_x_item, "
        Me.query &= "ri.fk_id_repuesto, "
        Me.query &= "ri.fk_id_orden_item, "
        Me.query &= "r.cod_repuesto, "
        Me.query &= "r.des_repuesto, "
        Me.query &= "rm.des_repuesto_marca "
        Me.query &= "FROM Repuestos_x_Items AS ri, "
        Me.query &= "repuestos AS r, "
        Me.query &= "repuestos_marcas rm "
        Me.query &= "WHERE r.fk_id_repuesto_marca = rm.id_repuesto_marca "
        Me.query &= "AND ri.fk_id_repuesto = r.id_repuesto "
        Me.query &= "AND ri.fk_id_orden_item = " & idOrdenItem & " "
        conPostgreSQL.consultas(Me.query)
        If conPostgreSQL.estaVacio Then
            existeRepuesto_x_Item = False
        Else
            Me.v_id_repuesto_x_item = Me.util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_repuesto_x_item"))
            Me.v_fk_id_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_repuesto"))
            Me.v_fk_id_orden_item = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
            Me.v_des_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))
            Me.v_cod_repuesto = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
            Me.v_des_repuesto_marca = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto_marca"))
            existeRepuesto_x_Item = True
        End If
        conPostgreSQL.closeConection()
    End Function
    ''' <summary>
    ''' The String field is implicitly converted to Long, which fails on the empty string that
    ''' nuevoRepuesto_x_Item leaves.
    ''' </summary>
    Public Function getid_repuesto_x_item() As Long
        getid_repuesto_x_item = Me.v_id_repuesto_x_item
    End Function
    Public Function getdes_repuesto() As String
        getdes_repuesto = Me.v_des_repuesto
    End Function
    Public Function getcod_repuesto() As String
        getcod_repuesto = Me.v_cod_repuesto
    End Function
    Public Function getdes_repuesto_marca() As String
        getdes_repuesto_marca = Me.v_des_repuesto_marca
    End Function
    ''' <summary>
    ''' Same implicit conversion: the field must hold numeric text.
    ''' </summary>
    Public Function getfk_id_repuesto() As Long
        getfk_id_repuesto = Me.v_fk_id_repuesto
    End Function
    Public Function getfk_id_orden_item() As Long
        getfk_id_orden_item = Me.v_fk_id_orden_item
    End Function

    ''' <summary>
    ''' Removes every part link for one order's items, but only for items whose es_presupuesto
    ''' equals the flag. Items of the same order with the other flag value are left untouched.
    ''' </summary>
    Public Sub eliminarRepuesto_x_Item(ByVal idOrden As Long, ByVal esPresupuesto As Boolean)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "DELETE "
        Me.query &= "FROM Repuestos_x_Items "
        Me.query &= "WHERE fk_id_orden_item in "
        Me.query &= "( SELECT "
        Me.query &= "oi.id_orden_item "
        Me.query &= "FROM ordenes_items as oi "
        ' The Boolean concatenates as True or False, and PostgreSQL accepts either inside a quoted
        ' boolean literal in any letter case.
        Me.query &= "WHERE oi.es_presupuesto = '" & esPresupuesto & "' "
        Me.query &= "AND oi.fk_id_orden = " & idOrden & " ) "
        conPostgreSQL.eliminacion(Me.query)
        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Returns True when any order item uses this part; the message is set only in that case and
    ''' stays until limpiarMensajedeError.
    ''' </summary>
    Public Function existeRepuesto_x_ItemRepuesto(ByVal idRepuesto As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT * "
        Me.query &= "FROM repuestos_x_items "
        Me.query &= "WHERE (fk_id_repuesto = " & idRepuesto & ") "
        conPostgreSQL.consultas(Me.query)
        If conPostgreSQL.estaVacio Then
            existeRepuesto_x_ItemRepuesto = False
        Else
            existeRepuesto_x_ItemRepuesto = True
            Me.MensajedeError = "El Repuesto esta relacionado a alguna Orden !!"
        End If
        conPostgreSQL.closeConection()
    End Function

End Class
