''' <summary>
''' Shows one repair order across several tabs, for the order id the caller stores in idOrden before
''' the form loads. The Load handler builds two local item tables, loads the order through clsOrden
''' and then fills the tabs in turn, partly itself and partly through helpers that read clsOrden,
''' clsCliente, clsHerramienta and the accessory, state, item and order data-set providers. The
''' helpers share the myDataset field and the counter i, and each one traps its own exceptions,
''' shows the message and logs it with its own name. An error inside one helper therefore does not
''' stop the later steps of Load. Double-clicking a row of the orders grid opens another instance of
''' this form for that row's order.
''' </summary>
Public Class frmInfoOrden
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds whichever data set was fetched last. llenarAccesorios, llenarGrillaPresupuesto and
    ''' llenarGrillaReparacion each overwrite it, so its contents are only meaningful inside the
    ''' helper that just loaded it.
    ''' </summary>
    Dim myDataset As DataSet
    ''' <summary>
    ''' Local table bound to the budget grid. It is built once in Load, then cleared and refilled by
    ''' llenarGrillaPresupuesto.
    ''' </summary>
    Dim myDatasetItemsPresup As DataSet = New DataSet()
    Dim myDatasetItems As DataSet = New DataSet()

    ''' <summary>
    ''' Must be set by the caller before the form is shown, because Load and every helper read it to
    ''' select the order.
    ''' </summary>
    Public idOrden As Long
    ''' <summary>
    ''' Shared loop counter. llenarAccesorios reads its value after the loop ends, so that loop must
    ''' not be changed to a local counter without also changing the label.
    ''' </summary>
    Dim i As Integer


    ''' <summary>
    ''' The order of steps matters here. The item tables must exist before the grid helpers add rows
    ''' to them, and clsOrden must be loaded before its getters are read. The tool id box must also
    ''' be filled before llenarGrillaOrdenes filters by it.
    ''' </summary>
    Private Sub frmInfoOrden_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Creo el set
            myDatasetItemsPresup.Tables.Add("Items")
            ' The "$ Total" column is typed as Double, so sorting the grid by it is numeric. The
            ' other columns are added without a type and hold strings.
            myDatasetItemsPresup.Tables("Items").Columns.Add("Cantidad")
            myDatasetItemsPresup.Tables("Items").Columns.Add("Descripcion")
            myDatasetItemsPresup.Tables("Items").Columns.Add("$ Total", GetType(Double))

            ' Same shape as the budget table. In both tables the column order must match the
            ' argument order of Rows.Add in the helpers and the column indices styled there.
            myDatasetItems.Tables.Add("Items")
            myDatasetItems.Tables("Items").Columns.Add("Cantidad")
            myDatasetItems.Tables("Items").Columns.Add("Descripcion")
            myDatasetItems.Tables("Items").Columns.Add("$ Total", GetType(Double))

            ' Loads the order into clsOrden, and every clsOrden getter below reads what this call
            ' loaded. The client and tool ids passed to the later helpers also come from this
            ' load.
            clsOrden.getOrden(idOrden)

            ' PESTAÑA 1

            txtIDOrden.Text = idOrden
            ' llenarGrillaOrdenes and btnOrdenes_Click both read the tool id from this text box,
            ' not from clsOrden.
            txtIDHerramienta.Text = clsOrden.getfk_id_herramienta

            txtdes_orden_tipo_de_servicio.Text = clsOrden.getdes_orden_tipo_de_servicio
            txtdes_orden_tipo_de_servicio_inicial.Text = clsOrden.getdes_orden_tipo_de_servicio_inicial
            txtdes_orden_estado.Text = clsOrden.getdes_orden_estado
            txtPrioridad.Text = clsOrden.getprioridad_orden.Trim()

            txtfec_ingreso_orden.Text = clsOrden.getfec_ingreso_orden
            txtfec_prometido_orden.Text = clsOrden.getfec_prometido_orden
            txtfec_egreso_orden.Text = clsOrden.getfec_egreso_orden

            txtobs_orden.Text = clsOrden.getobs_orden
            txtdiag_cliente_orden.Text = clsOrden.getdiag_cliente_orden

            llenarAccesorios()

            ' PESTAÑA 2

            Call llenarDatosCliente(clsOrden.getfk_id_cliente)

            ' PESTAÑA 3
            Call llenarDatosHerramienta(clsOrden.getfk_id_herramienta)

            ' PESTAÑA 4

            Call llenarGrillaOrdenes()

            ' PESTAÑA 5

            Call llenarGrillaEstados()

            ' PESTAÑA 6

            txtdiag_cliente_orden.Text = clsOrden.getdiag_cliente_orden
            txtdiag_tecnico_orden.Text = clsOrden.getdiag_tecnico_orden

            ' PESTAÑA 7
            Call llenarGrillaPresupuesto()

            ' llenarGrillaPresupuesto has just called clsOrden.getOrden again with the same
            ' idOrden, so these getters still read this order.
            txtobs_importe_presupuesto.Text = clsOrden.getobs_importe_presupuesto

            txtdes_tecnico_presupuesto.Text = clsOrden.getdes_tecnico_presupuesto
            txtfec_presupuestado_orden.Text = clsOrden.getfec_presupuestado_orden


            ' PESTAÑA 8
            Call llenarGrillaReparacion()
            txtobs_importe.Text = clsOrden.getobs_importe

            txtdes_tecnico_reparacion.Text = clsOrden.getdes_tecnico_reparacion
            txtfec_reparado_orden.Text = clsOrden.getfec_reparado_orden

        Catch ex As Exception
            ' Catches only failures in Load's own statements. Each helper handles its own errors,
            ' so they do not reach this point.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is the message, the form name and the method name, separated by single
            ' spaces.
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "frmInfoOrden_Load"))
        End Try
    End Sub

#Region "Funciones"

    ' Funcion que se llama para llenar la lista con los accesorios de la orden
    Private Sub llenarAccesorios()

        Try

            ' Each row of the "TablaMultiple" table of the result adds its desOrdenAccesorio value
            ' to the list, in row order.
            myDataset = clsOrdenes_Accesorios_x_Ordenes.getOrdenes_Accesorios_x_Ordenes_DataSet(idOrden)
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                ListaAccesorios.Items.Add(myDataset.Tables("TablaMultiple").Rows(i)!desOrdenAccesorio)
            Next i

            ' After For...Next, i holds one past the last index, which is the row count. For
            ' example, 3 rows end the loop with i = 3, and 0 rows skip the body and leave i = 0.
            lblAccesoriosSeleccionados.Text = "Cantidad de Accesorios: " & i

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarAccesorios"))
        End Try

    End Sub

    ' Funcion que se llama para llenar los datos del cliente
    Private Sub llenarDatosCliente(ByVal idCliente As Long)

        Try

            ' Loads the client into clsCliente's state, which the getters below then read. The id
            ' comes from the order loaded in Load.
            clsCliente.getCliente(idCliente)

            txtdes_cliente.Text = clsCliente.getdes_cliente

            txttel_cliente.Text = clsCliente.gettel_cliente
            txtcel_cliente.Text = clsCliente.getcel_cliente
            txtdir_cliente.Text = clsCliente.getdir_cliente
            txtbarrio_cliente.Text = clsCliente.getbarrio_cliente
            txtloc_cliente.Text = clsCliente.getloc_cliente
            txtprov_cliente.Text = clsCliente.getprov_cliente
            txtcp_cliente.Text = clsCliente.getcp_cliente
            txtmail_cliente.Text = clsCliente.getmail_cliente
            txtfec_ing_cliente.Text = clsCliente.getfec_ing_cliente
            txtdes_iva_cliente.Text = clsCliente.getdes_tipo_iva
            txtcuit_cliente.Text = clsCliente.getcuit_cliente
            txtib_cliente.Text = clsCliente.getib_cliente

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosCliente"))
        End Try

    End Sub

    ' Funcion que se llama para llenar los datos de la herramienta
    Private Sub llenarDatosHerramienta(ByVal idHerramienta As Long)

        Try

            ' Loads the tool into clsHerramienta, and the getters below read that loaded state.
            ' Model, brand, use and type descriptions all come from this single load.
            clsHerramienta.getHerramienta(idHerramienta)

            txtnro_serie.Text = clsHerramienta.getnro_serie_herramienta
            txtdes_casa_de_venta.Text = clsHerramienta.getdes_casa_de_venta
            txtnro_factura.Text = clsHerramienta.getnro_fac_herramienta
            txtfec_compra.Text = clsHerramienta.getfec_com_herramienta
            txtfec_fab.Text = clsHerramienta.getfec_fab_herramienta
            txtTipo.Text = clsHerramienta.gettipo_herramienta

            txtcod_herramienta_modelo.Text = clsHerramienta.getcod_herramienta_modelo
            txtdes_herramienta_modelo.Text = clsHerramienta.getdes_herramienta_modelo
            txtgarantia_herramienta_modelo.Text = clsHerramienta.getgarantia_herramienta_modelo

            txtdes_marca.Text = clsHerramienta.getdes_herramienta_modelo_marca
            txtdes_uso.Text = clsHerramienta.getdes_herramienta_modelo_uso
            txtdes_tipo.Text = clsHerramienta.getdes_herramienta_modelo_tipo

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosHerramienta"))
        End Try

    End Sub

    ' Funcion que se llama para llenar la grilla de los estados de la orden
    Private Sub llenarGrillaEstados()

        Try
            ' Binds the grid to the whole data set and selects the table through DataMember. The
            ' width settings below address columns by position and assume at least four columns;
            ' fewer columns throw an exception that the catch below handles.
            GrillaEstados.DataSource = clsOrdenes_Estados_x_Ordenes.getOrdenes_Estados_x_Ordenes_DataSet(idOrden)
            GrillaEstados.DataMember = "TablaMultiple"

            GrillaEstados.Columns(0).Visible = False

            GrillaEstados.Columns(1).Width = 100
            GrillaEstados.Columns(2).Width = 120
            GrillaEstados.Columns(3).Width = 150

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaEstados"))
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ' Funcion que se llama para llenar la grilla de los items del presupuesto
    Private Sub llenarGrillaPresupuesto()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clearing first means a repeated call shows the current items instead of appending to
            ' the earlier ones. The table must already have been created in Load, or this line
            ' throws.
            myDatasetItemsPresup.Tables("Items").Rows.Clear()

            Dim cadena As String = "" ' Descripcion
            Dim importes As Double = 0

            ' Differs from the call in llenarGrillaReparacion only in the True argument; both read
            ' the same "TablaMultiple" columns.
            myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, True)

            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                cadena = ""
                ' The description concatenates CodDesRepuesto, DesTarea and DesConcepto in that
                ' order, with no separator, and skips any that are DBNull. A row with only
                ' DesTarea set shows just that text, and a row with all three null shows an empty
                ' string.
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))) Then cadena = cadena & CStr(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea"))) Then cadena = cadena & myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto"))) Then cadena = cadena & myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")

                ' The "$ Total" cell is stored as the total rounded to two decimals. The running sum
                ' uses the unrounded value, so the grand total can differ by cents from the sum of
                ' the lines shown.
                myDatasetItemsPresup.Tables("Items").Rows.Add(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad"), cadena, Format(CType(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"), Double), "0.00"))
                importes = importes + CType(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"), Double)

            Next i

            grillaPresupuesto.DataSource = myDatasetItemsPresup
            grillaPresupuesto.DataMember = "Items"

            ' Indices 0, 1 and 2 are Cantidad, Descripcion and "$ Total", in the order Load added
            ' them.
            grillaPresupuesto.Columns(0).Width = 60
            grillaPresupuesto.Columns(1).Width = 200
            grillaPresupuesto.Columns(2).Width = 80
            grillaPresupuesto.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grillaPresupuesto.Columns(2).DefaultCellStyle.Format = "0.00"

            ' Reloads the order to read the percentage for this tab.
            clsOrden.getOrden(idOrden)

            ' The percentage is formatted to two decimals and then parsed back from the text box
            ' on the next line. The value used is therefore the rounded text, converted with the
            ' current culture's number format.
            txtporc_desc_orden_presupuesto.Text = Format(CDbl(clsOrden.getporc_desc_presupuesto), "0.00")

            ' Adds the percentage of the line sum to that sum. For example, lines summing to 200
            ' with 10.00 in the box give 200 + 10 * 200 / 100 = 220.00.
            importes = importes + (CDbl(txtporc_desc_orden_presupuesto.Text) * importes / 100)
            txtImporteTotalPresupuesto.Text = Format(importes, "0.00")

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaPresupuesto"))
        End Try
        ' Repeated after the Try block because an exception skips the reset inside it.
        Me.Cursor = Cursors.Default

    End Sub

    ' Llena la grilla con los items de la reparacion
    Private Sub llenarGrillaReparacion()

        Try
            Me.Cursor = Cursors.WaitCursor

            myDatasetItems.Tables("Items").Rows.Clear()

            Dim cadena As String = "" ' Descripcion
            Dim importes As Double = 0

            ' The False argument is the only difference from the budget call, so this tab shows
            ' the other set of items with the same columns.
            myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, False)

            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1

                cadena = ""

                ' Builds the description from CodDesRepuesto, DesTarea and DesConcepto exactly as
                ' the budget grid does, skipping nulls and adding no separator.
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))) Then
                    cadena = cadena & CStr(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))
                End If
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea"))) Then
                    cadena = cadena & myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")
                End If
                If (Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto"))) Then
                    cadena = cadena & myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")
                End If

                ' As in the budget grid, the cell gets the total rounded to two decimals while
                ' importes sums the unrounded values.
                myDatasetItems.Tables("Items").Rows.Add(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad"), cadena, Format(CType(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"), Double), "0.00"))
                importes = importes + CType(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"), Double)

            Next i

            grillaReparacion.DataSource = myDatasetItems
            grillaReparacion.DataMember = "Items"

            grillaReparacion.Columns(0).Width = 60
            grillaReparacion.Columns(1).Width = 200
            grillaReparacion.Columns(2).Width = 80
            grillaReparacion.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grillaReparacion.Columns(2).DefaultCellStyle.Format = "0.00"

            clsOrden.getOrden(idOrden)
            ' Reads this tab's percentage from getporc_desc_orden, not the budget's
            ' getporc_desc_presupuesto, after reloading the order.
            txtporc_desc_orden.Text = Format(CDbl(clsOrden.getporc_desc_orden), "0.00")

            ' Same formula as the budget tab. For example, a sum of 150 with 5.00 gives 150 + 5 *
            ' 150 / 100 = 157.50.
            importes = importes + (CDbl(txtporc_desc_orden.Text) * importes / 100)
            txtImporteTotal.Text = Format(importes, "0.00")

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaReparacion"))
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens frmInfoHerramienta modally for the tool shown on the first tab.
    ''' </summary>
    Private Sub btnOrdenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim myfrmInfo As New frmInfoHerramienta
            ' CLng throws if the box is empty or not numeric, and that error is shown and logged
            ' by the catch.
            myfrmInfo.idHerramienta = CLng(txtIDHerramienta.Text)
            myfrmInfo.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            myfrmInfo.Dispose()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "btnOrdenes_Click"))
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    'Funcion que muestra todos las ordenes
    Private Sub llenarGrillaOrdenes()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Filters the orders only by the tool id from the text box; the other filter arguments
            ' are passed as empty strings or 0.
            Grilla.DataSource = clsOrdenes.getOrdenes_DataSet("", "", "", txtIDHerramienta.Text, "", 0)
            Grilla.DataMember = "TablaMultiple"
            ' CantidadRegistros is read after getOrdenes_DataSet, so it reflects the query just
            ' run.
            lblOrdenes.Text = "Ordenes: " & clsOrdenes.CantidadRegistros
            ' Styling has to follow the binding because the columns only exist once the grid is
            ' bound.
            Call setearEstilos()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla"))
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ' Setea los estilos de la grilla
    Private Sub setearEstilos()
        Try

            ' Assumes the bound table has at least 16 columns. With fewer, the first missing index
            ' throws, the widths already set stay in place, and the error is shown and logged.
            Grilla.Columns(0).Width = 60
            Grilla.Columns(1).Width = 80
            Grilla.Columns(2).Width = 80
            Grilla.Columns(3).Width = 100

            Grilla.Columns(4).Width = 110
            Grilla.Columns(5).Width = 110
            Grilla.Columns(6).Width = 90
            Grilla.Columns(7).Width = 150
            Grilla.Columns(8).Width = 150
            Grilla.Columns(9).Width = 100
            Grilla.Columns(10).Width = 100
            Grilla.Columns(11).Width = 100

            Grilla.Columns(12).Width = 100
            Grilla.Columns(13).Width = 100
            Grilla.Columns(14).Width = 100
            Grilla.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(15).Width = 100
            Grilla.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos"))
        End Try

    End Sub

    ' Muestra la info de la orden seleccionada en la grilla
    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' CurrentCell is Nothing when the grid has no rows, and in that case nothing opens.
            If Not IsNothing(Grilla.CurrentCell) Then

                Dim myfrmInfo As New frmInfoOrden
                ' Takes the order id from the first cell of the current row and converts it
                ' implicitly to Long. A non-numeric value throws and is caught below.
                myfrmInfo.idOrden = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value
                ' Opens modally without an owner, and the new instance runs its own Load for the
                ' chosen order.
                myfrmInfo.ShowDialog()
                myfrmInfo.Dispose()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError((ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfo"))
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Double-clicking any part of the grid opens the order in the current row, not necessarily the
    ''' row under the pointer.
    ''' </summary>
    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        Call abrirInfo()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

#End Region

End Class
