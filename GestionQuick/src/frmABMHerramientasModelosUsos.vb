''' <summary>
''' Keeps a list of tool-model uses in a grid bound to the "TablaMultiple" table of a DataSet, and
''' lets the user add, edit and delete entries. Add and edit open frmAltaEditarHerramientaModeloUso
''' as a modal dialog and then reload the whole grid. Delete first checks whether any tool model
''' still references the use. llenarGrilla is the single reload path: it rebinds the grid, updates
''' the status label and reapplies column styles, which assume column 0 holds the id and column 1
''' the description. The working methods catch exceptions, show them, and log them with the form
''' name and the method name.
''' </summary>
Public Class frmABMHerramientasModelosUsos

    Private i As Integer
    Private strFiltro As String = ""

    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim nuevoUso As New frmAltaEditarHerramientaModeloUso
            nuevoUso.ShowDialog()
            nuevoUso.Dispose()
            ' Reloads the grid whatever the dialog returned, so a newly saved entry shows without
            ' any result check.
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelosUsos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Hands every key press on the form to mdlSistema.ValidarAlfaNumerico for validation.
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelosUsos_KeyPress")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelosUsos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelosUsos_LOAD")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The increments below add 2+1+1+1 = 5, which lands exactly on Maximum. Adding another
            ' step without raising Maximum would push Value past it and throw.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2
            Grilla.DataSource = clsHerramientas_Modelos_Usos.getHerramientas_Modelos_Usos_DataSet()
            BarraProgreso.Value += 1
            ' Selects which table inside the returned DataSet the grid displays.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1
            ' The count comes from a separate call rather than the grid rows. An empty criterio
            ' gives the short label form.
            llenarBarraDeEstado(clsHerramientas_Modelos_Usos.CantidadRegistros(), "")
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0
            ' Binding regenerates the columns, so styles must be applied again after every rebind.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed outside the Try so the cursor is restored on the error path too.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' For example, 12 with "" gives "Encontrados: 12."; 12 with "abc" gives "Encontrados:
            ' 12 Criterio: abc."
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & CStr(totalRegistros) & "."
            Else
                lblInfo.Text = "Encontrados: " & CStr(totalRegistros) & " Criterio: " & criterio & "."
            End If
            ' Forces an immediate repaint while the caller is still busy loading.
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 carries the id used by edit and delete, so it stays bound but hidden. If
            ' there are fewer than two columns, the index throws and the Catch handles it.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 350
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

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, in which case nothing opens.
            If Not (IsNothing(Grilla.CurrentCell)) Then
                Dim editarUso As New frmAltaEditarHerramientaModeloUso
                editarUso.esAlta = False
                ' The id comes from the hidden column 0 of the row holding the current cell.
                editarUso.idHerramientaModeloUso = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value
                editarUso.ShowDialog()
                editarUso.Dispose()
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarHerramientaModeloUso()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarHerramientaModeloUso()
    End Sub

    Private Sub eliminarHerramientaModeloUso()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not (IsNothing(Grilla.CurrentCell)) Then
                ' The confirmation quotes the description from column 1. Chr(10) breaks the text
                ' into lines.
                If MessageBox.Show("Está seguro de ELIMINAR el Uso: " & Chr(10) & _
                   "     " & Chr(10) & _
                   "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                   " " & Chr(10), _
                   "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A use still referenced by a tool model is rejected before anything is
                    ' deleted.
                    If clsHerramienta_Modelo.existeUso_en_Herramienta_Modelo(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value) Then
                        MessageBox.Show(clsHerramienta_Modelo.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Exit Sub skips the reset at the end of the method, so the cursor has to
                        ' be restored here.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' The stored record is removed first. If this call throws, the next line is
                    ' skipped and the row stays in the grid.
                    clsHerramienta_Modelo_Uso.eliminarHerramienta_Modelo_Uso(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                    ' Deletes the row from the bound view, so the grid updates without a full
                    ' reload.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarHerramientaModeloUso")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub

End Class
