' Keeps one repuesto record as string fields, filled either by the setters or by getRepuesto, and
' turns those fields into SQL against the repuestos and repuestos_marcas tables. Each database
' method puts a new connection object in conPostgreSQL, opens it, builds its statement in query,
' runs it and closes the connection. Quoted text goes through escaparTexto, and numbers are
' printed in invariant culture. Callers call nuevoRepuesto and then the setters before
' guardarRepuesto or actualizarRepuesto. The duplicate and usage checks return a Boolean and leave
' a message for getMensajedeError, and getStock_Repuesto derives stock from purchases,
' adjustments, pedidos and orders.
Imports System.Data.OleDb
Imports System.Globalization
Public Class clsRepuesto
    ''' <summary>
    ''' Used only by getRepuesto and getStock_Repuesto to read result columns.
    ''' </summary>
    Private util As New clsUtilidades
    ''' <summary>
    ''' MensajedeError is written only by esRepuestoRepetido, esRepuestoRepetidoActualizar and
    ''' existeMarca_en_Repuesto when they return True. query holds the SQL text last built by
    ''' whichever method ran.
    ''' </summary>
    Private MensajedeError, query As String
    ''' <summary>
    ''' Every value is kept as a string, numeric ones included; they are converted with CDbl or CLng
    ''' only when a statement is built.
    ''' </summary>
    Private v_id_repuesto, v_cod_repuesto, v_des_repuesto, v_costo_neto_repuesto, v_precio_neto_repuesto, v_porc_iva_repuesto, v_stock_min_repuesto, v_stock_ide_repuesto, v_fk_id_repuesto_marca, v_des_repuesto_marca, v_ubi_estanteria_repuesto, v_ubi_fila_repuesto, v_ubi_columna_repuesto As String

    ' Duplica las comillas simples de un texto que va entre comillas en la consulta
    Private Function escaparTexto(ByVal valor As String) As String
        ' For example, O'Ring becomes O''Ring, so the value stays inside a single SQL literal.
        Return Replace(valor, "'", "''")
    End Function

    'No tiene recordset
    Public Sub nuevoRepuesto()
        ' Only the editable fields are emptied; v_id_repuesto and v_des_repuesto_marca keep their
        ' last loaded values. CDbl and CLng throw InvalidCastException on an empty string, so
        ' every numeric setter must be called before guardarRepuesto.
        Me.v_cod_repuesto = ""
        Me.v_des_repuesto = ""
        Me.v_costo_neto_repuesto = ""
        Me.v_precio_neto_repuesto = ""
        Me.v_porc_iva_repuesto = ""
        Me.v_stock_min_repuesto = ""
        Me.v_stock_ide_repuesto = ""
        Me.v_fk_id_repuesto_marca = ""
        Me.v_ubi_estanteria_repuesto = ""
        Me.v_ubi_fila_repuesto = ""
        Me.v_ubi_columna_repuesto = ""

    End Sub


    ''' <summary>
    ''' Inserts a new row from the current fields without setting id_repuesto. Callers check
    ''' esRepuestoRepetido first, because nothing here rejects a repeated cod_repuesto.
    ''' </summary>
    Public Sub guardarRepuesto()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Try

        Me.query = "INSERT INTO repuestos "
        Me.query += "(cod_repuesto, "
        Me.query += "des_repuesto, "
        Me.query += "costo_neto_repuesto, "
        Me.query += "precio_neto_repuesto, "
        Me.query += "porc_iva_repuesto, "
        Me.query += "fk_id_repuesto_marca, "
        Me.query += "ubi_estanteria_repuesto, "
        Me.query += "ubi_fila_repuesto, "
        Me.query += "ubi_columna_repuesto, "
        Me.query += "stock_min_repuesto, "
        Me.query += "stock_ide_repuesto) "
        Me.query += "VALUES ('" & escaparTexto(Me.v_cod_repuesto) & "', "
        Me.query += "'" & escaparTexto(Me.v_des_repuesto) & "', "
        ' CDbl parses the text with the current culture and ToString prints it invariantly, so
        ' under a comma-decimal culture "12,5" becomes 12.5 in the SQL. Non-numeric text throws
        ' before anything is sent.
        Me.query += "" & CDbl(Me.v_costo_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        Me.query += "" & CDbl(Me.v_precio_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        Me.query += "" & CDbl(Me.v_porc_iva_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        ' CLng rounds a fractional string to the nearest integer, with halves going to the even
        ' neighbour, so "2.5" is written as 2.
        Me.query += "" & CLng(Me.v_fk_id_repuesto_marca) & ", "
        Me.query += "'" & escaparTexto(Me.v_ubi_estanteria_repuesto) & "', "
        Me.query += "'" & escaparTexto(Me.v_ubi_fila_repuesto) & "', "
        Me.query += "'" & escaparTexto(Me.v_ubi_columna_repuesto) & "', "
        Me.query += "" & CDbl(Me.v_stock_min_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        Me.query += "" & CDbl(Me.v_stock_ide_repuesto).ToString(CultureInfo.InvariantCulture) & ") "

        conPostgreSQL.insercion(query)
        Finally
            ' Finally closes the connection even when a conversion or the insert throws.
            conPostgreSQL.closeConection()
        End Try
    End Sub


    Public Function getMensajedeError() As String
        Return Me.MensajedeError
    End Function


    ''' <summary>
    ''' The checks only ever set the message and never clear it, so callers reset it here before a
    ''' new round of validation.
    ''' </summary>
    Public Sub limpiarMensajedeError()
        Me.MensajedeError = ""
    End Sub


    Public Sub setcod_repuesto(ByVal cod_repuesto As String)
        Me.v_cod_repuesto = cod_repuesto
    End Sub


    Public Sub setdes_repuesto(ByVal des_repuesto As String)
        Me.v_des_repuesto = des_repuesto
    End Sub


    Public Sub setcosto_neto_repuesto(ByVal costo_neto_repuesto As String)
        Me.v_costo_neto_repuesto = costo_neto_repuesto
    End Sub


    Public Sub setprecio_neto_repuesto(ByVal precio_neto_repuesto As String)
        Me.v_precio_neto_repuesto = precio_neto_repuesto
    End Sub


    Public Sub setporc_iva_repuesto(ByVal porc_iva_repuesto As String)
        Me.v_porc_iva_repuesto = porc_iva_repuesto
    End Sub


    Public Sub setstock_min_repuesto(ByVal stock_min_repuesto As String)
        Me.v_stock_min_repuesto = stock_min_repuesto
    End Sub


    Public Sub setstock_ide_repuesto(ByVal stock_ide_repuesto As String)
        Me.v_stock_ide_repuesto = stock_ide_repuesto
    End Sub


    Public Sub setfk_id_repuesto_marca(ByVal fk_id_repuesto_marca As String)
        Me.v_fk_id_repuesto_marca = fk_id_repuesto_marca
    End Sub


    ''' <summary>
    ''' This setter and the two below store the location parts in upper case, so "b" is saved as
    ''' "B". A Nothing argument throws NullReferenceException.
    ''' </summary>
    Public Sub setubi_fila_repuesto(ByVal ubi_fila_repuesto As String)
        Me.v_ubi_fila_repuesto = ubi_fila_repuesto.ToUpper()

    End Sub


    Public Sub setubi_estanteria_repuesto(ByVal ubi_estanteria_repuesto As String)
        Me.v_ubi_estanteria_repuesto = ubi_estanteria_repuesto.ToUpper()

    End Sub


    Public Sub setubi_columna_repuesto(ByVal ubi_columna_repuesto As String)
        Me.v_ubi_columna_repuesto = ubi_columna_repuesto.ToUpper()

    End Sub


    'No tiene recordset
    Public Sub actualizarRepuesto(ByVal idRepuesto As Long)
        ' Overwrites every editable column of the row whose id_repuesto equals idRepuesto,
        ' cod_repuesto included. The values are converted only after the connection is opened.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE repuestos "
        query += "SET cod_repuesto = '" & escaparTexto(v_cod_repuesto) & "', "
        query += "des_repuesto = '" & escaparTexto(v_des_repuesto) & "', "
        query += "ubi_columna_repuesto = '" & escaparTexto(v_ubi_columna_repuesto) & "', "
        query += "ubi_fila_repuesto = '" & escaparTexto(v_ubi_fila_repuesto) & "', "
        query += "ubi_estanteria_repuesto = '" & escaparTexto(v_ubi_estanteria_repuesto) & "', "
        query += "costo_neto_repuesto = " & CDbl(v_costo_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "precio_neto_repuesto = " & CDbl(v_precio_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "porc_iva_repuesto = " & CDbl(v_porc_iva_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "fk_id_repuesto_marca = " & CLng(v_fk_id_repuesto_marca) & ", "
        query += "stock_min_repuesto = " & CDbl(v_stock_min_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "stock_ide_repuesto = " & CDbl(v_stock_ide_repuesto).ToString(CultureInfo.InvariantCulture) & " "
        query += "WHERE (id_repuesto = " & (idRepuesto) & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub


    'No tiene recordset
    Public Sub actualizarRepuesto_x_Codigo(ByVal codRepuesto As String)
        ' Matches rows by code instead of id and changes only the description, cost, price and IVA
        ' percentage. Location, stock and brand are left alone, and every row sharing codRepuesto
        ' is updated.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE repuestos "
        query += "SET des_repuesto = '" & escaparTexto(v_des_repuesto) & "', "
        query += "costo_neto_repuesto = " & CDbl(v_costo_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "precio_neto_repuesto = " & CDbl(v_precio_neto_repuesto).ToString(CultureInfo.InvariantCulture) & ", "
        query += "porc_iva_repuesto = " & CDbl(v_porc_iva_repuesto).ToString(CultureInfo.InvariantCulture) & " "
        query += "WHERE (cod_repuesto = '" & escaparTexto(codRepuesto) & "')"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub


    Public Function getid_repuesto() As String
        Return Me.v_id_repuesto
    End Function


    Public Function getcod_repuesto() As String
        Return Me.v_cod_repuesto
    End Function


    Public Function getdes_repuesto() As String
        Return Me.v_des_repuesto
    End Function


    Public Function getcosto_neto_repuesto() As String
        Return Me.v_costo_neto_repuesto
    End Function


    Public Function getporc_iva_repuesto() As String
        Return Me.v_porc_iva_repuesto
    End Function


    Public Function getprecio_neto_repuesto() As String
        Return Me.v_precio_neto_repuesto
    End Function


    Public Function getstock_ide_repuesto() As String
        Return Me.v_stock_ide_repuesto
    End Function


    Public Function getstock_min_repuesto() As String
        Return Me.v_stock_min_repuesto
    End Function


    Public Function getdes_repuesto_marca() As String
        Return Me.v_des_repuesto_marca
    End Function


    Public Function getfk_id_repuesto_marca() As String
        Return Me.v_fk_id_repuesto_marca
    End Function


    Public Function getubi_estanteria_repuesto() As String
        Return Me.v_ubi_estanteria_repuesto
    End Function


    Public Function getubi_fila_repuesto() As String
        Return Me.v_ubi_fila_repuesto
    End Function


    Public Function getubi_columna_repuesto() As String
        Return Me.v_ubi_columna_repuesto
    End Function

    ' Obtiene Ubicación
    Public Function getUbicacion() As String
        ' Joins the three location parts with slashes, so shelf "A", row "3" and column "B" give
        ' "A/3/B".
        Return v_ubi_estanteria_repuesto + "/" + v_ubi_fila_repuesto + "/" + v_ubi_columna_repuesto
    End Function


    ''' <summary>
    ''' Loads one row into the fields, replacing whatever the setters had stored. The fields are
    ''' read from conPostgreSQL after closeConection has run.
    ''' </summary>
    Public Sub getRepuesto(ByVal idRepuesto As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT r.id_repuesto, "
        query += "r.cod_repuesto, "
        query += "r.des_repuesto, "
        query += "r.costo_neto_repuesto, "
        query += "r.precio_neto_repuesto, "
        query += "r.porc_iva_repuesto, "
        query += "r.fk_id_repuesto_marca, "
        query += "rm.des_repuesto_marca, "
        query += "r.stock_min_repuesto, "
        query += "r.stock_ide_repuesto, "
        query += "r.ubi_estanteria_repuesto, "
        query += "r.ubi_fila_repuesto, "
        query += "r.ubi_columna_repuesto "
        ' The comma join with the WHERE condition returns nothing for a repuesto whose
        ' fk_id_repuesto_marca matches no row in repuestos_marcas.
        query += "FROM repuestos r, "
        query += "repuestos_marcas rm "
        query += "WHERE r.fk_id_repuesto_marca = rm.id_repuesto_marca "
        query += "AND r.id_repuesto = " & idRepuesto & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_repuesto"))
        v_cod_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_repuesto"))
        v_des_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto"))

        ' Numeric columns, the brand id among them, go through obtenerNumeroNoNulo, while text
        ' columns go through obtenerValorNoNulo.
        v_costo_neto_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("costo_neto_repuesto"))
        v_porc_iva_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_iva_repuesto"))
        v_precio_neto_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("precio_neto_repuesto"))
        v_stock_ide_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("stock_ide_repuesto"))
        v_stock_min_repuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("stock_min_repuesto"))
        v_des_repuesto_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto_marca"))
        v_fk_id_repuesto_marca = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_repuesto_marca"))
        v_ubi_fila_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("ubi_fila_repuesto"))
        v_ubi_estanteria_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("ubi_estanteria_repuesto"))
        v_ubi_columna_repuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("ubi_columna_repuesto"))

    End Sub

    ''' <summary>
    ''' Changes the stored prices of every repuesto of brand idMarca directly in the table and
    ''' leaves this object's fields untouched.
    ''' </summary>
    Public Sub aplicarPorcentajeAPrecio(ByVal porc As Double, ByVal idMarca As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        Me.query = "UPDATE repuestos "
        Me.query += "SET "
        ' With porc 10 and a price of 200, the new price is 200 + 10 * 200 / 100 = 220. A negative
        ' porc lowers the price.
        Me.query += "precio_neto_repuesto = precio_neto_repuesto + (" & porc.ToString(CultureInfo.InvariantCulture) & " * precio_neto_repuesto / 100) "
        Me.query += "WHERE "
        Me.query += "fk_id_repuesto_marca = " & idMarca & " "


        conPostgreSQL.actualizacion(Me.query)
        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Used before inserting: True means some row already has this code.
    ''' </summary>
    Public Function esRepuestoRepetido(ByVal cod_repuesto As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        Me.query = "SELECT * "
        Me.query += "FROM repuestos "
        Me.query += "WHERE (cod_repuesto = '" & escaparTexto(cod_repuesto) & "')"

        conPostgreSQL.consultas(Me.query)
        ' A False result leaves any earlier MensajedeError in place.
        If (conPostgreSQL.estaVacio) Then
            esRepuestoRepetido = False
        Else
            Me.MensajedeError = "El Repuesto ya está cargado !!"
            esRepuestoRepetido = True
        End If
        conPostgreSQL.closeConection()
    End Function


    ''' <summary>
    ''' Used before updating: the record being edited is excluded through id_repuesto, so keeping
    ''' its own code is not reported as a repeat.
    ''' </summary>
    Public Function esRepuestoRepetidoActualizar(ByVal cod_repuesto As String, ByVal id_repuesto As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        Me.query = "SELECT * "
        Me.query += "FROM repuestos "
        Me.query += "WHERE ((cod_repuesto = '" & escaparTexto(cod_repuesto) & "')"
        Me.query += "AND (id_repuesto <> " & id_repuesto & ")) "

        conPostgreSQL.consultas(Me.query)
        If (conPostgreSQL.estaVacio) Then
            esRepuestoRepetidoActualizar = False
        Else
            Me.MensajedeError = "El Repuesto ya está cargado !!"
            esRepuestoRepetidoActualizar = True
        End If
        conPostgreSQL.closeConection()

    End Function


    ''' <summary>
    ''' True when at least one repuesto still points at the brand, and the message then names that
    ''' link.
    ''' </summary>
    Public Function existeMarca_en_Repuesto(ByVal idRepuestoMarca As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        Me.query = "SELECT * "
        Me.query += "FROM repuestos "
        Me.query += "WHERE (fk_id_repuesto_marca = " & idRepuestoMarca & ") "

        conPostgreSQL.consultas(Me.query)
        If conPostgreSQL.estaVacio Then
            existeMarca_en_Repuesto = False
        Else
            existeMarca_en_Repuesto = True
            Me.MensajedeError = "La Marca esta relacionado a algun Repuesto !!"
        End If

        conPostgreSQL.closeConection()
    End Function


    'No tiene recordset
    Public Sub eliminarRepuesto(ByVal idRepuesto As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        ' PostgreSQL folds the unquoted Repuestos to lower case, so this hits the same repuestos
        ' table as the other methods.
        query += "FROM Repuestos "
        query += "WHERE (id_repuesto = " & idRepuesto & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub


    ''' <summary>
    ''' Same lookup as esRepuestoRepetido, but it never touches MensajedeError.
    ''' </summary>
    Public Function existeRepuesto(ByVal cod_repuesto As String) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_repuesto "
        query += "FROM repuestos "
        query += "WHERE (cod_repuesto = '" & escaparTexto(cod_repuesto) & "')"

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeRepuesto = False
        Else
            existeRepuesto = True
        End If

        conPostgreSQL.closeConection()
    End Function

    ' Calcula Stock de Repuesto
    Public Function getStock_Repuesto(ByVal idRepuesto As Long) As Double
        ' Builds the stock with one query per call instead of reading a stored value.
        ' v_stock_ide_repuesto and v_stock_min_repuesto are not used here.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' Stock is received purchase quantity plus adjustments, minus quantities in pedidos, minus
        ' quantities used in orders. Each Coalesce turns a missing sum into 0. With 10 received,
        ' an adjustment of -2, 3 in pedidos and 1 in orders, the result is 10 - 2 - 3 - 1 = 4.
        query = "SELECT r.id_repuesto AS ID, "
        query += "Coalesce( "
        query += "(SELECT SUM(irc.can_item_remito_compra) "
        query += "FROM items_remitos_compras irc, "
        query += "repuestos_x_items_remitos_compras rirc "
        query += "WHERE irc.id_item_remito_compra = rirc.fk_id_item_remito_compra "
        query += "AND rirc.fk_id_repuesto = r.id_repuesto) "
        query += ",0)"
        query += "+"
        query += "Coalesce( "
        query += "(SELECT SUM(ras.can_repuesto_ajuste_stock) "
        query += "FROM repuestos_ajustes_stock ras "
        query += "WHERE ras.fk_id_repuesto = r.id_repuesto) "
        query += ",0)"
        query += "-"
        query += "Coalesce("
        query += "(SELECT sum(rp.can_repuesto) "
        query += "FROM Repuestos_en_Pedidos AS rp "
        query += "WHERE rp.fk_id_repuesto = r.id_repuesto) "
        query += ",0)"
        query += " -" & vbTab
        query += "Coalesce( "
        query += "(SELECT SUM(oi.cantidad_orden_item) "
        query += "FROM Ordenes_Items AS oi, "
        query += "Ordenes AS o, "
        query += "repuestos_x_items AS ri "
        query += "WHERE oi.id_orden_item = ri.fk_id_orden_item "
        query += "AND oi.fk_id_orden = o.id_orden "
        query += "AND ri.fk_id_repuesto = r.id_repuesto "
        ' Only order items whose order has fec_reparado_orden after the fixed cutoff and whose
        ' es_presupuesto is 'False' reduce the stock.
        query += "AND o.fec_reparado_orden > '01/01/1999' "
        query += "AND oi.es_presupuesto = 'False' ) "
        query += ",0) "
        query += "AS ""Stock"" "

        query += "FROM repuestos r "
        query += "WHERE r.id_repuesto = " & idRepuesto & " "
        query += "GROUP BY "
        ' Grouping by the single id gives at most one row for idRepuesto.
        query += "r.id_repuesto "

        conPostgreSQL.consultas(query)

        ' The aliased "Stock" column is read through obtenerNumeroNoNulo before the connection is
        ' closed.
        getStock_Repuesto = util.obtenerNumeroNoNulo((conPostgreSQL.getCampo("Stock")))

        conPostgreSQL.closeConection()
    End Function

End Class
