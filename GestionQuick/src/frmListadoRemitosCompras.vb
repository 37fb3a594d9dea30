' A Windows form that lists purchase delivery notes (remitos de compra) in a grid, filtered by
' date range, number and supplier text, and lets the user add, view, void or delete the selected
' note. llenarGrilla builds a summary of the active filters and asks clsRemitos_Compras for a
' DataSet. It then binds that DataSet's "TablaMultiple" table and applies the column styles;
' voiding and deleting both call it again to refresh. The selected note's id is always read from
' grid column 0, so setearEstilos and the confirmation dialogs depend on the column order the
' query returns. Each method catches its own exceptions, shows them, and logs them with
' escribirLineaError along with the form and method name.
Imports ClasesConexionGestionQuick.TXTAccess
Imports Npgsql
Imports mdlDefinicionClases

Partial Public Class frmListadoRemitosCompras

    '---------------------------------------------------------------------------------PROPIEDADES---------------------------------------------------------------------------------
    Private strMensaje As String = ""
    ''' <summary>
    ''' Loop counter kept as a field; eliminarRemitoCompra uses it to walk the item rows of the note
    ''' being deleted.
    ''' </summary>
    Private i As Integer
    Private idItem As Long
    ''' <summary>
    ''' Holds the concepto id read before its link row is deleted, so the concepto itself can still
    ''' be deleted afterwards.
    ''' </summary>
    Private idConcepto As Long

    ''' <summary>
    ''' Items DataSet of the note being deleted, reloaded on every deletion.
    ''' </summary>
    Private myDataset As DataSet

    '----------------------------------------------------------------------------PROCEDIMIENTOS DE FORMULARIO----------------------------------------------------------------------------
    Private Sub frmListadoRemitosCompras_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The default search window is the last seven days, up to the current moment.
            dtFechaDesde.Value = Date.Now.AddDays(-7)
            dtFechaHasta.Value = Date.Now

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoRemitosCompras_Load")
        End Try
    End Sub

    Private Sub frmListadoRemitosCompras_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Try
            ' Re-enables the main menu entry for this listing once the form has been disposed.
            frmMenuPrincipal.MenuItemListadoRemitosCompras.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoRemitosCompras_Disposed")
        End Try
    End Sub

    '----------------------------------------------------------------------------PROCEDIMIENTOS FORMULARIO----------------------------------------------------------------------------
    Private Sub llenarGrilla()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' strMensaje only describes filters that are active. A toggle button that is Checked
            ' means its filter is switched off and its controls are hidden.
            strMensaje = "Filtros:"

            If btnFechas.Checked = False Then
                strMensaje = strMensaje & " Entre " & dtFechaDesde.Text & " y " & Me.dtFechaHasta.Text & "."
            End If

            ' Example: with the number toggle unchecked and "15" typed, the text grows to
            ' "Filtros: Número: 15.".
            If btnNumero.Checked = False And Me.txtNroRemito.Text <> "" Then
                strMensaje = strMensaje & " Número: " & txtNroRemito.Text & "."
            End If

            If BtnProveedor.Checked = False And Me.txtDesProveedor.Text <> "" Then
                strMensaje = strMensaje & " Proveedor: " & txtDesProveedor.Text & "."
            End If

            ' The steps below add up exactly to the maximum (2 before the query, then 1 + 1 + 1,
            ' giving 5), after which the bar is reset to 0.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0

            BarraProgreso.Value = BarraProgreso.Value + 2

            If btnFechas.Checked = True Then
                ' With the date filter switched off, empty strings are sent instead of dates.
                ' Number and supplier text are always sent; those filters are removed only because
                ' their toggle handlers clear the boxes.
                Grilla.DataSource = clsRemitos_Compras.getRemitos_Compras_DataSet("", "", txtNroRemito.Text, Me.txtDesProveedor.Text)
            Else
                Grilla.DataSource = clsRemitos_Compras.getRemitos_Compras_DataSet(Me.dtFechaDesde.Value, Me.dtFechaHasta.Value, txtNroRemito.Text, Me.txtDesProveedor.Text)
            End If

            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The grid shows rows only once DataMember names the table inside the returned
            ' DataSet.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' CantidadRegistros is read right after the query, so the count shown belongs to this
            ' search.
            llenarBarraDeEstado(clsRemitos_Compras.CantidadRegistros, strMensaje)
            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0

            ' Runs after binding so the generated columns exist to be styled.
            setearEstilos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try

        ' Reset outside the Try so the cursor recovers even after an error.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub anularRemitoCompra()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            If IsNothing(Grilla.CurrentCell) = False Then
                ' Asks the data class whether voiding is allowed for the id in column 0. On
                ' refusal, the reason is taken from getMensajedeError, read right after this
                ' check.
                If clsRemito_Compra.esPosible_Anular_Remito_Compra(Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value) = False Then
                    MessageBox.Show(clsRemito_Compra.getMensajedeError, "Imposible Anular", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    ' Exit Sub skips the reset at the end of the method, so the cursor is restored
                    ' here first.
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If

                ' The confirmation shows columns 1 to 3 of the selected row; only a Yes answer
                ' voids the note and reloads the grid.
                If MessageBox.Show("Está seguro de ANULAR el remito de compra: " & _
                                   ChrW(10) & "     " & ChrW(10) & _
                                   "FECHA:        " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(1).Value & ChrW(10) & _
                                   "COMPROBANTE:   " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(2).Value & ChrW(10) & _
                                   "CLIENTE: " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(3).Value & ChrW(10) & "     ", _
                                   "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                    clsRemito_Compra.anularRemito_Compra(Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value)

                    llenarGrilla()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "anularRemitoCompra")
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub eliminarRemitoCompra()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Nothing happens when no cell is selected, for example on an empty grid.
            If IsNothing(Grilla.CurrentCell) = False Then
                If MessageBox.Show("Está seguro de ELIMINAR el remito de compra: " & _
                                   ChrW(10) & "     " & ChrW(10) & _
                                   "FECHA:        " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(1).Value & ChrW(10) & _
                                   "COMPROBANTE:   " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(2).Value & ChrW(10) & _
                                   "CLIENTE: " & Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(3).Value & ChrW(10) & _
                                   " " & ChrW(10) & "     ", _
                                   "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                    'hay que eliminar recursivamente los items del remito de compra
                    'se debe eliminar de la tabla de items y de la tabla correspondiente
                    myDataset = clsItems_Remitos_Compras.getItems_Remitos_Compras_DataSet(Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value)

                    ' Dependent rows go first: for each item, its repuesto link and, when present,
                    ' its concepto link and concepto are removed; then the items, then the note.
                    ' With zero items the loop runs 0 To -1 and does nothing.
                    For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                        'se recorren los items del remito de compra
                        clsRepuesto_x_Item_Remito_Compra.eliminarRepuesto_x_Item_Remito_Compra(myDataset.Tables("TablaMultiple").Rows(i).Item("ID"))

                        ' This check must come before getfk_id_concepto_compra, which is read from
                        ' the class right after it, so the id saved is the one for this item.
                        If clsConcepto_x_Item_Remito_Compra.existeConcepto_x_Item_Remito_Compra(myDataset.Tables("TablaMultiple").Rows(i).Item("ID")) = True Then
                            idConcepto = clsConcepto_x_Item_Remito_Compra.getfk_id_concepto_compra
                            clsConcepto_x_Item_Remito_Compra.eliminarConcepto_x_Item_Remito_Compra(myDataset.Tables("TablaMultiple").Rows(i).Item("ID"))
                            ' The concepto is deleted last, using the id saved before its link row
                            ' disappeared.
                            clsConcepto_Compra.eliminarConcepto_Compra(idConcepto)
                        End If
                    Next

                    'Se elimina el remito de compra
                    clsItem_Remito_Compra.eliminarItem_Remito_Compra_x_idRemitoCompra(Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value)
                    ' The items were removed by the note's id on the line above, so only the note
                    ' itself remains to delete before the grid is reloaded.
                    clsRemito_Compra.eliminarRemito_Compra(Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value)

                    llenarGrilla()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarRemitoCompra")
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the status bar text from a count and a criterio string. llenarGrilla always passes
    ''' text starting with "Filtros:", so it always takes the second branch. Example: 3 rows with
    ''' only number 15 filtered gives "Encontrados: 3 Criterio: Filtros: Número: 15..".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                Me.lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                Me.lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            Me.BarraDeEstado.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 holds the id used by every action, so it stays bound but hidden. The widths
            ' assume the column order the query returns.
            Me.Grilla.Columns(0).Visible = False

            Me.Grilla.Columns(1).Width = 80
            Me.Grilla.Columns(2).Width = 100
            Me.Grilla.Columns(3).Width = 200
            Me.Grilla.Columns(4).Width = 200

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub MenuEliminar_Click(sender As System.Object, e As System.EventArgs) Handles MenuEliminar.Click
        Me.eliminarRemitoCompra()
    End Sub

    Private Sub abrirInfoRemitoCompra()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            If IsNothing(Grilla.CurrentCell) = False Then
                ' The modal dialog receives the selected id before it is shown and is disposed as
                ' soon as it closes.
                Dim frm As New frmInfoRemitoCompra

                frm.idRemitoCompra = Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value

                frm.ShowDialog()
                frm.Dispose()
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfoRemitoCompra")
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub abrirAgregarRemitoCompra()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Opens the add form modally. The grid is not reloaded here, so a new note appears on
            ' the next search.
            Dim frm As New frmAltaRemitoCompra

            frm.ShowDialog()
            frm.Dispose()

            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirAgregarRemitoCompra")
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    '----------------------------------------------------------------------------PROCEDIMIENTOS DE ACTIVACION DE CONTROLES DATAGRID----------------------------------------------------------------------------
    Private Sub Grilla_DoubleClick(sender As Object, e As System.EventArgs) Handles Grilla.DoubleClick
        ' Double-clicking is a shortcut for the info view of the selected row.
        Me.abrirInfoRemitoCompra()
    End Sub

    Private Sub MenuAnular_Click(sender As System.Object, e As System.EventArgs)
        Me.anularRemitoCompra()
    End Sub

    Private Sub MenuAgregar_Click(sender As System.Object, e As System.EventArgs) Handles MenuAgregar.Click
        Me.abrirAgregarRemitoCompra()
    End Sub

    Private Sub MenuInfo_Click(sender As System.Object, e As System.EventArgs) Handles MenuInfo.Click
        Me.abrirInfoRemitoCompra()
    End Sub

    Private Sub MenuBuscar_Click(sender As System.Object, e As System.EventArgs) Handles MenuBuscar.Click
        Me.llenarGrilla()
    End Sub

    Private Sub MenuSalir_Click(sender As System.Object, e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        Me.abrirAgregarRemitoCompra()
    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        Me.eliminarRemitoCompra()
    End Sub

    Private Sub btnInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnInfo.Click
        Me.abrirInfoRemitoCompra()
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        Me.llenarGrilla()
    End Sub

    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub btnFechas_Click(sender As System.Object, e As System.EventArgs) Handles btnFechas.Click
        Try
            ' Checked means the date filter is off: both pickers and their containers are hidden,
            ' and llenarGrilla then sends empty dates.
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
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnFechas_Click")
        End Try
    End Sub

    Private Sub btnNumero_Click(sender As System.Object, e As System.EventArgs) Handles btnNumero.Click
        Try
            ' Turning the number filter off also clears the box, which is what removes it from the
            ' query. Turning it on moves focus to the box for typing.
            If btnNumero.Checked = True Then
                txtNroRemito.Visible = False
                txtNroRemito.Text = ""
            Else
                txtNroRemito.Visible = True
                txtNroRemito.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnNumero_Click")
        End Try
    End Sub

    Private Sub BtnProveedor_Click(sender As System.Object, e As System.EventArgs) Handles BtnProveedor.Click
        Try
            ' Same pattern as the number toggle, applied to the supplier text.
            If BtnProveedor.Checked = True Then
                txtDesProveedor.Visible = False
                txtDesProveedor.Text = ""
            Else
                txtDesProveedor.Visible = True
                txtDesProveedor.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "BtnProveedor_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Accept runs the same search as the Buscar button and menu item.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Me.llenarGrilla()
    End Sub
End Class
