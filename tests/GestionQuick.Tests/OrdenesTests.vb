Imports GestionQuick

''' <summary>Work orders: find, edit, deliver, print and delete; the task catalogue.</summary>
Public Class OrdenesTests

    Private Function Estado(ByVal descripcion As String) As Long
        Return CLng(Valor("SELECT id_orden_estado FROM ordenes_estados WHERE des_orden_estado = @p0", descripcion))
    End Function

    ''' <summary>The toolbar's order box, with Buscar: returns the order screen it opened.</summary>
    Private Function BuscarOrden(ByVal numero As String) As frmEditarOrden
        Principal.txtIDOrden.Text = numero
        Pulsar(Principal.btnBuscarOrden)
        Return Principal.MdiChildren.OfType(Of frmEditarOrden).LastOrDefault()
    End Function

    ''' <summary>Fills in the intake form on the given tool tab and saves it, answering No to printing.</summary>
    Private Sub Ingresar(ByVal alta As frmAltaOrden, ByVal idCliente As Long, ByVal pestana As TabPage, ByVal diagnostico As String)
        alta.cboClientes.SelectedValue = idCliente
        alta.cboServicios.SelectedValue = CLng(Valor("SELECT id_orden_tipo_de_servicio FROM ordenes_tipos_de_servicios WHERE des_orden_tipo_de_servicio = 'Reparación'"))
        alta.cboPrioridad.SelectedIndex = 0
        alta.dtfec_prometido_orden.Value = Date.Now.AddDays(3)
        alta.txtdiag_cliente_orden.Text = diagnostico
        alta.ListaAccesorios.Items(0).Checked = True
        alta.TabHerramienta.SelectedTab = pestana
        Respuesta = DialogResult.No
        Con(Sub() alta.btnAceptar.PerformClick())
    End Sub

    <Fact>
    Public Sub IngresaUnaOrdenEnCadaPestanaDeHerramienta()
        Dim idCliente As Long = NuevoCliente()
        ' A tool the shop has seen before: it has an earlier order.
        Dim existente As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", NuevaOrden("Reparación")))
        Dim idModelo As Long = CLng(Valor("SELECT fk_id_herramienta_modelo FROM herramientas WHERE id_herramienta = @p0", existente))
        Valor("INSERT INTO ordenes_accesorios (des_orden_accesorio) VALUES ('Maletin')")
        EnPantalla(Sub()
                       Dim alta As frmAltaOrden = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       alta.cboHerramientasModelos.SelectedValue = idModelo
                       alta.txtnro_serie.Text = "NUEVA"
                       Ingresar(alta, idCliente, alta.TabNueva, "")
                       Assert.Equal("El texto ingresado no es válido.!", Mensajes.Last())
                       Ingresar(alta, idCliente, alta.TabNueva, "No arranca")
                       alta = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       alta.txtIDHerramienta.Text = CStr(existente)
                       Ingresar(alta, idCliente, alta.TabExistente, "Hace ruido")
                       alta = Abrir(Of frmAltaOrden)(Principal.MenuItemAgregarOrden)
                       alta.txtIDNroAnterior.Text = "90000"
                       alta.cboHerramientasModelosAnterior.SelectedValue = idModelo
                       Ingresar(alta, idCliente, alta.TabNumeroAnterior, "Sin carbones")
                       Assert.Equal("El número ingresado esdemasiado alto", Mensajes.Last())
                       alta.txtIDNroAnterior.Text = "1500"
                       Ingresar(alta, idCliente, alta.TabNumeroAnterior, "Sin carbones")
                   End Sub)
        Dim herramientas As String = CStr(Valor("SELECT string_agg(h.id_herramienta || ':' || h.nro_serie_herramienta, ',' ORDER BY o.id_orden) " &
                                                "FROM ordenes o JOIN herramientas h ON h.id_herramienta = o.fk_id_herramienta WHERE o.fk_id_cliente = @p0", idCliente))
        Dim nueva As Long = CLng(Valor("SELECT max(id_herramienta) FROM herramientas WHERE nro_serie_herramienta = 'NUEVA'"))
        Assert.Equal(nueva & ":NUEVA," & existente & ":S1,1500:", herramientas)
        Assert.True(nueva >= GestionQuick.mdlSistema.GlobalPrimerNumeroHerramientaCargada)
        Assert.Equal(3L, Valor("SELECT count(*) FROM ordenes o JOIN ordenes_estados e ON e.id_orden_estado = o.fk_id_orden_estado AND e.inicial " &
                               "WHERE o.fk_id_cliente = @p0 AND EXISTS (SELECT 1 FROM ordenes_estados_x_ordenes x WHERE x.fk_id_orden = o.id_orden) " &
                               "AND EXISTS (SELECT 1 FROM ordenes_accesorios_x_ordenes a WHERE a.fk_id_orden = o.id_orden)", idCliente))
    End Sub

    <Fact>
    Public Sub BuscaUnaOrdenPorNumero()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idCliente As Long = CLng(Valor("SELECT fk_id_cliente FROM ordenes WHERE id_orden = @p0", idOrden))
        EnPantalla(Sub()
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
                       Assert.Equal(1L, Valor("SELECT count(*) FROM ordenes_estados_x_ordenes WHERE fk_id_orden = @p0 AND fk_id_operario = 1", idOrden))
                   End Sub)
    End Sub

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
                       CambiarANumeroAnterior(BuscarOrden(CStr(idOrden)), 90000, idModelo)
                       Assert.Equal({"El número ingresado esdemasiado alto"}, Mensajes)
                       Mensajes.Clear()
                       CambiarANumeroAnterior(Principal.MdiChildren.OfType(Of frmEditarOrden).Single(), 1234, idModelo)
                       Assert.Equal({"La Orden ha actualizada con éxito. "}, Mensajes)
                       Assert.Equal("ANT-1234|F-1234|" & idModelo & "|1234", Valor("SELECT h.nro_serie_herramienta || '|' || h.nro_fac_herramienta || '|' || h.fk_id_herramienta_modelo || '|' || o.fk_id_herramienta FROM herramientas h, ordenes o WHERE h.id_herramienta = 1234 AND o.id_orden = @p0", idOrden))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SoloSeEntregaEnUnEstadoFinal()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim orden As frmEditarOrden = BuscarOrden(CStr(idOrden))
                       Con(Sub() orden.btnEntregarOrden.PerformClick())
                       Assert.Equal({"El Estado seleccionado no es un estado FINAL."}, Mensajes)
                       Assert.Equal(DBNull.Value, Valor("SELECT fec_egreso_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                       orden.cboEstados.SelectedValue = Estado("Reparada")
                       Con(Sub() orden.btnEntregarOrden.PerformClick())
                       Assert.NotEqual(DBNull.Value, Valor("SELECT fec_egreso_orden FROM ordenes WHERE id_orden = @p0", idOrden))
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaVistaPreviaDeLaOrdenMuestraSuSeleccionYElMargen()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       imprimirOrden(idOrden, True)
                       Dim vista As frmReportes = Principal.MdiChildren.OfType(Of frmReportes).Single()
                       Assert.Contains("Reporte: .\Reportes\Orden.rpt", vista.VistaPrevia.Text)
                       Assert.Contains("Selección: {viewOrden.id_orden} = " & idOrden, vista.VistaPrevia.Text)
                       Assert.Contains("Margen: " & INIAccess.GetMargenSuperiorOrden(), vista.VistaPrevia.Text)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EliminarUnaOrdenBorraSusFilas()
        Dim idOrden As Long = NuevaOrden("Reparación")
        Dim idItem As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, precio_neto_orden_item, es_presupuesto, fk_id_orden) VALUES (1, 10, false, @p0)", idOrden)
        Valor("INSERT INTO ordenes_conceptos_x_items (fk_id_orden_item, fk_id_orden_concepto) VALUES (@p0, 1)", idItem)
        Valor("INSERT INTO ordenes_estados_x_ordenes (fk_id_orden, fk_id_operario, fec_orden_estado_x_orden) VALUES (@p0, 1, now())", idOrden)
        Valor("INSERT INTO ordenes_accesorios_x_ordenes (fk_id_orden, fk_id_orden_accesorio) VALUES (@p0, 1)", idOrden)
        EnPantalla(Sub()
                       Dim pantalla As frmABMOrdenes = Abrir(Of frmABMOrdenes)(Principal.MenuItemABMOrdenes)
                       pantalla.btnIDOrden.PerformClick()
                       pantalla.txtIDOrden.Text = CStr(idOrden)
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", idOrden)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.StartsWith("Está seguro de ELIMINAR la Orden", Mensajes.Single())
                       Assert.Equal(0L, Valor("SELECT (SELECT count(*) FROM ordenes WHERE id_orden = @p0) + (SELECT count(*) FROM ordenes_items WHERE fk_id_orden = @p0) + " &
                                              "(SELECT count(*) FROM ordenes_conceptos_x_items WHERE fk_id_orden_item = @p1) + (SELECT count(*) FROM ordenes_estados_x_ordenes WHERE fk_id_orden = @p0) + " &
                                              "(SELECT count(*) FROM ordenes_accesorios_x_ordenes WHERE fk_id_orden = @p0)", idOrden, idItem))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TareasAgregarDesdeElMenuYEliminar()
        Dim nombre As String = Unico("Tarea")
        EnPantalla(Sub()
                       Dim pantalla As New frmABMOrdenesTareas
                       pantalla.Show()
                       Con(Sub() Pulsar(pantalla.MenuFacturar), Sub(f)
                                                                    Dim alta As frmAltaEditarOrdenTarea = CType(f, frmAltaEditarOrdenTarea)
                                                                    alta.txtdes_tarea.Text = nombre
                                                                    alta.txtprecio_neto_tarea.Text = "100"
                                                                    alta.txtporc_iva_tarea.Text = "21"
                                                                    alta.btnAceptar.PerformClick()
                                                                End Sub)
                       Dim idTarea As Long = CLng(Valor("SELECT id_orden_tarea FROM ordenes_tareas WHERE des_orden_tarea = @p0 AND precio_neto_orden_tarea = 100", nombre))
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", idTarea)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM ordenes_tareas WHERE id_orden_tarea = @p0", idTarea))
                       pantalla.Close()
                   End Sub)
    End Sub

End Class
