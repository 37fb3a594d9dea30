Imports GestionQuick

''' <summary>
''' Statistics: each chart and listing, with their counts on orders taken in during a past month
''' that only one test uses, and the parametrised order listing.
''' </summary>
Public Class EstadisticasTests

    ''' <summary>Clicks each button of a statistics screen and returns the windows it opened.</summary>
    Private Function Pulsarlos(ByVal pantalla As Form, ByVal botones As String()) As List(Of Form)
        ' abiertas collects windows in the same order as the button names. SinErrores and indexes
        ' such as abiertas(1) depend on that order: with buttons {chart, listing}, index 0 is the
        ' chart and index 1 is the listing.
        Dim abiertas As New List(Of Form)
        For Each nombre As String In botones
            ' Snapshot of the forms open before the click. After the click, any form not in this
            ' snapshot was opened by it.
            Dim antes As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
            ' Find with searchAllChildren True looks through nested containers. Single throws if
            ' the name is missing or appears more than once, so a renamed button fails here
            ' instead of being skipped.
            Dim boton As Button = CType(pantalla.Controls.Find(nombre, True).Single(), Button)
            ' The lambda given to Con receives each window the click opens and adds it to the
            ' list, so windows that are closed again before the click returns are still counted.
            Con(Sub() boton.PerformClick(), Sub(f) abiertas.Add(f))
            ' DoEvents lets pending messages run, so windows the click opened without blocking are
            ' already among Application.OpenForms when the snapshot is compared.
            Application.DoEvents()
            abiertas.AddRange(Application.OpenForms.Cast(Of Form).Where(Function(f) Not antes.Contains(f)))
        Next
        Return abiertas
    End Function

    ''' <summary>
    ''' A statistics screen passes only if it showed no message box and opened exactly the expected
    ''' number of windows. Each chart window must also have at least two series, because the tests
    ''' read series index 1.
    ''' </summary>
    Private Sub SinErrores(ByVal abiertas As List(Of Form), ByVal cantidad As Integer)
        Assert.Empty(Mensajes)
        Assert.Equal(cantidad, abiertas.Count)
        For Each f As Form In abiertas
            If TypeOf f Is frmEstadisticasGrafico Then Assert.True(CType(f, frmEstadisticasGrafico).Chart1.Series.Count >= 2, f.Text)
        Next
    End Sub

    ''' <summary>A listing's rows, as "first column=second column" of what it shows.</summary>
    Private Function Filas(ByVal listado As Form) As List(Of String)
        ' Cells(1) and Cells(2) are the listing's second and third columns. A row holding a model
        ' code and the count 3 becomes "code=3", which lets whole listings be compared as string
        ' arrays.
        Return CType(listado, frmEstadisticaListado).Grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & "=" & CStr(r.Cells(2).Value)).ToList()
    End Function

    ''' <summary>An order of the given service for the tool, taken in on the given day.</summary>
    Private Function OrdenDel(ByVal ingreso As Date, ByVal servicio As String, ByVal herramienta As Long) As Long
        ' NuevaOrden creates the order with a fresh tool and today's intake date. The UPDATE then
        ' moves the intake to the requested day and points the order at the given tool, so several
        ' orders can share one tool.
        Dim idOrden As Long = NuevaOrden(servicio)
        Valor("UPDATE ordenes SET fec_ingreso_orden = @p1, fk_id_herramienta = @p2 WHERE id_orden = @p0", idOrden, ingreso, herramienta)
        Return idOrden
    End Function

    Private Function Codigo(ByVal herramienta As Long) As String
        ' Rankings are keyed by model code. NuevaHerramienta creates a new model each time, so
        ' every tool made here has its own code.
        Return CStr(Valor("SELECT m.cod_herramienta_modelo FROM herramientas h JOIN herramientas_modelos m ON m.id_herramienta_modelo = h.fk_id_herramienta_modelo WHERE h.id_herramienta = @p0", herramienta))
    End Function

    ''' <summary>
    ''' Only orders taken in during March are counted, and no other test uses that month.
    ''' herramienta's model gets three orders (days 5, 12 and 20) and otra's model gets one (day 7).
    ''' The evolution for herramienta's model from March to October also counts the September and
    ''' October orders: 3 + 1 + 1 = 5.
    ''' </summary>
    <Fact>
    Public Sub ModelosRankingYEvolucionCuentanLasOrdenesDelMes()
        Dim mes As New Date(2024, 3, 15)
        Dim herramienta As Long = NuevaHerramienta()
        Dim otra As Long = NuevaHerramienta()
        For Each dia As Integer In {5, 12, 20}
            OrdenDel(New Date(2024, 3, dia), "Reparación", herramienta)
        Next
        OrdenDel(New Date(2024, 3, 7), "Reparación", otra)
        OrdenDel(New Date(2024, 9, 3), "Reparación", herramienta)
        OrdenDel(New Date(2024, 10, 3), "Reparación", herramienta)
        EnPantalla(Sub()
                       ' Abrir opens the screen from the given menu item. The DateTimePickers are
                       ' set to the 15th, and only the month and year decide which orders fall in
                       ' range.
                       Dim pantalla As frmEstadisticasModelosHerramientas = Abrir(Of frmEstadisticasModelosHerramientas)(Principal.MenuItemEstadisticasModelosDeHerramientas)
                       pantalla.dtMesAnoDesdeRanking.Value = mes
                       pantalla.dtMesAnoHastaRanking.Value = mes
                       pantalla.dtMesAnoDesde_Evolucion.Value = mes
                       pantalla.dtMesAnoHasta_Evolucion.Value = New Date(2024, 10, 15)
                       ' The evolution combo is keyed by model id, so the tool's model is looked
                       ' up from its row.
                       pantalla.CboModelosHerramientasEvolucion.SelectedValue = CLng(Valor("SELECT fk_id_herramienta_modelo FROM herramientas WHERE id_herramienta = @p0", herramienta))
                       ' Resulting indexes: 0 is the ranking chart, 1 the ranking listing, 2 the
                       ' evolution chart and 3 the evolution listing.
                       Dim abiertas As List(Of Form) = Pulsarlos(pantalla, {"btnGraficoRanking", "btnListadoRanking", "btnGraficoEvolucion", "btnListadoEvolucion"})
                       SinErrores(abiertas, 4)
                       ' The ranking holds exactly these two rows, ordered by count. It is an
                       ' exact match, so any other order in the database taken in during the same
                       ' month would break it.
                       Assert.Equal({Codigo(herramienta) & "=3", Codigo(otra) & "=1"}, Filas(abiertas(1)))
                       ' The evolution follows the calendar, October after September.
                       Assert.Equal({"MAR/24=3", "SEP/24=1", "OCT/24=1"}, Filas(abiertas(3)))
                       ' Months with no orders get no point. The labels go straight from MAR to
                       ' SEP, in calendar order, even though "OCT" sorts before "SEP" as text.
                       Assert.Equal({"MAR/24", "SEP/24", "OCT/24"}, CType(abiertas(2), frmEstadisticasGrafico).Chart1.Series(1).Points.Select(Function(p) p.AxisLabel))
                       ' The total in brackets is 3 + 1 + 1 = 5 orders over the whole range, and
                       ' it appears in both the chart title and the listing title.
                       Assert.EndsWith("(5).", abiertas(2).Text)
                       Assert.EndsWith("(5).", abiertas(3).Text)
                       ' A listing's preview: its lines, its title and its two column headers.
                       Dim vista As String = Nothing
                       ' The preview button on a listing opens a text report window. Its text
                       ' shows the listing's title, the two column headers, and each row as
                       ' "code;count".
                       Con(Sub() CType(abiertas(1), frmEstadisticaListado).MenuItemVistaPrevia.PerformClick(), Sub(f) vista = CType(f, frmReportesTXT).VistaPrevia.Text)
                       Assert.Contains("Titulo: " & abiertas(1).Text, vista)
                       Assert.Contains("Col1: Código", vista)
                       Assert.Contains("Col2: Cantidad", vista)
                       Assert.Contains(Codigo(herramienta) & ";3", vista)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Three orders taken in on May 10 are marked repaired 17 days later. A budget order taken in
    ''' on May 21 is budgeted 2 days later and also repaired 17 days later. The delay to repair is
    ''' therefore 17 days for all four orders, and the per-day listing counts 3 on day 10 and 1 on
    ''' day 21.
    ''' </summary>
    <Fact>
    Public Sub OrdenesDemoraPorMesYPorDiaCuentanLasOrdenesDelMes()
        Dim mes As New Date(2024, 5, 15)
        For i As Integer = 1 To 3
            Dim idOrden As Long = OrdenDel(New Date(2024, 5, 10, 9, 0, 0), "Reparación", NuevaHerramienta())
            Valor("UPDATE ordenes SET fec_reparado_orden = fec_ingreso_orden + interval '17 days' WHERE id_orden = @p0", idOrden)
        Next
        Dim presupuesto As Long = OrdenDel(New Date(2024, 5, 21, 9, 0, 0), "Presupuesto", NuevaHerramienta())
        Valor("UPDATE ordenes SET fec_presupuestado_orden = fec_ingreso_orden + interval '2 days', fec_reparado_orden = fec_ingreso_orden + interval '17 days' WHERE id_orden = @p0", presupuesto)
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasOrdenes = Abrir(Of frmEstadisticasOrdenes)(Principal.MenuItemEstadisticasOrdenes)
                       ' All five pickers are set to the same month, so every chart and listing on
                       ' the screen covers May only.
                       For Each fecha As DateTimePicker In {pantalla.dtMesAnoDesdeIngresa, pantalla.dtMesAnoHastaIngresa, pantalla.dtMesAnoDesdeAgrupadaMes, pantalla.dtMesAnoHastaAgrupadaMes, pantalla.dtMesAnoAgrupadaDia}
                           fecha.Value = mes
                       Next
                       Dim abiertas As List(Of Form) = Pulsarlos(pantalla, {"btnGraficoIngresa", "btnListadoIngresa", "btnGraficoAgrupadaMes", "btnListadoAgrupadaMes", "btnGraficoAgrupadaDia", "btnListadoAgrupadaDia"})
                       SinErrores(abiertas, 6)
                       ' Grouped by days from intake to repair, all four orders fall under 17.
                       Assert.Equal({"17=4"}, Filas(abiertas(1)))
                       Assert.Equal({"MAY/24=4"}, Filas(abiertas(3)))
                       ' Grouped by day of intake, the days are shown as two digits: "10" and
                       ' "21".
                       Assert.Equal({"10=3", "21=1"}, Filas(abiertas(5)))
                       ' The delay to the budget, for budget orders only.
                       pantalla.rdPresupuestadaIngresa.Checked = True
                       pantalla.chkServicioIngresa.Checked = True
                       pantalla.cboServiciosIngresa.SelectedValue = CLng(Valor("SELECT id_orden_tipo_de_servicio FROM ordenes_tipos_de_servicios WHERE des_orden_tipo_de_servicio = 'Presupuesto'"))
                       Dim presupuestos As List(Of Form) = Pulsarlos(pantalla, {"btnListadoIngresa"})
                       Assert.Equal({"02=1"}, Filas(presupuestos.Single()))
                       Assert.EndsWith("Servicio: Presupuesto", presupuestos.Single().Text)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Both April orders are repaired by the technician and leave on the 20th. devuelta comes back
    ''' for repair on July 20, which still counts as returned within three months. noDevuelta comes
    ''' back on July 21, which is too late, and its May visit is only for a budget. The result is 2
    ''' repaired, 1 returned, which gives 50.00 %.
    ''' </summary>
    <Fact>
    Public Sub TecnicosAgrupadasEvolucionYDevueltasEnTresMeses()
        Dim mes As New Date(2024, 4, 15)
        Dim tecnico As Long = NuevoTecnico()
        Dim nombre As String = CStr(Valor("SELECT des_tecnico FROM tecnicos WHERE id_tecnico = @p0", tecnico))
        Dim devuelta As Long = NuevaHerramienta()
        Dim noDevuelta As Long = NuevaHerramienta()
        For Each herramienta As Long In {devuelta, noDevuelta}
            Dim idOrden As Long = OrdenDel(New Date(2024, 4, 3), "Reparación", herramienta)
            Valor("UPDATE ordenes SET fk_id_tecnico_reparacion = @p1, fec_reparado_orden = '2024-04-15', fec_egreso_orden = '2024-04-20' WHERE id_orden = @p0", idOrden, tecnico)
        Next
        ' One of them budgeted by the technician too.
        Valor("UPDATE ordenes SET fk_id_tecnico_presupuesto = @p0 WHERE fk_id_herramienta = @p1", tecnico, devuelta)
        ' Back for repair within three months of leaving; the other tool comes back after them,
        ' or only for a budget.
        OrdenDel(New Date(2024, 7, 20), "Reparación", devuelta)
        ' This order is one day past the three-month limit, so noDevuelta is not counted as
        ' returned.
        OrdenDel(New Date(2024, 7, 21), "Reparación", noDevuelta)
        ' A budget order within the window still does not make the tool count as returned.
        OrdenDel(New Date(2024, 5, 2), "Presupuesto", noDevuelta)
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasTecnicos = Abrir(Of frmEstadisticasTecnicos)(Principal.MenuItemEstadisticasTecnicos)
                       For Each fecha As DateTimePicker In {pantalla.dtMesAnoDesde_Agrupadas, pantalla.dtMesAnoHasta_Agrupadas, pantalla.dtMesAnoDesde_Evolucion, pantalla.dtMesAnoHasta_Evolucion, pantalla.dtMesAnoDesde_Cantidad, pantalla.dtMesAnoHasta_Cantidad}
                           fecha.Value = mes
                       Next
                       ' The evolution combo is keyed by technician id.
                       pantalla.CboTecnicosEvolucion.SelectedValue = tecnico
                       Dim abiertas As List(Of Form) = Pulsarlos(pantalla, {"btnGraficoAgrupadas", "btnListadoAgrupadas", "btnGraficoEvolucion", "btnListadoEvolucion", "btnGraficoHerramientasReparadas"})
                       SinErrores(abiertas, 5)
                       ' Grouped by repair technician, the two April repairs count 2 for this
                       ' technician. The later returns have no technician, so they add nothing.
                       Assert.Equal({nombre & "=2"}, Filas(abiertas(1)))
                       Assert.Equal({"ABR/24=2"}, Filas(abiertas(3)))
                       ' The listing title ends with the period's total in brackets, here 2.
                       Assert.EndsWith(".(2).", abiertas(3).Text)
                       Dim series As frmEstadisticasGraficoSeries = CType(abiertas(4), frmEstadisticasGraficoSeries)
                       ' Each point is labelled with the technician's name followed by a space and
                       ' the percentage. Unico makes the name unique, so Single finds exactly this
                       ' technician's point in each series.
                       Dim reparadas As Dundas.Charting.WinControl.DataPoint = series.serie1.Points.Single(Function(p) p.AxisLabel.StartsWith(nombre & " "))
                       Dim devueltas As Dundas.Charting.WinControl.DataPoint = series.serie2.Points.Single(Function(p) p.AxisLabel.StartsWith(nombre & " "))
                       Assert.Equal(nombre & " (50.00 %)", reparadas.AxisLabel)
                       ' serie1 holds repaired tools (2) and serie2 returned tools (1). Their
                       ' ratio, 1 of 2, is the 50.00 % shown in the label.
                       Assert.Equal({2.0, 1.0}, {reparadas.YValue, devueltas.YValue})
                       ' Grouped by budget technician, only devuelta's April order counts, because
                       ' the UPDATE before it was created set the technician only on that order.
                       pantalla.rdPresupuestoAgrupadas.Checked = True
                       Assert.Equal({nombre & "=1"}, Filas(Pulsarlos(pantalla, {"btnListadoAgrupadas"}).Single()))
                   End Sub)
    End Sub

    ''' <summary>
    ''' In September, part pedido is ordered 3 times from suppliers and used 2 times in a repair.
    ''' Part usado is used 4 times. With repairs included, the ranking adds both sources: pedido 3 +
    ''' 2 = 5 and usado 4. With repairs excluded, pedido counts only its 3 ordered units.
    ''' </summary>
    <Fact>
    Public Sub RepuestosRankingSumaPedidosYReparaciones()
        Dim mes As New Date(2024, 9, 15)
        Dim pedido As Long = NuevoRepuesto(Unico("P"))
        Dim usado As Long = NuevoRepuesto(Unico("U"))
        ' The INSERT has no parameters. Id still appends RETURNING id_repuesto_pedido, and Valor
        ' binds an empty list.
        Dim idPedido As Long = Id("id_repuesto_pedido", "INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES ('2024-09-05', 1)")
        Valor("INSERT INTO repuestos_en_pedidos (fk_id_repuesto, can_repuesto, fec_repuesto_en_pedido, fk_id_repuesto_pedido) VALUES (@p0, 3, '2024-09-05', @p1)", pedido, idPedido)
        Dim idOrden As Long = OrdenDel(New Date(2024, 9, 1), "Reparación", NuevaHerramienta())
        Valor("UPDATE ordenes SET fec_reparado_orden = '2024-09-10' WHERE id_orden = @p0", idOrden)
        ' Each array pairs a part id with a quantity. Every pair gets an order line that is not a
        ' budget line, linked to its part through repuestos_x_items.
        For Each parte As Object() In {New Object() {pedido, 2}, New Object() {usado, 4}}
            Dim item As Long = Id("id_orden_item", "INSERT INTO ordenes_items (cantidad_orden_item, es_presupuesto, fk_id_orden) VALUES (@p0, false, @p1)", parte(1), idOrden)
            Valor("INSERT INTO repuestos_x_items (fk_id_repuesto, fk_id_orden_item) VALUES (@p0, @p1)", parte(0), item)
        Next
        Dim codigoPedido As String = CStr(Valor("SELECT cod_repuesto FROM repuestos WHERE id_repuesto = @p0", pedido))
        Dim codigoUsado As String = CStr(Valor("SELECT cod_repuesto FROM repuestos WHERE id_repuesto = @p0", usado))
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasRepuestos = Abrir(Of frmEstadisticasRepuestos)(Principal.MenuItemEstadisticasRepuestos)
                       pantalla.dtMesAnoDesdeRanking.Value = mes
                       pantalla.dtMesAnoHastaRanking.Value = mes
                       Dim abiertas As List(Of Form) = Pulsarlos(pantalla, {"btnGraficoRanking", "btnListadoRanking"})
                       SinErrores(abiertas, 2)
                       ' Only the first two rows are compared. Other parts active in the same
                       ' month would rank after these two only if their totals are lower.
                       Assert.Equal({codigoPedido & "=5", codigoUsado & "=4"}, Filas(abiertas(1)).Take(2))
                       pantalla.chkReparacionesRanking.Checked = False
                       Assert.Equal(codigoPedido & "=3", Filas(Pulsarlos(pantalla, {"btnListadoRanking"}).Single()).First())
                   End Sub)
    End Sub

    ''' <summary>Turns one toolbar filter on or off as its button does.</summary>
    Private Sub Filtro(ByVal boton As ToolStripButton, ByVal activo As Boolean)
        ' The button is clicked only when its Checked state already equals activo. Otherwise the
        ' button is left as it is.
        If boton.Checked = activo Then boton.PerformClick()
    End Sub

    ''' <summary>
    ''' julio belongs to the client, is in state Reparada and has all five dates in July. hoy is a
    ''' budget order for the same client with today's dates and no budget, repair or exit date. Each
    ''' filter below must keep julio and drop hoy. Without filters both orders show, so deleting
    ''' julio leaves hoy alone.
    ''' </summary>
    <Fact>
    Public Sub ElListadoParametrizadoFiltraEditaInformaImprimeYElimina()
        Dim idCliente As Long = NuevoCliente()
        Dim julio As Long = OrdenDel(New Date(2024, 7, 10), "Reparación", NuevaHerramienta())
        Valor("UPDATE ordenes SET fk_id_cliente = @p1, fk_id_orden_estado = (SELECT id_orden_estado FROM ordenes_estados WHERE des_orden_estado = 'Reparada'), fec_prometido_orden = '2024-07-15', " &
              "fec_presupuestado_orden = '2024-07-12', fec_reparado_orden = '2024-07-20', fec_egreso_orden = '2024-07-25' WHERE id_orden = @p0", julio, idCliente)
        Dim hoy As Long = NuevaOrden("Presupuesto", idCliente)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParametrizado = Abrir(Of frmListadoOrdenesParametrizado)(Principal.MenuItemListadoOrdenesParametrizado)
                       pantalla.WindowState = FormWindowState.Maximized
                       ' buscar runs the search and checks that the info label's count matches the
                       ' number of grid rows. It returns the ids sorted as numbers, so "15" and
                       ' "9" come back as "9,15" and not in text order.
                       Dim buscar = Function()
                                        Pulsar(pantalla.btnBuscar)
                                        Dim ids As List(Of String) = Columna(pantalla.Grilla, "ID")
                                        Assert.StartsWith("Encontrados: " & ids.Count & ".", pantalla.lblInfo.Text)
                                        Return String.Join(",", ids.OrderBy(Function(x) CLng(x)))
                                    End Function
                       Filtro(pantalla.BtnCliente, True)
                       pantalla.txtDesCliente.Text = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", idCliente))
                       Assert.Equal(julio & "," & hoy, buscar())
                       Filtro(pantalla.btnTodosEstados, True)
                       ' The state filter is chosen by the combo's text, not by its value.
                       pantalla.cboEstados.ComboBox.Text = "Reparada"
                       Assert.Equal(CStr(julio), buscar())
                       Filtro(pantalla.btnTodosEstados, False)
                       Dim herramienta As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", julio))
                       Filtro(pantalla.btnIDHerramienta, True)
                       pantalla.txtIDHerramienta.Text = CStr(herramienta)
                       Assert.Equal(CStr(julio), buscar())
                       Filtro(pantalla.btnIDHerramienta, False)
                       ' The tool model's brand, type and use, one at a time.
                       For Each columna As String In {"marca", "tipo", "uso"}
                           Dim id As Long = CLng(Valor("SELECT m.fk_id_herramienta_modelo_" & columna & " FROM herramientas h JOIN herramientas_modelos m ON m.id_herramienta_modelo = h.fk_id_herramienta_modelo WHERE h.id_herramienta = @p0", herramienta))
                           Dim boton As ToolStripButton = If(columna = "marca", pantalla.btnMarca, If(columna = "tipo", pantalla.btnTipo, pantalla.btnUso))
                           Dim combo As ToolStripComboBox = If(columna = "marca", pantalla.cboMarcas, If(columna = "tipo", pantalla.CboTipos, pantalla.cboUsos))
                           Filtro(boton, True)
                           ' Each filter combo is keyed by the id of the tool model's brand, type
                           ' or use. Every NuevaHerramienta creates new ones, so each filter
                           ' matches only julio's tool.
                           combo.ComboBox.SelectedValue = id
                           Assert.Equal(CStr(julio), buscar())
                           Filtro(boton, False)
                       Next
                       ' Each of the five date ranges, July 2024, finds the July order only.
                       Filtro(pantalla.btnFechas, True)
                       Dim rangos As New Dictionary(Of ToolStripButton, DateTimePicker()) From {
                           {pantalla.btnFechaIngreso, {pantalla.dtfec_desde_ingreso, pantalla.dtfec_hasta_ingreso}},
                           {pantalla.btnFechaPrometido, {pantalla.dtfec_desde_prometido, pantalla.dtfec_hasta_prometido}},
                           {pantalla.btnFechaPresupuestado, {pantalla.dtfec_desde_presupuestado, pantalla.dtfec_hasta_presupuestado}},
                           {pantalla.btnFechaReparado, {pantalla.dtfec_desde_reparado, pantalla.dtfec_hasta_reparado}},
                           {pantalla.btnFechaEgreso, {pantalla.dtfec_desde_egreso, pantalla.dtfec_hasta_egreso}}}
                       ' Each round first clears the range buttons, so only the range being tested
                       ' is active. From July 1 to July 31 on that one date, only julio matches.
                       For Each rango In rangos
                           Pulsar(pantalla.BtnLimpiarFechas)
                           rango.Key.Checked = True
                           rango.Value(0).Value = New Date(2024, 7, 1)
                           rango.Value(1).Value = New Date(2024, 7, 31)
                           Assert.Equal(CStr(julio), buscar())
                       Next
                       Filtro(pantalla.btnFechas, False)
                       ' With the date filter off again, the search returns the client's two
                       ' orders as before, so the other filters have all been switched back off.
                       Assert.Equal(julio & "," & hoy, buscar())
                       ' Editing acts on the current row. The edit window is filled in and
                       ' accepted from inside the handler, with a nested Con for the success
                       ' message.
                       Elegir(pantalla.Grilla, "ID", hoy)
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 Dim orden As frmEditarOrden = CType(f, frmEditarOrden)
                                                                 orden.txtdiag_cliente_orden.Text = "Pierde aceite"
                                                                 Con(Sub() orden.btnAceptar.PerformClick())
                                                             End Sub)
                       ' No error box after the success message: the order's empty dates go back into the row.
                       Assert.Equal("La Orden ha actualizada con éxito. ", Mensajes.Last())
                       ' After the edit, the grid row for hoy shows the new diagnosis without a
                       ' new search, so the row is refreshed in place.
                       Assert.Equal("Pierde aceite", pantalla.Grilla.CurrentRow.Cells("Diag. Cliente").Value)
                       Dim info As String = Nothing
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f) info = CType(f, frmInfoOrden).txtdiag_cliente_orden.Text)
                       Assert.Equal("Pierde aceite", info)
                       ' Both previews apply to the current row, so the selection formula holds
                       ' hoy's id.
                       Dim comprobante As frmReportes = Abrir(Of frmReportes)(pantalla.MenuItemVistaPreviaComprobante)
                       Assert.Contains("Selección: {viewOrden.id_orden} = " & hoy, comprobante.VistaPrevia.Text)
                       Dim detalle As frmReportes = Abrir(Of frmReportes)(pantalla.MenuItemVistaPreviaDetalleOrden)
                       Assert.Contains("Reporte: .\Reportes\DetalleOrden.rpt", detalle.VistaPrevia.Text)
                       Elegir(pantalla.Grilla, "ID", julio)
                       ' The delete is confirmed through the message box, which must be the last
                       ' message. A new search then shows only hoy.
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.StartsWith("Está seguro de ELIMINAR la Orden", Mensajes.Last())
                       Assert.Equal(CStr(hoy), buscar())
                   End Sub)
        ' Checked outside the screen: the deleted order's row is gone from the database.
        Assert.Equal(0L, Valor("SELECT count(*) FROM ordenes WHERE id_orden = @p0", julio))
    End Sub

End Class
