' Handles the order editor's tool, client and item sections. The shared clsHerramienta object is
' reset and filled from form controls before a tool is saved or updated. Client, tool-model and
' sale-house combos are bound to DataViews built from data-access datasets, and the budget and
' repair grids are rebuilt from order items with a percentage-adjusted total. The clientesLlenos
' and herramientasModeloLlenas flags are cleared while a combo is rebound, so its
' SelectedIndexChanged handler skips loading details until binding ends. Each method catches
' exceptions, shows the message and logs it with the form name and a tag through
' escribirLineaError.
Partial Public Class frmEditarOrden
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets clsHerramienta, fills it from the second set of tool controls, and saves it under the
    ''' ID typed in txtIDNroAnterior. That ID becomes idHerramientaActual only if saving returned
    ''' normally, because any exception jumps past the assignment. A non-numeric ID makes CLng
    ''' throw, so nothing is saved.
    ''' </summary>
    Private Sub agregarHerramientaAnterior()
        Try
            clsHerramienta.nuevaHerramienta()
            ' The sale-house setter is called only when the combo has a value, so the sale house
            ' stays optional.
            If cboCasasVentasAnterior.SelectedValue <> Nothing Then clsHerramienta.setfk_id_casa_de_venta(CStr(cboCasasVentasAnterior.SelectedValue))
            clsHerramienta.setfk_id_herramienta_modelo(CStr(cboHerramientasModelosAnterior.SelectedValue))
            clsHerramienta.setnro_fac_herramienta(txtnro_factura_anterior.Text)
            clsHerramienta.setnro_serie_herramienta(txtnro_serie_anterior.Text)
            ' The purchase date is sent only when the DateTimePicker's checkbox is ticked, as the
            ' CStr of the Date, so its text follows the current culture.
            If dtfec_compra_anterior.Checked = True Then clsHerramienta.setfec_com_herramienta(CStr(dtfec_compra_anterior.Value))
            clsHerramienta.guardarHerramientaAnterior(CLng(txtIDNroAnterior.Text))
            idHerramientaActual = CLng(txtIDNroAnterior.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "agregarHerramienta")
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same reset-fill-update sequence for row idHerra, and also sends the trimmed tool
    ''' type and fabrication date text.
    ''' </summary>
    Private Sub actualizarHerramienta(ByVal idHerra As Long)
        Try
            clsHerramienta.nuevaHerramienta()
            clsHerramienta.setfk_id_herramienta_modelo(CStr(cboHerramientasModelos.SelectedValue))
            If cboCasasVentas.SelectedValue <> Nothing Then clsHerramienta.setfk_id_casa_de_venta(CStr(cboCasasVentas.SelectedValue))
            clsHerramienta.setnro_fac_herramienta(txtnro_factura.Text)
            clsHerramienta.setnro_serie_herramienta(txtnro_serie.Text)
            If dtfec_compra.Checked = True Then clsHerramienta.setfec_com_herramienta(CStr(dtfec_compra.Value))
            clsHerramienta.settipo_herramienta(cboTipoHerramienta.Text.Trim)
            clsHerramienta.setfec_fab_herramienta(txtfec_fab_herramienta.Text.Trim)
            clsHerramienta.actualizarHerramienta(idHerra)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarHerramienta")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the same controls as actualizarHerramienta except type and fabrication date, so those
    ''' two fields are not set on the object before updating idHerra.
    ''' </summary>
    Private Sub actualizarHerramientaAnterior(ByVal idHerra As Long)
        Try
            clsHerramienta.nuevaHerramienta()
            clsHerramienta.setfk_id_herramienta_modelo(CStr(cboHerramientasModelos.SelectedValue))
            If cboCasasVentas.SelectedValue <> Nothing Then clsHerramienta.setfk_id_casa_de_venta(CStr(cboCasasVentas.SelectedValue))
            clsHerramienta.setnro_fac_herramienta(txtnro_factura.Text)
            clsHerramienta.setnro_serie_herramienta(txtnro_serie.Text)
            If dtfec_compra.Checked = True Then clsHerramienta.setfec_com_herramienta(CStr(dtfec_compra.Value))
            clsHerramienta.actualizarHerramienta(idHerra)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarHerramienta")
        End Try
    End Sub
    ''' <summary>
    ''' clientesLlenos is false while DataSource and members are assigned, because binding fires
    ''' SelectedIndexChanged and the handler must not call llenarDatosCliente with a half-bound
    ''' value. An empty filter and sort with OriginalRows shows every row as loaded.
    ''' </summary>
    Public Sub llenarClientes()
        Try
            clientesLlenos = False
            Dim dv As New DataView(clsClientes.getDescripcionTelefonos_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboClientes.DataSource = dv
            cboClientes.DisplayMember = "Cliente"
            cboClientes.ValueMember = "ID"
            clientesLlenos = True
            ' Preselecting GlobalIDCliente fires SelectedIndexChanged after the flag is true, so
            ' that client's data is loaded into the form.
            If GlobalIDCliente <> Nothing Then cboClientes.SelectedValue = GlobalIDCliente
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientes")
        End Try
    End Sub
    Private Sub cboClientes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClientes.SelectedIndexChanged
        Try
            ' The form is marked as changed on every selection change, including those raised
            ' while the list is being bound.
            ponerHAYCAMBIOSenTRUE()
            'Si la lista de clientes esta vacia, no ejecuto la funcion
            If clientesLlenos = True Then
                'Obtengo el dato del cliente ID
                llenarDatosCliente(CLng(cboClientes.SelectedValue))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosCliente")
        End Try
    End Sub
    Private Sub btnABMClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnABMClientes.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Cleared before the dialog opens, so the reload below preselects a client only if
            ' GlobalIDCliente gets a value while the dialog is open.
            GlobalIDCliente = Nothing
            Dim frm As New frmABMClientes
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog(Me)
            ' Forms shown with ShowDialog are not disposed when closed, so it is done here.
            frm.Dispose()
            ' Rebinding picks up any clients added or changed in the dialog.
            llenarClientes()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMClientes_Click")
        End Try
        ' Placed after the Try so the cursor is restored on errors as well.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnABMHerramientasModelos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnABMHerramientasModelos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Cleared so the reload below preselects a model only if GlobalIDHerramientaModelo is
            ' set while the dialog is open.
            GlobalIDHerramientaModelo = Nothing
            Dim frm As New frmABMHerramientasModelos
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog(Me)
            frm.Dispose()
            llenarHerramientasModelos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMHerramientasModelos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Public Sub llenarHerramientasModelos()
        Try
            herramientasModeloLlenas = False
            ' Each combo gets its own DataView over a separately fetched dataset. Two combos
            ' sharing one DataView would share a CurrencyManager and always show the same
            ' selection.
            Dim dv As New DataView(clsHerramientas_Modelos.getModelosCodigos_Herramientas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboHerramientasModelos.DataSource = dv
            cboHerramientasModelos.DisplayMember = "Modelo"
            cboHerramientasModelos.ValueMember = "ID"

            Dim dv2 As New DataView(clsHerramientas_Modelos.getModelosCodigos_Herramientas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboHerramientasModelosAnterior.DataSource = dv2
            cboHerramientasModelosAnterior.DisplayMember = "Modelo"
            cboHerramientasModelosAnterior.ValueMember = "ID"

            herramientasModeloLlenas = True
            ' Both combos get the same model. Selecting it in cboHerramientasModelos runs its
            ' handler, which loads the model details.
            If GlobalIDHerramientaModelo <> Nothing Then
                cboHerramientasModelos.SelectedValue = GlobalIDHerramientaModelo
                cboHerramientasModelosAnterior.SelectedValue = GlobalIDHerramientaModelo
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientes")
        End Try
    End Sub
    Public Sub llenarCasasDeVentas()
        Try
            Dim dv As New DataView(clsCasas_de_Ventas.getDescripcion_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboCasasVentas.DataSource = dv
            cboCasasVentas.DisplayMember = "Descripcion"
            cboCasasVentas.ValueMember = "ID"
            ' SelectedIndex -1 leaves the combo blank after binding, so no sale house is chosen
            ' unless GlobalIDCasaDeVenta is set. The save methods then skip the setter.
            cboCasasVentas.SelectedIndex = -1

            Dim dv2 As New DataView(clsCasas_de_Ventas.getDescripcion_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboCasasVentasAnterior.DataSource = dv2
            cboCasasVentasAnterior.DisplayMember = "Descripcion"
            cboCasasVentasAnterior.ValueMember = "ID"
            cboCasasVentasAnterior.SelectedIndex = -1

            If GlobalIDCasaDeVenta <> Nothing Then
                cboCasasVentas.SelectedValue = GlobalIDCasaDeVenta
                cboCasasVentasAnterior.SelectedValue = GlobalIDCasaDeVenta
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarCasasDeVentas")
        End Try
    End Sub
    Private Sub cboHerramientasModelos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHerramientasModelos.SelectedIndexChanged
        Try
            ' The form is marked as changed before the flag check, even during binding.
            ponerHAYCAMBIOSenTRUE()
            'Si la lista de modelos esta vacia, no ejecuto la funcion
            If herramientasModeloLlenas = True Then
                'Obtengo el dato de la herramienta modelo ID
                llenarDatosHerramientaModelo(CLng(cboHerramientasModelos.SelectedValue))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cboHerramientasModelos_SelectedIndexChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the model into clsHerramienta_Modelo, then copies its code, description, warranty,
    ''' brand, use and type into the text boxes. The getters are read right after the load, so they
    ''' reflect this ID.
    ''' </summary>
    Private Sub llenarDatosHerramientaModelo(ByVal idHerramientaModelo As Long)
        Try
            clsHerramienta_Modelo.getHerramientaModelo(idHerramientaModelo)
            txtcod_herramienta_modelo.Text = clsHerramienta_Modelo.getcod_herramienta_modelo
            txtdes_herramienta_modelo.Text = clsHerramienta_Modelo.getdes_herramienta_modelo
            txtgarantia_herramienta_modelo.Text = clsHerramienta_Modelo.getgarantia_herramienta_modelo
            txtdes_marca.Text = clsHerramienta_Modelo.getdes_herramienta_modelo_marca
            txtdes_uso.Text = clsHerramienta_Modelo.getdes_herramienta_modelo_uso
            txtdes_tipo.Text = clsHerramienta_Modelo.getdes_herramienta_modelo_tipo
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosHerramientaModelo")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the budget grid. Items are fetched with the flag True, and each row gets quantity
    ''' plus a stock note, a built description, and the total as two-decimal text. The raw totals
    ''' are summed and then adjusted by the order's budget percentage.
    ''' </summary>
    Private Sub llenarGrillaPresupuesto()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Existing rows are cleared first, so repeated calls do not add duplicate rows.
            myDatasetItemsPresup.Tables("Items").Rows.Clear()
            Dim recuento As String = ""
            Dim dblStock As Double
            Dim Total As Double = 0
            Dim total_retorno As String
            myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, True)
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                'Arma la descripcion
                recuento = ""
                ' Code, task and concept texts are joined with no separator and null columns are
                ' skipped. A row with only DesTarea shows just that text.
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto")) Then recuento = recuento & CStr(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")) Then recuento = recuento & myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")) Then recuento = recuento & myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")
                'Si hay valor en el stock, busco en el item de la tabla el valor del stock, caso contrario es un item que cambio la descripcion entonces no tiene stock en particular
                'Si aun no se ha entregado el trabajo
                total_retorno = ""
                ' The stock note is added only while the egreso date held by clsOrden is blank.
                ' clsOrden is only reloaded with getOrden(idOrden) further down, so this check
                ' reads whatever order it holds at this point.
                If Trim(clsOrden.getfec_egreso_orden) = "" Then
                    If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("IDRepuesto")) Then
                        dblStock = clsRepuesto.getStock_Repuesto(CLng(myDataset.Tables("TablaMultiple").Rows(i).Item("IDRepuesto")))
                        ' Quantity 3 with stock 2 gives "3 (2)**", marking a shortage. Quantity 2
                        ' with stock 5 gives "2 (5)". Rows without IDRepuesto get no note.
                        If CDbl(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad")) > dblStock Then
                            total_retorno = total_retorno + " (" + CStr(dblStock) + ")**"
                        Else
                            total_retorno = total_retorno + " (" + CStr(dblStock) + ")"
                        End If
                    End If
                End If
                ' Values are passed in quantity, description, total order, which the column widths
                ' below rely on.
                myDatasetItemsPresup.Tables("Items").Rows.Add(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad") & total_retorno, recuento, Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i).Item("Total")), "0.00"))
                ' The unrounded value is summed, not the formatted text.
                Total = Total + CDbl(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"))
            Next i
            grillaPresupuesto.DataSource = myDatasetItemsPresup
            grillaPresupuesto.DataMember = "Items"
            grillaPresupuesto.Columns(0).Width = 60
            grillaPresupuesto.Columns(1).Width = 200
            grillaPresupuesto.Columns(2).Width = 80
            grillaPresupuesto.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'Agrego el descuento
            clsOrden.getOrden(idOrden)
            txtporc_desc_orden_presupuesto.Text = Format(CDbl(clsOrden.getporc_desc_presupuesto), "0.00")
            ' The percentage is read back from the two-decimal text and added as a share of the
            ' sum. A sum of 200 with 10 gives 200 + 10*200/100 = 220, and with -10 it gives 180.
            Total = Total + CDbl(txtporc_desc_orden_presupuesto.Text) * Total / 100
            txtImporteTotalPresupuesto.Text = Format(Total, "0.00")
            ' This reset covers the normal path; the one after the Try also covers errors.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaPresupuesto")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works like llenarGrillaPresupuesto, but items are fetched with the flag False into
    ''' myDatasetItems and grillaReparacion. There is no stock note, and the order's
    ''' getporc_desc_orden percentage is used.
    ''' </summary>
    Private Sub llenarGrillaReparacion()
        Try
            Me.Cursor = Cursors.WaitCursor
            myDatasetItems.Tables("Items").Rows.Clear()
            Dim recuento As String = ""
            Dim Total As Double = 0
            ' myDataset is a shared field, so each grid refill replaces the other's fetched items.
            myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, False)
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                'Arma la descripcion
                recuento = ""
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto")) Then recuento = recuento & CStr(myDataset.Tables("TablaMultiple").Rows(i).Item("CodDesRepuesto"))
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")) Then recuento = recuento & myDataset.Tables("TablaMultiple").Rows(i).Item("DesTarea")
                If Not IsDBNull(myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")) Then recuento = recuento & myDataset.Tables("TablaMultiple").Rows(i).Item("DesConcepto")
                myDatasetItems.Tables("Items").Rows.Add(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad"), recuento, Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i).Item("Total")), "0.00"))
                ' Raw item totals are summed before the percentage is applied.
                Total = Total + CDbl(myDataset.Tables("TablaMultiple").Rows(i).Item("Total"))
            Next i
            grillaReparacion.DataSource = myDatasetItems
            grillaReparacion.DataMember = "Items"
            grillaReparacion.Columns(0).Width = 60
            grillaReparacion.Columns(1).Width = 200
            grillaReparacion.Columns(2).Width = 80
            grillaReparacion.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'Agrego el descuento
            clsOrden.getOrden(idOrden)
            txtporc_desc_orden.Text = Format(CDbl(clsOrden.getporc_desc_orden), "0.00")
            ' The total is adjusted the same way as the budget: a sum of 150 with 20 gives 150 +
            ' 20*150/100 = 180.
            Total = Total + CDbl(txtporc_desc_orden.Text) * Total / 100
            txtImporteTotal.Text = Format(Total, "0.00")

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaReparacion")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnAgregarEditarItemsOrdenPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarEditarItemsOrdenPresupuesto.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New frmAltaItemsOrden
            frm.StartPosition = FormStartPosition.CenterScreen
            ' esPresupuesto and idOrden are set before ShowDialog, so the dialog can read them
            ' when it opens.
            frm.esPresupuesto = True
            frm.idOrden = idOrden
            frm.ShowDialog(Me)
            frm.Dispose()
            ' The budget grid and total are rebuilt from the database after the dialog closes, so
            ' item changes made there appear.
            llenarGrillaPresupuesto()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAgregarEditarItemsOrdenPresupuesto_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
