' Windows Forms screen for browsing suppliers in a grid filtered by a search text, and for adding,
' editing or deleting them. The search button, menu entries, Enter in either search box and the
' accept button all lead to llenarGrilla. llenarGrilla binds the grid to a dataset from
' clsProveedores, updates the status label and progress bar, then sizes the columns. Editing and
' deleting act on the grid's current row. Deletion first asks clsRemito_Compra whether purchase
' remittances reference the supplier and refuses if they do.
Imports ClasesGestionQuick.mdlDefinicionClases
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmABMProveedores

    Dim i As Integer
    ''' <summary>
    ''' Rebuilt on every grid load: "Filtro: &lt;Ninguno&gt;" when the search box is empty,
    ''' otherwise "Filtro: " followed by the search text.
    ''' </summary>
    Dim strFiltro As String = ""

    ''' <summary>
    ''' Runs each time the form regains focus, including after the add/edit dialog closes, so the
    ''' previous search text is fully selected and the next keystroke replaces it.
    ''' </summary>
    Private Sub frmABMProveedores_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMProveedores_Activated")
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables this screen's entry in the main menu once the form has been disposed.
    ''' </summary>
    Private Sub frmABMProveedores_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuItemABMProveedores.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMProveedores_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the add/edit dialog modally, without setting esAlta or idProveedor, and disposes it
    ''' when it closes. Unlike abrirEditar, it does not reload the grid, so a new supplier appears
    ''' only after the next search.
    ''' </summary>
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New frmAltaEditarProveedor
            frm.ShowDialog()
            frm.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMProveedores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Each key press reaching the form is passed with its event args to
            ' ValidarAlfaNumerico.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMProveedores_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database using TxtBuscar as the criterion, advancing the progress
    ''' bar through its 0 to 5 range. The steps are 0, then 2 before the query, 3 after DataSource,
    ''' 4 after DataMember, 5 after the status bar, then back to 0. A failure at any step is
    ''' reported and logged, and the grid keeps whatever it had bound.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value = BarraProgreso.Value + 2

            If TxtBuscar.Text = "" Then
                strFiltro = "Filtro: <Ninguno>"
            Else
                strFiltro = "Filtro: " & TxtBuscar.Text
            End If
            Grilla.DataSource = clsProveedores.getProveedores_DataSet(TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' Selects the table named "TablaMultiple" inside the returned dataset; the grid's
            ' columns only exist once this is set.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' The count comes from a separate CantidadRegistros call after the query, not from the
            ' bound table's row count.
            llenarBarraDeEstado(clsProveedores.CantidadRegistros(), TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0

            ' Must run after binding, because setearEstilos indexes the columns that binding
            ' creates.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Outside the Try, so the wait cursor is cleared whether or not loading failed.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the status text. For example, 12 rows with criterion "abc" gives "Encontrados: 12
    ''' Criterio: abc.", and an empty criterion gives "Encontrados: 12.". Refresh repaints the
    ''' status bar at once, while the UI thread is still busy loading.
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    ''' <summary>
    ''' Sizes columns by position, so it expects at least 14 columns in the bound table. If there
    ''' are fewer, the index throws and is reported and logged. Column 0 is hidden but still holds
    ''' the id that abrirEditar reads.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200
            Grilla.Columns(2).Width = 150
            Grilla.Columns(3).Width = 100
            Grilla.Columns(4).Width = 100
            Grilla.Columns(5).Width = 100
            Grilla.Columns(6).Width = 100
            Grilla.Columns(7).Width = 80
            Grilla.Columns(8).Width = 100
            Grilla.Columns(9).Width = 100
            Grilla.Columns(10).Width = 100
            Grilla.Columns(11).Width = 100
            Grilla.Columns(12).Width = 80
            Grilla.Columns(13).Width = 120
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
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
            ' Enter in the menu search box runs the same search as TxtBuscar.
            If e.KeyValue = Keys.Enter Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")
        End Try
    End Sub

    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try
            ' llenarGrilla reads only TxtBuscar, so every key release mirrors the menu box text
            ' into it. KeyUp of earlier keys has already copied the text by the time Enter's
            ' KeyDown triggers the search.
            TxtBuscar.Text = txtMenuItemBuscar.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyUp")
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
    ''' Does nothing when the grid has no current cell. Otherwise it opens the dialog in edit mode
    ''' for the id in column 0 of the current row. After the dialog closes, it reloads the grid
    ''' whatever the user did there. If the id cell cannot be converted, CLng throws and the error
    ''' is shown.
    ''' </summary>
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            If IsNothing(Grilla.CurrentCell) = False Then
                Dim frm As New frmAltaEditarProveedor
                ' esAlta and idProveedor are set before ShowDialog so the dialog opens in edit
                ' mode for that supplier.
                frm.esAlta = False
                frm.idProveedor = CLng(Me.Grilla.Rows(Me.Grilla.CurrentCell.RowIndex).Cells(0).Value)
                frm.ShowDialog()
                frm.Dispose()
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarProveedor()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarProveedor()
    End Sub

    ''' <summary>
    ''' Deletes the current row's supplier only after a Yes confirmation. The message lists cells 1,
    ''' 4 and 2 as company name, phone and address.
    ''' </summary>
    Private Sub eliminarProveedor()
        Try
            Me.Cursor = Cursors.WaitCursor
            If IsNothing(Grilla.CurrentCell) = False Then
                If MessageBox.Show("Está seguro de ELIMINAR el Proveedor: " & _
                                       Chr(10) & "     " & _
                                       Chr(10) & "Razon Social:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                                                 "Telefono:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(4).Value & Chr(10) & _
                                                 "Domicilio:      " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(2).Value & Chr(10) & _
                                                 " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The id is read here by the column name "ID" rather than by index 0 as in
                    ' abrirEditar. A supplier referenced by purchase remittances is never deleted.
                    If clsRemito_Compra.existeProveedor_en_RemitoCompra(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value)) Then
                        MessageBox.Show("Existen Remitos de Compras relacionadas a este Proveedor", "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        clsProveedor.eliminarProveedor(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value))
                        ' Removes the row from the bound data view so the grid updates without
                        ' re-running the query. The status bar count is not updated.
                        CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarProveedor")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            ' Enter in the main search box triggers the search.
            If e.KeyValue = Keys.Enter Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TxtBuscar_KeyDown")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The accept button simply reloads the grid with the current search text.
        llenarGrilla()
    End Sub

End Class
