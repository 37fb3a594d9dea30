' Manages rows of ordenes_conceptos_x_items, each of which links one order item to one concept. A
' caller sets both foreign keys as text and calls guardarOrdenConcepto_x_Item, which converts them
' with CLng inside Try/Finally so the connection is always closed. existeOrdenConcepto_x_Item
' joins the link table with ordenes_conceptos, so along with the link fields it also fills the
' description field that the getter returns. eliminarOrdenConcepto_x_Orden deletes the concept
' links of every item of an order that has a given es_presupuesto value. Each database method
' opens its own connection in conPostgreSQL.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Concepto_x_Item
    ''' <summary>
    ''' Used to pass each database value through obtenerValorNoNulo.
    ''' </summary>
    Private util As New clsUtilidades

    ''' <summary>
    ''' Only existeOrdenConcepto_x_Item sets this, when the item has a concept. It stays until
    ''' limpiarMensajedeError is called.
    ''' </summary>
    Private MensajedeError As String
    Private query As String
    '---------------------------
    'Variables de la Base de Datos
    '---------------------------
    Private v_id_orden_concepto_x_item As String
    Private v_fk_id_orden_item As String
    ''' <summary>
    ''' The foreign keys are kept as strings and converted with CLng only on save.
    ''' </summary>
    Private v_fk_id_orden_concepto As String

    '---------------------------
    'Variables auxiliares de la Base de Datos
    '---------------------------
    Private v_des_orden_concepto As String


    '---------------------------------------------------------
    'Constructor
    '---------------------------------------------------------

    Public Sub New()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Nuevo OrdenConcepto_x_Item
    ' -------------------------------------------------------
    Public Sub nuevoOrdenConcepto_x_Item()
        ' Clears the three link fields only. The description field keeps whatever
        ' existeOrdenConcepto_x_Item last loaded into it.
        v_id_orden_concepto_x_item = ""
        v_fk_id_orden_item = ""
        v_fk_id_orden_concepto = ""
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Guardar OrdenConcepto_x_Item
    ' -------------------------------------------------------
    Public Sub guardarOrdenConcepto_x_Item()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' The Finally block closes the connection even when CLng or insercion throws.
        Try

        'Inserto la nueva relacion
        query = "INSERT INTO ordenes_conceptos_x_items "
        query &= "(fk_id_orden_item, "
        query &= "fk_id_orden_concepto) "
        ' CLng throws on an empty or non-numeric string, so both setters need numeric text first.
        ' For example, "20" and "3" produce VALUES (20, 3).
        query &= "VALUES (" & CLng(v_fk_id_orden_item) & ", "
        query &= "" & CLng(v_fk_id_orden_concepto) & ") "

        ' The id of the new link is not read back, so v_id_orden_concepto_x_item stays as it was.
        conPostgreSQL.insercion(query)

        Finally
        conPostgreSQL.closeConection()
        End Try
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get Mensaje de Error
    ' -------------------------------------------------------
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Limpiar Mensaje de Error
    ' -------------------------------------------------------
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub


    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Set fk_id_orden_item
    ' -------------------------------------------------------
    Public Sub setfk_id_orden_item(ByVal fk_id_orden_item As String)
        ' Only stores the value. Conversion and validation happen in guardarOrdenConcepto_x_Item.
        v_fk_id_orden_item = fk_id_orden_item
    End Sub


    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Set fk_id_orden_concepto
    ' -------------------------------------------------------
    Public Sub setfk_id_orden_concepto(ByVal fk_id_orden_concepto As String)
        v_fk_id_orden_concepto = fk_id_orden_concepto
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get id_orden_concepto_x_item
    ' -------------------------------------------------------
    Public Function getid_orden_concepto_x_item() As String
        Return v_id_orden_concepto_x_item
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get fk_id_orden_item
    ' -------------------------------------------------------
    Public Function getfk_id_orden_item() As String
        Return v_fk_id_orden_item
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get fk_id_orden_concepto
    ' -------------------------------------------------------
    Public Function getfk_id_orden_concepto() As String
        Return v_fk_id_orden_concepto
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get des_orden_concepto
    ' -------------------------------------------------------
    Public Function getdes_orden_concepto() As String
        ' Filled only by a successful existeOrdenConcepto_x_Item. Neither getOrdenConcepto_x_Orden
        ' nor guardarOrdenConcepto_x_Item sets it.
        Return v_des_orden_concepto
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get OrdenConcepto_x_Item por su id
    ' -------------------------------------------------------
    Public Sub getOrdenConcepto_x_Orden(ByVal idOrdenConcepto_x_Orden As Long)
        'Abro la conexion
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_orden_concepto_x_item, "
        query &= "fk_id_orden_item, "
        query &= "fk_id_orden_concepto "
        query &= "FROM ordenes_conceptos_x_items "
        ' Despite the parameter name, the filter is on the link's own id,
        ' id_orden_concepto_x_item.
        query &= "WHERE id_orden_concepto_x_item = " & idOrdenConcepto_x_Orden & " "

        'Hago la consulta
        conPostgreSQL.consultas(query)

        'Cierro la conexion
        conPostgreSQL.closeConection()

        'Cargo los datos en las variables de clase
        v_id_orden_concepto_x_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_concepto_x_item"))
        ' Read after closeConection, relying on conPostgreSQL keeping the result.
        v_fk_id_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
        ' Only the three link columns are loaded here. The description field is not touched.
        v_fk_id_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_concepto"))
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si el item tiene algun concepto relacionado
    ' -------------------------------------------------------
    Public Function existeOrdenConcepto_x_Item(ByVal idOrdenItem As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'controlo si el item tiene conceptos relacionados
        query = "SELECT oci.id_orden_concepto_x_item, "
        query &= "oci.fk_id_orden_item, "
        query &= "oci.fk_id_orden_concepto, "
        query &= "oc.des_orden_concepto "
        ' Listing the two tables and matching fk_id_orden_concepto to id_orden_concepto in WHERE
        ' works as an inner join. A link whose concept row is absent from ordenes_conceptos is
        ' therefore not found.
        query &= "FROM ordenes_conceptos_x_items AS oci, "
        query &= "ordenes_conceptos AS oc "
        query &= "WHERE oci.fk_id_orden_concepto = oc.id_orden_concepto "
        ' Filters by order item, so the check answers whether item idOrdenItem has any concept.
        query &= "AND oci.fk_id_orden_item = " & idOrdenItem & " "

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        ' Each field holds one value, so when the item has several concepts only the row that
        ' getCampo returns is loaded.
        If conPostgreSQL.estaVacio() = False Then
            MensajedeError = "El concepto está relacionado con alguna Orden !!"
            v_id_orden_concepto_x_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_concepto_x_item"))
            v_fk_id_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_item"))
            v_fk_id_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_concepto"))
            v_des_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_concepto"))
            existeOrdenConcepto_x_Item = True
        Else
            ' No link found, so the fields and MensajedeError stay unchanged.
            existeOrdenConcepto_x_Item = False
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Eliminar Orden_Concepto_x_Item
    ' -------------------------------------------------------
    Public Sub eliminarOrdenConcepto_x_Orden(ByVal idOrden As Long, ByVal esPresupuesto As Boolean)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Borro los conceptos de los items de la orden
        query = "DELETE "
        query &= "FROM ordenes_conceptos_x_items  "
        ' The subquery selects the items of order idOrden that carry the requested es_presupuesto
        ' value. Only their concept links are deleted, and the items with the other value keep
        ' theirs.
        query &= "WHERE fk_id_orden_item in "
        query &= "( SELECT "
        query &= "oi.id_orden_item "
        query &= "FROM ordenes_items as oi "
        ' The Boolean is joined in as text, so False and order 5 give WHERE oi.es_presupuesto =
        ' 'False' AND oi.fk_id_orden = 5.
        query &= "WHERE oi.es_presupuesto = '" & esPresupuesto & "' "
        query &= "AND oi.fk_id_orden = " & idOrden & " ) "

        ' Runs the whole DELETE with its subquery as one statement before the connection is
        ' closed.
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub


End Class
