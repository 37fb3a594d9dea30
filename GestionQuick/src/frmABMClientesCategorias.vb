''' <summary>
''' Lists client categories in a grid and lets the user add, edit and delete them from buttons, menu
''' items or a double-click on the grid. All loading goes through llenarGrilla, which binds the
''' dataset returned by clsClientes_Categorias, shows the record count in the status bar and then
''' hides the id column. Adding and editing open frmAltaEditarClienteCategoria as a modal dialog and
''' reload the whole grid once it closes. Editing and deleting read the category id from column 0 of
''' the current row, so they depend on the column order of the returned table. Errors are shown in a
''' message box and logged with the form name and routine name.
''' </summary>
Public Class frmABMClientesCategorias
    Private i As Integer
    Private strFiltro As String = ""
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The dialog is created without setting esAlta or an id, unlike abrirEditar, so it
            ' opens in its default state for a new category.
            Dim frm As New frmAltaEditarClienteCategoria()
            frm.ShowDialog()
            frm.Dispose()
            ' Reloads after the dialog closes so that a newly saved category appears, whether or
            ' not the user saved anything.
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub
    Private Sub frmABMClientesCategorias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try

            ' Passes the event arguments to the shared validator, which can act on the pressed key
            ' before the form handles it.
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientesCategorias_KeyPress")
        End Try
    End Sub
    Private Sub frmABMClientesCategorias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientesCategorias_LOAD")
        End Try

    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Me.llenarGrilla()
    End Sub
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The four increments below add up to 5 (2+1+1+1), so the bar ends exactly at Maximum
            ' before it is reset to 0.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2
            ' The returned object is a DataSet, so the grid needs the DataMember set on the next
            ' steps to know which table to show.
            Grilla.DataSource = clsClientes_Categorias.getClientes_Categorias_DataSet
            BarraProgreso.Value += 1
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1
            ' An empty criterion selects the short message, for example "Encontrados: 12." with no
            ' "Criterio" part.
            llenarBarraDeEstado(clsClientes_Categorias.CantidadRegistros, "")
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0
            ' Runs after binding because the columns only exist once DataSource and DataMember are
            ' set.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed after the Try block so the cursor is restored even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Int64, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            ' Refreshes the status bar immediately so the new text appears while the cursor is
            ' still busy.
            Me.BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub
    Private Sub setearEstilos()
        Try
            ' Column 0 holds the category id. It is hidden here, but abrirEditar and
            ' eliminarClienteCategoria still read it.
            Grilla.Columns.Item(0).Visible = False
            ' Column 1 is the description, which the delete confirmation also shows.
            Grilla.Columns.Item(1).Width = 350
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
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Me.abrirNuevo()
    End Sub
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        Me.abrirEditar()
    End Sub
    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        Me.abrirEditar()
    End Sub
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, and in that case nothing happens.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim frm As New frmAltaEditarClienteCategoria()
                frm.esAlta = False
                ' The id comes from column 0 of the row that holds the current cell, whichever
                ' column the user clicked.
                frm.idClienteCategoria = CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value)
                frm.ShowDialog()
                frm.Dispose()
                ' Reloads the grid so that edited descriptions appear.
                Me.llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        Me.abrirEditar()
    End Sub
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Me.eliminarClienteCategoria()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        Me.eliminarClienteCategoria()
    End Sub
    Private Sub eliminarClienteCategoria()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' Chr(10) line breaks lay out the description on its own line, and only a Yes
                ' answer continues.
                If MessageBox.Show("Está seguro de ELIMINAR la Categoría: " & Chr(10) & "     " & Chr(10) & "Descripción:        " & Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells.Item(1).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' A category still assigned to any client is not deleted. The explanation
                    ' shown comes from clsCliente.getMensajedeError.
                    If clsCliente.existeCategoria_en_Cliente(CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value)) Then
                        MessageBox.Show(clsCliente.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' The cursor is reset before Exit Sub, because returning early skips the
                        ' reset at the end of the routine.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    clsCliente_Categoria.eliminarCliente_Categoria(CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value))
                    ' Removes the row from the bound view after the database delete instead of
                    ' reloading the grid, so the other rows and the current sort stay as they are.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarClienteCategoria")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        Me.abrirNuevo()
    End Sub
End Class
