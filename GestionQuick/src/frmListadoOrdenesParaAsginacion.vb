Imports ClasesGestionQuick

''' <summary>
''' Lists the orders to assign to a technician, filtered like the order list. Asignar hands the
''' selected orders to frmAltaAsginacionTecnicoOrden; Imprimir writes the grid to a text file for
''' the "ListadoAsignaciones" report.
''' </summary>
Public Class frmListadoOrdenesParaAsginacion
    ''' <summary>
    ''' Form-level counter; the For loop in asignarTecnico has no local declaration and so reuses
    ''' this field.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Rebuilt from " Filtros: " on every llenarGrilla run and handed to llenarBarraDeEstado, so
    ''' from there it is never empty.
    ''' </summary>
    Dim strFiltro As String = ""
    ''' <summary>
    ''' Holds 0 for all states or the ID taken from cboEstados. It keeps its last value between
    ''' searches and is set again before each query.
    ''' </summary>
    Dim idEstado As Long = 0
    ' ---------------------------------
    Private Sub frmListadoOrdenesParaAsginacion_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuItemAsginacionDeOrdenesATercnicos.Enabled = True
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParaAsginacion_Disposed")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub frmListadoOrdenesParaAsginacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParaAsginacion_KeyPress")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' The search button, MenuBuscar and btnAceptar all run the same llenarGrilla.
        llenarGrilla()
    End Sub
    ''' <summary>
    ''' Builds a readable filter text, resolves the state ID, queries clsOrdenes with the toolbar
    ''' values, binds the grid and writes the status bar. On every toolbar filter button, Checked
    ''' means that filter is off.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            '
            BarraProgreso.Maximum = 5
            ' The bar moves by 2, 1, 1 and 1 through the steps below and reaches the Maximum of 5
            ' just before it is reset to 0. An extra step without a higher Maximum would push
            ' Value past Maximum and throw.
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            '
            BarraProgreso.Value += 2
            ' Every filter text below is appended to this. For example, order 45 with the other
            ' filters off gives " Filtros: Orden: 45. ".
            strFiltro = " Filtros: "
            ' Dates go into the description only while btnFechas is unchecked, which means the
            ' date filter is on.
            If Not btnFechas.Checked Then
                strFiltro = strFiltro & " Entre " & dtFechaDesde.Text & " y " & dtFechaHasta.Text & ". "
            End If
            '
            If Not btnIDOrden.Checked And txtIDOrden.Text <> "" And IsNumeric(txtIDOrden.Text) Then
                ' The order number is described only when it is numeric, but the query below still
                ' receives txtIDOrden.Text as typed.
                strFiltro = strFiltro + "Orden: "
                strFiltro = strFiltro + txtIDOrden.Text
                strFiltro = strFiltro + ". "
            End If
            '
            If Not btnIDHerramienta.Checked And txtIDHerramienta.Text <> "" And IsNumeric(txtIDHerramienta.Text) Then
                ' The tool filter follows the same rule as the order filter. It is described only
                ' when numeric but always sent as typed.
                strFiltro = strFiltro + "Herram.: "
                strFiltro = strFiltro + txtIDHerramienta.Text
                strFiltro = strFiltro + ". "
            End If
            '
            If Not BtnCliente.Checked And txtDesCliente.Text <> "" Then
                ' The client text is described whenever it is non-empty. There is no numeric
                ' check, because it is a description and not an ID.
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
                    MessageBox.Show("Seleccione bien el Estado. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboEstados.Focus()
                    ' Exit Sub skips the cursor reset after the Try, so the cursor is reset here
                    ' first.
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' SelectedValue comes from the ID column set as ValueMember in llenarEstados, and
                ' the assignment converts it to Long.
                idEstado = cboEstados.ComboBox.SelectedValue
                ' This is the last part added, so it ends in a single period with no trailing
                ' space, unlike the other parts.
                strFiltro = strFiltro + "Estado: " + cboEstados.ComboBox.Text + "."
            End If
            ' This uses the same test as the description above: Checked means the date filter is
            ' off.
            If btnFechas.Checked Then
                ' With the date filter off, empty strings take the place of both dates.
                Grilla.DataSource = clsOrdenes.getOrdenes_Para_Asignar_DataSet("", "", txtIDOrden.Text, txtIDHerramienta.Text, txtDesCliente.Text, idEstado)
            Else
                ' Value keeps the time of day set in Load. The status text uses Text, which shows
                ' only the short date.
                Grilla.DataSource = clsOrdenes.getOrdenes_Para_Asignar_DataSet(dtFechaDesde.Value, dtFechaHasta.Value, txtIDOrden.Text, txtIDHerramienta.Text, txtDesCliente.Text, idEstado)
            End If
            '
            BarraProgreso.Value += 1
            '
            Grilla.DataMember = "TablaMultiple"
            ' The grid shows the TablaMultiple table of the returned DataSet. The status bar count
            ' is then read from clsOrdenes.CantidadRegistros, not from the grid's rows.
            BarraProgreso.Value += 1
            '
            llenarBarraDeEstado(clsOrdenes.CantidadRegistros, strFiltro)
            BarraProgreso.Value += 1
            ' The reset comes right after the bar reaches 5, so the bar only shows progress while
            ' the search is running.
            BarraProgreso.Value = 0
            ' Focus moves to the grid so rows can be picked with the keyboard right after a
            ' search.
            Grilla.Focus()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "llenarGrilla")
        End Try
        ' This sits outside the Try so the cursor also resets after an error.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the row count and the filter text into lblInfo on the status strip.
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' With an empty criterion only the count is shown, for example "Encontrados: 12.".
            ' llenarGrilla never takes this branch.
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                ' When called from llenarGrilla, the criterion always starts with " Filtros: ".
                ' Example: 12 rows and order 45 give "Encontrados: 12. Filtros: Orden: 45. ."
                lblInfo.Text = "Encontrados: " & totalRegistros & "." & criterio & "."
            End If
            ' Repaints the strip right away, because the label changes while the UI thread is
            ' still busy inside the search.
            BarraDeEstado.Refresh()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "llenarBarraDeEstado")
        End Try
    End Sub
    ' ---------------------------------
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub
    ' ---------------------------------
    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        ' The button and MenuAsignar both run asignarTecnico.
        asignarTecnico()
    End Sub
    Private Sub MenuAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAsignar.Click
        asignarTecnico()
    End Sub
    ''' <summary>
    ''' Copies the IDs of the selected grid rows into the assignment dialog, shows it modally, and
    ''' then searches again with the current filters.
    ''' </summary>
    Private Sub asignarTecnico()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' SelectedRows holds only rows selected as whole rows, so this count is 0 when only
            ' single cells are selected.
            If Grilla.SelectedRows.Count = 0 Then
                MessageBox.Show("Seleccione las Ordenes a asignar.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The cursor is reset before Exit Sub, which skips the reset at the end of the
                ' method.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim frmAsignacion As New frmAltaAsginacionTecnicoOrden
            ' The array on the dialog is sized to the selection. Its upper bound is Count - 1, so
            ' three selected rows give indexes 0 to 2.
            ReDim frmAsignacion.IDOrdenes(Grilla.SelectedRows.Count - 1)
            ' IDs are copied in the order of the SelectedRows collection, which need not match the
            ' rows' order in the grid.
            For i = 0 To Grilla.SelectedRows.Count - 1
                ' The cell is read by column name, so the query's result must have a column named
                ' ID. A null in that column makes CType throw, and the error is shown and logged.
                frmAsignacion.IDOrdenes(i) = CType(Grilla.SelectedRows(i).Cells("ID").Value, Long)
            Next
            ' The dialog has no owner here. It is disposed right after it closes, because
            ' ShowDialog does not dispose it.
            frmAsignacion.ShowDialog()
            frmAsignacion.Dispose()
            ' The grid is filled again so the technician columns show the assignment.
            llenarGrilla()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "asignarTecnico")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ' ---------------------------------
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        imprimirListado()
    End Sub
    Private Sub MenuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImprimir.Click
        imprimirListado()
    End Sub
    ''' <summary>
    ''' The text file is written first, and the report form then receives only a report name and a
    ''' date, not the grid data.
    ''' </summary>
    Private Sub imprimirListado()
        Try
            Me.Cursor = Cursors.WaitCursor
            crearArchivoTXT()
            Dim frmReporte As New frmReportesTXT
            frmReporte.strNombreReporte = "ListadoAsignaciones"
            ' Only the current date is passed, not the dates of the search range.
            frmReporte.strFechaDesde = Format(Date.Now, "dd/MM/yyyy")
            frmReporte.ShowDialog()
            frmReporte.Dispose()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "imprimirListado")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes a header line of column captions, then one line per grid row, into the temporary
    ''' report folder under the name from GetDatosListadoAsignaciones. There is no Try here, so
    ''' errors reach imprimirListado, which shows and logs them.
    ''' </summary>
    Private Sub crearArchivoTXT()
        Dim mySW As System.IO.StreamWriter
        ' False opens the file for overwrite, so each print replaces the previous file.
        mySW = New System.IO.StreamWriter(GetCarpetaReportesTXTTemp() & GetDatosListadoAsignaciones(), False)
        Dim Separador As String = GetSeparadorReportesTXT()
        Dim lineaDatos As String = ""
        ' The header loop goes through every column in Grilla.Columns, including hidden ones. The
        ' cell loop below also writes every cell, so the two stay aligned.
        For Each columna As DataGridViewColumn In Grilla.Columns
            If lineaDatos <> "" Then lineaDatos &= Separador
            lineaDatos &= columna.HeaderText
        Next
        mySW.WriteLine(lineaDatos)
        ' Cells are written by FormattedValue, so they appear as the grid shows them. A separator
        ' inside a value is written as it stands.
        For Each fila As DataGridViewRow In Grilla.Rows
            lineaDatos = ""
            For Each celda As DataGridViewCell In fila.Cells
                ' A separator goes before every cell except column 0. For example, cells a, b and
                ' c give a, separator, b, separator, c.
                If celda.ColumnIndex > 0 Then lineaDatos &= Separador
                lineaDatos &= celda.FormattedValue
            Next
            mySW.WriteLine(lineaDatos)
        Next
        ' Close flushes the buffered text to disk before the report form reads the file.
        mySW.Close()
    End Sub
    ' ---------------------------------
    Private Sub btnFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechas.Click
        Try
            ' CheckOnClick flips Checked before Click runs, so Checked already holds the new
            ' state. A checked filter button means that filter is off.
            If btnFechas.Checked = True Then
                ' Only the pickers are hidden and their values remain. llenarGrilla ignores them
                ' while the button is checked.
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
    Private Sub btnIDOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDOrden.Click
        Try
            ' This uses the same checked-means-off rule as btnFechas.
            If btnIDOrden.Checked = True Then
                txtIDOrden.Visible = False
                ' Clearing the text matters because the query reads it even while the filter is
                ' off.
                txtIDOrden.Text = ""
            Else
                txtIDOrden.Visible = True
                ' Focus moves to the box so the number can be typed right away.
                txtIDOrden.Focus()
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "btnIDOrden_Click")
        End Try
    End Sub
    Private Sub btnIDHerramienta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIDHerramienta.Click
        Try
            ' The tool filter toggles like the order filter and also clears its text when switched
            ' off.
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
    Private Sub BtnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCliente.Click
        Try
            ' The client filter toggles the same way. Clearing its text keeps the query from
            ' searching by a hidden description.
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
            ' The state combo is shown or hidden under the same checked-means-off rule.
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
    ''' Binds cboEstados to the order states. Load calls it once, so the combo is filled before any
    ''' search reads it.
    ''' </summary>
    Public Sub llenarEstados()
        Try
            Me.Cursor = Cursors.WaitCursor
            '
            'Inicializo las entidades y sus propiedades.
            Dim dv As DataView = New DataView( _
                    clsOrdenes_Estados.getOrdenesEstados_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            ' OriginalRows shows the original version of each row, including deleted rows and
            ' excluding added ones.
            cboEstados.ComboBox.DataSource = dv
            ' The accented column name must match the dataset's column exactly.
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
    Private Sub frmListadoOrdenesParaAsginacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            TXTAccess.escribirLineaError(exc.Message + Space(1) + Me.Name + Space(1) + "frmListadoOrdenesParaAsginacion_Load")
        End Try
    End Sub
    ' ---------------------------------

End Class
