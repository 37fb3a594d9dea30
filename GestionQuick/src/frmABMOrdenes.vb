Imports ClasesGestionQuick
Imports Npgsql


Public Class frmABMOrdenes
    Dim i As Integer
    ''' <summary>
    ''' Summary of the active filters, rebuilt from " Filtros: " at the start of each search and
    ''' handed to llenarBarraDeEstado. It only describes the search and is never passed to the
    ''' query.
    ''' </summary>
    Dim strFiltro As String = ""
    Dim myDataset As DataSet
    ''' <summary>
    ''' State ID passed to the order query. llenarGrilla sets it on every search before the query
    ''' runs: 0 when all states are wanted, otherwise the value selected in the combo.
    ''' </summary>
    Dim idEstado As Long = 0
    ' ---------------------------------
    Private Sub frmABMOrdenes_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' This runs on every disposal, whether the form was closed by Salir or by the window
            ' box.
            frmMenuPrincipal.MenuItemABMOrdenes.Enabled = True
        Catch exc As Exception
            ' Every handler in this form reports errors the same way. It shows a message box with
            ' the exception text, then writes one log line through TXTAccess made of the message,
            ' the form name and the handler name, separated by single spaces. The handler then
            ' returns normally, so an error does not close the form.
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmABMOrdenes_Disposed")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub frmABMOrdenes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' KeyPreview is on, so this sees keys typed in any child control before that control
            ' does.
            ValidarAlfaNumerico(e)
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmABMOrdenes_KeyPress")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' The search button, the Buscar menu item and the Aceptar button all lead to llenarGrilla,
        ' so a change to the search affects all three.
        llenarGrilla()
    End Sub
    ''' <summary>
    ''' Runs one search. It builds the filter summary, works out the state ID, asks clsOrdenes for
    ''' the rows, binds them, then writes the status bar and column layout. The query always
    ''' receives the three text boxes whatever their filter buttons say. Hiding a filter clears its
    ''' text box, and that is what keeps a switched-off filter out of the query.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            ' The cursor is put back after the Try, so both normal and failing runs reach that
            ' reset. The bad-state Exit Sub path resets it itself before leaving.
            Me.Cursor = Cursors.WaitCursor
            '
            BarraProgreso.Maximum = 5
            ' The bar runs from 0 to 5, and the steps below add 2, 1, 1 and 1, landing exactly on
            ' 5 before it is reset to 0. Adding a step without raising Maximum would push Value
            ' past it, which throws and sends the search to the catch.
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            '
            BarraProgreso.Value += 2
            ' Resetting here keeps earlier searches from piling up in the summary.
            strFiltro = " Filtros: "
            If Not btnFechas.Checked Then
                ' Text gives the pickers' displayed dates for the summary only. The query receives
                ' Value further down.
                strFiltro = strFiltro & " Entre " & dtFechaDesde.Text & " y " & dtFechaHasta.Text & ". "
            End If
            '
            If Not btnIDOrden.Checked And txtIDOrden.Text <> "" And IsNumeric(txtIDOrden.Text) Then
                ' An ID that is empty or not numeric is left out of the summary, yet the same raw
                ' text still goes to the query below.
                strFiltro = strFiltro + "Orden: "
                strFiltro = strFiltro + txtIDOrden.Text
                strFiltro = strFiltro + ". "
            End If
            '
            If Not btnIDHerramienta.Checked And txtIDHerramienta.Text <> "" And IsNumeric(txtIDHerramienta.Text) Then
                ' Same rule as the order ID: only a non-empty numeric tool ID is described.
                strFiltro = strFiltro + "Herram.: "
                strFiltro = strFiltro + txtIDHerramienta.Text
                strFiltro = strFiltro + ". "
            End If
            '
            If Not BtnCliente.Checked And txtDesCliente.Text <> "" Then
                ' The client filter has no numeric check, so any non-empty text is both described
                ' and passed on.
                strFiltro = strFiltro + "Cliente: "
                strFiltro = strFiltro + txtDesCliente.Text
                strFiltro = strFiltro + ". "
            End If
            '
            If btnTodosEstados.Checked Then
                ' An idEstado of 0 is what the query receives for all states.
                idEstado = 0
            Else
                ' Assigning Text to itself makes the combo select the item whose text matches
                ' exactly. Text typed through autocomplete then becomes the selection before
                ' SelectedValue is read.
                cboEstados.ComboBox.Text = cboEstados.ComboBox.Text
                ' When nothing matches, SelectedValue is empty, the search stops here and the grid
                ' keeps its previous rows.
                If cboEstados.ComboBox.SelectedValue = Nothing Then
                    ' Nothing is queried on this path, so the grid and the status bar keep what
                    ' the previous search left.
                    MessageBox.Show("Seleccione bien el Estado. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboEstados.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' SelectedValue comes from the combo's ID column, set by llenarEstados, and is
                ' converted to Long on assignment.
                idEstado = cboEstados.ComboBox.SelectedValue
                ' This part has no trailing space and ends in a period. llenarBarraDeEstado then
                ' adds another, so the status bar shows the state name followed by two periods.
                strFiltro = strFiltro + "Estado: " + cboEstados.ComboBox.Text + "."
            End If
            If btnFechas.Checked Then
                ' With the date filter off, empty strings take the place of both dates.
                Grilla.DataSource = clsOrdenes.getOrdenes_DataSet("", "", txtIDOrden.Text, txtIDHerramienta.Text, txtDesCliente.Text, idEstado)
            Else
                ' Value keeps the time of day set in Load. The status text uses Text, which shows
                ' only the short date.
                Grilla.DataSource = clsOrdenes.getOrdenes_DataSet(dtFechaDesde.Value, dtFechaHasta.Value, txtIDOrden.Text, txtIDHerramienta.Text, txtDesCliente.Text, idEstado)
            End If
            '
            BarraProgreso.Value += 1
            '
            Grilla.DataMember = "TablaMultiple"
            ' DataMember picks the "TablaMultiple" table out of the returned DataSet. The grid
            ' builds its columns from that table, and those columns must exist before
            ' setearEstilos looks them up by name.
            BarraProgreso.Value += 1
            '
            llenarBarraDeEstado(Grilla.RowCount, strFiltro)
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0
            ' The layout is applied after every search because rebinding can regenerate the
            ' columns, which would drop the widths and formats set before.
            setearEstilos()
            ' Focus moves to the grid so the keyboard lands on the results.
            Grilla.Focus()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "llenarGrilla")
        End Try
        ' This sits outside the Try so the cursor also resets after an error.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the result count and the filter summary into lblInfo. An empty criterion gives just
    ''' the count, for example "Encontrados: 0." when nothing matched.
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                ' When called from llenarGrilla, the criterion always starts with " Filtros: ".
                ' Example: 12 rows and order 45 give "Encontrados: 12. Filtros: Orden: 45. ."
                lblInfo.Text = "Encontrados: " & totalRegistros & "." & criterio & "."
            End If
            ' Refresh repaints the status bar at once, while the form is still busy inside the
            ' search.
            BarraDeEstado.Refresh()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "llenarBarraDeEstado")
        End Try
    End Sub
    ''' <summary>
    ''' Sets a fixed pixel width for each column. Money columns also get right alignment and the
    ''' shared Global_FormatoDecimales format. The names must match the column names of the returned
    ''' table exactly, accents and symbols included.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            ' Columns are looked up by name. A missing name returns Nothing, the next access
            ' throws, and every setting after it is skipped.
            Grilla.Columns("ID").Width = 60
            Grilla.Columns("Servicio").Width = 80
            Grilla.Columns("Herramienta").Width = 80
            Grilla.Columns("Modelo").Width = 160
            Grilla.Columns("Fecha Ingreso").Width = 110
            Grilla.Columns("Fecha Prometido").Width = 110
            Grilla.Columns("Serv. Inicial").Width = 90
            '
            Grilla.Columns("Prioridad").Width = 60
            Grilla.Columns("Prioridad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '
            Grilla.Columns("Diag. Cliente").Width = 150
            Grilla.Columns("Cliente").Width = 150
            Grilla.Columns("Estado").Width = 100
            Grilla.Columns("Nro. Serie").Width = 100
            Grilla.Columns("Nro. Factura").Width = 100
            Grilla.Columns("Fec. Factura").Width = 100
            '
            Grilla.Columns("Seña").Width = 60
            Grilla.Columns("Seña").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The format only changes how Seña is shown. The cell keeps its numeric value.
            Grilla.Columns("Seña").DefaultCellStyle.Format = Global_FormatoDecimales
            '
            Grilla.Columns("Observaciones").Width = 100
            Grilla.Columns("Tecnico Presupuesto").Width = 120
            Grilla.Columns("Fecha Presupuesto").Width = 100
            Grilla.Columns("$ Presupuesto").Width = 100
            Grilla.Columns("$ Presupuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Presupuesto").DefaultCellStyle.Format = Global_FormatoDecimales
            Grilla.Columns("Tecnico Reparacion").Width = 120
            Grilla.Columns("Fecha Reparado").Width = 100
            Grilla.Columns("$ Reparacion").Width = 100
            Grilla.Columns("$ Reparacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Reparacion").DefaultCellStyle.Format = Global_FormatoDecimales
            Grilla.Columns("Fecha Egreso").Width = 100
            '
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "setearEstilos")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub
    ' ---------------------------------
    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub
    ' ---------------------------------
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        ' The edit button and the Editar menu item both run abrirEditar.
        abrirEditar()
    End Sub
    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    ''' <summary>
    ''' Opens the editor for the selected row as a modal dialog, then copies the order's current
    ''' data back into that row. The order ID is read from the first cell, so the ID column must
    ''' stay first in the returned table.
    ''' </summary>
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid is empty or not yet filled, and then nothing
            ' opens.
            If Not IsNothing(Grilla.CurrentCell) Then
                ' -----------------------------------------------------------
                ' Abrimos una entidad ventana del tipo frmEditarOrden 
                ' -----------------------------------------------------------           
                Dim frmOrdenes As New frmEditarOrden
                ' Si el mismo posee propiedades públicas, las completamos.
                frmOrdenes.idOrden = CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long)
                ' Entonces lo mostramos
                frmOrdenes.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here once the dialog returns.
                frmOrdenes.Dispose()

                ' The row is refreshed after the dialog closes, however it closed. The order is
                ' reloaded by the same ID and each cell is rewritten, so the grid shows edits
                ' without a new search. ID, Prioridad and Seña keep their loaded values.
                clsOrden.getOrden(CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long))

                ' getOrden has to run before these reads, because the values below are read from
                ' clsOrden right after it loads this ID.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Servicio").Value = clsOrden.getdes_orden_tipo_de_servicio
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Herramienta").Value = clsOrden.getfk_id_herramienta
                ' Shown as the code, a dash, then the description.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Modelo").Value = clsOrden.getcod_herramienta_modelo + " - " + clsOrden.getdes_herramienta_modelo
                ' Cells are addressed by column name here, so these lines do not depend on column
                ' order, unlike the ID read from cell 0.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha Ingreso").Value = clsOrden.getfec_ingreso_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha Prometido").Value = clsOrden.getfec_prometido_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Serv. Inicial").Value = clsOrden.getdes_orden_tipo_de_servicio_inicial
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Diag. Cliente").Value = clsOrden.getdiag_cliente_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Cliente").Value = clsOrden.getdes_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Estado").Value = clsOrden.getdes_orden_estado
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Nro. Serie").Value = clsOrden.getnro_serie_herramienta
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Nro. Factura").Value = clsOrden.getnro_fac_herramienta
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fec. Factura").Value = clsOrden.getfec_com_herramienta
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Observaciones").Value = clsOrden.getobs_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Tecnico Presupuesto").Value = clsOrden.getdes_tecnico_presupuesto
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha Presupuesto").Value = clsOrden.getfec_presupuestado_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("$ Presupuesto").Value = clsOrden.getImportePresupuesto
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Tecnico Reparacion").Value = clsOrden.getdes_tecnico_reparacion
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha Reparado").Value = clsOrden.getfec_reparado_orden
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("$ Reparacion").Value = clsOrden.getImporteReparacion
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha Egreso").Value = clsOrden.getfec_egreso_orden
            End If
            Me.Cursor = Cursors.Default
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ' ---------------------------------
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' Both delete entry points share eliminarOrden, so the confirmation always comes first.
        eliminarOrden()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarOrden()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, showing the selected order's ID, service, tool and the value in the
    ''' seventh column. It then deletes the order through clsOrden and removes the row from the
    ''' grid's table.
    ''' </summary>
    Private Sub eliminarOrden()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Without a current cell the confirmation never shows and nothing is deleted.
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Cells are read by position, so this text depends on the column order the data
                ' set returns. Chr(10) breaks the lines.
                If MessageBox.Show( _
                    "Está seguro de ELIMINAR la Orden: " & Chr(10) & "     " & Chr(10) & _
                    "ID:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value & Chr(10) & _
                    "Servicio:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                    "Herramienta:      " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(2).Value & " " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(6).Value & Chr(10) & _
                    " " & Chr(10) _
                    , "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The delete goes through clsOrden first. If it throws, the catch runs before
                    ' the row is touched, so the grid keeps showing the order.
                    clsOrden.eliminarOrden(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    ' Deleting the bound DataRowView marks the row deleted in the underlying
                    ' table, which drops it from the grid without another search. Answering No
                    ' leaves everything as it was.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
                ' ---------------
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "eliminarOrden")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ' ---------------------------------
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' btnAceptar is the form's AcceptButton, so pressing Enter runs the search.
        llenarGrilla()
    End Sub
    ' ---------------------------------
    Private Sub btnFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechas.Click
        Try
            ' CheckOnClick flips Checked before Click runs, so Checked already holds the new
            ' state. A checked filter button means that filter is off.
            If btnFechas.Checked = True Then
                ' Hiding keeps the chosen dates in the pickers. They come back when the filter is
                ' switched on again, and llenarGrilla ignores them meanwhile.
                contenedorFechaDesde.Visible = False
                contenedorFechaHasta.Visible = False
                dtFechaDesde.Visible = False
                dtFechaHasta.Visible = False
            Else
                contenedorFechaDesde.Visible = True
                contenedorFechaHasta.Visible = True
                ' The pickers are form controls placed at fixed points over the toolbar, in the
                ' space kept by the disabled 90-pixel placeholder buttons. Moving or resizing
                ' toolbar items will not move the pickers.
                dtFechaDesde.Visible = True
                dtFechaHasta.Visible = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "btnFechas_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Same on/off pattern as the date button, applied to the order ID text box.
    ''' </summary>
    Private Sub btnIDOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDOrden.Click
        Try
            If btnIDOrden.Checked = True Then
                txtIDOrden.Visible = False
                ' Clearing the text matters because the query reads it even while the filter is
                ' off.
                txtIDOrden.Text = ""
            Else
                txtIDOrden.Visible = True
                ' Focus goes to the box so the ID can be typed straight away.
                txtIDOrden.Focus()
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "btnIDOrden_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the tool ID. Clearing its text keeps a hidden filter out of the query.
    ''' </summary>
    Private Sub btnIDHerramienta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDHerramienta.Click
        Try
            If btnIDHerramienta.Checked = True Then
                txtIDHerramienta.Visible = False
                txtIDHerramienta.Text = ""
            Else
                txtIDHerramienta.Visible = True
                txtIDHerramienta.Focus()
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "btnIDHerramienta_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the client text, which the query also receives unconditionally.
    ''' </summary>
    Private Sub BtnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCliente.Click
        Try
            If BtnCliente.Checked = True Then
                txtDesCliente.Visible = False
                txtDesCliente.Text = ""
            Else
                txtDesCliente.Visible = True
                txtDesCliente.Focus()
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "BtnCliente_Click")
        End Try
    End Sub
    Private Sub btnTodosEstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodosEstados.Click
        Try
            If btnTodosEstados.Checked = True Then
                ' The selection stays, but llenarGrilla ignores it while this button is checked.
                cboEstados.Visible = False
            Else
                cboEstados.Visible = True
                cboEstados.Focus()
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "btnTodosEstados_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the order states into the toolbar combo from the "TablaMultiple" table. Load calls it
    ''' when the form opens.
    ''' </summary>
    Public Sub llenarEstados()
        Try
            ' The wait cursor covers the state query, which runs synchronously on the UI thread.
            Me.Cursor = Cursors.WaitCursor
            '
            'Inicializo las entidades y sus propiedades.
            Dim dv As DataView = New DataView( _
                    clsOrdenes_Estados.getOrdenesEstados_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            ' OriginalRows shows the original version of each row, including deleted rows and
            ' excluding added ones.
            cboEstados.ComboBox.DataSource = dv
            ' When llenarGrilla reassigns the combo's Text, the typed or picked text is matched
            ' against this column.
            cboEstados.ComboBox.DisplayMember = "Descripción"
            ' The state filter reads SelectedValue, so ValueMember must name the ID column.
            cboEstados.ComboBox.ValueMember = "ID"
            '
            Me.Cursor = Cursors.Default
            '
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "llenarEstados")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub frmABMOrdenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' -----
            dtFechaDesde.Value = Date.Now.AddDays(-10)
            dtFechaHasta.Value = Date.Now
            ' -----
            llenarEstados()
            '
            ' -----
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' llenarEstados catches its own errors, so this catch only sees failures in setting
            ' the dates.
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmABMOrdenes_Load")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub MenuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        ' The Info menu item and button share abrirInfo.
        abrirInfo()
    End Sub
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        abrirInfo()
    End Sub
    ''' <summary>
    ''' Opens frmInfoOrden modally for the order ID read from cell 0. Unlike the edit path, the grid
    ''' row is not reloaded afterwards.
    ''' </summary>
    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With no current cell, nothing opens and only the cursor is reset.
            If Not IsNothing(Grilla.CurrentCell) Then
                ' -----------------------------------------------------------
                ' Abrimos una entidad ventana del tipo frmInfoOrden
                ' -----------------------------------------------------------           
                Dim frmOrdenes As New frmInfoOrden
                ' Si el mismo posee propiedades públicas, las completamos.
                frmOrdenes.idOrden = CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long)
                ' Entonces lo mostramos
                frmOrdenes.ShowDialog()
                frmOrdenes.Dispose()
            End If
            Me.Cursor = Cursors.Default
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "abrirInfo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ' ---------------------------------
    Private Sub MenuItemVistaPreviaComprobante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVistaPreviaComprobante.Click
        Try
            ' Both preview handlers pass True as the second argument and do nothing when no cell
            ' is selected.
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' This uses the same Cells(0) order ID as the edit path.
                imprimirOrden(CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long), True)
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "MenuItemVistaPreviaComprobante_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the receipt preview, but for imprimirDetalleOrden.
    ''' </summary>
    Private Sub MenuItemVistaPreviaDetalleOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVistaPreviaDetalleOrden.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                imprimirDetalleOrden(CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long), True)
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "MenuItemVistaPreviaDetalleOrden_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ' ---------------------------------

End Class
