''' <summary>
''' Lists order tasks in a grid and serves as the entry point for adding, editing and deleting them.
''' llenarGrilla loads the rows through clsOrdenes_Tareas, binds the "TablaMultiple" table, updates
''' the status label and then formats the columns. The add and edit paths open
''' frmAltaEditarOrdenTarea modally and reload the grid when it closes. Edit and delete identify the
''' record by the hidden first column of the current row. Every routine catches its own exceptions,
''' shows the message and logs it together with the form name and the routine name.
''' </summary>
Public Class frmABMOrdenesTareas
    Private i As Integer
    Private strFiltro As String = ""

    ''' <summary>
    ''' Opens a fresh instance of the add/edit form in add mode, then reloads the grid so the new
    ''' record shows up.
    ''' </summary>
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Using disposes the modal dialog once it closes, so each add starts from a clean
            ' form.
            Using frm As New frmAltaEditarOrdenTarea
                frm.ShowDialog()
            End Using
            llenarGrilla()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Error handling follows the same pattern throughout: show the message, then log it
            ' with the form name and the routine name.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMOrdenTareas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            '-Validamos que solo ingrese Numeros y Letras
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMOrdenTareas_KeyPress")
        End Try
    End Sub

    Private Sub frmABMOrdenTareas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMOrdenTareas_LOAD")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' Rebinds the grid from a new data set on each call, so it serves as the refresh for load,
    ''' search, add and edit.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The steps below add 2 + 1 + 1 + 1 = 5, which reaches exactly the Maximum of 5. Any
            ' extra step would exceed Maximum and throw.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0

            BarraProgreso.Value = BarraProgreso.Value + 2
            Grilla.DataSource = clsOrdenes_Tareas.getOrdenes_Tareas_DataSet()
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' DataMember picks the table inside the bound data set. Without it the grid would not
            ' show the order task rows.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' Passes an empty criterion, so the label reads "Encontrados: N." with no criterion
            ' part.
            llenarBarraDeEstado(clsOrdenes_Tareas.CantidadRegistros(), "")
            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0

            ' Runs after binding because the columns only exist once the data member is set. If
            ' there are fewer than four columns, the indexing error is caught inside
            ' setearEstilos.
            setearEstilos()

            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed after the Try block so the cursor is restored even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' For example, 12 records with criterion "abc" give "Encontrados: 12 Criterio: abc.";
            ' with an empty criterion the text ends after "12.".
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 holds the record id. It is hidden here but still read by abrirEditar and
            ' eliminarOrdenTarea.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 100
            Grilla.Columns(2).Width = 150
            Grilla.Columns(3).Width = 100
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

    ''' <summary>
    ''' The MenuFacturar menu item is wired here too, so it opens the new-record dialog.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click, MenuFacturar.Click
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

            ' With no current cell, for example in an empty grid, nothing opens and no refresh
            ' happens.
            If Not IsNothing((Grilla).CurrentCell) Then
                ' Edit mode is configured through members on the form's default instance, not on a
                ' new instance. These values must be set before ShowDialog.
                frmAltaEditarOrdenTarea.esAlta = False
                ' The id comes from hidden column 0 of the row holding the current cell.
                frmAltaEditarOrdenTarea.idOrdenTarea = CLng((Grilla).Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                frmAltaEditarOrdenTarea.ShowDialog()
                llenarGrilla()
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
        eliminarOrdenTarea()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarOrdenTarea()
    End Sub

    Private Sub eliminarOrdenTarea()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing((Grilla).CurrentCell) Then
                ' The confirmation shows the column 1 value as the description; Chr(10) inserts
                ' line breaks.
                If MessageBox.Show("Está seguro de ELIMINAR el OrdenTarea: " & Chr(10) & _
                                        "     " & Chr(10) & _
                                        "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                                        " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The record is deleted in the data layer first. If that call throws, the grid
                    ' row is left in place.
                    clsOrden_Tarea.eliminarOrdenTarea(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    ' Removes the row from the bound data so the grid updates without reloading.
                    ' This assumes the current row is bound to a DataRowView.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarOrdenTarea")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
