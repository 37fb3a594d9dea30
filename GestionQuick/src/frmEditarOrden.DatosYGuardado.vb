' Loads lookup lists, client and tool details, the state history and the accessories into the
' order-editing form, then validates and saves the edited order. The fill methods each read a
' "TablaMultiple" table or a class loaded by ID, and then bind or copy the data into controls.
' llenarAccesorios has to run before marcarAccesorios, because the latter matches rows against the
' item Tags the former sets. Saving goes from btnAceptar_Click through aplicarCambios, which
' validates, applies the tool change chosen by the selected tool tab, updates the order, logs a
' state change and rewrites the accessory links for idOrden. Every method catches its exceptions,
' shows them in a message box and logs them with escribirLineaError.
Imports ClasesGestionQuick.Aplicacion
Imports ClasesGestionQuick.Utiles
Partial Public Class frmEditarOrden
    Inherits System.Windows.Forms.Form


    Public Sub llenarServicios()
        Try
            Dim myDataView As DataView
            ' The empty filter and sort keep the table's row order. OriginalRows shows only the
            ' rows as they were loaded, not rows added to the table later.
            myDataView = New DataView(clsOrdenes_Tipos_de_Servicios.getOrdenesTiposDeServicios_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboServicios.DataSource = myDataView
            ' DisplayMember and ValueMember must match the table's column names exactly, including
            ' accents, for the combo to show and return the right values.
            cboServicios.DisplayMember = "Descripcion"
            cboServicios.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarServicios")
        End Try
    End Sub
    Public Sub llenarEstados()
        Try
            Dim myDataView As DataView
            myDataView = New DataView(clsOrdenes_Estados.getOrdenesEstados_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboEstados.DataSource = myDataView
            ' This column name has an accent, while the services combo uses "Descripcion" without
            ' one; each must match its own table.
            cboEstados.DisplayMember = "Descripción"
            cboEstados.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarEstados")
        End Try
    End Sub
    Private Sub marcarAccesorios()
        Try
            ' myDataset is a shared form field, so this load replaces whatever llenarAccesorios or
            ' another method left in it.
            myDataset = clsOrdenes_Accesorios_x_Ordenes.getOrdenes_Accesorios_x_Ordenes_DataSet(idOrden)
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                For j = 0 To ListaAccesorios.Items.Count - 1
                    ' This compares each accessory linked to the order with the ID stored in each
                    ' list item's Tag. It only checks items that llenarAccesorios has already
                    ' added, so with an empty list nothing is checked.
                    If myDataset.Tables("TablaMultiple").Rows(i).Item("idOrdenAccesorio") = CLng(ListaAccesorios.Items(j).Tag) Then
                        ListaAccesorios.Items(j).Checked = True
                    End If
                Next
            Next
            ' After a completed For loop, i is one past the last index, which equals the row
            ' count. For example, 3 linked rows leave i = 3, and no rows leave i = 0.
            lblAccesoriosSeleccionados.Text = "Cantidad de Accesorios: " & i
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "marcarAccesorios")
        End Try
    End Sub
    Private Sub llenarAccesorios()
        Try
            myDataset = clsOrdenes_Accesorios.getOrdenes_Accesorios_DataSet()
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                With myDataset.Tables("TablaMultiple").Rows(i)
                    ' Each accessory's description becomes a list item.
                    ListaAccesorios.Items.Add(.Item("Descripción"))
                    ' The record ID goes in the Tag, which marcarAccesorios and aplicarCambios
                    ' read back. Indexing by i points at the item just added only while the list
                    ' started out empty.
                    ListaAccesorios.Items.Item(i).Tag = myDataset.Tables("TablaMultiple").Rows(i).Item("ID")
                End With
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarAccesorios")
        End Try
    End Sub
    Private Sub llenarDatosCliente(ByVal idCliente As Long)
        Try
            ' getCliente loads the client into clsCliente first; each getter below then reads from
            ' that loaded record, so the order of these calls matters.
            clsCliente.getCliente(idCliente)
            txttel_cliente.Text = clsCliente.gettel_cliente()
            txtcel_cliente.Text = clsCliente.getcel_cliente()
            txtdir_cliente.Text = clsCliente.getdir_cliente()
            txtbarrio_cliente.Text = clsCliente.getbarrio_cliente()
            txtloc_cliente.Text = clsCliente.getloc_cliente()
            txtprov_cliente.Text = clsCliente.getprov_cliente()
            txtcp_cliente.Text = clsCliente.getcp_cliente()
            txtmail_cliente.Text = clsCliente.getmail_cliente()
            txtfec_ing_cliente.Text = clsCliente.getfec_ing_cliente()
            txtdes_iva_cliente.Text = clsCliente.getdes_tipo_iva()
            txtcuit_cliente.Text = clsCliente.getcuit_cliente()
            txtib_cliente.Text = clsCliente.getib_cliente()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosCliente")
        End Try
    End Sub
    Private Sub llenarDatosHerramienta(ByVal idHerramienta As Long)
        Try
            ' The tool is loaded into clsHerramienta before any getter is read, in the same way as
            ' the client.
            clsHerramienta.getHerramienta(idHerramienta)
            txtnro_serie.Text = clsHerramienta.getnro_serie_herramienta()
            cboCasasVentas.Text = Trim(clsHerramienta.getdes_casa_de_venta())
            txtnro_factura.Text = clsHerramienta.getnro_fac_herramienta()
            ' The purchase date is applied only when the stored text is not blank. Otherwise
            ' dtfec_compra keeps its current value and checked state.
            If Trim(clsHerramienta.getfec_com_herramienta()) <> "" Then
                dtfec_compra.Checked = True
                dtfec_compra.Value = clsHerramienta.getfec_com_herramienta()
            End If
            txtfec_fab_herramienta.Text = clsHerramienta.getfec_fab_herramienta()
            cboTipoHerramienta.Text = clsHerramienta.gettipo_herramienta().Trim()
            ' Setting SelectedValue selects the model whose bound value equals this ID, so the
            ' models combo must already be bound.
            cboHerramientasModelos.SelectedValue = CLng(clsHerramienta.getfk_id_herramienta_modelo())
            txtcod_herramienta_modelo.Text = clsHerramienta.getcod_herramienta_modelo()
            txtdes_herramienta_modelo.Text = clsHerramienta.getdes_herramienta_modelo()
            txtgarantia_herramienta_modelo.Text = clsHerramienta.getgarantia_herramienta_modelo()
            txtdes_marca.Text = clsHerramienta.getdes_herramienta_modelo_marca()
            txtdes_uso.Text = clsHerramienta.getdes_herramienta_modelo_uso()
            txtdes_tipo.Text = clsHerramienta.getdes_herramienta_modelo_tipo()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosHerramienta")
        End Try
    End Sub
    Private Sub llenarGrillaEstados()
        Try
            GrillaEstados.DataSource = clsOrdenes_Estados_x_Ordenes.getOrdenes_Estados_x_Ordenes_DataSet(idOrden)
            GrillaEstados.DataMember = "TablaMultiple"
            ' The grid's layout depends on column position: the first column is hidden, and the
            ' next three get fixed widths.
            GrillaEstados.Columns(0).Visible = False
            GrillaEstados.Columns(1).Width = 100
            GrillaEstados.Columns(2).Width = 120
            GrillaEstados.Columns(3).Width = 150
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaEstados")
        End Try
        ' The cursor is reset outside the Try, so it returns to default whether or not loading
        ' failed.
        Cursor = Cursors.Default
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The form closes only when aplicarCambios returns True. On a validation failure it
            ' stays open with the offending field focused.
            If aplicarCambios() Then
                MessageBox.Show("La Orden ha actualizada con éxito. ", "Confirmar", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' hayCambios is reset before Close, so the edits count as saved from here on.
                hayCambios = False
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
    End Sub
    Private Function aplicarCambios() As Boolean
        Dim myTabPage As String
        Try
            Cursor = Cursors.WaitCursor
            ' The function starts out returning False. Each validation exit and the exception path
            ' keep that value, and only the end of a full save sets True.
            aplicarCambios = False
            ' With = instead of Is, VB compares late-bound against the default value, so a
            ' selected ID of 0 is treated the same as no selection.
            If cboServicios.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TabOrden.SelectedTab = TabGenerales
                cboServicios.Focus()
                Cursor = Cursors.Default
                Exit Function
            End If
            If cboClientes.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Cliente.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TabOrden.SelectedTab = TabCliente
                cboClientes.Focus()
                Cursor = Cursors.Default
                Exit Function
            End If
            ' Which tool checks run depends on the sub-tab that is open: edit the current tool,
            ' replace it with an existing one, or register an earlier-numbered one. The remaining
            ' tab needs no checks.
            myTabPage = TabHerramientas.SelectedTab.Name
            If myTabPage = TabHerramientaEditarActual.Name Then
                If cboHerramientasModelos.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Modelo de Herramienta.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaEditarActual
                    cboHerramientasModelos.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
            ElseIf myTabPage = TabHerramientaReemplazar.Name Then
                ' The replacement ID must be numeric before CLng below can convert it, and it must
                ' refer to a tool that already exists.
                If clsUtilidades.esNumero(txtIDHerramientaReemplazar.Text) = False Then
                    MessageBox.Show(clsUtilidades.getMensajeError(), "Numero de Herramienta a reemplazar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaReemplazar
                    ' Selecting the whole text lets the user type over the bad value straight
                    ' away.
                    txtIDHerramientaReemplazar.Select(0, txtIDHerramientaReemplazar.Text.Length)
                    txtIDHerramientaReemplazar.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
                If clsHerramienta.existeHerramienta(CLng(txtIDHerramientaReemplazar.Text)) = False Then
                    MessageBox.Show(clsHerramienta.getMensajedeError(), "Herramienta Inexistente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaReemplazar
                    txtIDHerramientaReemplazar.Select(0, txtIDHerramientaReemplazar.Text.Length)
                    txtIDHerramientaReemplazar.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
            ElseIf myTabPage = TabHerramientaNumeroAnterior.Name Then
                If clsUtilidades.esNumero(txtIDNroAnterior.Text) = False Then
                    MessageBox.Show(clsUtilidades.getMensajeError(), "Numero de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaNumeroAnterior
                    txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                    txtIDNroAnterior.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
                ' An earlier-numbered tool must not exist yet, which is the reverse of the replace
                ' case.
                If clsHerramienta.existeHerramienta(CLng(txtIDNroAnterior.Text)) Then
                    MessageBox.Show("La Herramienta ya esta cargada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaNumeroAnterior
                    txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                    txtIDNroAnterior.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
                ' The number must be below GlobalPrimerNumeroHerramientaCargada. For example, if
                ' that value is 5000, then 4999 passes and 5000 is rejected.
                If CLng(txtIDNroAnterior.Text) >= GlobalPrimerNumeroHerramientaCargada Then
                    MessageBox.Show("El número ingresado esdemasiado alto", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaNumeroAnterior
                    txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                    txtIDNroAnterior.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
                If cboHerramientasModelosAnterior.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Modelo de Herramienta.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TabOrden.SelectedTab = TabHerramienta
                    TabHerramientas.SelectedTab = TabHerramientaNumeroAnterior
                    cboHerramientasModelosAnterior.Focus()
                    Cursor = Cursors.Default
                    Exit Function
                End If
            Else
                ' Nuevo Modelo
            End If
            ' The client's diagnosis is checked last, after all the tool checks pass, so errors
            ' are reported in tab order.
            If clsUtilidades.esCadenaVacia(txtdiag_cliente_orden.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Diágnostico Cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TabOrden.SelectedTab = TabDiagnostico
                txtdiag_cliente_orden.Focus()
                Cursor = Cursors.Default
                Exit Function
            End If
            ' The tab is read again to apply the tool change, now that every check has passed. The
            ' earlier checks guarantee these CLng conversions get numeric text.
            myTabPage = TabHerramientas.SelectedTab.Name
            If myTabPage = TabHerramientaEditarActual.Name Then
                actualizarHerramienta(CLng(txtIDHerramienta.Text))
            ElseIf myTabPage = TabHerramientaReemplazar.Name Then
                clsOrden.actualizarHerramienta_de_Orden(idOrden, CLng(txtIDHerramientaReemplazar.Text))
                ' This runs only after the order has been repointed to another tool.
                clsHerramientas.eliminarHerramientasSinOrdenes()
            ElseIf myTabPage = TabHerramientaNumeroAnterior.Name Then
                ' The earlier-numbered tool is added before the order is pointed at its ID.
                agregarHerramientaAnterior()
                clsOrden.actualizarHerramienta_de_Orden(idOrden, CLng(txtIDNroAnterior.Text))
                clsHerramientas.eliminarHerramientasSinOrdenes()
            Else
                ' Nuevo Modelo
            End If

            ' nuevaOrden is called before the setters, and actualizarOrden(idOrden) then writes
            ' the collected values to the existing order.
            clsOrden.nuevaOrden()
            clsOrden.setdiag_cliente_orden(txtdiag_cliente_orden.Text)
            clsOrden.setdiag_tecnico_orden(txtdiag_tecnico_orden.Text)
            ' CStr formats the dates with the current culture.
            clsOrden.setfec_ingreso_orden(CStr(dtfec_ingreso_orden.Value))
            clsOrden.setfec_prometido_orden(CStr(dtfec_prometido_orden.Value))
            clsOrden.setfk_id_cliente(CStr(cboClientes.SelectedValue))
            clsOrden.setfk_id_orden_estado(CStr(cboEstados.SelectedValue))
            clsOrden.setfk_id_orden_tipo_de_servicio(CStr(cboServicios.SelectedValue))
            clsOrden.setobs_orden(txtobs_orden.Text)
            clsOrden.setprioridad_orden(cboPrioridad.Text)
            clsOrden.setimp_senia_orden(CStr(nudSenia.Value))
            clsOrden.setobs_importe(txtobs_importe.Text)
            clsOrden.setobs_importe_presupuesto(txtobs_importe_presupuesto.Text)
            ' The technician setters are called only when a technician is selected. Otherwise the
            ' setter is skipped for that field.
            If cboTecnicosPresupuesto.SelectedValue <> Nothing Then
                clsOrden.setfk_id_tecnico_presupuesto(CStr(CLng(cboTecnicosPresupuesto.SelectedValue)))
            End If
            If cboTecnicosReparacion.SelectedValue <> Nothing Then
                clsOrden.setfk_id_tecnico_reparacion(CStr(CLng(cboTecnicosReparacion.SelectedValue)))
            End If
            ' Optional dates are sent only when their picker is checked.
            If dtfec_presupuestado_orden.Checked Then clsOrden.setfec_presupuestado_orden(CStr(dtfec_presupuestado_orden.Value))
            If dtfec_reparado_orden.Checked Then clsOrden.setfec_reparado_orden(CStr(dtfec_reparado_orden.Value))
            clsOrden.actualizarOrden(idOrden)
            ' A history row is written only when the chosen state differs from
            ' idOrdenEstadoActual. It records the operator, order, state, service and the current
            ' time.
            If idOrdenEstadoActual <> CLng(cboEstados.SelectedValue) Then
                clsOrden_Estado_x_Orden.nuevoOrdenEstado_x_Orden()
                clsOrden_Estado_x_Orden.setfk_id_operario(CStr(Global_idOperario))
                clsOrden_Estado_x_Orden.setfk_id_orden(CStr(idOrden))
                clsOrden_Estado_x_Orden.setfk_id_orden_estado(CStr(CLng(cboEstados.SelectedValue)))
                clsOrden_Estado_x_Orden.setfk_id_orden_tipo_de_servicio(CStr(CLng(cboServicios.SelectedValue)))
                clsOrden_Estado_x_Orden.setfec_orden_estado_x_orden(CStr(Date.Now))
                clsOrden_Estado_x_Orden.guardarOrdenEstado_x_Orden()
            End If

            ' All accessory links for the order are deleted first, and then one link is saved for
            ' each checked item, using its Tag ID. The stored set ends up matching the list
            ' exactly.
            clsOrden_Accesorio_x_Orden.eliminarOrdenAccesorio_x_Orden(idOrden)
            For j = 0 To ListaAccesorios.Items.Count - 1
                If ListaAccesorios.Items(j).Checked Then
                    clsOrden_Accesorio_x_Orden.nuevoOrdenAccesorio_x_Orden()
                    clsOrden_Accesorio_x_Orden.setfk_id_orden(CStr(idOrden))
                    clsOrden_Accesorio_x_Orden.setfk_id_orden_accesorio(CStr(ListaAccesorios.Items(j).Tag))
                    clsOrden_Accesorio_x_Orden.guardarOrdenAccesorio_x_Orden()
                End If
            Next
            Cursor = Cursors.Default
            aplicarCambios = True
        Catch ex As Exception
            ' Any exception ends the save where it happened, so steps already run stay applied,
            ' and the function returns False.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "aplicarCambios")
            Cursor = Cursors.Default
        End Try
    End Function
End Class
