Imports GestionQuick

''' <summary>Spare parts, their computed stock and the purchase notes that add to it.</summary>
Public Class RepuestosTests

    ''' <summary>
    ''' Each call inserts a new supplier, named through Unico, and a purchase note for it dated now
    ''' with the given branch and number. The value returned is what Id yields for id_remito_compra.
    ''' Because the supplier is new, reading fk_id_proveedor back gives a supplier whose only note
    ''' is this one, which the note-numbering and supplier-deletion tests use.
    ''' </summary>
    Private Function NuevoRemito(ByVal sucursal As Long, ByVal numero As Long) As Long
        Dim proveedor As Long = Id("id_proveedor", "INSERT INTO proveedores (des_proveedor, fk_id_tipo_iva) VALUES (@p0, 1)", Unico("Proveedor"))
        Return Id("id_remito_compra", "INSERT INTO remitos_compras (fec_remito_compra, nro_remito_compra, nro_suc_remito_compra, estado_remito_compra, fk_id_proveedor) VALUES (now(), @p0, @p1, 'activo', @p2)", numero, sucursal, proveedor)
    End Function

    ''' <summary>
    ''' Records a purchase of cantidad units of the part: one line on a new note at branch 9000,
    ''' number 1, joined to the part through repuestos_x_items_remitos_compras. The stock tests
    ''' count these units as additions, so Comprar(id, 10) is the 10 they start from.
    ''' </summary>
    Private Sub Comprar(ByVal idRepuesto As Long, ByVal cantidad As Integer)
        Dim item As Long = Id("id_item_remito_compra", "INSERT INTO items_remitos_compras (can_item_remito_compra, fk_id_remito_compra) VALUES (@p0, @p1)", cantidad, NuevoRemito(9000, 1))
        Valor("INSERT INTO repuestos_x_items_remitos_compras (fk_id_repuesto, fk_id_item_remito_compra) VALUES (@p0, @p1)", idRepuesto, item)
    End Sub

    ''' <summary>
    ''' Puts cantidad units of the part on a new repair order that is already marked repaired;
    ''' presupuesto sets es_presupuesto on the line. In the stock test one call passes False and one
    ''' True on the same part, so both kinds of line are exercised.
    ''' </summary>
    Private Sub UsarEnOrden(ByVal idRepuesto As Long, ByVal cantidad As Integer, ByVal presupuesto As Boolean)
        Dim idOrden As Long = NuevaOrden("Reparación")
        Valor("UPDATE ordenes SET fec_reparado_orden = now() WHERE id_orden = @p0", idOrden)
        Dim item As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, es_presupuesto, fk_id_orden) VALUES (@p0, @p1, @p2)", cantidad, presupuesto, idOrden)
        Valor("INSERT INTO repuestos_x_items (fk_id_repuesto, fk_id_orden_item) VALUES (@p0, @p1)", idRepuesto, item)
    End Sub

    ''' <summary>
    ''' Reads a part's stock the way the user sees it, through the parts screen opened from the main
    ''' menu, so it is called only inside EnPantalla on the interface thread. Single requires the
    ''' search for codigo to list exactly one row and throws otherwise. The screen is closed
    ''' afterwards, so several calls in one test leave no extra screens open.
    ''' </summary>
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
        ' Sets up all four sources for one part: a purchase of 10, a manual adjustment of +5, a
        ' parts order taking 3, and two order lines, 2 for repair and 4 for a budget.
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Comprar(idRepuesto, 10)
        Valor("INSERT INTO repuestos_ajustes_stock (fec_repuesto_ajuste_stock, can_repuesto_ajuste_stock, fk_id_operario, fk_id_repuesto) VALUES (now(), 5, 1, @p0)", idRepuesto)
        Dim pedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES (now(), 1)")
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 3, now(), @p1)", idRepuesto, pedido)
        ' The repair line must count against stock; the budget line, passed True, must not.
        UsarEnOrden(idRepuesto, 2, False)
        UsarEnOrden(idRepuesto, 4, True)
        ' Expected 10 + 5 − 3 − 2 = 10; had the budget line of 4 been counted too, the screen
        ' would show 6.
        EnPantalla(Sub() Assert.Equal(10D, Stock(codigo)))
    End Sub

    <Fact>
    Public Sub UnRepuestoUsadoNoSeEliminaYUnoLibreSi()
        ' Both codes start with the prefix, so one search lists both parts and Elegir can pick
        ' each by its ID.
        Dim prefijo As String = Unico("R")
        Dim usado As Long = NuevoRepuesto(prefijo & "U")
        ' The purchase is what makes this part used; the other part has nothing referring to it.
        Comprar(usado, 1)
        Dim libre As Long = NuevoRepuesto(prefijo & "L")
        EnPantalla(Sub()
                       Dim pantalla As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       pantalla.TxtBuscar.Text = prefijo
                       Pulsar(pantalla.btnBuscar)
                       For Each idRepuesto As Long In {usado, libre}
                           Elegir(pantalla.Grilla, "ID", idRepuesto)
                           ' Con with no handler only answers message boxes: each Yes/No question
                           ' gets Respuesta, which EnPantalla set to Yes, so each deletion is
                           ' confirmed.
                           Con(Sub() Pulsar(pantalla.btnEliminar))
                       Next
                       ' Mensajes is cleared only when EnPantalla starts, so this counts the boxes
                       ' from both deletions together.
                       Assert.Equal(3, Mensajes.Count)
                       ' The used part survives its confirmed deletion while the free one is gone.
                       Assert.Equal(1L, Valor("SELECT count(*) FROM repuestos WHERE id_repuesto = @p0", usado))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM repuestos WHERE id_repuesto = @p0", libre))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElRemitoProponeLaSucursal0001YElNumeroSiguienteYRechazaUnoUsado()
        ' The highest note number already on branch 1, or 0 when there is none.
        Dim mayor As Long = CLng(Valor("SELECT coalesce(max(nro_remito_compra), 0) FROM remitos_compras WHERE nro_suc_remito_compra = 1"))
        ' A note numbered mayor + 41 becomes the branch's highest, so the screen should propose
        ' the next number; with mayor 100 the note is 141 and the proposal 00000142. Its supplier
        ' is reused below, so only the number clashes.
        Dim proveedor As Long = CLng(Valor("SELECT fk_id_proveedor FROM remitos_compras WHERE id_remito_compra = @p0", NuevoRemito(1, mayor + 41)))
        EnPantalla(Sub()
                       Dim alta As frmAltaRemitoCompra = Abrir(Of frmAltaRemitoCompra)(Principal.MenuItemAgregarRemitosCompras)
                       Assert.Equal("0001", alta.txtnro_suc_remito_compra.Text)
                       ' Numbers are shown zero-padded to eight digits.
                       Assert.Equal(Format(mayor + 42, "00000000"), alta.txtnro_remito_compra.Text)
                       ' Opening the screen must show no message box.
                       Assert.Empty(Mensajes)
                       alta.CboProveedores.SelectedValue = proveedor
                       ' Typing the number already saved must be refused on confirmation, with
                       ' that refusal as the only message.
                       alta.txtnro_remito_compra.Text = Format(mayor + 41, "00000000")
                       alta.btnConfirmar.PerformClick()
                       Assert.Equal({"El remito con este número ya ha sido cargado !"}, Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElListadoDeRemitosFiltraInformaYEliminaConSusLineas()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Dim idRemito As Long = NuevoRemito(7, 12345)
        ' The supplier's name, created by NuevoRemito, is what the supplier filter is given.
        Dim proveedor As String = CStr(Valor("SELECT p.des_proveedor FROM proveedores p JOIN remitos_compras r ON r.fk_id_proveedor = p.id_proveedor WHERE r.id_remito_compra = @p0", idRemito))
        ' The note gets two lines: 4 of the part and 1 of a purchase concept named Flete, each
        ' joined through its own link table.
        Dim itemRepuesto As Long = Id("id_item_remito_compra", "INSERT INTO items_remitos_compras (can_item_remito_compra, fk_id_remito_compra) VALUES (4, @p0)", idRemito)
        Valor("INSERT INTO repuestos_x_items_remitos_compras (fk_id_repuesto, fk_id_item_remito_compra) VALUES (@p0, @p1)", idRepuesto, itemRepuesto)
        Dim itemConcepto As Long = Id("id_item_remito_compra", "INSERT INTO items_remitos_compras (can_item_remito_compra, fk_id_remito_compra) VALUES (1, @p0)", idRemito)
        Dim concepto As Long = Id("id_concepto_compra", "INSERT INTO conceptos_compras (des_concepto_compra) VALUES ('Flete')")
        Valor("INSERT INTO conceptos_x_items_remitos_compras (fk_id_concepto_compra, fk_id_item_remito_compra) VALUES (@p0, @p1)", concepto, itemConcepto)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoRemitosCompras = Abrir(Of frmListadoRemitosCompras)(Principal.MenuItemListadoRemitosCompras)
                       pantalla.WindowState = FormWindowState.Maximized
                       ' Each filter button turns on a filter whose text box is filled next;
                       ' supplier and number together leave only this note.
                       pantalla.BtnProveedor.PerformClick()
                       pantalla.txtDesProveedor.Text = proveedor
                       pantalla.btnNumero.PerformClick()
                       pantalla.txtNroRemito.Text = "12345"
                       Pulsar(pantalla.btnBuscar)
                       ' Columna returns cell values as strings, hence CStr on the id.
                       Assert.Equal({CStr(idRemito)}, Columna(pantalla.Grilla, "ID"))
                       Assert.StartsWith("Encontrados: 1 ", pantalla.lblInfo.Text)
                       ' A range ending five days ago cannot include a note dated now, so the grid
                       ' empties.
                       pantalla.btnFechas.PerformClick()
                       pantalla.dtFechaDesde.Value = Date.Today.AddDays(-10)
                       pantalla.dtFechaHasta.Value = Date.Today.AddDays(-5)
                       Pulsar(pantalla.btnBuscar)
                       Assert.Empty(Columna(pantalla.Grilla, "ID"))
                       ' Pressing the dates button again must drop the date filter: Elegir below
                       ' uses First and throws if the note is not listed.
                       pantalla.btnFechas.PerformClick()
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", idRemito)
                       Dim lineas As List(Of String) = Nothing
                       ' The handler runs inside a timer tick while the info dialog is shown, and
                       ' copies each line as its text plus its first sub-item, as in "1.00 Flete".
                       ' If no dialog appears, lineas stays Nothing and the next line throws.
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f) lineas = CType(f, frmInfoRemitoCompra).ListaItems.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToList())
                       Assert.Equal(2, lineas.Count)
                       ' The part line comes first: quantity 4 with two decimals, followed by text
                       ' containing the part's code.
                       Assert.StartsWith("4.00 ", lineas(0))
                       Assert.Contains(codigo, lineas(0))
                       Assert.Equal("1.00 Flete", lineas(1))
                       ' The timer answers the delete confirmation with Yes, and the grid must
                       ' refresh to show nothing.
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.Empty(Columna(pantalla.Grilla, "ID"))
                   End Sub)
        ' Each of the five counts must be zero, so deleting a note also removes its lines, both
        ' link rows and the Flete concept itself; @p0 serves both the note's own row and its
        ' lines.
        Assert.Equal(0L, Valor("SELECT (SELECT count(*) FROM remitos_compras WHERE id_remito_compra = @p0) + (SELECT count(*) FROM items_remitos_compras WHERE fk_id_remito_compra = @p0) + " &
                               "(SELECT count(*) FROM repuestos_x_items_remitos_compras WHERE fk_id_item_remito_compra = @p1) + (SELECT count(*) FROM conceptos_x_items_remitos_compras WHERE fk_id_item_remito_compra = @p2) + " &
                               "(SELECT count(*) FROM conceptos_compras WHERE id_concepto_compra = @p3)", idRemito, itemRepuesto, itemConcepto, concepto))
    End Sub

    <Fact>
    Public Sub ProveedoresDesdeElRemitoAgregarEditarYEliminar()
        Dim nombre As String = Unico("Proveedor")
        EnPantalla(Sub()
                       ' Suppliers are managed from inside the note form: its button opens the
                       ' supplier list as a dialog, handled as g, and each form that list opens is
                       ' handled one level deeper as h, each level under its own timer.
                       Dim alta As frmAltaRemitoCompra = Abrir(Of frmAltaRemitoCompra)(Principal.MenuItemAgregarRemitosCompras)
                       Con(Sub() alta.btnABMProveedores.PerformClick(),
                           Sub(g)
                               Dim abm As frmABMProveedores = CType(g, frmABMProveedores)
                               ' cargar opens the add form and saves nombre with phone 4444. With
                               ' sinIva it first accepts with no IVA situation to get the
                               ' validation message, then selects situation 1 and accepts again in
                               ' the same form.
                               Dim cargar = Sub(sinIva As Boolean)
                                                Con(Sub() Pulsar(abm.btnAgregar), Sub(h)
                                                                                      Dim proveedor As frmAltaEditarProveedor = CType(h, frmAltaEditarProveedor)
                                                                                      proveedor.txtdes_proveedor.Text = nombre
                                                                                      proveedor.txttel_proveedor.Text = "4444"
                                                                                      If sinIva Then
                                                                                          proveedor.cboSitIVA.SelectedIndex = -1
                                                                                          proveedor.btnAceptar.PerformClick()
                                                                                          Assert.Equal("Seleccione bien la Situación de IVA.", Mensajes.Last())
                                                                                      End If
                                                                                      proveedor.cboSitIVA.SelectedValue = 1L
                                                                                      proveedor.btnAceptar.PerformClick()
                                                                                  End Sub)
                                            End Sub
                               ' Any Yes/No question raised while adding is answered No.
                               Respuesta = DialogResult.No
                               cargar(True)
                               ' The second save repeats the name and is refused; the form stays
                               ' open after the refusal, and Atender closes it once the handler
                               ' returns.
                               cargar(False)
                               Assert.Equal("El proveedor ya está cargado !!", Mensajes.Last())
                               Dim idProveedor As Long = CLng(Valor("SELECT id_proveedor FROM proveedores WHERE des_proveedor = @p0", nombre))
                               abm.TxtBuscar.Text = nombre
                               Pulsar(abm.btnBuscar)
                               ' Elegir compares as strings, so the Long id matches the grid's ID
                               ' cell.
                               Elegir(abm.Grilla, "ID", idProveedor)
                               Con(Sub() Pulsar(abm.btnEditar), Sub(h)
                                                                    CType(h, frmAltaEditarProveedor).txtdir_proveedor.Text = "Calle 1"
                                                                    CType(h, frmAltaEditarProveedor).btnAceptar.PerformClick()
                                                                End Sub)
                               ' The new address must be stored, not just shown.
                               Assert.Equal("Calle 1", Valor("SELECT dir_proveedor FROM proveedores WHERE id_proveedor = @p0", idProveedor))
                               ' Yes again, so the deletion's confirmation is accepted.
                               Respuesta = DialogResult.Yes
                               Elegir(abm.Grilla, "ID", idProveedor)
                               ' No Con is needed here: this already runs under Atender's own
                               ' timer for the supplier list, which also answers the confirmation.
                               Pulsar(abm.btnEliminar)
                           End Sub)
                   End Sub)
        ' Checked after every screen is closed: the supplier must be gone from the table.
        Assert.Equal(0L, Valor("SELECT count(*) FROM proveedores WHERE des_proveedor = @p0", nombre))
    End Sub

    <Fact>
    Public Sub RegistraUnRemitoConRepuestosYConceptos()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        ' Listed before it, so the part list does not start with this test's part.
        NuevoRepuesto(Unico("A"))
        ' A supplier inserted directly, used to pick it in the form and to find the saved concept
        ' at the end.
        Dim proveedor As Long = Id("id_proveedor", "INSERT INTO proveedores (des_proveedor, fk_id_tipo_iva) VALUES (@p0, 1)", Unico("Proveedor"))
        ' Another workstation's note, line and concept, saved just after this one's: higher ids.
        Valor("INSERT INTO remitos_compras (id_remito_compra) VALUES (1000000000); INSERT INTO items_remitos_compras (id_item_remito_compra) VALUES (1000000000); " &
              "INSERT INTO conceptos_compras (id_concepto_compra) VALUES (1000000000)")
        EnPantalla(Sub()
                       Dim alta As frmAltaRemitoCompra = Abrir(Of frmAltaRemitoCompra)(Principal.MenuItemAgregarRemitosCompras)
                       alta.CboProveedores.SelectedValue = proveedor
                       ' Confirming a note with no lines is refused.
                       alta.btnConfirmar.PerformClick()
                       Assert.Equal("Debe ingresar algún Item al Remito.!", Mensajes.Last())
                       alta.CboRepuestosCodigo.SelectedValue = idRepuesto
                       ' A non-numeric quantity is refused when adding the line.
                       alta.txtcan_item.Text = "x"
                       alta.btnAgregar.PerformClick()
                       Assert.Equal("La cantidad ingresada no es correcta!. ", Mensajes.Last())
                       alta.txtcan_item.Text = "4"
                       alta.btnAgregar.PerformClick()
                       ' DoEvents lets the tab change be processed before the concept fields are
                       ' filled.
                       alta.TabuladorRepuestos.SelectedTab = alta.TabAgregarConceptos
                       Application.DoEvents()
                       alta.txtdes_concepto.Text = "Flete"
                       alta.txtcan_item.Text = "1"
                       alta.btnAgregar.PerformClick()
                       ' One part line and one concept line.
                       Assert.Equal(2, alta.ListaItems.Items.Count)
                       ' The first part of the list is not taken for the concept line: no question.
                       alta.TabuladorRepuestos.SelectedTab = alta.TabAgregarRepuestos
                       Application.DoEvents()
                       ' Index 0 is a part other than this test's, so this adds a third, separate
                       ' line.
                       alta.CboRepuestosCodigo.SelectedIndex = 0
                       alta.txtcan_item.Text = "1"
                       Respuesta = DialogResult.No
                       alta.btnAgregar.PerformClick()
                       ' Three lines now; the double-click on the selected third line must remove
                       ' it again.
                       Assert.Equal(3, alta.ListaItems.Items.Count)
                       alta.ListaItems.Items(2).Selected = True
                       DobleClic(alta.ListaItems)
                       Assert.Equal(2, alta.ListaItems.Items.Count)
                       ' Any question on confirmation is answered No.
                       Respuesta = DialogResult.No
                       alta.btnConfirmar.PerformClick()
                       ' Only the 4 units of the kept part line reach this part's stock.
                       Assert.Equal(4D, Stock(codigo))
                   End Sub)
        ' Found through the supplier, the saved note's concept line must carry Flete.
        Assert.Equal("Flete", Valor("SELECT c.des_concepto_compra FROM conceptos_compras c JOIN conceptos_x_items_remitos_compras x ON x.fk_id_concepto_compra = c.id_concepto_compra " &
                                    "JOIN items_remitos_compras i ON i.id_item_remito_compra = x.fk_id_item_remito_compra JOIN remitos_compras r ON r.id_remito_compra = i.fk_id_remito_compra WHERE r.fk_id_proveedor = @p0", proveedor))
        ' Deletes the note and concept rows inserted with id 1000000000 before the test.
        Valor("DELETE FROM remitos_compras WHERE id_remito_compra = 1000000000; DELETE FROM conceptos_compras WHERE id_concepto_compra = 1000000000")
    End Sub

    ''' <summary>Fills in the part form with the given code and brand, 10 cost, 20 price, 21% IVA, shelf E9.</summary>
    Private Sub LlenarRepuesto(ByVal alta As frmAltaEditarRepuesto, ByVal codigo As String, ByVal idMarca As Long)
        alta.txtcod_repuesto.Text = codigo
        alta.txtdes_repuesto.Text = "Inducido"
        ' Cost 10, price 20 and IVA 21 are what the database check of the brands test reads back,
        ' with the cost doubled to 20.
        alta.txtcosto_neto_repuesto.Text = "10"
        alta.txtprecio_neto_repuesto.Text = "20"
        alta.txtporc_iva_repuesto.Text = "21"
        alta.CboMarcas.SelectedValue = idMarca
        ' Minimum stock 2 and ideal stock 5.
        alta.txtstock_min_repuesto.Text = "2"
        alta.txtstock_ide_repuesto.Text = "5"
        ' Shelf, row and column are typed as the combos' text; the shelf filter later searches for
        ' E9.
        alta.cboUbiEstanterias.Text = "E9"
        alta.cboUbiFilas.Text = "F1"
        alta.cboUbiColumnas.Text = "C1"
        ' Any question raised on accepting is answered No.
        Respuesta = DialogResult.No
        alta.btnAceptar.PerformClick()
    End Sub

    <Fact>
    Public Sub AltaEdicionYBusquedaDeRepuestosConSuCatalogoDeMarcas()
        Dim codigo As String = Unico("C")
        Dim marca As String = Unico("Marca")
        ' The brand of a newly created part, so it is in use and cannot be deleted.
        Dim usada As Long = CLng(Valor("SELECT fk_id_repuesto_marca FROM repuestos WHERE id_repuesto = @p0", NuevoRepuesto(Unico("R"))))
        ' A brand nothing refers to, which the test deletes through the screen.
        Dim libre As Long = Id("id_repuesto_marca", "INSERT INTO repuestos_marcas (des_repuesto_marca) VALUES (@p0)", Unico("Marca"))
        ' Set inside the brands handler and read after it returns, all on the interface thread.
        Dim idMarca As Long
        EnPantalla(Sub()
                       Dim pantalla As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       pantalla.WindowState = FormWindowState.Maximized
                       ' Four levels deep: the parts list opens the part form f, its brands button
                       ' opens the brand list g, and that list's add and edit buttons open the
                       ' brand form h.
                       Con(Sub() Pulsar(pantalla.btnAgregar),
                           Sub(f)
                               Dim alta As frmAltaEditarRepuesto = CType(f, frmAltaEditarRepuesto)
                               Con(Sub() alta.btnABMMarcas.PerformClick(),
                                   Sub(g)
                                       Dim marcas As frmABMRepuestosMarcas = CType(g, frmABMRepuestosMarcas)
                                       Con(Sub() marcas.btnAgregar.PerformClick(), Sub(h)
                                                                                      CType(h, frmAltaEditarRepuestoMarca).txtdescripcion.Text = marca
                                                                                      CType(h, frmAltaEditarRepuestoMarca).btnAceptar.PerformClick()
                                                                                  End Sub)
                                       ' The new brand's id is looked up by its name, which Unico
                                       ' made distinct.
                                       idMarca = CLng(Valor("SELECT id_repuesto_marca FROM repuestos_marcas WHERE des_repuesto_marca = @p0", marca))
                                       Elegir(marcas.Grilla, "ID", idMarca)
                                       Con(Sub() marcas.btnEditar.PerformClick(), Sub(h)
                                                                                     ' Renamed to the name plus " B", which the parts
                                                                                     ' grid must show later.
                                                                                     CType(h, frmAltaEditarRepuestoMarca).txtdescripcion.Text = marca & " B"
                                                                                     CType(h, frmAltaEditarRepuestoMarca).btnAceptar.PerformClick()
                                                                                 End Sub)
                                       Elegir(marcas.Grilla, "ID", usada)
                                       ' Refused for the brand in use; the message is checked on
                                       ' the next line.
                                       marcas.btnEliminar.PerformClick()
                                       Assert.Equal("La Marca esta relacionado a algun Repuesto !!", Mensajes.Last())
                                       Elegir(marcas.Grilla, "ID", libre)
                                       ' The free brand is deleted, its confirmation answered Yes
                                       ' by the default Respuesta.
                                       marcas.btnEliminar.PerformClick()
                                   End Sub)
                               ' Back in the part form, left open while the brand dialog ran, the
                               ' new brand is chosen and the part saved.
                               LlenarRepuesto(alta, codigo, idMarca)
                           End Sub)
                       ' The same code again is refused; the part form left open is closed by
                       ' Atender.
                       Con(Sub() Pulsar(pantalla.btnAgregar), Sub(f) LlenarRepuesto(CType(f, frmAltaEditarRepuesto), codigo, idMarca))
                       Assert.Equal("El Repuesto ya está cargado !!", Mensajes.Last())
                       Dim idRepuesto As Long = CLng(Valor("SELECT id_repuesto FROM repuestos WHERE cod_repuesto = @p0", codigo))
                       pantalla.TxtBuscar.Text = codigo
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", idRepuesto)
                       ' Only the price changes, to 30.
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 CType(f, frmAltaEditarRepuesto).txtprecio_neto_repuesto.Text = "30"
                                                                 CType(f, frmAltaEditarRepuesto).btnAceptar.PerformClick()
                                                             End Sub)
                       ' 30 plus 21% IVA is 36.3, compared to two decimal places.
                       Assert.Equal(36.3, CDbl(pantalla.Grilla.CurrentRow.Cells("Precio Final").Value), 2)
                       Assert.Equal(marca & " B", pantalla.Grilla.CurrentRow.Cells("Marca").Value)
                       ' With the text search cleared, only the shelf filter applies, and E9 must
                       ' list this part alone.
                       pantalla.TxtBuscar.Text = ""
                       pantalla.btnUbiEstanteria.PerformClick()
                       pantalla.cboUbiEstanterias.Text = "E9"
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({idRepuesto.ToString()}, Columna(pantalla.Grilla, "ID"))
                   End Sub)
        ' Mensajes keeps its texts after EnPantalla returns, so the last one is still the edit's
        ' success message.
        Assert.Equal("El Repuesto ha sido actualizado con éxito !!.", Mensajes.Last())
        ' One string checks the stored fields: round(cost × 2) is 20 for cost 10, then IVA 21,
        ' minimum 2, ideal 5, location E9/F1/C1, and a count of 0 because the free brand no longer
        ' exists.
        Assert.Equal("20|21|2|5|E9|F1|C1|0", Valor("SELECT round(costo_neto_repuesto * 2) || '|' || round(porc_iva_repuesto) || '|' || round(stock_min_repuesto) || '|' || round(stock_ide_repuesto) || '|' || ubi_estanteria_repuesto || '|' || ubi_fila_repuesto || '|' || ubi_columna_repuesto || '|' || " &
                                                    "(SELECT count(*) FROM repuestos_marcas WHERE id_repuesto_marca = @p1) FROM repuestos WHERE cod_repuesto = @p0", codigo, libre))
    End Sub

    <Fact>
    Public Sub LosAjustesDeStockSeCarganEditanYEliminanDesdeLosMovimientos()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        Comprar(idRepuesto, 10)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoMovimientosStockRepuestos = Abrir(Of frmListadoMovimientosStockRepuestos)(Principal.MenuItemMovimientosStock)
                       ' The toolbar combo's inner ComboBox takes the part's id; the range starts
                       ' yesterday, so the purchase made now is listed.
                       pantalla.cboRepuestos.ComboBox.SelectedValue = idRepuesto
                       pantalla.dtpfecha_desde.Value = Date.Today.AddDays(-1)
                       Pulsar(pantalla.btnActualizar)
                       ' Both lambdas read the list afresh, so they stay valid after each refill.
                       ' ultimo is the last row, whose column 6 is the running stock; fila is the
                       ' one row whose column 2 names the movement type.
                       Dim ultimo = Function() pantalla.Lista.Items(pantalla.Lista.Items.Count - 1)
                       Dim fila = Function(tipo As String) pantalla.Lista.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(2).Text = tipo)
                       Con(Sub() Pulsar(pantalla.btnAjusteStock), Sub(f)
                                                                      Dim ajuste As frmAltaEditarRepuestoAjusteStock = CType(f, frmAltaEditarRepuestoAjusteStock)
                                                                      ajuste.txtdes_repuesto_ajuste_stock.Text = "Rotura"
                                                                      ' Text for a quantity is rejected, and the same form
                                                                      ' stays open for the second attempt.
                                                                      ajuste.txtcan_repuesto_ajuste_stock.Text = "tres"
                                                                      ajuste.btnAceptar.PerformClick()
                                                                      ajuste.txtcan_repuesto_ajuste_stock.Text = "-3"
                                                                      ajuste.btnAceptar.PerformClick()
                                                                  End Sub)
                       ' The adjustment row shows −3 and the running stock ends at 10 − 3 = 7.
                       Assert.Equal("-3|7", fila("Ajuste Stock").SubItems(5).Text & "|" & ultimo().SubItems(6).Text)
                       ' A double-click on an adjustment asks to delete it; No opens it for editing.
                       fila("Ajuste Stock").Selected = True
                       Respuesta = DialogResult.No
                       Con(Sub() DobleClic(pantalla.Lista), Sub(f)
                                                                 CType(f, frmAltaEditarRepuestoAjusteStock).txtcan_repuesto_ajuste_stock.Text = "-5"
                                                                 CType(f, frmAltaEditarRepuestoAjusteStock).btnAceptar.PerformClick()
                                                             End Sub)
                       ' Edited to −5, the stock ends at 10 − 5 = 5.
                       Assert.Equal("5", ultimo().SubItems(6).Text)
                       fila("Ajuste Stock").Selected = True
                       ' Answered Yes, the double-click deletes the adjustment and the stock is
                       ' back to 10.
                       Respuesta = DialogResult.Yes
                       Con(Sub() DobleClic(pantalla.Lista))
                       Assert.Equal("10", ultimo().SubItems(6).Text)
                       ' The purchase note's own detail.
                       fila("RemitoCompra").Selected = True
                       Dim remito As frmInfoRemitoCompra = Nothing
                       ' The handler only keeps the form, so NotNull proves the dialog opened.
                       Con(Sub() DobleClic(pantalla.Lista), Sub(f) remito = CType(f, frmInfoRemitoCompra))
                       Assert.NotNull(remito)
                   End Sub)
        ' No adjustments remain for the part, and both success messages were shown on the way.
        Assert.Equal(0L, Valor("SELECT count(*) FROM repuestos_ajustes_stock WHERE fk_id_repuesto = @p0", idRepuesto))
        Assert.Contains("El Ajuste de Stock ha sido agregado con éxito!!", Mensajes)
        Assert.Contains("El Ajuste de Stock ha sido editado con éxito!!", Mensajes)
    End Sub

    <Fact>
    Public Sub PonerElStockEnCeroAjustaCadaRepuesto()
        Dim conStock As String = Unico("R")
        ' Stock +4 from a purchase.
        Comprar(NuevoRepuesto(conStock), 4)
        Dim negativo As String = Unico("R")
        ' Stock −2 from a breakage adjustment.
        Valor("INSERT INTO repuestos_ajustes_stock (fec_repuesto_ajuste_stock, can_repuesto_ajuste_stock, des_repuesto_ajuste_stock, fk_id_operario, fk_id_repuesto) VALUES (now(), -2, 'Rotura', 1, @p0)", NuevoRepuesto(negativo))
        EnPantalla(Sub()
                       Dim pantalla As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       ' The question before resetting is answered Yes.
                       Con(Sub() Pulsar(pantalla.MenuSetearStockCero))
                       Assert.Equal("Todos los Stock quedaron en Cero!!", Mensajes.Last())
                       pantalla.Close()
                       Assert.Equal(0D, Stock(conStock))
                       Assert.Equal(0D, Stock(negativo))
                   End Sub)
        ' The reset adds one adjustment per part with the fixed description: −4 for the part at 4
        ' and +2 for the part at −2. Ordered by code, the expected string puts the stocked part
        ' first.
        Assert.Equal("-4,2", Valor("SELECT string_agg(round(a.can_repuesto_ajuste_stock)::text, ',' ORDER BY r.cod_repuesto) FROM repuestos_ajustes_stock a JOIN repuestos r ON r.id_repuesto = a.fk_id_repuesto " &
                                   "WHERE r.cod_repuesto IN (@p0, @p1) AND a.des_repuesto_ajuste_stock = 'EQUILIBRIO AUTOMATICO DE STOCK'", conStock, negativo))
    End Sub

    ''' <summary>Chooses the file through the import screen's Buscar button and its open dialog.</summary>
    Private Sub ElegirArchivo(ByVal importar As frmImportarRepuestosDesdeArchivo, ByVal ParamArray lineas() As String)
        ' A temporary file whose name comes from Unico with its spaces removed, holding one line
        ' per argument.
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), Unico("repuestos").Replace(" ", "") & ".txt")
        IO.File.WriteAllLines(archivo, lineas)
        ' The open dialog shows the name given to it; the user presses Open.
        importar.AbrirArchivo.FileName = archivo
        ' The handler finds the open dialog's Open button by its text. ElegirArchivo runs several
        ' times per test and the same dialog is shown again, so Atender hands it over each time it
        ' reappears.
        Con(Sub() importar.btnBuscarArchivo.PerformClick(), Sub(f) f.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick())
    End Sub

    <Fact>
    Public Sub ImportarRepuestosAgregaLosNuevosYActualizaLosExistentes()
        Dim existente As String = Unico("R")
        Dim nuevo As String = Unico("N")
        NuevoRepuesto(existente)
        Dim idMarca As Long = Id("id_repuesto_marca", "INSERT INTO repuestos_marcas (des_repuesto_marca) VALUES (@p0)", Unico("Marca"))
        EnPantalla(Sub()
                       Dim importar As frmImportarRepuestosDesdeArchivo = Abrir(Of frmImportarRepuestosDesdeArchivo)(Principal.MenuItemImportarRepuestos)
                       ' Fields are code;description;price;;;cost;IVA, as the final check reads
                       ' them back; this first file loads cleanly.
                       ElegirArchivo(importar, nuevo & ";Escobilla;15;;;9;21", existente & ";Carbon nuevo;40;;;30;10.5")
                       ' A non-numeric price in row 2, column 3, fails the load and leaves the
                       ' second phase hidden.
                       ElegirArchivo(importar, nuevo & ";Escobilla;15;;;9;21", existente & ";Carbon nuevo;abc;;;9;21")
                       Assert.False(importar.Grupo2Fase.Visible)
                       ' Row 1, with only two fields, fails on its column count.
                       ElegirArchivo(importar, nuevo & ";Escobilla", existente & ";Carbon nuevo;40;;;30;10.5")
                       ' Exactly these two messages, in order: the valid file showed none.
                       Assert.Equal({"Ha ocurrido el error: PRECIO INCORRECTO, COLUMNA 3 FILA: 2", "Ha ocurrido el error: CANTIDAD DE COLUMNAS INCORRECTA FILA: 1"}, Mensajes)
                       ElegirArchivo(importar, nuevo & ";Escobilla;15;;;9;21", existente & ";Carbon nuevo;40;;;30;10.5")
                       importar.CboMarcas.SelectedValue = idMarca
                       ' With a brand chosen, the new code is added and the existing one updated.
                       importar.btnActualizarDatos.PerformClick()
                       Assert.Equal("Agregados: 1|Actualizados: 1", importar.lblAgregados.Text & "|" & importar.lblActualizados.Text)
                   End Sub)
        ' Ordering by the boolean cod_repuesto = existente puts the new part first, since false
        ' sorts before true. The brand is shown only for the new part, so the existing part's row
        ' ends in an empty field.
        Assert.Equal("Escobilla|15|9|21|" & idMarca & ";Carbon nuevo|40|30|10.5|", Valor("SELECT string_agg(des_repuesto || '|' || precio_neto_repuesto::float8 || '|' || costo_neto_repuesto::float8 || '|' || porc_iva_repuesto::float8 || '|' || CASE WHEN cod_repuesto = @p0 THEN fk_id_repuesto_marca::text ELSE '' END, ';' ORDER BY cod_repuesto = @p1) " &
                                                                           "FROM repuestos WHERE cod_repuesto IN (@p0, @p1)", nuevo, existente))
    End Sub

    <Fact>
    Public Sub UnPedidoDeRepuestosSeArmaSeRegistraYDescuentaElStock()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        ' Price 50 with 21% IVA: one unit costs 60.50.
        Valor("UPDATE repuestos SET precio_neto_repuesto = 50, porc_iva_repuesto = 21 WHERE id_repuesto = @p0", idRepuesto)
        Dim otro As Long = NuevoRepuesto(Unico("R"))
        ' 10 units in stock before the order.
        Comprar(idRepuesto, 10)
        Dim cliente As String = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", NuevoCliente()))
        ' Another workstation's parts order, saved just after this one's: a higher id.
        Valor("INSERT INTO repuestos_pedidos (id_repuesto_pedido) VALUES (1000000000)")
        EnPantalla(Sub()
                       ' Checking the main window's orders button opens the cart as an MDI child;
                       ' DoEvents lets that happen before the cart is looked up.
                       Principal.btnPedidos.Checked = True
                       Application.DoEvents()
                       Dim carrito As frmABMRepuestoPedido = Principal.MdiChildren.OfType(Of frmABMRepuestoPedido).Single()
                       ' From the parts list, with the part's price and IVA.
                       Dim lista As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       lista.TxtBuscar.Text = codigo
                       Pulsar(lista.btnBuscar)
                       Elegir(lista.Grilla, "ID", idRepuesto)
                       Con(Sub() Pulsar(lista.btnAgregarAPedido), Sub(f)
                                                                      CType(f, frmAltaEditarRepuestoPedido).txtcan_repuesto.Text = "2"
                                                                      CType(f, frmAltaEditarRepuestoPedido).btnAceptar.PerformClick()
                                                                  End Sub)
                       ' 2 × 60.50 = 121.00 on the button.
                       Assert.Equal("  $ 121.00", Principal.btnPedidos.Text)
                       ' From the cart itself.
                       Con(Sub() Pulsar(carrito.MenuAgregar), Sub(f)
                                                                  Dim linea As frmAltaEditarRepuestoPedido = CType(f, frmAltaEditarRepuestoPedido)
                                                                  linea.cboRepuestos.SelectedValue = otro
                                                                  linea.txtcan_repuesto.Text = "1"
                                                                  linea.txtprecio_neto_repuesto.Text = "10"
                                                                  linea.txtporc_iva_repuesto.Text = "0"
                                                                  linea.btnAceptar.PerformClick()
                                                              End Sub)
                       ' Plus 1 × 10 at 0% IVA: 131.00.
                       Assert.Equal("  $ 131.00", Principal.btnPedidos.Text)
                       Elegir(carrito.Grilla, "ID", idRepuesto)
                       Con(Sub() Pulsar(carrito.MenuEditar), Sub(f)
                                                                 CType(f, frmAltaEditarRepuestoPedido).txtcan_repuesto.Text = "4"
                                                                 CType(f, frmAltaEditarRepuestoPedido).btnAceptar.PerformClick()
                                                             End Sub)
                       ' Quantity 4: 4 × 60.50 + 10 = 252.00.
                       Assert.Equal("  $ 252.00", Principal.btnPedidos.Text)
                       ' Sorted, the grid no longer shows the lines in the table's order.
                       carrito.Grilla.Sort(carrito.Grilla.Columns("Cantidad"), System.ComponentModel.ListSortDirection.Descending)
                       ' Elegir finds the row by its ID, not its position, so after sorting the
                       ' deleted line must still be the chosen one.
                       Elegir(carrito.Grilla, "ID", otro)
                       Con(Sub() Pulsar(carrito.MenuEliminar))
                       carrito.nudPorc_Desc.Value = 10
                       ' Without the 10 line, 242.00 less 10% is 217.80.
                       Assert.Equal("  $ 217.80", Principal.btnPedidos.Text)
                       carrito.cboClientes.Text = cliente
                       Dim vista As String = ""
                       ' Accepting saves the order and shows a report whose preview text names the
                       ' order's id.
                       Con(Sub() carrito.btnAceptar.PerformClick(), Sub(f) vista = CType(f, frmReportes).VistaPrevia.Text)
                       ' The newest order holding this part is the one just saved.
                       Dim idPedido As Long = CLng(Valor("SELECT max(fk_id_repuesto_pedido) FROM repuestos_en_pedidos WHERE fk_id_repuesto = @p0", idRepuesto))
                       Assert.Contains("{viewRepuestosPedidos.id_repuesto_pedido} = " & idPedido, vista)
                       lista.Close()
                       ' The order takes the client's name as its description, keeps the 10%
                       ' discount and has one line left.
                       Assert.Equal(cliente & "|10|1", Valor("SELECT des_repuesto_pedido || '|' || round(porc_desc_repuesto_pedido) || '|' || (SELECT count(*) FROM repuestos_en_pedidos WHERE fk_id_repuesto_pedido = @p0) FROM repuestos_pedidos WHERE id_repuesto_pedido = @p0", idPedido))
                       ' 10 − 4 = 6.
                       Assert.Equal(6D, Stock(codigo))
                       ' The cart is emptied after saving.
                       Assert.Equal("  $ 0.00", Principal.btnPedidos.Text)
                   End Sub)
        ' Removes the row inserted with id 1000000000 before the test.
        Valor("DELETE FROM repuestos_pedidos WHERE id_repuesto_pedido = 1000000000")
    End Sub

    <Fact>
    Public Sub ElListadoDePedidosFiltraInformaEditaYElimina()
        Dim idRepuesto As Long = NuevoRepuesto(Unico("R"))
        Dim detalle As String = Unico("Pedido")
        ' An order with a 10% discount and one line of 2 × 50 at 0% IVA, dated two days ago.
        Dim idPedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, des_repuesto_pedido, porc_desc_repuesto_pedido, fk_id_operario) VALUES (now(), @p0, 10, 1)", detalle)
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, precio_neto_repuesto, porc_iva_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 2, 50, 0, now() - interval '2 days', @p1)", idRepuesto, idPedido)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoRepuestosPedidos = Abrir(Of frmListadoRepuestosPedidos)(Principal.MenuItemListadoPedidos)
                       ' Filters by the order's description, which Unico made distinct.
                       pantalla.BtnDetalle.PerformClick()
                       pantalla.txtDetalle.Text = detalle
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({CStr(idPedido)}, Columna(pantalla.Grilla, "ID"))
                       Elegir(pantalla.Grilla, "ID", idPedido)
                       Dim total As String = Nothing
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f) total = CType(f, frmInfoRepuestoPedido).txtTotal.Text)
                       ' 2 × 50 = 100, less 10%, is 90.00.
                       Assert.Equal("$ 90.00", total)
                       Con(Sub() Pulsar(pantalla.btnEditar),
                           Sub(f)
                               Dim editar As frmEditarRepuestoPedido = CType(f, frmEditarRepuestoPedido)
                               ' A line loaded on an earlier day can't be deleted.
                               editar.btnEliminar.PerformClick()
                               ' The refusal text has two line feeds between its sentences.
                               Assert.Equal("El Repuesto no se puede eliminar." & vbLf & vbLf & "La Fecha de carga es anterior.", Mensajes.Last())
                               ' Any question while adding the line is answered No.
                               Respuesta = DialogResult.No
                               Con(Sub() editar.btnAgregar.PerformClick(), Sub(g)
                                                                               Dim agregar As frmAltaRepuestoPedidoAgregar = CType(g, frmAltaRepuestoPedidoAgregar)
                                                                               agregar.cboRepuestos.SelectedValue = idRepuesto
                                                                               agregar.txtcan_repuesto.Text = "1"
                                                                               agregar.txtprecio_neto_repuesto.Text = "10"
                                                                               agregar.txtporc_iva_repuesto.Text = "0"
                                                                               agregar.btnAceptar.PerformClick()
                                                                           End Sub)
                               ' With the 1 × 10 line: 110 less 10% is 99.00.
                               Assert.Equal("$ 99.00", editar.txtTotal.Text)
                               Respuesta = DialogResult.Yes
                               ' The line just added has the highest id in the order. With
                               ' Respuesta Yes its deletion, loaded today, is confirmed, and the
                               ' total falls back to 90.00.
                               Elegir(editar.Grilla, "ID", Valor("SELECT max(id_repuesto_en_pedido) FROM repuestos_en_pedidos WHERE fk_id_repuesto_pedido = @p0", idPedido))
                               editar.btnEliminar.PerformClick()
                               Assert.Equal("$ 90.00", editar.txtTotal.Text)
                           End Sub)
                       Elegir(pantalla.Grilla, "ID", idPedido)
                       ' The preview opens as an MDI child of the main window, so Abrir can find
                       ' it.
                       Dim vista As frmReportes = Abrir(Of frmReportes)(pantalla.btnVistaPrevia)
                       Assert.Contains("{viewRepuestosPedidos.id_repuesto_pedido} = " & idPedido, vista.VistaPrevia.Text)
                       ' The deletion is confirmed with Yes.
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       pantalla.dtFechaDesde.Value = Date.Today.AddDays(-10)
                       pantalla.dtFechaHasta.Value = Date.Today.AddDays(-5)
                       ' A range ending five days ago must list nothing.
                       Pulsar(pantalla.btnBuscar)
                       Assert.Empty(Columna(pantalla.Grilla, "ID"))
                   End Sub)
        ' The order and its lines are both gone.
        Assert.Equal(0L, Valor("SELECT (SELECT count(*) FROM repuestos_pedidos WHERE id_repuesto_pedido = @p0) + (SELECT count(*) FROM repuestos_en_pedidos WHERE fk_id_repuesto_pedido = @p0)", idPedido))
    End Sub

    ''' <summary>Adds one part line, 2 x 100 plus 21% IVA, through the order's items form and confirms it.</summary>
    Private Sub CargarItem(ByVal boton As Button, ByVal idRepuesto As Long)
        ' The items form opens on its parts tab; one line of the part, 2 × 100 at 21% IVA, is
        ' added and confirmed, worth 242.00.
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
        ' An order marked repaired now, opened later by its id from the main window.
        Dim idOrden As Long = NuevaOrden("Reparación")
        Valor("UPDATE ordenes SET fec_reparado_orden = now() WHERE id_orden = @p0", idOrden)
        ' Another workstation's item, saved just after this one's: a higher id.
        Valor("INSERT INTO ordenes_items (id_orden_item) VALUES (1000000000)")
        EnPantalla(Sub()
                       ' The main window's order search opens the order as its only editing
                       ' screen.
                       Principal.txtIDOrden.Text = CStr(idOrden)
                       Pulsar(Principal.btnBuscarOrden)
                       Dim orden As frmEditarOrden = Principal.MdiChildren.OfType(Of frmEditarOrden).Single()
                       orden.TabOrden.SelectedTab = orden.TabPresupuesto
                       CargarItem(orden.btnAgregarEditarItemsOrdenPresupuesto, idRepuesto)
                       ' The budget line adds 242.00 to the budget total without touching stock.
                       Assert.Equal("242.00", orden.txtImporteTotalPresupuesto.Text)
                       Assert.Equal(10D, Stock(codigo))
                       orden.TabOrden.SelectedTab = orden.TabReparacion
                       ' Confirming the repair items with nothing entered raises the import
                       ' question, answered Yes, which copies the budget line over.
                       Con(Sub() orden.btnAgregarEditarItemsOrden.PerformClick(), Sub(f) CType(f, frmAltaItemsOrden).btnConfirmar.PerformClick())
                       Assert.Contains("Desea importar los items del presupuesto.", Mensajes)
                       Assert.Equal("242.00", orden.txtImporteTotal.Text)
                       ' Only the repair copy takes 2 units: 10 − 2 = 8.
                       Assert.Equal(8D, Stock(codigo))
                   End Sub)
        ' Removes the row inserted with id 1000000000 before the test.
        Valor("DELETE FROM ordenes_items WHERE id_orden_item = 1000000000")
    End Sub

    <Fact>
    Public Sub UnProveedorConRemitosNoSeElimina()
        ' Branch 9001, number 1; the note's new supplier is the one the list is asked to delete.
        Dim idRemito As Long = NuevoRemito(9001, 1)
        Dim proveedor As Long = CLng(Valor("SELECT fk_id_proveedor FROM remitos_compras WHERE id_remito_compra = @p0", idRemito))
        EnPantalla(Sub()
                       Dim pantalla As frmABMProveedores = Abrir(Of frmABMProveedores)(Principal.MenuItemABMProveedores)
                       Pulsar(pantalla.btnBuscar)
                       Elegir(pantalla.Grilla, "ID", proveedor)
                       ' The confirmation is answered Yes, and the deletion is still refused.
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
                       ' The screen is built directly for the part and made an MDI child of the
                       ' main window; the range is set before Show, and llenarLista is called to
                       ' fill the list.
                       Dim pantalla As New frmListadoMovimientosStockRepuestos With {.idRepuesto = idRepuesto, .MdiParent = Principal}
                       pantalla.dtpfecha_desde.Value = Date.Today.AddDays(-1)
                       pantalla.Show()
                       pantalla.llenarLista()
                       Dim stocks As List(Of String) = pantalla.Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(6).Text).ToList()
                       ' Three rows; the last running stock is 10 − 4 = 6.
                       Assert.Equal(3, stocks.Count)
                       Assert.Equal("6", stocks.Last())
                       Dim vista As String = ""
                       ' Printing shows a text report whose preview carries the column headings.
                       Con(Sub() Pulsar(pantalla.btnImprimir), Sub(f) vista = CType(f, frmReportesTXT).VistaPrevia.Text)
                       Assert.Contains("Movimiento;Fecha;Cantidad;Stock", vista)
                       ' No message box appeared anywhere in the test.
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElGestorDeComprasCalculaLoQueHayQuePedir()
        Dim codigo As String = Unico("R")
        Dim idRepuesto As Long = NuevoRepuesto(codigo)
        ' Minimum 5, ideal 12, unit cost 5.
        Valor("UPDATE repuestos SET stock_min_repuesto = 5, stock_ide_repuesto = 12, costo_neto_repuesto = 5 WHERE id_repuesto = @p0", idRepuesto)
        Comprar(idRepuesto, 3)
        Dim pedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES (now(), 1)")
        ' 3 bought and 1 taken by an order: stock 2.
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 1, now(), @p1)", idRepuesto, pedido)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoGestorComprasRepuestos = Abrir(Of frmListadoGestorComprasRepuestos)(Principal.MenuItemGestorComprasRepuestos)
                       Pulsar(pantalla.BtnRepuesto)
                       pantalla.txtRepuesto.Text = codigo
                       Pulsar(pantalla.btnBuscar)
                       Dim fila As DataGridViewRow = pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Single()
                       ' Stock 3 − 1 = 2, and 12 − 2 = 10 to order to reach the ideal stock.
                       Assert.Equal(2D, CDec(fila.Cells("Stock").Value))
                       Assert.Equal(10D, CDec(fila.Cells("Pedido").Value))
                       pantalla.WindowState = FormWindowState.Maximized
                       pantalla.btnMarcas.PerformClick()
                       ' Filters by the part's own brand, read from the table.
                       pantalla.cboMarcas.ComboBox.SelectedValue = CLng(Valor("SELECT fk_id_repuesto_marca FROM repuestos WHERE id_repuesto = @p0", idRepuesto))
                       pantalla.chkConMovimientos.Checked = True
                       pantalla.chkPedido.Checked = True
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({CStr(idRepuesto)}, Columna(pantalla.Grilla, "ID"))
                       ' A total cost of 10 × 5 = 50.00 follows the notes of the two checked
                       ' filters.
                       Assert.EndsWith("Solo con movimientos. Solo el Pedido.  Costo Total: $ 50.00..", pantalla.lblInfo.Text)
                       Dim stock As String = Nothing
                       ' The info button opens the part's movements as a dialog, whose label shows
                       ' the same stock.
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f) stock = CType(f, frmListadoMovimientosStockRepuestos).lblInfo.Text)
                       Assert.Equal("Stock: 2", stock)
                       Dim vista As String = Nothing
                       Con(Sub() Pulsar(pantalla.btnVistaPrevia), Sub(f) vista = CType(f, frmReportesTXT).VistaPrevia.Text)
                       Assert.Contains("Filtros:  Filtros:  Ventas entre", vista)
                       ' The report line carries the code with minimum 5, ideal 12, stock 2 and 10
                       ' to order among its fields.
                       Assert.Contains(codigo & " - Carbon;5;12;-1;1;2;10", vista)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

End Class
