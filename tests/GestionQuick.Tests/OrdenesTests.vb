Imports GestionQuick

''' <summary>Work orders: find, edit, deliver, print and delete; the task catalogue.</summary>
Public Class OrdenesTests

    ''' <summary>
    ''' Looks up a state's id by its description, so tests can refer to states such as "Reparada" by
    ''' name.
    ''' </summary>
    Private Function Estado(ByVal descripcion As String) As Long
        Return CLng(Valor("SELECT id_orden_estado FROM ordenes_estados WHERE des_orden_estado = @p0", descripcion))
    End Function

    ''' <summary>The toolbar's order box, with Buscar: returns the order screen it opened.</summary>
    Private Function BuscarOrden(ByVal numero As String) As frmEditarOrden
        ' Returns the last open edit-order window, or Nothing if none is open. An unknown number
        ' such as 999999 opens none and only sets the tooltip. If an earlier edit window is still
        ' open, the newest one is returned.
        Principal.txtIDOrden.Text = numero
        Pulsar(Principal.btnBuscarOrden)
        Return Principal.MdiChildren.OfType(Of frmEditarOrden).LastOrDefault()
    End Function

    ''' <summary>The order list (Órdenes › Listado de Ordenes) searched by number, the order's row current.</summary>
    Private Function ListadoEnLaOrden(ByVal idOrden As Long) As frmABMOrdenes
        ' btnIDOrden turns on the filter by order number before the search. Elegir makes the
        ' order's row current, which the edit, info, delete and preview actions all work on.
        Dim pantalla As frmABMOrdenes = Abrir(Of frmABMOrdenes)(Principal.MenuItemABMOrdenes)
        pantalla.btnIDOrden.PerformClick()
        pantalla.txtIDOrden.Text = CStr(idOrden)
        Pulsar(pantalla.btnBuscar)
        Elegir(pantalla.Grilla, "ID", idOrden)
        Return pantalla
    End Function

    ''' <summary>Fills in the intake form on the given tool tab and saves it, printing it directly or not.</summary>
    Private Sub Ingresar(ByVal alta As frmAltaOrden, ByVal idCliente As Long, ByVal pestana As TabPage, ByVal diagnostico As String, Optional ByVal imprimir As Boolean = False)
        ' Fills the intake form: client, the Reparación service, first priority, a promise date
        ' three days ahead, the diagnosis and the first accessory. The selected tab decides
        ' whether the tool is new, existing or entered by its earlier number. Respuesta answers
        ' the print question in advance: Yes prints directly.
        alta.cboClientes.SelectedValue = idCliente
        alta.cboServicios.SelectedValue = CLng(Valor("SELECT id_orden_tipo_de_servicio FROM ordenes_tipos_de_servicios WHERE des_orden_tipo_de_servicio = 'Reparación'"))
        alta.cboPrioridad.SelectedIndex = 0
        alta.dtfec_prometido_orden.Value = Date.Now.AddDays(3)
        alta.txtdiag_cliente_orden.Text = diagnostico
        alta.ListaAccesorios.Items(0).Checked = True
        alta.TabHerramienta.SelectedTab = pestana
        Respuesta = If(imprimir, DialogResult.Yes, DialogResult.No)
        Con(Sub() alta.btnAceptar.PerformClick())
    End Sub

    ''' <summary>
    ''' The client ends up with three orders, one per tool tab. The check at the end reads each
    ''' order's tool id and serial in order. The new tool must be the one the form created, even
    ''' though another order and tool with much higher ids already exist. The earlier-number tab
    ''' must create tool 1500 with no serial.
    ''' </summary>
    <Fact>
    Public Sub IngresaUnaOrdenEnCadaPestanaDeHerramienta()
        Dim idCliente As Long = NuevoCliente()
        ' A tool the shop has seen before: it has an earlier order.
        Dim existente As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", NuevaOrden("Reparación")))
        Dim idModelo As Long = CLng(Valor("SELECT fk_id_herramienta_modelo FROM herramientas WHERE id_herramienta = @p0", existente))
        Valor("INSERT INTO ordenes_accesorios (des_orden_accesorio) VALUES ('Maletin')")
        ' Another workstation's order and tool, saved just after this one's: higher ids.
        Valor("UPDATE ordenes SET id_orden = id_orden + 1000000000 WHERE id_orden = @p0", NuevaOrden("Reparación"))
        ' This tool's id is raised by 1000000000, so it holds the highest id while the form saves.
        ' The check that the new order points at the NUEVA tool then shows the form did not just
        ' take the highest id.
        Valor("UPDATE herramientas SET id_herramienta = id_herramienta + 1000000000 WHERE id_herramienta = @p0", NuevaHerramienta())
        EnPantalla(Sub()
                       Dim alta As frmAltaOrden = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       alta.cboHerramientasModelos.SelectedValue = idModelo
                       alta.txtnro_serie.Text = "NUEVA"
                       ' An empty diagnosis is refused with a message, and the form stays open, so
                       ' the same form is filled in again with a diagnosis.
                       Ingresar(alta, idCliente, alta.TabNueva, "")
                       Assert.Equal("El texto ingresado no es válido.!", Mensajes.Last())
                       Ingresar(alta, idCliente, alta.TabNueva, "No arranca")
                       alta = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       alta.txtIDHerramienta.Text = CStr(existente)
                       Ingresar(alta, idCliente, alta.TabExistente, "Hace ruido")
                       alta = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       ' The earlier number 90000 is refused as too high. 1500 is accepted, and
                       ' with printing chosen the order is printed directly and the form is
                       ' hidden.
                       alta.txtIDNroAnterior.Text = "90000"
                       alta.cboHerramientasModelosAnterior.SelectedValue = idModelo
                       Ingresar(alta, idCliente, alta.TabNumeroAnterior, "Sin carbones")
                       Assert.Equal("El número ingresado esdemasiado alto", Mensajes.Last())
                       alta.txtIDNroAnterior.Text = "1500"
                       Ingresar(alta, idCliente, alta.TabNumeroAnterior, "Sin carbones", True)
                       Assert.Equal("Imprimir Directo", Mensajes.Last())
                       Assert.False(alta.Visible)
                   End Sub)
        Dim herramientas As String = CStr(Valor("SELECT string_agg(h.id_herramienta || ':' || h.nro_serie_herramienta, ',' ORDER BY o.id_orden) " &
                                                "FROM ordenes o JOIN herramientas h ON h.id_herramienta = o.fk_id_herramienta WHERE o.fk_id_cliente = @p0", idCliente))
        Dim nueva As Long = CLng(Valor("SELECT max(id_herramienta) FROM herramientas WHERE nro_serie_herramienta = 'NUEVA'"))
        ' string_agg skips NULLs, so the empty serial of tool 1500 gives "1500:". That entry
        ' appears because the serial is an empty string rather than NULL.
        Assert.Equal(nueva & ":NUEVA," & existente & ":S1,1500:", herramientas)
        ' New tools are numbered from GlobalPrimerNumeroHerramientaCargada upward. Numbers typed
        ' in on the earlier-number tab, such as 1500, can be lower.
        Assert.True(nueva >= GestionQuick.mdlSistema.GlobalPrimerNumeroHerramientaCargada)
        ' Each of the three new orders is in the initial state, has at least one history row and
        ' has at least one accessory row.
        Assert.Equal(3L, Valor("SELECT count(*) FROM ordenes o JOIN ordenes_estados e ON e.id_orden_estado = o.fk_id_orden_estado AND e.inicial " &
                               "WHERE o.fk_id_cliente = @p0 AND EXISTS (SELECT 1 FROM ordenes_estados_x_ordenes x WHERE x.fk_id_orden = o.id_orden) " &
                               "AND EXISTS (SELECT 1 FROM ordenes_accesorios_x_ordenes a WHERE a.fk_id_orden = o.id_orden)", idCliente))
        ' Removes the raised order, so later tests do not meet an order id above 1000000000. The
        ' raised tool stays.
        Valor("DELETE FROM ordenes WHERE id_orden > 1000000000")
    End Sub

    <Fact>
    Public Sub BuscaUnaOrdenPorNumero()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idCliente As Long = CLng(Valor("SELECT fk_id_cliente FROM ordenes WHERE id_orden = @p0", idOrden))
        EnPantalla(Sub()
                       ' No order numbered 999999 exists in the test data, so no edit window opens
                       ' and the toolbar tooltip reports it.
                       Assert.Null(BuscarOrden("999999"))
                       Assert.Equal("Orden no encontrada", Principal.txtIDOrden.ToolTipText)
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       Assert.Equal("Orden Número: " & idOrden, orden.Text)
                       Assert.Equal(idCliente, orden.cboClientes.SelectedValue)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CambiarElEstadoAgregaUnaFilaALaHistoria()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       orden.cboEstados.SelectedValue = Estado("En Reparación")
                       Con(Sub() orden.btnAceptar.PerformClick())
                       Assert.Equal({"La Orden ha actualizada con éxito. "}, Mensajes)
                       Assert.Equal(Estado("En Reparación"), Valor("SELECT fk_id_orden_estado FROM ordenes WHERE id_orden = @p0", idOrden))
                       ' NuevaOrden writes no history row, so exactly one row, by operator 1,
                       ' shows that the state change was recorded once.
                       Assert.Equal(1L, Valor("SELECT count(*) FROM ordenes_estados_x_ordenes WHERE fk_id_orden = @p0 AND fk_id_operario = 1", idOrden))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditarDesdeElListadoRefrescaLaFilaConFechasVacias()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idTecnico As Long = NuevoTecnico()
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = ListadoEnLaOrden(idOrden)
                       ' The edit window is driven from inside the handler: the state, then the
                       ' repair technician on its tab, then a nested Con for the accept message.
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 Dim orden As frmEditarOrden = CType(f, frmEditarOrden)
                                                                 orden.cboEstados.SelectedValue = Estado("En Reparación")
                                                                 orden.TabOrden.SelectedTab = orden.TabReparacion
                                                                 orden.cboTecnicosReparacion.SelectedValue = idTecnico
                                                                 Con(Sub() orden.btnAceptar.PerformClick())
                                                             End Sub)
                       Assert.Equal({"La Orden ha actualizada con éxito. "}, Mensajes)
                       Dim fila As DataGridViewRow = pantalla.Grilla.CurrentRow
                       ' The grid row is refreshed from the saved order. The invoice date, which
                       ' is empty, must format as "", and there must be no error box (checked by
                       ' the single message above).
                       Assert.Equal({"En Reparación", CStr(Valor("SELECT des_tecnico FROM tecnicos WHERE id_tecnico = @p0", idTecnico)), ""},
                                    {CStr(fila.Cells("Estado").Value), CStr(fila.Cells("Tecnico Reparacion").Value), fila.Cells("Fec. Factura").FormattedValue.ToString()})
                   End Sub)
    End Sub

    ''' <summary>
    ''' Fills the earlier-number tab, and on another tab sets a serial that must not be saved. Only
    ''' the data of the selected tool tab should reach the tool.
    ''' </summary>
    Private Sub CambiarANumeroAnterior(ByVal orden As frmEditarOrden, ByVal numero As Long, ByVal idModelo As Long)
        orden.TabOrden.SelectedTab = orden.TabHerramienta
        orden.TabHerramientas.SelectedTab = orden.TabHerramientaNumeroAnterior
        orden.txtIDNroAnterior.Text = CStr(numero)
        orden.cboHerramientasModelosAnterior.SelectedValue = idModelo
        orden.txtnro_serie_anterior.Text = "ANT-" & numero
        orden.txtnro_factura_anterior.Text = "F-" & numero
        orden.txtnro_serie.Text = "de la otra pestaña"
        Con(Sub() orden.btnAceptar.PerformClick())
    End Sub

    <Fact>
    Public Sub ElNumeroAnteriorGuardaLosDatosDeSuPestana()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idModelo As Long = CLng(Valor("SELECT fk_id_herramienta_modelo FROM herramientas WHERE id_herramienta = @p0", NuevaHerramienta()))
        EnPantalla(Sub()
                       ' 90000 is refused as too high and nothing is saved. The same window stays
                       ' open, which is why the second attempt takes the single edit window still
                       ' open.
                       CambiarANumeroAnterior(BuscarOrden(CStr(idOrden)), 90000, idModelo)
                       Assert.Equal({"El número ingresado esdemasiado alto"}, Mensajes)
                       Mensajes.Clear()
                       CambiarANumeroAnterior(Principal.MdiChildren.OfType(Of frmEditarOrden).Single(), 1234, idModelo)
                       Assert.Equal({"La Orden ha actualizada con éxito. "}, Mensajes)
                       ' Number 1234 becomes the tool's id, and the tool gets that tab's serial,
                       ' invoice number and model. The order then points at tool 1234.
                       Assert.Equal("ANT-1234|F-1234|" & idModelo & "|1234", Valor("SELECT h.nro_serie_herramienta || '|' || h.nro_fac_herramienta || '|' || h.fk_id_herramienta_modelo || '|' || o.fk_id_herramienta FROM herramientas h, ordenes o WHERE h.id_herramienta = 1234 AND o.id_orden = @p0", idOrden))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Changes on five tabs are saved with one accept. An unknown replacement tool (999999) is
    ''' refused first. After replacing with otra, the current-tool tab edits otra's serial. The
    ''' final check expects otra, both technicians, a repair date, one accessory, serial X9, and the
    ''' replaced tool still present (count 1).
    ''' </summary>
    <Fact>
    Public Sub EditarCambiaTecnicosFechaAccesoriosYHerramienta()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim anterior As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", idOrden))
        Dim otra As Long = NuevaHerramienta()
        Dim idTecnico As Long = NuevoTecnico()
        Valor("INSERT INTO ordenes_accesorios (des_orden_accesorio) VALUES ('Estuche')")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       orden.TabOrden.SelectedTab = orden.TabPresupuesto
                       orden.cboTecnicosPresupuesto.SelectedValue = idTecnico
                       orden.TabOrden.SelectedTab = orden.TabReparacion
                       orden.cboTecnicosReparacion.SelectedValue = idTecnico
                       ' Checking the picker gives the repair date a value. Unchecked, it stays
                       ' empty and fec_reparado_orden stays NULL.
                       orden.dtfec_reparado_orden.Checked = True
                       orden.TabOrden.SelectedTab = orden.TabGenerales
                       orden.ListaAccesorios.Items(0).Checked = True
                       orden.TabOrden.SelectedTab = orden.TabHerramienta
                       orden.TabHerramientas.SelectedTab = orden.TabHerramientaReemplazar
                       orden.txtIDHerramientaReemplazar.Text = "999999"
                       Con(Sub() orden.btnAceptar.PerformClick())
                       Assert.Equal({"La herramienta no está cargada !!"}, Mensajes)
                       orden.txtIDHerramientaReemplazar.Text = CStr(otra)
                       Con(Sub() orden.btnAceptar.PerformClick())
                       Assert.Equal("La Orden ha actualizada con éxito. ", Mensajes.Last())
                       ' The order is opened again so the current-tool tab shows otra, the tool it
                       ' now points at.
                       orden = BuscarOrden(CStr(idOrden))
                       orden.TabOrden.SelectedTab = orden.TabHerramienta
                       orden.TabHerramientas.SelectedTab = orden.TabHerramientaEditarActual
                       orden.txtnro_serie.Text = "X9"
                       Con(Sub() orden.btnAceptar.PerformClick())
                   End Sub)
        Assert.Equal(otra & "|" & idTecnico & "|" & idTecnico & "|true|1|X9|0", Valor("SELECT o.fk_id_herramienta || '|' || o.fk_id_tecnico_presupuesto || '|' || o.fk_id_tecnico_reparacion || '|' || (o.fec_reparado_orden IS NOT NULL) || '|' || " &
                                                                                 "(SELECT count(*) FROM ordenes_accesorios_x_ordenes WHERE fk_id_orden = o.id_orden) || '|' || h.nro_serie_herramienta || '|' || " &
                                                                                 "(SELECT count(*) FROM herramientas WHERE id_herramienta = @p1) FROM ordenes o JOIN herramientas h ON h.id_herramienta = o.fk_id_herramienta WHERE o.id_orden = @p0", idOrden, anterior))
    End Sub

    <Fact>
    Public Sub SoloSeEntregaEnUnEstadoFinal()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       ' In the initial state, delivery is refused and the exit date stays NULL.
                       ' After switching to Reparada, which is a final state, delivery sets it.
                       Con(Sub() orden.btnEntregarOrden.PerformClick())
                       Assert.Equal({"El Estado seleccionado no es un estado FINAL."}, Mensajes)
                       Assert.Equal(DBNull.Value, Valor("SELECT fec_egreso_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                       orden.cboEstados.SelectedValue = Estado("Reparada")
                       Con(Sub() orden.btnEntregarOrden.PerformClick())
                       Assert.NotEqual(DBNull.Value, Valor("SELECT fec_egreso_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                       orden.Close()
                       ' Once the order is delivered, a new edit window opens with the general tab
                       ' disabled.
                       Assert.False(BuscarOrden(CStr(idOrden)).TabGenerales.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaVistaPreviaDelListadoMuestraElComprobanteYElDetalle()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = ListadoEnLaOrden(idOrden)
                       Dim comprobante As frmReportes = Abrir(Of frmReportes)(pantalla.MenuItemVistaPreviaComprobante)
                       Assert.Contains("Reporte: .\Reportes\Orden.rpt", comprobante.VistaPrevia.Text)
                       Assert.Contains("Selección: {viewOrden.id_orden} = " & idOrden, comprobante.VistaPrevia.Text)
                       ' The top margin in the preview comes from INIAccess, so the test reads the
                       ' expected value from there instead of fixing a number.
                       Assert.Contains("Margen: " & INIAccess.GetMargenSuperiorOrden(), comprobante.VistaPrevia.Text)
                       Dim detalle As frmReportes = Abrir(Of frmReportes)(pantalla.MenuItemVistaPreviaDetalleOrden)
                       Assert.Contains("Reporte: .\Reportes\DetalleOrden.rpt", detalle.VistaPrevia.Text)
                       Assert.Contains("Selección: {viewOrden.id_orden} = " & idOrden, detalle.VistaPrevia.Text)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    ''' <summary>
    ''' The order gets an item with a concept, a history row and an accessory, one of each related
    ''' kind. After the confirmed delete, the sum of the five counts must be 0.
    ''' </summary>
    <Fact>
    Public Sub EliminarUnaOrdenBorraSusFilas()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idItem As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, precio_neto_orden_item, es_presupuesto, fk_id_orden) VALUES (1, 10, false, @p0)", idOrden)
        Valor("INSERT INTO ordenes_conceptos_x_items (fk_id_orden_item, fk_id_orden_concepto) VALUES (@p0, 1)", idItem)
        Valor("INSERT INTO ordenes_estados_x_ordenes (fk_id_orden, fk_id_operario, fec_orden_estado_x_orden) VALUES (@p0, 1, now())", idOrden)
        Valor("INSERT INTO ordenes_accesorios_x_ordenes (fk_id_orden, fk_id_orden_accesorio) VALUES (@p0, 1)", idOrden)
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = ListadoEnLaOrden(idOrden)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.StartsWith("Está seguro de ELIMINAR la Orden", Mensajes.Single())
                       ' @p0 is the order and @p1 the item. A single count above 0 shows which
                       ' related rows the delete left behind only by the total.
                       Assert.Equal(0L, Valor("SELECT (SELECT count(*) FROM ordenes WHERE id_orden = @p0) + (SELECT count(*) FROM ordenes_items WHERE fk_id_orden = @p0) + " &
                                              "(SELECT count(*) FROM ordenes_conceptos_x_items WHERE fk_id_orden_item = @p1) + (SELECT count(*) FROM ordenes_estados_x_ordenes WHERE fk_id_orden = @p0) + " &
                                              "(SELECT count(*) FROM ordenes_accesorios_x_ordenes WHERE fk_id_orden = @p0)", idOrden, idItem))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The task catalogue is reached through three nested windows: the order's budget items, then
    ''' the tasks list, then the add form behind MenuFacturar. Each handler works in the window
    ''' opened by the previous step.
    ''' </summary>
    <Fact>
    Public Sub TareasDesdeLosItemsAgregarDesdeElMenuEditarYEliminar()
        Dim nombre As String = Unico("Tarea")
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       orden.TabOrden.SelectedTab = orden.TabPresupuesto
                       Con(Sub() orden.btnAgregarEditarItemsOrdenPresupuesto.PerformClick(),
                           Sub(f)
                               Dim items As frmAltaItemsOrden = CType(f, frmAltaItemsOrden)
                               Con(Sub() items.btnABMTareas.PerformClick(),
                                   Sub(g)
                                       Dim pantalla As frmABMOrdenesTareas = CType(g, frmABMOrdenesTareas)
                                       Con(Sub() Pulsar(pantalla.MenuFacturar), Sub(h)
                                                                                    Dim alta As frmAltaEditarOrdenTarea = CType(h, frmAltaEditarOrdenTarea)
                                                                                    alta.txtdes_tarea.Text = nombre
                                                                                    alta.txtprecio_neto_tarea.Text = "100"
                                                                                    alta.txtporc_iva_tarea.Text = "21"
                                                                                    alta.btnAceptar.PerformClick()
                                                                                End Sub)
                                       ' The new task is found by its unique name and a price of
                                       ' 100, which also shows that the price typed in was saved.
                                       Dim idTarea As Long = CLng(Valor("SELECT id_orden_tarea FROM ordenes_tareas WHERE des_orden_tarea = @p0 AND precio_neto_orden_tarea = 100", nombre))
                                       Pulsar(pantalla.btnBuscar)
                                       Elegir(pantalla.Grilla, "ID", idTarea)
                                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(h)
                                                                                 CType(h, frmAltaEditarOrdenTarea).txtprecio_neto_tarea.Text = "120"
                                                                                 CType(h, frmAltaEditarOrdenTarea).btnAceptar.PerformClick()
                                                                             End Sub)
                                       Assert.Equal(120D, Valor("SELECT precio_neto_orden_tarea FROM ordenes_tareas WHERE id_orden_tarea = @p0", idTarea))
                                       Elegir(pantalla.Grilla, "ID", idTarea)
                                       ' This delete goes straight through PerformClick with no
                                       ' Con. The row count afterwards is 0.
                                       pantalla.btnEliminar.PerformClick()
                                       Assert.Equal(0L, Valor("SELECT count(*) FROM ordenes_tareas WHERE id_orden_tarea = @p0", idTarea))
                                   End Sub)
                           End Sub)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Part: 2 × 100 plus 21% = 242. Task: 1 × catalogue price 100 plus 21% = 121. Concept: 1 × 50
    ''' at 0% = 50. The total is 413.00. Editing the concept removes its 50, leaving 363, and a
    ''' general -10% gives 363 × 0.9 = 326.70. Two budget lines and the -10 are saved.
    ''' </summary>
    <Fact>
    Public Sub LosItemsLlevanElDescuentoGeneralYSeQuitan()
        Dim idRepuesto As Long = NuevoRepuesto(Unico("R"))
        Dim idTarea As Long = Id("id_orden_tarea", "INSERT INTO ordenes_tareas (des_orden_tarea, precio_neto_orden_tarea, porc_iva_orden_tarea) VALUES (@p0, 100, 21)", Unico("Tarea"))
        Dim idOrden As Long = NuevaOrden("Presupuesto")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       orden.TabOrden.SelectedTab = orden.TabPresupuesto
                       Con(Sub() orden.btnAgregarEditarItemsOrdenPresupuesto.PerformClick(),
                           Sub(f)
                               Dim items As frmAltaItemsOrden = CType(f, frmAltaItemsOrden)
                               items.TabItems.SelectedTab = items.TabRepuestos
                               items.cboRepuestos.SelectedValue = idRepuesto
                               items.txtcantidad.Text = "2"
                               items.txtprecio_neto.Text = "100"
                               items.txtporc_iva.Text = "21"
                               items.btnAgregar.PerformClick()
                               items.TabItems.SelectedTab = items.TabTareas
                               ' The task's price and VAT come from the catalogue. Only the
                               ' quantity is typed in here.
                               items.cboTareas.SelectedValue = idTarea
                               items.txtcantidad.Text = "1"
                               items.btnAgregar.PerformClick()
                               items.TabItems.SelectedTab = items.TabConceptos
                               items.cboConceptos.Text = "Limpieza"
                               items.txtcantidad.Text = "1"
                               items.txtprecio_neto.Text = "50"
                               items.txtporc_iva.Text = "0"
                               items.btnAgregar.PerformClick()
                               Assert.Equal("413.00", items.txtTotalGeneral.Text)
                               ' Editing a line takes it out of the list and off the totals, and puts its
                               ' price back in the concept tab.
                               items.TabItems.SelectedTab = items.TabTareas
                               ' Item index 2 is the third line, the concept. Editing it removes
                               ' the line and refills the concept's price, 50.00, into the text
                               ' box.
                               items.ListaItems.Items(2).Selected = True
                               items.MenuItemListaEditarItem.PerformClick()
                               Assert.Equal(2, items.ListaItems.Items.Count)
                               Assert.Equal("50.00", items.txtprecio_neto.Text)
                               ' A non-numeric general percentage is refused with a message, and
                               ' the window stays open for the valid "-10".
                               items.txtporc_desc_orden.Text = "X"
                               items.btnConfirmar.PerformClick()
                               Assert.Equal("El porcentaje de Descuento/Recargo General ingresado no es correcto!. ", Mensajes.Last())
                               items.txtporc_desc_orden.Text = "-10"
                               items.btnConfirmar.PerformClick()
                           End Sub)
                       ' A negative percentage lowers the total: 363 × (1 - 10/100) = 326.70.
                       Assert.Equal("326.70", orden.txtImporteTotalPresupuesto.Text)
                       Assert.Equal("2|-10", Valor("SELECT (SELECT count(*) FROM ordenes_items WHERE fk_id_orden = @p0 AND es_presupuesto) || '|' || round(porc_desc_presupuesto) FROM ordenes WHERE id_orden = @p0", idOrden))
                       ' An emptied list is not saved: the stored items stay.
                       Con(Sub() orden.btnAgregarEditarItemsOrdenPresupuesto.PerformClick(),
                           Sub(f)
                               Dim items As frmAltaItemsOrden = CType(f, frmAltaItemsOrden)
                               ' Emptying the list brings the total to 0.00. Confirming is
                               ' refused, and the two stored budget lines stay in the database.
                               items.MenuItemVaciarLista.PerformClick()
                               Assert.Equal("0.00", items.txtTotalGeneral.Text)
                               items.btnConfirmar.PerformClick()
                           End Sub)
                       Assert.Equal("Debe ingresar algún Item.", Mensajes.Last())
                       Assert.Equal(2L, Valor("SELECT count(*) FROM ordenes_items WHERE fk_id_orden = @p0", idOrden))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The accessory catalogue is opened from the intake form. A new accessory is added and renamed
    ''' with " B". An accessory already linked to an order cannot be deleted. The renamed one then
    ''' is deleted. Only the linked accessory remains under either name, and the intake form's list
    ''' does not show the deleted one.
    ''' </summary>
    <Fact>
    Public Sub CatalogoDeAccesoriosDesdeElIngreso()
        Dim nombre As String = Unico("Accesorio")
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim usado As Long = Id("id_orden_accesorio", "INSERT INTO ordenes_accesorios (des_orden_accesorio) VALUES (@p0)", Unico("Cargador"))
        Valor("INSERT INTO ordenes_accesorios_x_ordenes (fk_id_orden, fk_id_orden_accesorio) VALUES (@p0, @p1)", idOrden, usado)
        EnPantalla(Sub()
                       Dim alta As frmAltaOrden = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       Con(Sub() alta.btnABMOrdenesAccesorios.PerformClick(),
                           Sub(f)
                               Dim abm As frmABMOrdenesAccesorios = CType(f, frmABMOrdenesAccesorios)
                               Con(Sub() abm.btnAgregar.PerformClick(), Sub(g)
                                                                            CType(g, frmAltaEditarOrdenAccesorio).txtdescripcion.Text = nombre
                                                                            CType(g, frmAltaEditarOrdenAccesorio).btnAceptar.PerformClick()
                                                                        End Sub)
                               Dim idNuevo As Long = CLng(Valor("SELECT id_orden_accesorio FROM ordenes_accesorios WHERE des_orden_accesorio = @p0", nombre))
                               Elegir(abm.Grilla, "ID", idNuevo)
                               Con(Sub() abm.btnEditar.PerformClick(), Sub(g)
                                                                           CType(g, frmAltaEditarOrdenAccesorio).txtdescripcion.Text = nombre & " B"
                                                                           CType(g, frmAltaEditarOrdenAccesorio).btnAceptar.PerformClick()
                                                                       End Sub)
                               Elegir(abm.Grilla, "ID", usado)
                               abm.btnEliminar.PerformClick()
                               Assert.Equal("El accesorio está relacionado con alguna Orden !!", Mensajes.Last())
                               Elegir(abm.Grilla, "ID", idNuevo)
                               abm.btnEliminar.PerformClick()
                           End Sub)
                       ' Only the first two messages are compared. The refusal to delete the
                       ' linked accessory comes after them.
                       Assert.Equal({"El Accesorio ha sido agregado con éxito !!.", "El Accesorio ha sido actualizado con éxito !!."}, Mensajes.Take(2))
                       Assert.Equal(1L, Valor("SELECT count(*) FROM ordenes_accesorios WHERE id_orden_accesorio = @p0 OR des_orden_accesorio LIKE @p1", usado, nombre & "%"))
                       Assert.DoesNotContain(nombre & " B", alta.ListaAccesorios.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Both orders are the client's. Only segunda is Reparada, and only primera has its tool id.
    ''' Both were taken in today, so a range from 10 to 5 days ago returns nothing. Here the filter
    ''' buttons are clicked directly, so each click toggles the filter.
    ''' </summary>
    <Fact>
    Public Sub ElListadoFiltraPorClienteEstadoHerramientaYFechas()
        Dim idCliente As Long = NuevoCliente()
        Dim primera As Long = NuevaOrden("Reparación", idCliente)
        Dim segunda As Long = NuevaOrden("Reparación", idCliente)
        Valor("UPDATE ordenes SET fk_id_orden_estado = @p1 WHERE id_orden = @p0", segunda, Estado("Reparada"))
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = Abrir(Of frmABMOrdenes)(Principal.MenuItemABMOrdenes)
                       pantalla.WindowState = FormWindowState.Maximized
                       Dim buscar = Function()
                                        Pulsar(pantalla.btnBuscar)
                                        Return String.Join(",", Columna(pantalla.Grilla, "ID").OrderBy(Function(x) CLng(x)))
                                    End Function
                       pantalla.BtnCliente.PerformClick()
                       pantalla.txtDesCliente.Text = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", idCliente))
                       Assert.Equal(primera & "," & segunda, buscar())
                       pantalla.btnTodosEstados.PerformClick()
                       pantalla.cboEstados.ComboBox.Text = "Reparada"
                       Assert.Equal(CStr(segunda), buscar())
                       pantalla.btnTodosEstados.PerformClick()
                       pantalla.btnIDHerramienta.PerformClick()
                       pantalla.txtIDHerramienta.Text = CStr(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", primera))
                       Assert.Equal(CStr(primera), buscar())
                       pantalla.dtFechaDesde.Value = Date.Today.AddDays(-10)
                       pantalla.dtFechaHasta.Value = Date.Today.AddDays(-5)
                       Assert.Equal("", buscar())
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    ''' <summary>
    ''' porc_desc_orden 10 works as a surcharge: the Flete line, 2 × 50 at 0% VAT, is 100.00, and
    ''' 100 × (1 + 10/100) = 110.00. otra copies the order's tool and client, so the tool has two
    ''' orders. Double-clicking otra's row opens its own info window.
    ''' </summary>
    <Fact>
    Public Sub LaInformacionDeLaOrdenMuestraItemsHistoriaYOtrasOrdenes()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idHerramienta As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", idOrden))
        Dim otra As Long = Id("id_orden", "INSERT INTO ordenes (fk_id_herramienta, fk_id_cliente, fk_id_orden_tipo_de_servicio, fk_id_orden_estado, fec_ingreso_orden, fec_prometido_orden, prioridad_orden, diag_cliente_orden) " &
                              "SELECT fk_id_herramienta, fk_id_cliente, fk_id_orden_tipo_de_servicio, fk_id_orden_estado, now(), now(), '1', 'Otra vez' FROM ordenes WHERE id_orden = @p0", idOrden)
        ' Positive values raise the total, matching the -10 that lowered it in the items test.
        Valor("UPDATE ordenes SET porc_desc_orden = 10 WHERE id_orden = @p0", idOrden)
        Dim idItem As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, precio_neto_orden_item, porc_iva_orden_item, es_presupuesto, fk_id_orden) VALUES (2, 50, 0, false, @p0)", idOrden)
        Valor("INSERT INTO ordenes_conceptos_x_items (fk_id_orden_item, fk_id_orden_concepto) VALUES (@p0, @p1)", idItem, Id("id_orden_concepto", "INSERT INTO ordenes_conceptos (des_orden_concepto) VALUES ('Flete')"))
        Valor("INSERT INTO ordenes_estados_x_ordenes (fk_id_orden, fk_id_orden_estado, fk_id_orden_tipo_de_servicio, fk_id_operario, fec_orden_estado_x_orden) SELECT id_orden, fk_id_orden_estado, fk_id_orden_tipo_de_servicio, 1, now() FROM ordenes WHERE id_orden = @p0", idOrden)
        Valor("INSERT INTO ordenes_accesorios_x_ordenes (fk_id_orden, fk_id_orden_accesorio) VALUES (@p0, @p1)", idOrden, Id("id_orden_accesorio", "INSERT INTO ordenes_accesorios (des_orden_accesorio) VALUES ('Mango')"))
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = ListadoEnLaOrden(idOrden)
                       Dim segunda As String = Nothing
                       Con(Sub() pantalla.btnInfo.PerformClick(),
                           Sub(f)
                               Dim info As frmInfoOrden = CType(f, frmInfoOrden)
                               Assert.Equal("Ingresada", info.txtdes_orden_estado.Text)
                               Assert.Equal("Cantidad de Accesorios: 1", info.lblAccesoriosSeleccionados.Text)
                               Assert.Equal("S1", info.txtnro_serie.Text)
                               Assert.Equal(1, info.GrillaEstados.Rows.Count)
                               Assert.Equal("Flete|100.00", info.grillaReparacion.Rows(0).Cells(1).Value & "|" & info.grillaReparacion.Rows(0).Cells(2).FormattedValue)
                               Assert.Equal("110.00", info.txtImporteTotal.Text)
                               ' The order count covers every order of the same tool, including
                               ' otra.
                               Assert.Equal("Ordenes: 2", info.lblOrdenes.Text)
                               Elegir(info.Grilla, "ID", otra)
                               Con(Sub() DobleClic(info.Grilla), Sub(g) segunda = CType(g, frmInfoOrden).txtdiag_cliente_orden.Text)
                           End Sub)
                       Assert.Equal("Otra vez", segunda)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Closing without changes asks nothing. After a change, the close asks to save, with Respuesta
    ''' giving the answer. No keeps the database as it was, and Yes saves. When Yes is given but
    ''' saving fails (unknown replacement tool), the window stays visible with its changes.
    ''' Answering No then closes it.
    ''' </summary>
    <Fact>
    Public Sub CerrarConCambiosPreguntaSiGuardar()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       BuscarOrden(CStr(idOrden)).Close()
                       Assert.Empty(Mensajes)
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       orden.txtdiag_tecnico_orden.Text = "Bobinado quemado"
                       Respuesta = DialogResult.No
                       Con(Sub() orden.Close())
                       Assert.Equal(DBNull.Value, Valor("SELECT diag_tecnico_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                       orden = BuscarOrden(CStr(idOrden))
                       orden.txtdiag_tecnico_orden.Text = "Bobinado quemado"
                       Respuesta = DialogResult.Yes
                       Con(Sub() orden.Close())
                       Assert.Equal({"Guardar Cambios en Orden.", "Guardar Cambios en Orden."}, Mensajes)
                       Assert.Equal("Bobinado quemado", Valor("SELECT diag_tecnico_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                       ' Yes with a save that fails keeps the form open, with its changes.
                       orden = BuscarOrden(CStr(idOrden))
                       orden.txtdiag_tecnico_orden.Text = "Carbones gastados"
                       orden.TabOrden.SelectedTab = orden.TabHerramienta
                       orden.TabHerramientas.SelectedTab = orden.TabHerramientaReemplazar
                       orden.txtIDHerramientaReemplazar.Text = "999999"
                       ' Respuesta is still Yes from the previous close, so this close tries to
                       ' save and fails.
                       Con(Sub() orden.Close())
                       Assert.Equal("La herramienta no está cargada !!", Mensajes.Last())
                       Assert.True(orden.Visible)
                       Respuesta = DialogResult.No
                       Con(Sub() orden.Close())
                       Assert.False(orden.Visible)
                   End Sub)
    End Sub

End Class
