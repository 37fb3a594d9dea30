' Windows form that searches repair orders by optional criteria and shows them in a grid, with
' actions to edit, view, delete and preview the selected order. On load it fills the state, brand,
' type and use drop-downs and sets every date picker to now. A search (btnBuscar, btnAceptar or
' MenuBuscar) runs llenarGrilla, which reads each toggle and its input and passes the values to
' clsOrdenes.getOrdenes_Parametrizado_DataSet. It then binds the result, writes a summary of the
' criteria to the status bar and sizes the columns. The toggle handlers only show, hide, enable or
' clear inputs, and llenarGrilla is what reads them. The methods that do the work catch their own
' errors, show the message and log it with escribirLineaError together with the form and method
' name.
Imports Npgsql
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmListadoOrdenesParametrizado
    Inherits System.Windows.Forms.Form
    Dim i As Integer                    'contador
    ''' <summary>
    ''' Summary of the active criteria, built by llenarGrilla for the status bar and rebuilt from "
    ''' Filtros: " on every search.
    ''' </summary>
    Dim strFiltro As String = ""
    Dim myDataset As DataSet
    ''' <summary>
    ''' ID of the chosen order state sent to the search: 0 when btnTodosEstados is checked,
    ''' otherwise the SelectedValue of cboEstados.
    ''' </summary>
    Dim idEstado As Long = 0
    ''' <summary>
    ''' Brand, type and use IDs of the tool model sent to the search. Each is set like idEstado: 0
    ''' when its toggle (btnMarca, btnTipo, btnUso) is checked, otherwise its combo's SelectedValue.
    ''' </summary>
    Dim idHerramientaModeloMarca As Long = 0
    Dim idHerramientaModeloTipo As Long = 0
    Dim idHerramientaModeloUso As Long = 0
    ''' <summary>
    ''' Runs once the form is disposed and turns the main menu's entry for this list back on.
    ''' </summary>
    Private Sub frmListadoOrdenesParametrizado_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            frmMenuPrincipal.MenuItemListadoOrdenesParametrizado.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParametrizado_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Hands each key press the form receives to the shared ValidarAlfaNumerico, which gets the
    ''' event arguments and so can change or cancel the key.
    ''' </summary>
    Private Sub frmListadoOrdenesParametrizado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParametrizado_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' The search button, btnAceptar and MenuBuscar all run the same llenarGrilla.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub
    ''' <summary>
    ''' Reads every filter toggle and its input, validates the chosen combo items, queries the
    ''' orders and binds them to Grilla, then updates the status bar and the column styles. For the
    ''' ID, client, state, brand, type and use toggles, checked means no filter on that field. For
    ''' the single date toggles, checked means the range is used. If a combo item is not valid, the
    ''' method warns, focuses that combo and returns before querying, so the grid keeps its previous
    ''' rows.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            'maximizo la barra de progreso
            Me.BarraProgreso.Maximum = 5
            Me.BarraProgreso.Minimum = 0
            Me.BarraProgreso.Value = 0
            ' The bar starts at 0 and goes to 2 here. It gains 1 after binding, 1 before the
            ' status bar and 1 after it, which reaches the maximum of 5 before it is set back to
            ' 0.
            Me.BarraProgreso.Value += 2

            'VERIFICAR FILTROS
            strFiltro = " Filtros: "

            ' The label only mentions an order ID that is numeric, but txtIDOrden.Text is passed
            ' to the query as typed. When the toggle is checked, btnIDOrden_Click has already
            ' emptied the box.
            If btnIDOrden.Checked = False And Me.txtIDOrden.Text <> "" And IsNumeric(Me.txtIDOrden.Text) Then
                strFiltro += "Orden: "
                strFiltro += Me.txtIDOrden.Text
                strFiltro += ". "
            End If

            ' The tool ID follows the same rule: it is listed only when numeric and passed to the
            ' query as typed.
            If btnIDHerramienta.Checked = False And Me.txtIDHerramienta.Text <> "" And IsNumeric(Me.txtIDHerramienta.Text) Then
                strFiltro += "Herram.: "
                strFiltro += Me.txtIDHerramienta.Text
                strFiltro += ". "
            End If

            ' The client text is listed whenever it is not empty and the toggle is off. The query
            ' receives txtDesCliente.Text in every case.
            If BtnCliente.Checked = False And Me.txtDesCliente.Text <> "" Then
                strFiltro += "Cliente: "
                strFiltro += Me.txtDesCliente.Text
                strFiltro += ". "
            End If

            ' Example: with order 15 and a chosen state shown as "Abierto", strFiltro ends as "
            ' Filtros: Orden: 15. Estado: Abierto."
            If btnTodosEstados.Checked Then
                idEstado = 0
            Else
                ' Assigning the combo its own text makes it look the text up in its list and
                ' select a matching item. SelectedValue then follows what the user typed when it
                ' matches an entry.
                Me.cboEstados.ComboBox.Text = Me.cboEstados.ComboBox.Text
                ' Nothing here means no list item is selected. The search stops so that no invalid
                ' ID reaches the query.
                If cboEstados.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Estado. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboEstados.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' SelectedValue comes from the "ID" column set as ValueMember in llenarEstados and
                ' is converted implicitly to Long.
                idEstado = cboEstados.ComboBox.SelectedValue
                strFiltro = strFiltro + "Estado: " + cboEstados.ComboBox.Text + "."
            End If

            ' Brand, type and use repeat the state's steps: re-match the typed text, refuse an
            ' empty selection, then store the ID from the ValueMember column set in llenarMarcas,
            ' llenarTipos or llenarUsos.
            If btnMarca.Checked Then
                idHerramientaModeloMarca = 0
            Else
                Me.cboMarcas.ComboBox.Text = Me.cboMarcas.ComboBox.Text
                If Me.cboMarcas.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien la Marca. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboMarcas.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                idHerramientaModeloMarca = cboMarcas.ComboBox.SelectedValue
                strFiltro = strFiltro + "Marca: " + cboMarcas.ComboBox.Text + "."
            End If

            If btnTipo.Checked Then
                idHerramientaModeloTipo = 0
            Else
                CboTipos.ComboBox.Text = CboTipos.ComboBox.Text
                If CboTipos.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    CboTipos.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                idHerramientaModeloTipo = CboTipos.ComboBox.SelectedValue
                strFiltro = strFiltro + "Tipo: " + CboTipos.ComboBox.Text + "."
            End If


            If btnUso.Checked Then
                idHerramientaModeloUso = 0
            Else
                cboUsos.ComboBox.Text = cboUsos.ComboBox.Text
                If cboUsos.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Uso. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboUsos.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                idHerramientaModeloUso = cboUsos.ComboBox.SelectedValue
                strFiltro = strFiltro + "Uso: " + cboUsos.ComboBox.Text + "."
            End If

            ' Each date bound stays an empty string unless its range is active, and all ten are
            ' always passed to the query.
            Dim strFechaIngresoDesde As String = ""
            Dim strFechaIngresoHasta As String = ""
            Dim strFechaEgresoDesde As String = ""
            Dim strFechaEgresoHasta As String = ""
            Dim strFechaPrometidoDesde As String = ""
            Dim strFechaPrometidoHasta As String = ""
            Dim strFechaReparadoDesde As String = ""
            Dim strFechaReparadoHasta As String = ""
            Dim strFechaPresupuestadoDesde As String = ""
            Dim strFechaPresupuestadoHasta As String = ""

            ' btnFechas checked means no date filtering at all, and the panel holding the pickers
            ' is collapsed. Only when it is unchecked are the five single date toggles read.
            If btnFechas.Checked = False Then

                If btnFechaIngreso.Checked = True Then
                    ' The label uses the pickers' Text as displayed. The query values come from
                    ' Value, a DateTime that VB converts implicitly to a string.
                    strFiltro = strFiltro + " Fec. ingreso: Entre " + dtfec_desde_ingreso.Text + " y " + dtfec_hasta_ingreso.Text + ". "
                    strFechaIngresoDesde = dtfec_desde_ingreso.Value
                    strFechaIngresoHasta = dtfec_hasta_ingreso.Value
                End If

                If btnFechaEgreso.Checked = True Then
                    ' The egreso, prometido, reparado and presupuestado ranges below follow the
                    ' same steps as ingreso, each with its own toggle and pair of pickers.
                    strFiltro = strFiltro + " Fec. egreso: Entre " + dtfec_desde_egreso.Text + " y " + dtfec_hasta_egreso.Text + ". "
                    strFechaEgresoDesde = dtfec_desde_egreso.Value
                    strFechaEgresoHasta = dtfec_hasta_egreso.Value
                End If

                If btnFechaPrometido.Checked = True Then
                    strFiltro = strFiltro + " Fec. prometido: Entre " + dtfec_desde_prometido.Text + " y " + dtfec_hasta_prometido.Text + ". "
                    strFechaPrometidoDesde = dtfec_desde_prometido.Value
                    strFechaPrometidoHasta = dtfec_hasta_prometido.Value
                End If

                If btnFechaReparado.Checked = True Then
                    strFiltro = strFiltro + " Fec. reparado: Entre " + dtfec_desde_reparado.Text + " y " + dtfec_hasta_reparado.Text + ". "
                    strFechaReparadoDesde = dtfec_desde_reparado.Value
                    strFechaReparadoHasta = dtfec_hasta_reparado.Value
                End If

                If btnFechaPresupuestado.Checked = True Then
                    strFiltro = strFiltro + " Fec. presupuestado: Entre " + dtfec_desde_presupuestado.Text + " y " + dtfec_hasta_presupuestado.Text + ". "
                    strFechaPresupuestadoDesde = dtfec_desde_presupuestado.Value
                    strFechaPresupuestadoHasta = dtfec_hasta_presupuestado.Value
                End If

            End If

            'finalmente, llenar la grilla
            Me.Grilla.DataSource = clsOrdenes.getOrdenes_Parametrizado_DataSet(txtIDOrden.Text, txtIDHerramienta.Text, idHerramientaModeloMarca, idHerramientaModeloTipo, idHerramientaModeloUso, txtDesCliente.Text, idEstado, strFechaIngresoDesde, strFechaIngresoHasta, strFechaEgresoDesde, strFechaEgresoHasta, strFechaReparadoDesde, strFechaReparadoHasta, strFechaPresupuestadoDesde, strFechaPresupuestadoHasta, strFechaPrometidoDesde, strFechaPrometidoHasta)

            ' The query above takes its date bounds in the order ingreso, egreso, reparado,
            ' presupuestado, prometido, which is not the order they are built in. The arguments
            ' are positional, so a new criterion must go in at the matching place.
            Me.BarraProgreso.Value += 1
            ' Selects the table named "TablaMultiple" in the returned data, the same table name
            ' the combo loaders read.
            Me.Grilla.DataMember = "TablaMultiple"


            ' CantidadRegistros is called only after the query has run for this search.
            Me.BarraProgreso.Value += 1

            'llenamos la barra de estado
            llenarBarraDeEstado(clsOrdenes.CantidadRegistros(), strFiltro)
            'aumento la barra de progreso      
            Me.BarraProgreso.Value += 1

            'resteamos la barra de progreso
            Me.BarraProgreso.Value = 0

            ' Column widths are set after DataMember is assigned, because the named columns exist
            ' only once binding has produced them. They are applied again on every search.
            setearEstilos()

            Me.Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarGrilla")
        End Try
        ' Reached after success or after the catch, but not by the early Exit Sub paths, which
        ' reset the cursor themselves.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes "Encontrados: n." to lblInfo, followed by the criteria text when one is given.
    ''' llenarGrilla always passes a string starting with " Filtros: ", so it takes the second
    ''' branch. Example: 12 rows with criterio " Filtros: " give "Encontrados: 12. Filtros: .".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & "." & criterio & "."
            End If
            ' Repaints the status bar at once, while the wait cursor is still showing.
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarBarraDeEstado")
        End Try
    End Sub


    ''' <summary>
    ''' Sets widths by column name, so it depends on the headers the order query returns. A missing
    ''' name throws, and the catch then leaves the remaining columns unstyled. The two amount
    ''' columns are right-aligned and formatted with the shared Global_FormatoDecimales format
    ''' string.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            Me.Grilla.Columns("ID").Width = 60
            Me.Grilla.Columns("Servicio").Width = 80
            Me.Grilla.Columns("Herramienta").Width = 80
            Me.Grilla.Columns("Modelo").Width = 160
            Me.Grilla.Columns("Fecha Ingreso").Width = 110
            Me.Grilla.Columns("Fecha Prometido").Width = 110
            Me.Grilla.Columns("Serv. Inicial").Width = 90
            Me.Grilla.Columns("Diag. Cliente").Width = 150
            Me.Grilla.Columns("Cliente").Width = 150
            Me.Grilla.Columns("Estado").Width = 100
            Me.Grilla.Columns("Nro. Serie").Width = 100
            Me.Grilla.Columns("Nro. Factura").Width = 100
            Me.Grilla.Columns("Fec. Factura").Width = 100
            Me.Grilla.Columns("Observaciones").Width = 100
            Me.Grilla.Columns("Tecnico Presupuesto").Width = 120
            Me.Grilla.Columns("Fecha Presupuesto").Width = 100
            Me.Grilla.Columns("$ Presupuesto").Width = 100
            Me.Grilla.Columns("$ Presupuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.Grilla.Columns("$ Presupuesto").DefaultCellStyle.Format = Global_FormatoDecimales
            Me.Grilla.Columns("Tecnico Reparacion").Width = 120
            Me.Grilla.Columns("Fecha Reparado").Width = 100
            Me.Grilla.Columns("$ Reparacion").Width = 100
            Me.Grilla.Columns("$ Reparacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.Grilla.Columns("$ Reparacion").DefaultCellStyle.Format = Global_FormatoDecimales
            Me.Grilla.Columns("Fecha Egreso").Width = 100

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "setearEstilos")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' The edit button and MenuEditar share abrirEditar. The delete and info pairs below share
    ''' their methods the same way.
    ''' </summary>
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    ''' <summary>
    ''' Opens frmEditarOrden modally for the current row's order. After it closes, reloads that
    ''' order and writes its fields back into the same grid row, so the list shows the edits without
    ''' a new search. The ID is read from the first cell for the dialog and from the "ID" column for
    ''' the reload, so both must refer to the same column.
    ''' </summary>
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Without a current cell, for example on an empty grid, nothing is opened.
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                Dim frmEditarAbrir As New frmEditarOrden
                frmEditarAbrir.idOrden = Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value
                frmEditarAbrir.ShowDialog()
                ' Disposed right after ShowDialog returns, since closing a form shown modally only
                ' hides it.
                frmEditarAbrir.Dispose()

                ' getOrden loads the order first. The getters below take no ID, so they return
                ' what this call loaded and must run after it.
                clsOrden.getOrden(Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("ID").Value)

                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Servicio").Value = clsOrden.getdes_orden_tipo_de_servicio()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Herramienta").Value = clsOrden.getfk_id_herramienta()
                ' Modelo joins code and description with " - ", so code "M1" and description
                ' "Drill" give "M1 - Drill".
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Modelo").Value = clsOrden.getcod_herramienta_modelo() + " - " + clsOrden.getdes_herramienta_modelo
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fecha Ingreso").Value = clsOrden.getfec_ingreso_orden
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fecha Prometido").Value = clsOrden.getfec_prometido_orden
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Serv. Inicial").Value = clsOrden.getdes_orden_tipo_de_servicio_inicial
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Diag. Cliente").Value = clsOrden.getdiag_cliente_orden
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Cliente").Value = clsOrden.getdes_cliente
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Estado").Value = clsOrden.getdes_orden_estado
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Nro. Serie").Value = clsOrden.getnro_serie_herramienta
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Nro. Factura").Value = clsOrden.getnro_fac_herramienta()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fec. Factura").Value = clsOrden.getfec_com_herramienta()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Observaciones").Value = clsOrden.getobs_orden()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Tecnico Presupuesto").Value = clsOrden.getdes_tecnico_presupuesto
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fecha Presupuesto").Value = clsOrden.getfec_presupuestado_orden()
                ' Both amount cells go into columns that setearEstilos formats with
                ' Global_FormatoDecimales.
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("$ Presupuesto").Value = clsOrden.getImportePresupuesto()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Tecnico Reparacion").Value = clsOrden.getdes_tecnico_reparacion
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fecha Reparado").Value = clsOrden.getfec_reparado_orden
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("$ Reparacion").Value = clsOrden.getImporteReparacion()
                Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells("Fecha Egreso").Value = clsOrden.getfec_egreso_orden

            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "abrirEditar")
        End Try
        ' Repeats the reset so the cursor is also restored when the catch ran.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarOrden()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarOrden()
    End Sub
    ''' <summary>
    ''' Asks for confirmation showing cells 0, 1, 2 and 6 of the current row, then deletes the order
    ''' and removes its row from the bound data. Answering No, or having no current cell, changes
    ''' nothing.
    ''' </summary>
    Private Sub eliminarOrden()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                ' Chr(10) puts each field on its own line of the confirmation dialog.
                If (MessageBox.Show("Está seguro de ELIMINAR la Orden: " & Chr(10) & "     " & Chr(10) & "ID:        " & Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value & Chr(10) & "Servicio:  " & Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(1).Value & Chr(10) & "Herramienta:      " & Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(2).Value & " " & Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(6).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    ' The database delete runs first. If it throws, the catch skips the row
                    ' removal below, so the grid keeps the row.
                    clsOrden.eliminarOrden(CLng(Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value))
                    ' Deleting through the DataRowView marks the row deleted in the bound table,
                    ' which drops it from the grid without a new search.
                    CType(Me.Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "eliminarOrden")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' Checked means any order: the box is hidden and emptied so that no ID text reaches the query.
    ''' Unchecked shows the box and moves focus to it.
    ''' </summary>
    Private Sub btnIDOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDOrden.Click
        Try
            If btnIDOrden.Checked Then
                txtIDOrden.Visible = False
                txtIDOrden.Text = ""
            Else
                txtIDOrden.Visible = True
                txtIDOrden.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnIDOrden_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Same toggle pattern for the tool ID box.
    ''' </summary>
    Private Sub btnIDHerramienta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDHerramienta.Click
        Try
            If btnIDHerramienta.Checked Then
                txtIDHerramienta.Visible = False
                txtIDHerramienta.Text = ""
            Else
                txtIDHerramienta.Visible = True
                txtIDHerramienta.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnIDHerramienta_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the client text. Clearing the box matters because llenarGrilla passes
    ''' txtDesCliente.Text to the query without looking at the toggle.
    ''' </summary>
    Private Sub BtnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCliente.Click
        Try
            If BtnCliente.Checked Then
                txtDesCliente.Visible = False
                txtDesCliente.Text = ""
            Else
                txtDesCliente.Visible = True
                txtDesCliente.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "BtnCliente_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Only hides or shows cboEstados. The selection stays, but llenarGrilla ignores it and sends 0
    ''' while the toggle is checked.
    ''' </summary>
    Private Sub btnTodosEstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodosEstados.Click
        Try
            If btnTodosEstados.Checked Then
                Me.cboEstados.Visible = False
            Else
                Me.cboEstados.Visible = True
                Me.cboEstados.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnTodosEstados_Click")
        End Try


    End Sub
    ''' <summary>
    ''' Loads the order states into cboEstados, showing the "Descripción" column and returning "ID"
    ''' as SelectedValue. llenarGrilla relies on these names when it reads the combo.
    ''' </summary>
    Sub llenarEstados()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The view over the "TablaMultiple" table has no row filter and no sort, and it lists
            ' rows in their original version.
            Dim dv As New DataView(clsOrdenes_Estados.getOrdenesEstados_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            With Me.cboEstados
                .ComboBox.DataSource = dv
                .ComboBox.DisplayMember = "Descripción"
                .ComboBox.ValueMember = "ID"
            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarEstados")
        End Try
    End Sub

    ''' <summary>
    ''' Starts with the date panel collapsed and every range picker on the current date and time.
    ''' Then it fills the four combos, which llenarGrilla reads whenever their toggles are off.
    ''' </summary>
    Private Sub frmListadoOrdenesParametrizado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Panel1 is the part that btnFechas_CheckedChanged collapses and opens. It starts
            ' collapsed here.
            Me.Contenedor.Panel1Collapsed = True

            Me.dtfec_desde_egreso.Value = System.DateTime.Now
            Me.dtfec_desde_ingreso.Value = System.DateTime.Now
            Me.dtfec_desde_presupuestado.Value = System.DateTime.Now
            Me.dtfec_desde_prometido.Value = System.DateTime.Now
            Me.dtfec_desde_reparado.Value = System.DateTime.Now
            Me.dtfec_hasta_egreso.Value = System.DateTime.Now
            Me.dtfec_hasta_ingreso.Value = System.DateTime.Now
            Me.dtfec_hasta_presupuestado.Value = System.DateTime.Now
            Me.dtfec_hasta_prometido.Value = System.DateTime.Now
            Me.dtfec_hasta_reparado.Value = System.DateTime.Now

            llenarEstados()
            llenarMarcas()
            llenarTipos()
            llenarUsos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParametrizado_Load")
        End Try


    End Sub

    Private Sub MenuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        abrirInfo()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        abrirInfo()
    End Sub
    ''' <summary>
    ''' Opens frmInfoOrden modally for the order ID in the current row's first cell and disposes it
    ''' once it closes. Nothing happens without a current cell.
    ''' </summary>
    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                Dim frmInfoAbrir As New frmInfoOrden
                frmInfoAbrir.idOrden = Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value
                frmInfoAbrir.ShowDialog()
                frmInfoAbrir.Dispose()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "abrirInfo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the current row's order ID (first cell) to imprimirOrden with True. The detail
    ''' preview below does the same with imprimirDetalleOrden.
    ''' </summary>
    Private Sub MenuItemVistaPreviaComprobante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVistaPreviaComprobante.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                imprimirOrden(Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value, True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "MenuItemVistaPreviaComprobante_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemVistaPreviaDetalleOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVistaPreviaDetalleOrden.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                imprimirDetalleOrden(Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells.Item(0).Value, True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "MenuItemVistaPreviaDetalleOrden_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checked means no date filtering, so the pickers' panel collapses. Unchecking opens it so the
    ''' single date toggles can be set.
    ''' </summary>
    Private Sub btnFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechas.CheckedChanged
        Try
            If btnFechas.Checked Then
                Me.Contenedor.Panel1Collapsed = True
            Else
                Me.Contenedor.Panel1Collapsed = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechas_CheckedChanged")
        End Try

    End Sub

    ''' <summary>
    ''' Checked means this date range is used: both pickers are enabled and the "from" picker gets
    ''' focus. The egreso, presupuestado, prometido and reparado handlers below follow the same
    ''' pattern for their own pair.
    ''' </summary>
    Private Sub btnFechaIngreso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaIngreso.CheckedChanged
        Try
            If Me.btnFechaIngreso.Checked Then
                Me.dtfec_desde_ingreso.Enabled = True
                Me.dtfec_hasta_ingreso.Enabled = True
                Me.dtfec_desde_ingreso.Focus()
            Else
                Me.dtfec_desde_ingreso.Enabled = False
                Me.dtfec_hasta_ingreso.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechaIngreso_CheckedChanged")
        End Try
    End Sub

    Private Sub btnFechaEgreso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaEgreso.CheckedChanged
        Try
            If Me.btnFechaEgreso.Checked Then
                Me.dtfec_desde_egreso.Enabled = True
                Me.dtfec_hasta_egreso.Enabled = True
                Me.dtfec_desde_egreso.Focus()
            Else
                Me.dtfec_desde_egreso.Enabled = False
                Me.dtfec_hasta_egreso.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechaEgreso_CheckedChanged")
        End Try
    End Sub

    Private Sub btnFechaPresupuestado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaPresupuestado.CheckedChanged
        Try
            If Me.btnFechaPresupuestado.Checked Then
                Me.dtfec_desde_presupuestado.Enabled = True
                Me.dtfec_hasta_presupuestado.Enabled = True
                Me.dtfec_desde_presupuestado.Focus()
            Else
                Me.dtfec_desde_presupuestado.Enabled = False
                Me.dtfec_hasta_presupuestado.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechaPresupuestado_CheckedChanged")
        End Try
    End Sub

    Private Sub btnFechaPrometido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaPrometido.CheckedChanged
        Try
            If Me.btnFechaPrometido.Checked Then
                Me.dtfec_desde_prometido.Enabled = True
                Me.dtfec_hasta_prometido.Enabled = True
                Me.dtfec_desde_prometido.Focus()
            Else
                Me.dtfec_desde_prometido.Enabled = False
                Me.dtfec_hasta_prometido.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechaPrometido_CheckedChanged")
        End Try
    End Sub

    Private Sub btnFechaReparado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaReparado.CheckedChanged
        Try
            If Me.btnFechaReparado.Checked Then
                Me.dtfec_desde_reparado.Enabled = True
                Me.dtfec_hasta_reparado.Enabled = True
                Me.dtfec_desde_reparado.Focus()
            Else
                Me.dtfec_desde_reparado.Enabled = False
                Me.dtfec_hasta_reparado.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnFechaReparado_CheckedChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Turns all five date toggles off. For each toggle that was on, its CheckedChanged handler
    ''' also disables the pickers. Then every picker is put back on the current date and time.
    ''' </summary>
    Private Sub BtnLimpiarFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLimpiarFechas.Click
        Try
            Me.btnFechaEgreso.Checked = False
            Me.btnFechaIngreso.Checked = False
            Me.btnFechaPresupuestado.Checked = False
            Me.btnFechaPrometido.Checked = False
            Me.btnFechaReparado.Checked = False

            Me.dtfec_desde_egreso.Value = System.DateTime.Now
            Me.dtfec_desde_ingreso.Value = System.DateTime.Now
            Me.dtfec_desde_presupuestado.Value = System.DateTime.Now
            Me.dtfec_desde_prometido.Value = System.DateTime.Now
            Me.dtfec_desde_reparado.Value = System.DateTime.Now
            Me.dtfec_hasta_egreso.Value = System.DateTime.Now
            Me.dtfec_hasta_ingreso.Value = System.DateTime.Now
            Me.dtfec_hasta_presupuestado.Value = System.DateTime.Now
            Me.dtfec_hasta_prometido.Value = System.DateTime.Now
            Me.dtfec_hasta_reparado.Value = System.DateTime.Now
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "BtnLimpiarFechas_Click")
        End Try
    End Sub

    Private Sub btnFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechas.Click

    End Sub

    ''' <summary>
    ''' Same show/hide pattern as btnTodosEstados_Click, here for the brand combo. btnUso and
    ''' btnTipo below do the same for use and type.
    ''' </summary>
    Private Sub btnMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarca.Click
        Try
            If btnMarca.Checked Then
                Me.cboMarcas.Visible = False
            Else
                Me.cboMarcas.Visible = True
                Me.cboMarcas.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnMarca_Click_Click")
        End Try
    End Sub

    Private Sub btnUso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUso.Click
        Try
            If btnUso.Checked Then
                Me.cboUsos.Visible = False
            Else
                Me.cboUsos.Visible = True
                Me.cboUsos.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnUso_Click")
        End Try
    End Sub

    Private Sub btnTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTipo.Click
        Try
            If btnTipo.Checked Then
                Me.CboTipos.Visible = False
            Else
                Me.CboTipos.Visible = True
                Me.CboTipos.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnMarca_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Fills cboMarcas from the brands' "TablaMultiple" table, showing "Descripción" and returning
    ''' "ID" as value, the names llenarGrilla relies on.
    ''' </summary>
    Sub llenarMarcas()
        Try
            Dim dv As New DataView(clsHerramientas_Modelos_Marcas.getHerramientas_Modelos_Marcas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboMarcas.ComboBox.DataSource = dv
            Me.cboMarcas.ComboBox.DisplayMember = "Descripción"
            Me.cboMarcas.ComboBox.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarMarcas")
        End Try
    End Sub
    ''' <summary>
    ''' Same loading steps for the model types into CboTipos.
    ''' </summary>
    Sub llenarTipos()
        Try
            Dim dv As New DataView(clsHerramientas_Modelos_Tipos.getHerramientas_Modelos_Tipos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.CboTipos.ComboBox.DataSource = dv
            Me.CboTipos.ComboBox.DisplayMember = "Descripción"
            Me.CboTipos.ComboBox.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarTipos")
        End Try
    End Sub

    ''' <summary>
    ''' Same loading steps for the model uses into cboUsos.
    ''' </summary>
    Sub llenarUsos()
        Try
            Dim dv As New DataView(clsHerramientas_Modelos_Usos.getHerramientas_Modelos_Usos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboUsos.ComboBox.DataSource = dv
            Me.cboUsos.ComboBox.DisplayMember = "Descripción"
            Me.cboUsos.ComboBox.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarUsos")
        End Try
    End Sub

End Class
