Imports GestionQuick

''' <summary>Spare parts, their computed stock and the purchase notes that add to it.</summary>
Public Class RepuestosTests

    Private Function NuevoRemito(ByVal sucursal As Long, ByVal numero As Long) As Long
        Dim proveedor As Long = Id("id_proveedor", "INSERT INTO proveedores (des_proveedor, fk_id_tipo_iva) VALUES (@p0, 1)", Unico("Proveedor"))
        Return Id("id_remito_compra", "INSERT INTO remitos_compras (fec_remito_compra, nro_remito_compra, nro_suc_remito_compra, estado_remito_compra, fk_id_proveedor) VALUES (now(), @p0, @p1, 'activo', @p2)", numero, sucursal, proveedor)
    End Function

    Private Sub Comprar(ByVal idRepuesto As Long, ByVal cantidad As Integer)
        Dim item As Long = Id("id_item_remito_compra", "INSERT INTO items_remitos_compras (can_item_remito_compra, fk_id_remito_compra) VALUES (@p0, @p1)", cantidad, NuevoRemito(9000, 1))
        Valor("INSERT INTO repuestos_x_items_remitos_compras (fk_id_repuesto, fk_id_item_remito_compra) VALUES (@p0, @p1)", idRepuesto, item)
    End Sub

    Private Sub UsarEnOrden(ByVal idRepuesto As Long, ByVal cantidad As Integer, ByVal presupuesto As Boolean)
        Dim idOrden As Long = NuevaOrden("Reparación")
        Valor("UPDATE ordenes SET fec_reparado_orden = now() WHERE id_orden = @p0", idOrden)
        Dim item As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, es_presupuesto, fk_id_orden) VALUES (@p0, @p1, @p2)", cantidad, presupuesto, idOrden)
        Valor("INSERT INTO repuestos_x_items (fk_id_repuesto, fk_id_orden_item) VALUES (@p0, @p1)", idRepuesto, item)
    End Sub

    Private Function Stock(ByVal codigo As String) As Decimal
        Dim pantalla As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
        pantalla.TxtBuscar.Text = codigo
        Pulsar(pantalla.btnBuscar)
        Dim resultado As Decimal = CDec(pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Single().Cells("Stock").Value)
        pantalla.Close()
        Return resultado
    End Function

    <Fact>
    Public Sub ElStockSeCalculaDeSusCuatroFuentes()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Comprar(idRepuesto, 10)
        Valor("INSERT INTO repuestos_ajustes_stock (fec_repuesto_ajuste_stock, can_repuesto_ajuste_stock, fk_id_operario, fk_id_repuesto) VALUES (now(), 5, 1, @p0)", idRepuesto)
        Dim pedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES (now(), 1)")
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 3, now(), @p1)", idRepuesto, pedido)
        UsarEnOrden(idRepuesto, 2, False)
        UsarEnOrden(idRepuesto, 4, True)
        EnPantalla(Sub() Assert.Equal(10D, Stock(codigo)))
    End Sub

    <Fact>
    Public Sub UnRepuestoUsadoNoSeEliminaYUnoLibreSi()
        Dim prefijo As String = Unico("R")
        Dim usado As Long = NuevoRepuesto(prefijo & "U")
        Comprar(usado, 1)
        Dim libre As Long = NuevoRepuesto(prefijo & "L")
        EnPantalla(Sub()
                       Dim pantalla As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       pantalla.TxtBuscar.Text = prefijo
                       Pulsar(pantalla.btnBuscar)
                       For Each idRepuesto As Long In {usado, libre}
                           Elegir(pantalla.Grilla, "ID", idRepuesto)
                           Con(Sub() Pulsar(pantalla.btnEliminar))
                       Next
                       Assert.Equal(3, Mensajes.Count)
                       Assert.Equal(1L, Valor("SELECT count(*) FROM repuestos WHERE id_repuesto = @p0", usado))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM repuestos WHERE id_repuesto = @p0", libre))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElRemitoProponeLaSucursal0001YElNumeroSiguiente()
        Dim mayor As Long = CLng(Valor("SELECT coalesce(max(nro_remito_compra), 0) FROM remitos_compras WHERE nro_suc_remito_compra = 1"))
        NuevoRemito(1, mayor + 41)
        EnPantalla(Sub()
                       Dim alta As frmAltaRemitoCompra = Abrir(Of frmAltaRemitoCompra)(Principal.MenuItemAgregarRemitosCompras)
                       Assert.Equal("0001", alta.txtnro_suc_remito_compra.Text)
                       Assert.Equal(Format(mayor + 42, "00000000"), alta.txtnro_remito_compra.Text)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RegistraUnRemitoConRepuestosYConceptos()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Dim proveedor As Long = Id("id_proveedor", "INSERT INTO proveedores (des_proveedor, fk_id_tipo_iva) VALUES (@p0, 1)", Unico("Proveedor"))
        EnPantalla(Sub()
                       Dim alta As frmAltaRemitoCompra = Abrir(Of frmAltaRemitoCompra)(Principal.MenuItemAgregarRemitosCompras)
                       alta.CboProveedores.SelectedValue = proveedor
                       alta.btnConfirmar.PerformClick()
                       Assert.Equal("Debe ingresar algún Item al Remito.!", Mensajes.Last())
                       alta.CboRepuestosCodigo.SelectedValue = idRepuesto
                       alta.txtcan_item.Text = "x"
                       alta.btnAgregar.PerformClick()
                       Assert.Equal("La cantidad ingresada no es correcta!. ", Mensajes.Last())
                       alta.txtcan_item.Text = "4"
                       alta.btnAgregar.PerformClick()
                       alta.TabuladorRepuestos.SelectedTab = alta.TabAgregarConceptos
                       Application.DoEvents()
                       alta.txtdes_concepto.Text = "Flete"
                       alta.txtcan_item.Text = "1"
                       alta.btnAgregar.PerformClick()
                       Assert.Equal(2, alta.ListaItems.Items.Count)
                       Respuesta = DialogResult.No
                       alta.btnConfirmar.PerformClick()
                       Assert.Equal(4D, Stock(codigo))
                   End Sub)
        Assert.Equal("Flete", Valor("SELECT c.des_concepto_compra FROM conceptos_compras c JOIN conceptos_x_items_remitos_compras x ON x.fk_id_concepto_compra = c.id_concepto_compra " &
                                    "JOIN items_remitos_compras i ON i.id_item_remito_compra = x.fk_id_item_remito_compra JOIN remitos_compras r ON r.id_remito_compra = i.fk_id_remito_compra WHERE r.fk_id_proveedor = @p0", proveedor))
    End Sub

    <Fact>
    Public Sub UnPedidoDeRepuestosSeRegistraYDescuentaElStock()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Comprar(idRepuesto, 10)
        NuevoCliente()
        EnPantalla(Sub()
                       Principal.btnPedidos.Checked = True
                       Application.DoEvents()
                       Dim carrito As frmABMRepuestoPedido = Principal.MdiChildren.OfType(Of frmABMRepuestoPedido).Single()
                       Con(Sub() Pulsar(carrito.MenuAgregar), Sub(f)
                                                                  Dim linea As frmAltaEditarRepuestoPedido = CType(f, frmAltaEditarRepuestoPedido)
                                                                  linea.cboRepuestos.SelectedValue = idRepuesto
                                                                  linea.txtcan_repuesto.Text = "2"
                                                                  linea.txtprecio_neto_repuesto.Text = "50"
                                                                  linea.txtporc_iva_repuesto.Text = "21"
                                                                  linea.btnAceptar.PerformClick()
                                                              End Sub)
                       Assert.Equal("  $ 121.00", Principal.btnPedidos.Text)
                       Dim vista As String = ""
                       Con(Sub() carrito.btnAceptar.PerformClick(), Sub(f) vista = CType(f, frmReportes).VistaPrevia.Text)
                       Dim idPedido As Long = CLng(Valor("SELECT max(fk_id_repuesto_pedido) FROM repuestos_en_pedidos WHERE fk_id_repuesto = @p0", idRepuesto))
                       Assert.Contains("{viewRepuestosPedidos.id_repuesto_pedido} = " & idPedido, vista)
                       Assert.Equal(8D, Stock(codigo))
                       Assert.Equal("  $ 0.00", Principal.btnPedidos.Text)
                   End Sub)
    End Sub

    ''' <summary>Adds one part line, 2 x 100 plus 21% IVA, through the order's items form and confirms it.</summary>
    Private Sub CargarItem(ByVal boton As Button, ByVal idRepuesto As Long)
        Con(Sub() boton.PerformClick(), Sub(f)
                                            Dim items As frmAltaItemsOrden = CType(f, frmAltaItemsOrden)
                                            items.TabItems.SelectedTab = items.TabRepuestos
                                            items.cboRepuestos.SelectedValue = idRepuesto
                                            items.txtcantidad.Text = "2"
                                            items.txtprecio_neto.Text = "100"
                                            items.txtporc_iva.Text = "21"
                                            items.btnAgregar.PerformClick()
                                            items.btnConfirmar.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub LosItemsDeReparacionTomanStockYLosDePresupuestoNo()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Comprar(idRepuesto, 10)
        Dim idOrden As Long = NuevaOrden("Reparación")
        Valor("UPDATE ordenes SET fec_reparado_orden = now() WHERE id_orden = @p0", idOrden)
        EnPantalla(Sub()
                       Principal.txtIDOrden.Text = CStr(idOrden)
                       Pulsar(Principal.btnBuscarOrden)
                       Dim orden As frmEditarOrden = Principal.MdiChildren.OfType(Of frmEditarOrden).Single()
                       orden.TabOrden.SelectedTab = orden.TabPresupuesto
                       CargarItem(orden.btnAgregarEditarItemsOrdenPresupuesto, idRepuesto)
                       Assert.Equal("242.00", orden.txtImporteTotalPresupuesto.Text)
                       Assert.Equal(10D, Stock(codigo))
                       orden.TabOrden.SelectedTab = orden.TabReparacion
                       Con(Sub() orden.btnAgregarEditarItemsOrden.PerformClick(), Sub(f) CType(f, frmAltaItemsOrden).btnConfirmar.PerformClick())
                       Assert.Contains("Desea importar los items del presupuesto.", Mensajes)
                       Assert.Equal("242.00", orden.txtImporteTotal.Text)
                       Assert.Equal(8D, Stock(codigo))
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnProveedorConRemitosNoSeElimina()
        Dim idRemito As Long = NuevoRemito(9001, 1)
        Dim proveedor As Long = CLng(Valor("SELECT fk_id_proveedor FROM remitos_compras WHERE id_remito_compra = @p0", idRemito))
        EnPantalla(Sub()
                       Dim pantalla As frmABMProveedores = Abrir(Of frmABMProveedores)(Principal.MenuItemABMProveedores)
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", proveedor)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.Equal("Existen Remitos de Compras relacionadas a este Proveedor", Mensajes.Last())
                       Assert.Equal(1L, Valor("SELECT count(*) FROM proveedores WHERE id_proveedor = @p0", proveedor))
                   End Sub)
    End Sub

    <Fact>
    Public Sub LosMovimientosDeUnRepuestoLlevanElStock()
        Dim idRepuesto As Long = NuevoRepuesto(Unico("R"))
        Comprar(idRepuesto, 10)
        Valor("INSERT INTO repuestos_ajustes_stock (fec_repuesto_ajuste_stock, can_repuesto_ajuste_stock, des_repuesto_ajuste_stock, fk_id_operario, fk_id_repuesto) VALUES (now(), -4, 'Rotura', 1, @p0)", idRepuesto)
        EnPantalla(Sub()
                       Dim pantalla As New frmListadoMovimientosStockRepuestos With {.idRepuesto = idRepuesto, .MdiParent = Principal}
                       pantalla.dtpfecha_desde.Value = Date.Today.AddDays(-1)
                       pantalla.Show()
                       pantalla.llenarLista()
                       Dim stocks As List(Of String) = pantalla.Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(6).Text).ToList()
                       Assert.Equal(3, stocks.Count)
                       Assert.Equal("6", stocks.Last())
                       Dim vista As String = ""
                       Con(Sub() Pulsar(pantalla.btnImprimir), Sub(f) vista = CType(f, frmReportesTXT).VistaPrevia.Text)
                       Assert.Contains("Movimiento;Fecha;Cantidad;Stock", vista)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElGestorDeComprasCalculaLoQueHayQuePedir()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Valor("UPDATE repuestos SET stock_min_repuesto = 5, stock_ide_repuesto = 12, costo_neto_repuesto = 5 WHERE id_repuesto = @p0", idRepuesto)
        Comprar(idRepuesto, 3)
        Dim pedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES (now(), 1)")
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 1, now(), @p1)", idRepuesto, pedido)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoGestorComprasRepuestos = Abrir(Of frmListadoGestorComprasRepuestos)(Principal.MenuItemGestorComprasRepuestos)
                       Pulsar(pantalla.BtnRepuesto)
                       pantalla.txtRepuesto.Text = codigo
                       Pulsar(pantalla.btnBuscar)
                       Dim fila As DataGridViewRow = pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Single()
                       Assert.Equal(2D, CDec(fila.Cells("Stock").Value))
                       Assert.Equal(10D, CDec(fila.Cells("Pedido").Value))
                       Con(Sub() Pulsar(pantalla.btnVistaPrevia))
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

End Class
