Imports GestionQuick

''' <summary>Órdenes › Asignación de Ordenes a Técnicos.</summary>
Public Class AsignacionTests

    ''' <summary>
    ''' Reads the "ID" cell of every grid row as a Long, in the order the grid shows them. Callers
    ''' that do not care about order sort the list themselves.
    ''' </summary>
    Private Function Ids(ByVal pantalla As frmListadoOrdenesParaAsginacion) As List(Of Long)
        Return pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells("ID").Value)).ToList()
    End Function

    <Fact>
    Public Sub ListaLasOrdenesConCadaFiltro()
        ' Creates three orders for one new client: two in the normal date range and one whose
        ' promised date is moved 30 days back. The first search finds 2 of them and the search
        ' without dates finds 3.
        Dim idCliente As Long = NuevoCliente()
        Dim cliente As String = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", idCliente))
        Dim idOrden As Long = NuevaOrden("Reparación", idCliente)
        Dim otra As Long = NuevaOrden("Presupuesto", idCliente)
        Dim vieja As Long = NuevaOrden("Reparación", idCliente)
        Valor("UPDATE ordenes SET fec_prometido_orden = now() - interval '30 days' WHERE id_orden = @p0", vieja)
        ' Takes the tool of the "Presupuesto" order, so the tool-ID filter later matches only that
        ' order.
        Dim idHerramienta As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", otra))
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParaAsginacion = Abrir(Of frmListadoOrdenesParaAsginacion)(Principal.MenuItemAsginacionDeOrdenesATercnicos)
                       pantalla.BtnCliente.PerformClick()
                       pantalla.txtDesCliente.Text = cliente
                       Pulsar(pantalla.btnBuscar)
                       ' The result is sorted before comparing because the grid's row order is not
                       ' part of what is checked.
                       Assert.Equal({idOrden, otra}, Ids(pantalla).OrderBy(Function(i) i))
                       ' The first 31 characters of the label are compared, which ends exactly
                       ' after "Entre" ("Encontrados: 2. Filtros:  Entre", with two spaces before
                       ' "Entre"). The rest of the label is not checked.
                       Assert.Equal("Encontrados: 2. Filtros:  Entre", pantalla.lblInfo.Text.Substring(0, 31))
                       ' With the date filter switched off, the order dated 30 days back also
                       ' appears, giving 3 rows.
                       pantalla.btnFechas.PerformClick()
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal(3, pantalla.Grilla.RowCount)
                       pantalla.btnIDOrden.PerformClick()
                       pantalla.txtIDOrden.Text = CStr(idOrden)
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({idOrden}, Ids(pantalla))
                       ' Clicks the ID filter button a second time before turning on the tool
                       ' filter, so the next search adds one new filter instead of combining both.
                       pantalla.btnIDOrden.PerformClick()
                       pantalla.btnIDHerramienta.PerformClick()
                       pantalla.txtIDHerramienta.Text = CStr(idHerramienta)
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({otra}, Ids(pantalla))
                       pantalla.btnIDHerramienta.PerformClick()
                       ' Tests the state filter. None of the new orders is "Reparada", so that
                       ' search is empty. All three are "Ingresada", and the date filter is still
                       ' off, so that search gives 3 rows.
                       pantalla.btnTodosEstados.PerformClick()
                       pantalla.cboEstados.ComboBox.Text = "Reparada"
                       Pulsar(pantalla.btnBuscar)
                       Assert.Empty(Ids(pantalla))
                       pantalla.cboEstados.ComboBox.Text = "Ingresada"
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal(3, pantalla.Grilla.RowCount)
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub AsignaUnTecnicoADosOrdenesSegunSuServicio()
        ' One "Presupuesto" order and one "Reparación" order for the same new client. This lets a
        ' single assignment be checked against two different services.
        Dim idCliente As Long = NuevoCliente()
        Dim cliente As String = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", idCliente))
        Dim presupuesto As Long = NuevaOrden("Presupuesto", idCliente)
        Dim reparacion As Long = NuevaOrden("Reparación", idCliente)
        Dim idTecnico As Long = NuevoTecnico()
        Dim tecnico As String = CStr(Valor("SELECT des_tecnico FROM tecnicos WHERE id_tecnico = @p0", idTecnico))
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParaAsginacion = Abrir(Of frmListadoOrdenesParaAsginacion)(Principal.MenuItemAsginacionDeOrdenesATercnicos)
                       pantalla.BtnCliente.PerformClick()
                       pantalla.txtDesCliente.Text = cliente
                       Pulsar(pantalla.btnBuscar)
                       ' Selects both found rows, so the assignment dialog reports "ORDENES
                       ' SELECCIONADAS: 2".
                       pantalla.Grilla.SelectAll()
                       ' Filled inside the callback while the dialog is still open, because the
                       ' label is read there and checked afterwards.
                       Dim seleccionadas As String = ""
                       Con(Sub() Pulsar(pantalla.btnAsignar),
                           Sub(f)
                               Dim alta As frmAltaAsginacionTecnicoOrden = CType(f, frmAltaAsginacionTecnicoOrden)
                               seleccionadas = alta.lblInfoOrdenes.Text
                               alta.cboTecnicos.SelectedValue = idTecnico
                               alta.btnAsignar.PerformClick()
                           End Sub)
                       Assert.Equal("ORDENES SELECCIONADAS: 2", seleccionadas)
                       ' The confirmation question and then the success message are compared word
                       ' for word. Any change to their text in the form breaks this assert.
                       Assert.Equal({"Esta seguro de relaizar la Asignacion de las ordenes a este Técnico.", "Asignación existosa.!!"}, Mensajes)
                       ' Rows are indexed by order ID after the assignment, so the checks below do
                       ' not depend on row order.
                       Dim filas As Dictionary(Of Long, DataGridViewRow) = pantalla.Grilla.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CLng(r.Cells("ID").Value))
                       ' The technician goes only into the column that matches each order's
                       ' service. The other technician column stays DBNull.
                       Assert.Equal(tecnico, filas(presupuesto).Cells("Tecnico Presupuesto").Value)
                       Assert.Equal(DBNull.Value, filas(presupuesto).Cells("Tecnico Reparacion").Value)
                       Assert.Equal(tecnico, filas(reparacion).Cells("Tecnico Reparacion").Value)
                       Assert.Equal(DBNull.Value, filas(reparacion).Cells("Tecnico Presupuesto").Value)
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub AsignarSinOrdenesSeleccionadasSeRechaza()
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParaAsginacion = Abrir(Of frmListadoOrdenesParaAsginacion)(Principal.MenuItemAsginacionDeOrdenesATercnicos)
                       Dim abiertos As Integer = 0
                       ' Counts every form handed to the callback. Zero means the assignment
                       ' dialog never opened when no rows were selected.
                       Con(Sub() Pulsar(pantalla.btnAsignar), Sub(f) abiertos += 1)
                       Assert.Equal({"Seleccione las Ordenes a asignar."}, Mensajes)
                       Assert.Equal(0, abiertos)
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ImprimeElListadoEscritoEnElArchivo()
        Dim idOrden As Long = NuevaOrden("Reparación")
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParaAsginacion = Abrir(Of frmListadoOrdenesParaAsginacion)(Principal.MenuItemAsginacionDeOrdenesATercnicos)
                       pantalla.btnIDOrden.PerformClick()
                       pantalla.txtIDOrden.Text = CStr(idOrden)
                       ' Switches the date filter off, so the new order appears whatever its
                       ' promised date is.
                       pantalla.btnFechas.PerformClick()
                       Pulsar(pantalla.btnBuscar)
                       Dim vista As String = ""
                       ' Copies the preview text inside the callback, while the report form is
                       ' available.
                       Con(Sub() Pulsar(pantalla.btnImprimir), Sub(f) vista = CType(f, frmReportesTXT).VistaPrevia.Text)
                       Assert.Contains("Reporte: .\ReportesTXT\ListadoAsignaciones.rpt", vista)
                       ' The report header carries today's date in dd/MM/yyyy format, so the
                       ' expected text is built from the current date.
                       Assert.Contains("Fecha: " & Format(Date.Now, "dd/MM/yyyy"), vista)
                       Assert.Contains("ID;Servicio;Herramienta;Modelo", vista)
                       ' The listing uses semicolons between fields: the order ID comes first,
                       ' then its service.
                       Assert.Contains(idOrden & ";Reparación;", vista)
                       pantalla.Close()
                   End Sub)
    End Sub

End Class
