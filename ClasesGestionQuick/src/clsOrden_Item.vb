' Keeps one row of Ordenes_Items: a line of an order with a quantity, a net unit price, an IVA
' percentage and an es_presupuesto value. It also keeps totals computed for a whole order. The
' setters take strings. guardarOrdenItem converts them to numbers for the INSERT and reads the
' generated id back with RETURNING. getSumaItems adds up every item of one order with one flag
' value into the three importe fields, and no other method writes them. The numeric getters
' convert the stored text on each call, so they need an object that was loaded or fully set first.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Item

#Region "Atributos de la clase"
    '    Estructura de la clase Ordenes_Items (Items de la orden)
    '
    '    Variables de proposito general

    Private util As New clsUtilidades
    Private MensajedeError As String

    Private query As String

    '   Atributos de la tabla Ordenes_Items
    Private v_id_orden_item As String
    Private v_cantidad_orden_item As String
    Private v_precio_neto_orden_item As String
    Private v_porc_iva_orden_item As String
    Private v_fk_id_orden As String
    Private v_es_presupuesto As String

    ''' <summary>
    ''' Hold the Double default of 0 until getSumaItems runs.
    ''' </summary>
    Private v_importeNeto As Double
    Private v_importeIVA As Double
    Private v_importeTotal As Double


#End Region


#Region "Creacion y manejo de objetos"
    '####################################################################
    '
    '   Inicialización de variables cuando se crea el objeto
    '
    '####################################################################
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Blanks the six row fields but not the three totals, which keep the values of any earlier
    ''' getSumaItems call.
    ''' </summary>
    Public Sub nuevoOrdenItem()
        '   Inicializa las variables de la tabla Ordenes_Items
        v_id_orden_item = ""
        v_cantidad_orden_item = ""
        v_precio_neto_orden_item = ""
        v_fk_id_orden = ""
        v_porc_iva_orden_item = ""
        v_es_presupuesto = ""

    End Sub

#End Region


#Region "Acceso a la Base de DAtos"

#Region "Insert"

    ''' <summary>
    ''' CDbl parses each stored string with the current culture before the number is written out. In
    ''' a culture that uses a comma as the decimal separator, the text 2,5 is sent as 2.5. If any
    ''' conversion fails, the insert is not sent, and the Finally still closes the connection.
    ''' </summary>
    Public Sub guardarOrdenItem()

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Try

        query = "INSERT INTO Ordenes_Items "
        query = query + "(cantidad_orden_item, "
        query = query + "porc_iva_orden_item, "
        query = query + "precio_neto_orden_item, "
        query = query + "es_presupuesto, "
        query = query + "fk_id_orden) "
        ' Doubles are turned into text with the invariant culture. The SQL needs a point as the
        ' decimal separator, so 2.5 must not render as 2,5.
        query = query + "VALUES (" & CDbl(v_cantidad_orden_item).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query + "" & CDbl(v_porc_iva_orden_item).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query + "" & CDbl(v_precio_neto_orden_item).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        ' es_presupuesto is sent as quoted text, with single quotes doubled, and is not converted
        ' to a number.
        query = query + "'" & Replace(v_es_presupuesto, "'", "''") & "', "
        query = query + "" & CLng(v_fk_id_orden) & ") "
        ' This uses consultas rather than insercion because RETURNING produces a result row.
        ' Storing the generated key lets getid_orden_item work right after saving.
        conPostgreSQL.consultas(query & "RETURNING id_orden_item")
        v_id_orden_item = conPostgreSQL.getCampo("id_orden_item")
        Finally
            conPostgreSQL.closeConection()
        End Try
    End Sub

#End Region

#Region "Errores"

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

#End Region

#Region "Setear la clase"

    Public Sub setprecio_neto_orden_item(ByVal precio_neto_orden_item As String)
        Me.v_precio_neto_orden_item = precio_neto_orden_item
    End Sub

    Public Sub setcantidad_orden_item(ByVal cantidad_orden_item As String)
        Me.v_cantidad_orden_item = cantidad_orden_item
    End Sub

    Public Sub setfk_id_orden(ByVal fk_id_orden As String)
        Me.v_fk_id_orden = fk_id_orden
    End Sub

    Public Sub setporc_iva_orden_item(ByVal porc_iva_orden_item As String)
        Me.v_porc_iva_orden_item = porc_iva_orden_item
    End Sub

    Public Sub setes_presupuesto(ByVal es_presupuesto As String)
        Me.v_es_presupuesto = es_presupuesto
    End Sub

#End Region


#Region "Selects"

    ''' <summary>
    ''' Overwrites all six fields. They are read after closeConection, from the result that
    ''' consultas left in conPostgreSQL.
    ''' </summary>
    Public Sub getOrdenItem(ByVal id_orden_item As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oi.id_orden_item, "
        query = query + "oi.cantidad_orden_item, "
        query = query + "oi.porc_iva_orden_item, "
        query = query + "oi.precio_neto_orden_item, "
        query = query + "oi.es_presupuesto, "
        query = query + "oi.fk_id_orden "
        query = query + "FROM Ordenes_Items AS oi "
        query = query + "WHERE oi.id_orden_item = " & id_orden_item & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_orden_item = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_orden_item"))
        v_cantidad_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cantidad_orden_item"))
        v_precio_neto_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("precio_neto_orden_item"))
        v_porc_iva_orden_item = util.obtenerValorNoNulo(conPostgreSQL.getCampo("porc_iva_orden_item"))
        v_fk_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden"))
        v_es_presupuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("es_presupuesto"))

    End Sub

    ''' <summary>
    ''' The net total is SUM(cantidad * precio) and the IVA total is SUM(porc_iva * cantidad *
    ''' precio / 100), over the order's items with the given flag. For example, items 2 x 100 at 21
    ''' and 1 x 50 at 10.5 give a net total of 250 and IVA of 42 + 5.25 = 47.25. The join to Ordenes
    ''' counts only items whose order row exists. The Boolean goes into the literal as True or
    ''' False.
    ''' </summary>
    Public Sub getSumaItems(ByVal idOrden As Long, ByVal esPresupuesto As Boolean)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT "
        query = query + "SUM(oi.cantidad_orden_item * oi.precio_neto_orden_item) AS importeNeto, "
        query = query + "SUM(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item)  / 100) AS importeIVA "
        query = query + "FROM Ordenes_Items AS oi, "
        query = query + "Ordenes AS o "
        query = query + "WHERE oi.fk_id_orden = o.id_orden "
        query = query + "AND oi.fk_id_orden = " & idOrden & " "
        query = query + "AND oi.es_presupuesto = '" & esPresupuesto & "' "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_importeNeto = CDbl(util.obtenerValorNoNulo(conPostgreSQL.getCampo("importeNeto")))
        v_importeIVA = CDbl(util.obtenerValorNoNulo(conPostgreSQL.getCampo("importeIVA")))
        ' The total is added here in Double, so the figures above give 297.25.
        v_importeTotal = v_importeNeto + v_importeIVA

    End Sub

    ''' <summary>
    ''' CLng throws InvalidCastException on an empty field, for example after nuevoOrdenItem.
    ''' </summary>
    Public Function getid_orden_item() As Long
        Return CLng(v_id_orden_item)
    End Function

    ''' <summary>
    ''' Each call parses the stored text again with CDbl under the current culture. An empty field
    ''' throws InvalidCastException.
    ''' </summary>
    Public Function getprecio_neto_orden_item() As Double
        Return CDbl(v_precio_neto_orden_item)
    End Function

    Public Function getcantidad_orden_item() As Double
        Return CDbl(v_cantidad_orden_item)
    End Function

    Public Function getporc_iva_orden_item() As Double
        Return CDbl(v_porc_iva_orden_item)
    End Function

    Public Function getes_presupuesto() As String
        Return v_es_presupuesto
    End Function

    Public Function getfk_id_orden() As Long
        Return CLng(v_fk_id_orden)
    End Function

    ''' <summary>
    ''' The three importe getters only return what the last getSumaItems call stored. They do not
    ''' query the database.
    ''' </summary>
    Public Function getimporteNeto() As Double
        Return v_importeNeto
    End Function

    Public Function getimporteIVA() As Double
        Return v_importeIVA
    End Function

    Public Function getimporteTotal() As Double
        Return v_importeTotal
    End Function

#End Region


#Region "Deletes"

    ''' <summary>
    ''' Deletes every item of the order that has the given flag and leaves items with the other
    ''' flag. It filters on the same two columns as getSumaItems.
    ''' </summary>
    Public Sub eliminarOrdenItem_x_idOrden(ByVal idOrden As Long, ByVal esPresupuesto As Boolean)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query = query + "FROM Ordenes_Items "
        query = query + "WHERE (fk_id_orden = " & idOrden & ") "
        query = query + "AND (es_presupuesto = '" & esPresupuesto & "') "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

#End Region


#End Region


End Class
