' Lists spare parts in a grid, filtered by search text and optionally by shelf, row and column
' location. From the list the user can add, edit or delete parts, add the selected part to an
' order, or zero every stock through adjustments. All search triggers go through llenarGrilla: the
' Enter keys, the search button, the menu item and Load. It builds both the query criteria and the
' status-bar text. Editing opens frmAltaEditarRepuesto modally, then reloads that one part through
' clsRepuesto and patches its grid row instead of running the query again. Shared state lives in
' globals: the last non-empty search text is kept in GlobalFiltroRepuestos and run again on Load,
' the ID of the row entered goes to GlobalIDRepuesto, and closing hands the grid to
' Global_myGrilla.
Imports ClasesGestionQuick.mdlDefinicionClases

Public Class frmABMRepuestos
    ''' <summary>
    ''' Loop counter for the stock-zeroing pass in MenuSetearStockCero_Click; it is declared at form
    ''' level, so its value persists between calls.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Status-bar description of the current search criteria, rebuilt from scratch on every
    ''' llenarGrilla call and shown through llenarBarraDeEstado.
    ''' </summary>
    Dim strFiltro As String = ""
    ''' <summary>
    ''' The three location criteria passed to getRepuestos_DataSet; llenarGrilla clears them before
    ''' each search, so an empty string means that part of the location is not filtered.
    ''' </summary>
    Dim strUbiEstanteria As String = ""
    Dim strUbiFila As String = ""
    Dim strUbiColumna As String = ""
    ''' <summary>
    ''' Full, unfiltered parts list loaded only by MenuSetearStockCero_Click; it is separate from
    ''' whatever Grilla is bound to.
    ''' </summary>
    Dim myDatasetRepuestos As DataSet

    ''' <summary>
    ''' Selecting the whole search text each time the form becomes active means the next keystroke
    ''' replaces the old filter instead of appending to it.
    ''' </summary>
    Private Sub frmABMRepuestos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()
        Catch ex As Exception
            ' Every handler in this form uses the same pattern: show the message, then log it with
            ' the form name and the routine name so the log line shows where it failed.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_Activated")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the main menu's item for this form to enabled when the form is disposed.
    ''' </summary>
    Private Sub frmABMRepuestos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuItemABMRepuestos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_Disposed")
        End Try
    End Sub

    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Abre el formullario para cargar el nuevo registro
            Dim frm As New frmAltaEditarRepuesto()
            ' abrirEditar sets esAlta to False and an idRepuesto before showing the dialog; here
            ' neither is set. The grid is not reloaded afterwards, so a new part shows up only
            ' after the next search.
            frm.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so this call
            ' is what releases it.
            frm.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMRepuestos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores a reference to this form's grid in the shared Global_myGrilla as the form
            ' closes.
            Global_myGrilla = Grilla
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_FormClosing")
        End Try
    End Sub

    Private Sub frmABMRepuestos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter runs the search and Escape closes the form; any other key falls through to the
            ' empty Case Else.
            Select Case e.KeyValue
                Case Keys.Enter
                    llenarGrilla()
                Case Keys.Escape
                    Me.Close()
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_KeyDown")

        End Try
    End Sub

    Private Sub frmABMRepuestos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key press on the form goes to ValidarAlfaNumerico with the same event args, so
            ' whatever it does to e applies to all text typed here.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_KeyPress")

        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub
    ''' <summary>
    ''' Runs a search from the current search text and location combos, binds the result to Grilla,
    ''' reports the row count and criteria in the status bar, and reapplies the column styles. Every
    ''' search trigger comes through here, so changes to the criteria belong here.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The bar spans 0 to 5: it starts at 2, gains 1 after the query, 1 after binding and 1
            ' after the status bar update, reaching 5, and is then reset to 0.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2

            strUbiEstanteria = ""
            strUbiFila = ""
            strUbiColumna = ""

            ' An empty search leaves GlobalFiltroRepuestos unchanged, so the previous non-empty
            ' text is still run again the next time the form loads.
            If TxtBuscar.Text = "" Then
                strFiltro = "Filtro: <Ninguno>. "
            Else
                GlobalFiltroRepuestos = TxtBuscar.Text
                strFiltro = "Filtro: " & TxtBuscar.Text & ". "
            End If
            ' A location criterion counts only when its toggle button is unchecked and its combo
            ' has text. Example: search text bujia, shelf A with the shelf button unchecked, other
            ' combos empty, gives strFiltro "Filtro: bujia. Estantería: A. " and strUbiEstanteria
            ' "A".
            If ((Not btnUbiEstanteria.Checked) And (cboUbiEstanterias.Text <> "")) Then
                strFiltro += "Estantería: "
                strFiltro += cboUbiEstanterias.Text
                strFiltro += ". "
                strUbiEstanteria = cboUbiEstanterias.Text
            End If
            If ((Not btnUbiFila.Checked) And (cboUbiFilas.Text <> "")) Then
                strFiltro += "Fila: "
                strFiltro += cboUbiFilas.Text
                strFiltro += ". "
                strUbiFila = cboUbiFilas.Text
            End If
            If ((Not btnUbiColumna.Checked) And (cboUbiColumnas.Text <> "")) Then
                strFiltro += "Columna: "
                strFiltro += cboUbiColumnas.Text
                strFiltro += ". "
                strUbiColumna = cboUbiColumnas.Text
            End If

            ' The whole DataSet is bound, so DataMember must then name its TablaMultiple table
            ' before the grid shows any rows.
            Grilla.DataSource = clsRepuestos.getRepuestos_DataSet(TxtBuscar.Text, strUbiEstanteria, strUbiFila, strUbiColumna)
            BarraProgreso.Value += 1

            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1
            ' RowCount is read after binding, so the status bar reports the rows the query
            ' returned together with the criteria text built above.
            llenarBarraDeEstado(Grilla.RowCount, strFiltro)
            BarraProgreso.Value += 1

            BarraProgreso.Value = 0

            ' Styles must be applied after binding, because setearEstilos looks columns up by the
            ' names that come from the bound table.
            setearEstilos()

            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")

        End Try
        ' Placed after End Try so the cursor is restored on the error path as well.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Receives Grilla.RowCount and the strFiltro text; for example, 12 rows with no filter read
    ''' "Encontrados: 12. Filtro: &lt;Ninguno&gt;. ".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            lblInfo.Text = "Encontrados: " & totalRegistros & ". " & criterio
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    ''' <summary>
    ''' Columns are found by the header names of the bound table. All lines share one Try, so if a
    ''' named column is missing, the lookup throws and the styles after it are not applied.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            ' ID stays in the grid, hidden, because other routines read it through Cells(0) and
            ' Cells("ID").
            Grilla.Columns("ID").Visible = False

            Grilla.Columns("Código").Width = 70
            Grilla.Columns("Descripción").Width = 200

            Grilla.Columns("Costo Neto").Width = 80
            Grilla.Columns("Costo Neto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Format 0.00 shows two decimals, so 12.5 displays as 12.50; it changes only the
            ' display, not the cell value.
            Grilla.Columns("Costo Neto").DefaultCellStyle.Format = "0.00"

            Grilla.Columns("Precio Neto").Width = 80
            Grilla.Columns("Precio Neto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("Precio Neto").DefaultCellStyle.Format = "0.00"

            Grilla.Columns("% IVA").Width = 80
            Grilla.Columns("% IVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("% IVA").DefaultCellStyle.Format = "0.00"

            Grilla.Columns("Precio Final").Width = 80
            Grilla.Columns("Precio Final").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("Precio Final").DefaultCellStyle.Format = "0.00"

            Grilla.Columns("Marca").Width = 100

            Grilla.Columns("Stock Mínimo").Width = 80
            Grilla.Columns("Stock Mínimo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Grilla.Columns("Stock Ideal").Width = 80
            Grilla.Columns("Stock Ideal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Grilla.Columns("Stock").Width = 80
            Grilla.Columns("Stock").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Grilla.Columns("Ubicación").Width = 80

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
        llenarGrilla()
    End Sub

    Private Sub txtMenuItemBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyDown
        Try

            ' KeyValue 13 is the Enter key, so the menu search box starts the same search as the
            ' main box.
            If e.KeyValue = 13 Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")

        End Try
    End Sub

    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try
            ' Copies the menu box text into TxtBuscar on every key release, because llenarGrilla
            ' reads only TxtBuscar. Pressing Enter therefore searches with the text copied at the
            ' previous key release.
            TxtBuscar.Text = txtMenuItemBuscar.Text

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyUp")

        End Try
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the row holding the current cell. It then reloads that one part
    ''' through clsRepuesto and writes the fresh values into the same grid row, without running the
    ''' query again. The refresh runs whether the dialog was saved or cancelled.
    ''' </summary>
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' With no current cell, for example on an empty grid, nothing is opened.
            If IsNothing(Grilla.CurrentCell) = False Then
                ' Abre el formullario para editar el registro
                Dim frm As New frmAltaEditarRepuesto()
                frm.esAlta = False
                ' Cells(0) is the hidden ID column; the dialog uses it as the key of the part to
                ' edit.
                frm.idRepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value

                frm.ShowDialog()
                frm.Dispose()

                'actualizo la grilla
                clsRepuesto.getRepuesto(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                ' clsRepuesto.getRepuesto loads the part into shared state that the getters then
                ' read, so it must run before them. The Stock column is not rewritten and keeps
                ' the value from the last search.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Código").Value = clsRepuesto.getcod_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Descripción").Value = clsRepuesto.getdes_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Costo Neto").Value = clsRepuesto.getcosto_neto_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Precio Neto").Value = clsRepuesto.getprecio_neto_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("% IVA").Value = clsRepuesto.getporc_iva_repuesto()
                ' Precio Final is recomputed from the cells just written instead of being read
                ' from clsRepuesto: IVA percent times net price over 100, plus net price. For
                ' example, 21 * 100 / 100 + 100 = 121.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Precio Final").Value = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("% IVA").Value * _
                    Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Precio Neto").Value / 100 + Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Precio Neto").Value
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Marca").Value = clsRepuesto.getdes_repuesto_marca()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Stock Mínimo").Value = clsRepuesto.getstock_min_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Stock Ideal").Value = clsRepuesto.getstock_ide_repuesto()
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Ubicación").Value = clsRepuesto.getUbicacion()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarRepuesto()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarRepuesto()
    End Sub

    ''' <summary>
    ''' Deletes the part in the current row after a Yes/No confirmation. The delete happens only if
    ''' no stock adjustment, order, work order item or purchase delivery item refers to it.
    ''' </summary>
    Private Sub eliminarRepuesto()
        Try
            Me.Cursor = Cursors.WaitCursor

            If IsNothing(Grilla.CurrentCell) = False Then
                ' Cells(1) and Cells(2) are read by position for the code and description, so they
                ' depend on the column order of the bound table.
                If MessageBox.Show("Está seguro de ELIMINAR el Repuesto: " & Chr(10) & _
                                   "     " & Chr(10) & _
                                   "Código:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                                   "Descripción:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(2).Value & Chr(10) & _
                                   " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                    'antes de eliminar el repuesto, verificamos si está en algún Ajuste de Stock
                    If clsRepuesto_Ajuste_Stock.existeRepuesto_en_AjustesStock(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value) Then
                        ' Each check shows the message its class prepared and leaves before
                        ' anything is deleted. The cursor is reset by hand because Return skips
                        ' the reset after End Try.
                        MessageBox.Show(clsRepuesto_Ajuste_Stock.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        'salimos del sub 
                        Me.Cursor = Cursors.Default
                        Return
                    End If

                    'antes de eliminar el repuesto, verificamos si está en algún Pedido
                    If clsRepuesto_en_Pedido.existeRepuesto_en_RepuestoPedido(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value) Then
                        MessageBox.Show(clsRepuesto_en_Pedido.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        'salimos del sub 
                        Me.Cursor = Cursors.Default
                        Return
                    End If

                    'antes de eliminar el repuesto, verificamos si está  en Ordenes de Trabajo
                    If clsRepuesto_x_Item.existeRepuesto_x_ItemRepuesto(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value) Then
                        MessageBox.Show(clsRepuesto_x_Item.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        'salimos del sub 
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                    'antes de eliminar el repuesto, verificamos la tabla repuesto_x_item_rc 
                    If clsRepuesto_x_Item_Remito_Compra.existeRepuesto_x_Item_Remito_Compra(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value) Then
                        MessageBox.Show(clsRepuesto_x_Item_Remito_Compra.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        'salimos del sub 
                        Me.Cursor = Cursors.Default
                        Return
                    End If

                    ' The database delete runs first; the grid row is removed only if this call
                    ' does not throw.
                    clsRepuesto.eliminarRepuesto(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)

                    ' Deleting the bound DataRowView removes the row from the grid's table without
                    ' another query.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarRepuesto")

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            ' KeyValue 13 is the Enter key.
            If e.KeyValue = 13 Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TxtBuscar_KeyDown")

        End Try
    End Sub

    Private Sub MenuAgregarAPedido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregarAPedido.Click
        abrirAgregarAPedido()
    End Sub
    ''' <summary>
    ''' Opens the order-line dialog for the selected part, prefilled with quantity 1 and the part's
    ''' net price and IVA percentage from the grid.
    ''' </summary>
    Private Sub abrirAgregarAPedido()
        Try
            Me.Cursor = Cursors.WaitCursor

            If IsNothing(Grilla.CurrentCell) = False Then
                ' Abre el formullario para agregar el Repuesto al Pedido
                Dim frm As New frmAltaEditarRepuestoPedido()
                frm.idRepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value
                frm.canRepuesto = 1
                ' Cells(4) and Cells(5) are read by position, so this depends on Precio Neto and %
                ' IVA being the fifth and sixth columns of the bound table.
                frm.precionetoRepuesto = (Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(4).Value) 'precio neto
                frm.porcIVARepuesto = (Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(5).Value) 'porcentaje IVA

                frm.ShowDialog()
                frm.Dispose()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirAgregarAPedido")

        End Try
        ' Placed after End Try so the cursor is also restored when an exception was caught.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnAgregarAPedido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarAPedido.Click
        abrirAgregarAPedido()
    End Sub

    Private Sub Grilla_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.RowEnter
        Try
            ' Stores the ID of each row the user moves onto in the shared GlobalIDRepuesto. The
            ' cell is read by name, so this does not depend on column order.
            GlobalIDRepuesto = Grilla.Rows(e.RowIndex).Cells("ID").Value
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Grilla_RowEnter")

        End Try
    End Sub

    Private Sub frmABMRepuestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The location combos are filled before the remembered search runs again. With no
            ' remembered text, the grid stays empty until the user searches.
            Call llenarEstanterias()
            Call llenarFilas()
            Call llenarColumnas()

            If Not GlobalFiltroRepuestos = "" Then
                TxtBuscar.Text = GlobalFiltroRepuestos
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestos_Load")

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Sub llenarEstanterias()
        Try
            ' Unbinding first lets the combo take a fresh DataView on each call. OriginalRows
            ' shows rows in their original version; the empty strings mean no row filter and no
            ' sort.
            cboUbiEstanterias.ComboBox.DataSource = Nothing
            Dim viewClientes As New DataView(clsRepuestos.getUbi_Estanterias_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboUbiEstanterias.ComboBox.DataSource = viewClientes
            ' DisplayMember names the shelf column of the returned table; the combo text is what
            ' llenarGrilla later passes as the shelf criterion.
            cboUbiEstanterias.ComboBox.DisplayMember = "Estanterias"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarEstanterias")

        End Try
    End Sub

    Sub llenarFilas()
        Try
            ' Same binding steps as llenarEstanterias, for the row list and its Filas column.
            cboUbiFilas.ComboBox.DataSource = Nothing
            Dim viewClientes As New DataView(clsRepuestos.getUbi_Filas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboUbiFilas.ComboBox.DataSource = viewClientes
            cboUbiFilas.ComboBox.DisplayMember = "Filas"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarFilas")

        End Try
    End Sub

    Sub llenarColumnas()
        Try
            ' Same binding steps as llenarEstanterias, for the column list and its Columnas
            ' column.
            cboUbiColumnas.ComboBox.DataSource = Nothing
            Dim viewClientes As New DataView(clsRepuestos.getUbi_Columnas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboUbiColumnas.ComboBox.DataSource = viewClientes
            cboUbiColumnas.ComboBox.DisplayMember = "Columnas"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarColumnas")

        End Try
    End Sub

    Private Sub btnEstanteria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUbiEstanteria.Click
        Try
            ' A checked button hides the shelf combo and makes llenarGrilla ignore it. An
            ' unchecked button shows the combo and focuses it so a shelf can be chosen. The combo
            ' keeps its text while hidden.
            If btnUbiEstanteria.Checked = True Then
                cboUbiEstanterias.Visible = False

            Else
                cboUbiEstanterias.Visible = True
                cboUbiEstanterias.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnEstanteria_Click")
        End Try
    End Sub

    Private Sub btnUbiFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUbiFila.Click
        Try
            ' Same toggle as the shelf button, applied to the row combo and the Fila criterion.
            If btnUbiFila.Checked = True Then
                cboUbiFilas.Visible = False

            Else
                cboUbiFilas.Visible = True
                cboUbiFilas.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnUbiFila_Click")
        End Try
    End Sub

    Private Sub btnUbiColumna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUbiColumna.Click
        Try
            ' Same toggle as the shelf button, applied to the column combo and the Columna
            ' criterion.
            If btnUbiColumna.Checked = True Then
                cboUbiColumnas.Visible = False

            Else
                cboUbiColumnas.Visible = True
                cboUbiColumnas.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnUbiColumna_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Sets every part's stock to zero after two confirmations. Stock is not written directly: each
    ''' part whose Stock is not zero gets one adjustment equal to minus its current Stock.
    ''' </summary>
    Private Sub MenuSetearStockCero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetearStockCero.Click
        Try
            Dim cantCompras As Double
            Dim idRepuesto As Long
            Dim cad As String = ""

            cad = ""
            cad = "Este proceso generará un ajuste en el Stock de los Repuestos"
            cad += Chr(10)
            cad += "a la fecha lo  dejará equilibrado."
            cad += Chr(10)
            cad += Chr(10)
            cad += "TODOS LOS STOCK DE REPUESTOS QUEDARAN EN CERO"
            cad += Chr(10)
            cad += Chr(10)
            cad += "¿ Desea Continuar ?"
            If MessageBox.Show(cad, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If

            If MessageBox.Show("TODOS LOS STOCK QUEDARAN EN CERO. ¿ Está realmente seguro ? ", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If

            ' Loaded with empty criteria, so the pass covers the whole parts list and not just
            ' what the grid shows.
            Me.myDatasetRepuestos = clsRepuestos.getRepuestos_DataSet("", "", "", "")

            ' Maximum is the row count while Value goes to i inside the loop, ending at Count - 1.
            ' With zero rows the loop does not run and the success message still shows.
            BarraProgreso.Maximum = myDatasetRepuestos.Tables("TablaMultiple").Rows.Count
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            For i = 0 To myDatasetRepuestos.Tables("TablaMultiple").Rows.Count - 1
                idRepuesto = myDatasetRepuestos.Tables("TablaMultiple").Rows(i).Item("ID")
                cantCompras = myDatasetRepuestos.Tables("TablaMultiple").Rows(i).Item("Stock")

                ' Parts already at zero get no adjustment. For example, Stock 7 produces an
                ' adjustment of -7, and Stock -3 produces one of 3.
                If cantCompras <> 0 Then

                    'hay que ajustar su stock a cero
                    clsRepuesto_Ajuste_Stock.nuevoRepuestoAjustesStock()
                    ' Each adjustment is started with nuevoRepuestoAjustesStock, filled by these
                    ' setters and saved by guardarRepuestoAjustesStock, once per part and in that
                    ' order. It is dated now and recorded under Global_idOperario.
                    clsRepuesto_Ajuste_Stock.setdes_repuesto_ajuste_stock("EQUILIBRIO AUTOMATICO DE STOCK")
                    clsRepuesto_Ajuste_Stock.setfec_repuesto_ajuste_stock(DateTime.Now)
                    clsRepuesto_Ajuste_Stock.setfk_id_repuesto(idRepuesto)
                    clsRepuesto_Ajuste_Stock.setfk_id_operario(Global_idOperario)
                    clsRepuesto_Ajuste_Stock.setcan_repuesto_ajuste_stock(cantCompras * -1)
                    ' Each part is saved separately, so if a save throws, the loop stops and the
                    ' adjustments already saved for earlier parts remain.
                    clsRepuesto_Ajuste_Stock.guardarRepuestoAjustesStock()
                End If
                BarraProgreso.Value = i
            Next
            ' The grid is not reloaded here, so its Stock column keeps the old values until the
            ' next search.
            MessageBox.Show("Todos los Stock quedaron en Cero!!", "Confirmación", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnSetearStock_Click")
        End Try
    End Sub

    Private Sub Grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellContentClick

    End Sub

End Class
