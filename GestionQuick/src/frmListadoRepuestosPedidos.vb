''' <summary>
''' A Windows Forms screen that lists parts orders in a grid and acts on the selected one.
''' llenarGrilla gets the rows from clsRepuestos_Pedidos, optionally filtered by a date range and by
''' detail text. Toolbar buttons and menu items call the same private routines to search, delete,
''' show info, edit or preview. Each of those routines reads the order from the hidden "ID" column
''' of the row holding the current cell, and does nothing when there is no current cell. The toggle
''' buttons btnFechas and BtnDetalle turn their filter off when checked. Most routines catch their
''' own exceptions, show the message and log it through TXTAccess.escribirLineaError.
''' </summary>
Public Class frmListadoRepuestosPedidos
    Private i As Integer
    ''' <summary>
    ''' Holds the filter description shown in the status bar. It is rebuilt from scratch on every
    ''' search and never sent to the query.
    ''' </summary>
    Private strFiltro As String = ""
    Private myDataset As DataSet

    Private Sub frmListadoRepuestosPedidos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' Turns the main menu's list item back on once this form is gone. frmMenuPrincipal is
            ' reached through its default instance.
            frmMenuPrincipal.MenuItemListadoPedidos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoRepuestosPedidos_Disposed")
        End Try
    End Sub

    Private Sub frmListadoRepuestosPedidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Passes the key event arguments to ValidarAlfaNumerico, so that routine can handle or
            ' alter the typed character.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoRepuestosPedidos_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The steps add up to the maximum: 0 + 2 + 1 + 1 + 1 = 5. The bar is then reset to 0
            ' at the end.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value = BarraProgreso.Value + 2

            '----------------------------------------------------- cargar filtros
            strFiltro = " Filtros: "

            ' Describes the date range only when the toggle is unchecked, the same condition the
            ' query branch below uses to send real dates.
            If btnFechas.Checked = False Then
                strFiltro &= " Entre " & dtFechaDesde.Text & " y " & dtFechaHasta.Text & ". "
            End If

            ' Empty detail text adds nothing to the description. The query still receives
            ' txtDetalle.Text in both branches, which is why BtnDetalle_Click clears the box when
            ' the filter is switched off.
            If BtnDetalle.Checked = False And txtDetalle.Text <> "" Then
                strFiltro &= "Detalle: "
                strFiltro &= txtDetalle.Text
                strFiltro &= ". "
            End If
            '----------------------------------------------------- cargar filtros

            If btnFechas.Checked Then
                ' With the date filter off, both dates go to the data layer as empty strings.
                Grilla.DataSource = clsRepuestos_Pedidos.getRepuestosPedidos_DataSet("", "", txtDetalle.Text)
            Else
                ' CStr on the picker values gives culture-formatted strings that include the time
                ' of day. The pickers carry that time because the Load handler sets them from
                ' DateTime.Now.
                Grilla.DataSource = clsRepuestos_Pedidos.getRepuestosPedidos_DataSet(CStr(dtFechaDesde.Value), CStr(dtFechaHasta.Value), txtDetalle.Text)
            End If
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The returned data source must hold a table named TablaMultiple. The grid binds to
            ' that member, and its columns exist only from this point.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' The record count is read from clsRepuestos_Pedidos after the query, not counted from
            ' the grid rows.
            llenarBarraDeEstado(clsRepuestos_Pedidos.CantidadRegistros, strFiltro)
            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0
            ' Styling runs after binding because setearEstilos looks up columns by name, and those
            ' columns exist only once the grid is bound.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Kept outside the Try, so the cursor is restored even when the search fails.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' criterio comes from llenarGrilla, which always starts it with " Filtros: ", so that caller
    ''' always takes the second branch. For example, 12 rows with no filters give "Encontrados: 12.
    ''' Filtros: .".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & CStr(totalRegistros) & "."
            Else
                lblInfo.Text = "Encontrados: " & CStr(totalRegistros) & "." & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Every column name must exist in the bound table, or the lookup throws and the
            ' remaining styles are skipped. ID is hidden but still read by the delete, info, edit
            ' and preview routines.
            Grilla.Columns("ID").Visible = False
            Grilla.Columns("Fecha").Width = 100
            Grilla.Columns("Detalle").Width = 200
            Grilla.Columns("Usuario").Width = 120

            Grilla.Columns("Descuento").Width = 80
            Grilla.Columns("Descuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "0.00" forces two decimals, so 1234.5 displays as 1234.50.
            Grilla.Columns("Descuento").DefaultCellStyle.Format = "0.00"

            Grilla.Columns("Importe").Width = 80
            Grilla.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("Importe").DefaultCellStyle.Format = "0.00"


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarPedido()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarPedido()
    End Sub

    Private Sub eliminarPedido()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Asks for confirmation and shows the date, detail and user of the row holding the
                ' current cell. On Yes, the parts belonging to the order are removed before the
                ' order itself, both keyed by the same ID.
                If MessageBox.Show("Está seguro de ELIMINAR el Pedido: " & vbLf & _
                                   "     " & vbLf & _
                                   "Fecha:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha").Value & Chr(10) & _
                                   "Detalle:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Detalle").Value & Chr(10) & _
                                   "Usuario:      " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Usuario").Value & Chr(10) & _
                                   " " & Chr(10), _
                                   "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'elimino los datos del repuesto en pedido
                    clsRepuesto_en_Pedido.eliminarRepuesto_en_Pedido(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value)
                    'elimino el pedido
                    clsRepuesto_Pedido.eliminarRepuestoPedido(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value)

                    ' Deleting through the DataRowView marks the bound row as deleted, so it
                    ' leaves the grid without another query. The database deletion has already
                    ' been done by the two calls above.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarPedido")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub

    Private Sub btnFechas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFechas.Click
        Try
            ' Checked means the date filter is off, so the pickers and their containers are
            ' hidden. llenarGrilla reads the same Checked state.
            If btnFechas.Checked = True Then
                contenedorFechaDesde.Visible = False
                contenedorFechaHasta.Visible = False
                dtFechaDesde.Visible = False
                dtFechaHasta.Visible = False
            Else
                contenedorFechaDesde.Visible = True
                contenedorFechaHasta.Visible = True
                dtFechaDesde.Visible = True
                dtFechaHasta.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnFechas_Click")
        End Try
    End Sub

    Private Sub BtnDetalle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDetalle.Click
        Try
            ' Clearing the text matters because the search always passes txtDetalle.Text, even
            ' when the box is hidden.
            If BtnDetalle.Checked = True Then
                txtDetalle.Visible = False
                txtDetalle.Text = ""
            Else
                txtDetalle.Visible = True
                txtDetalle.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "BtnDetalle_Click")
        End Try
    End Sub

    Private Sub frmListadoRepuestosPedidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The default range runs from ten days ago up to now, both carrying the current time
            ' of day.
            dtFechaDesde.Value = DateTime.Now.AddDays(-10)
            dtFechaHasta.Value = DateTime.Now
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoRepuestosPedidos_Load")
        End Try
    End Sub

    Private Sub MenuInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        abrirInfo()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        abrirInfo()
    End Sub

    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Opens the info form as a modal dialog and disposes it once it closes. The grid
                ' is not reloaded afterwards.
                Dim frm As New frmInfoRepuestoPedido
                frm.idPedido = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value
                frm.ShowDialog()
                frm.Dispose()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnVistaPrevia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVistaPrevia.Click
        vistaPrevia()
    End Sub

    Private Sub MenuVistaPrevia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuVistaPrevia.Click
        vistaPrevia()
    End Sub

    Private Sub vistaPrevia()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Opens the report form without a modal wait, as an MDI child of the main menu,
                ' and passes the report name "Pedido" and the selected ID. It stays open
                ' independently of this list.
                Dim _formulario As New frmReportes

                _formulario.strNombreReporte = "Pedido"
                _formulario.idRepuestoPedido = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value
                _formulario.MdiParent = frmMenuPrincipal
                _formulario.Text = "Vista Previa - Pedido "
                _formulario.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "imprimirComprobanteVenta")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Opens the edit form modally for the selected ID. After it closes, the grid is
                ' reloaded with the current filters, whatever the user did in the dialog.
                Dim frm As New frmEditarRepuestoPedido
                frm.idPedido = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value
                frm.ShowDialog()
                frm.Dispose()
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
