''' <summary>
''' Loads spare parts into a grid, filtered by an optional date range, part code and brand plus
''' "with movements" and "order only" flags, and can open a part's stock movements or a text-file
''' report preview. Toolbar toggles show or hide each filter input. llenarGrilla reads them, builds
''' a readable summary in strFiltro, binds clsRepuestos data to Grilla, then styles the columns and
''' fills the status bar. vistaPrevia reuses that state: crearArchivoTXT dumps the current grid rows
''' to a delimited temp file, and frmReportesTXT receives strFiltro. Brands must be bound to
''' cboMarcas, which Load does, before a brand filter can resolve to an ID.
''' </summary>
Public Class frmListadoGestorComprasRepuestos
    ''' <summary>
    ''' Loop counter kept at form level and shared by llenarGrilla and crearArchivoTXT.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Readable description of the filters used by the last successful search, shown in the status
    ''' bar and passed to the report preview.
    ''' </summary>
    Dim strFiltro As String = ""
    Dim myDataset As DataSet
    ''' <summary>
    ''' Brand ID sent to the query; 0 when the brand toggle is checked.
    ''' </summary>
    Dim idMarca As Long = 0

    Private Sub frmListadoGestorComprasRepuestos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'se utiliza para actualizar el menu "frmMenuPrincipal"
        Try
            ' Runs when the form is disposed and turns the main menu entry for this listing back
            ' on.
            frmMenuPrincipal.MenuItemGestorComprasRepuestos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoGestorComprasRepuestos_Disposed")
        End Try
    End Sub

    Private Sub frmListadoGestorComprasRepuestos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key press seen by the form goes through the shared alphanumeric validation
            ' routine.
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoGestorComprasRepuestos_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Me.llenarGrilla()
    End Sub

    Public Sub llenarMarcas()
        Dim mydataviewMarcas As DataView
        Try
            ' Binds the brand list as a DataView over the "TablaMultiple" table with original
            ' rows, using "Descripción" as the shown text and "ID" as the value that llenarGrilla
            ' reads into idMarca.
            mydataviewMarcas = New DataView(clsRepuestos_Marcas.getRepuestos_Marcas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            cboMarcas.ComboBox.DataSource = mydataviewMarcas
            cboMarcas.ComboBox.DisplayMember = "Descripción"
            cboMarcas.ComboBox.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarMarcas")
        End Try
    End Sub

    Private Sub llenarGrilla()
        Try
            Dim costoTotal As Double
            '=============================================================================
            Me.Cursor = Cursors.WaitCursor
            ' The bar runs 0 to 5 in fixed steps: +2 here, +1 after the query, +1 after
            ' DataMember, +1 before the reset, so 2, 3, 4, 5 and then back to 0.
            Me.BarraProgreso.Maximum = 5
            Me.BarraProgreso.Minimum = 0
            Me.BarraProgreso.Value = 0
            Me.BarraProgreso.Value = Me.BarraProgreso.Value + 2

            ' Saved so a rejected brand selection can restore the last good summary, which
            ' vistaPrevia may still use.
            Dim filtroAnterior As String = strFiltro
            strFiltro = " Filtros: "
            ' An unchecked toggle means that filter is active. For example, with dates and code
            ' on, the summary reads " Filtros:  Ventas entre <desde> y <hasta>. Código: X. ".
            If Me.btnFechas.Checked = False Then
                strFiltro = strFiltro + " Ventas entre " + Me.dtFechaDesde.Text + " y " + Me.dtFechaHasta.Text + ". "
            End If
            ' A code filter needs both the toggle off and non-empty text. Checking the toggle
            ' clears txtRepuesto, so the query then receives "".
            If Me.BtnRepuesto.Checked = False And Me.txtRepuesto.Text <> "" Then
                strFiltro = strFiltro + "Código: "
                strFiltro = strFiltro + Me.txtRepuesto.Text
                strFiltro = strFiltro + ". "
            End If
            If Me.btnMarcas.Checked = False Then
                ' Setting a ComboBox's Text selects the item with matching text, so typed text
                ' that equals a brand description updates SelectedValue before it is tested.
                Me.cboMarcas.ComboBox.Text = Me.cboMarcas.ComboBox.Text
                ' No matching brand: warn, restore the earlier summary and leave. Cursor reset is
                ' done here because Exit Sub skips the reset at the end.
                If cboMarcas.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien la Marca. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.cboMarcas.Focus()
                    strFiltro = filtroAnterior
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    idMarca = Me.cboMarcas.ComboBox.SelectedValue
                End If
                strFiltro = strFiltro + "Marca: " + cboMarcas.ComboBox.Text + ". "
            Else
                idMarca = 0
            End If
            If Me.chkConMovimientos.Checked Then
                strFiltro = strFiltro + "Solo con movimientos. "
            End If
            If Me.chkPedido.Checked Then
                strFiltro = strFiltro + "Solo el Pedido. "
            End If
            ' With the date toggle checked, both date bounds are sent as empty strings instead of
            ' the picker values.
            If Me.btnFechas.Checked = True Then
                Me.Grilla.DataSource = clsRepuestos.getRepuestos_para_GestorCompras_DataSet("", "", Me.txtRepuesto.Text, idMarca, Me.chkConMovimientos.Checked, Me.chkPedido.Checked)
            Else
                Grilla.DataSource = clsRepuestos.getRepuestos_para_GestorCompras_DataSet(dtFechaDesde.Value, dtFechaHasta.Value, Me.txtRepuesto.Text, idMarca, Me.chkConMovimientos.Checked, Me.chkPedido.Checked)
            End If
            Me.BarraProgreso.Value = Me.BarraProgreso.Value + 1

            ' The returned DataSet holds its rows in "TablaMultiple", so the grid shows nothing
            ' until DataMember names that table.
            Grilla.DataMember = "TablaMultiple"
            Me.BarraProgreso.Value = Me.BarraProgreso.Value + 1
            ' In order-only mode the grid includes a "Costo" column, which is summed into the
            ' summary. For example, costs 10.5 and 4 add " Costo Total: $ 14.50.".
            If Me.chkPedido.Checked Then
                costoTotal = 0
                For i = 0 To Grilla.RowCount - 1
                    costoTotal = costoTotal + CDbl(Grilla.Rows(i).Cells("Costo").Value)
                Next
                strFiltro += " Costo Total: $ " + Format(costoTotal, "0.00") + "."
            End If
            ' The record count comes from clsRepuestos.CantidadRegistros rather than from
            ' Grilla.RowCount.
            llenarBarraDeEstado(clsRepuestos.CantidadRegistros, strFiltro)
            Me.BarraProgreso.Value = Me.BarraProgreso.Value + 1
            Me.BarraProgreso.Value = 0
            ' Styling runs after binding because it addresses columns by position and needs the
            ' new columns to exist.
            setearEstilos()
            Me.Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed after the Try block so the cursor is restored even when loading fails.
        Me.Cursor = Cursors.Default
        '=============================================================================
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' From llenarGrilla the criterion always starts with " Filtros: ", so only the second
            ' branch is used there. For example, 12 rows give "Encontrados: 12. Filtros: ... .".
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & "." + criterio + "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 is hidden but still holds the part ID that abrirInfo reads. Positions 1 to
            ' 13 must exist, or the Catch reports the error and later styles are skipped.
            Me.Grilla.Columns(0).Visible = False
            Me.Grilla.Columns(1).Width = 80
            Me.Grilla.Columns(2).Width = 150
            Me.Grilla.Columns(3).Width = 80
            Me.Grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.Grilla.Columns(4).Width = 110
            Me.Grilla.Columns(5).Width = 75
            Me.Grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(6).Width = 70
            Me.Grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(7).Width = 70
            Me.Grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(8).Width = 70
            Me.Grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(9).Width = 70
            Me.Grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(10).Width = 70
            Me.Grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(11).Width = 70
            Me.Grilla.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(12).Width = 70
            Me.Grilla.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Grilla.Columns(13).Width = 70
            Me.Grilla.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' "Costo" is styled by name and only in order-only mode, matching when llenarGrilla
            ' sums it.
            If Me.chkPedido.Checked Then
                Me.Grilla.Columns("Costo").Width = 90
                Me.Grilla.Columns("Costo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        Me.llenarGrilla()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.llenarGrilla()
    End Sub

    Private Sub btnFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechas.Click
        Try
            ' Checking the toggle hides the date pickers and their containers, and llenarGrilla
            ' then stops filtering by date.
            If Me.btnFechas.Checked = True Then
                Me.contenedorFechaDesde.Visible = False
                Me.contenedorFechaHasta.Visible = False
                Me.dtFechaDesde.Visible = False
                Me.dtFechaHasta.Visible = False
            Else
                Me.contenedorFechaDesde.Visible = True
                Me.contenedorFechaHasta.Visible = True
                Me.dtFechaDesde.Visible = True
                Me.dtFechaHasta.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnFechas_Click")
        End Try
    End Sub

    Private Sub BtnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRepuesto.Click
        Try
            ' Hiding the code box also clears it, so a stale code is not sent on the next search.
            If Me.BtnRepuesto.Checked = True Then
                Me.txtRepuesto.Visible = False
                Me.txtRepuesto.Text = ""
            Else
                Me.txtRepuesto.Visible = True
                Me.txtRepuesto.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "BtnCliente_Click")
        End Try
    End Sub

    Private Sub btnTodosEstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcas.Click
        Try
            ' Hiding the brand combo makes llenarGrilla send idMarca = 0 and skip the brand check.
            If Me.btnMarcas.Checked = True Then
                Me.cboMarcas.Visible = False
            Else
                Me.cboMarcas.Visible = True
                Me.cboMarcas.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnTodosEstados_Click")
        End Try
    End Sub

    Private Sub frmListadoGestorComprasRepuestos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Defaults the date range to the last 30 days ending now, then loads the brands the
            ' brand filter depends on.
            dtFechaDesde.Value = Date.Now.AddDays(-30)
            dtFechaHasta.Value = Date.Now
            llenarMarcas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoGestorComprasRepuestos_Load")
        End Try
    End Sub

    Private Sub MenuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        abrirInfo()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        abrirInfo()
    End Sub

    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Does nothing without a current cell. Otherwise it passes the hidden column 0 value
            ' of that row as idRepuesto to a modal movements form, which is disposed once closed.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim formLista As New frmListadoMovimientosStockRepuestos
                formLista.idRepuesto = Me.Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value
                formLista.StartPosition = FormStartPosition.CenterScreen
                formLista.ShowDialog()
                formLista.Dispose()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub vistaPrevia()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' With an empty grid, no file is written and no preview opens. Otherwise the file is
            ' written first, because the report form is given only the filter text and report
            ' name.
            If Me.Grilla.Rows.Count > 0 Then
                Call crearArchivoTXT()
                Dim myForm As New frmReportesTXT
                myForm.strFiltros = strFiltro
                myForm.strNombreReporte = "ListadoStockRepuestos"
                myForm.ShowDialog()
                myForm.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "imprimirComprobanteVenta")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub crearArchivoTXT()
        Dim unRenglon As String
        Dim separador As String
        Dim archi As System.IO.StreamWriter = Nothing
        Dim Regex As Object
        Try
            ' Matches any character that is not an ASCII letter, digit or space. After FormD
            ' normalization, accented letters split into base letter plus mark, so "Válvula"
            ' becomes "Valvula", while "AB-12" loses its hyphen and becomes "AB12".
            Regex = New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9 ]")
            ' Folder and file name come from INIAccess. Passing False as the append flag
            ' overwrites any earlier file.
            archi = New System.IO.StreamWriter(INIAccess.GetCarpetaReportesTXTTemp() + INIAccess.GetDatosListadoStockRepuestos(), False)
            separador = INIAccess.GetSeparadorReportesTXT
            ' The maximum equals the row count, but the loop sets Value to i, so it peaks at count
            ' - 1 before the reset to 0.
            Me.BarraProgreso.Maximum = Me.Grilla.Rows.Count
            Me.BarraProgreso.Minimum = 0
            Me.BarraProgreso.Value = 0
            'Escribimos en el txt los encabezados
            unRenglon = "Repuesto"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "StockMinimo"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "StockIdeal"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "TotalVendido"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "S/Ajustes"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "Stock"
            unRenglon = unRenglon & separador
            unRenglon = unRenglon & "Pedido"
            archi.WriteLine(unRenglon)
            'Escribimos en el txt, los datos de las columnas de la grilla
            For i = 0 To Me.Grilla.Rows.Count - 1
                ' Code and description are cleaned and joined as one "code - description" field.
                ' The numeric cells that follow are written as-is through string concatenation.
                unRenglon = Regex.replace(Me.Grilla.Rows(i).Cells("Código").Value.Normalize(System.Text.NormalizationForm.FormD), "") & " - " & Regex.replace(Me.Grilla.Rows(i).Cells("Descripción").Value.Normalize(System.Text.NormalizationForm.FormD), "")
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("Stock Mínimo").Value
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("Stock Ideal").Value
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("Total").Value
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("S/Ajustes").Value
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("Stock").Value
                unRenglon = unRenglon & separador
                unRenglon = unRenglon & Me.Grilla.Rows(i).Cells("Pedido").Value
                archi.WriteLine(unRenglon)
                Me.BarraProgreso.Value = i
            Next
            ' Closed in the Try so the file is complete before vistaPrevia opens the report. The
            ' Finally block closes it again on the error path.
            archi.Close()
            Me.BarraProgreso.Value = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "crearArchivoTXT")
        Finally
            If archi IsNot Nothing Then archi.Close()
        End Try
    End Sub

    Private Sub btnVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVistaPrevia.Click
        vistaPrevia()
    End Sub

    Private Sub MenuVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVistaPrevia.Click
        vistaPrevia()
    End Sub

End Class
