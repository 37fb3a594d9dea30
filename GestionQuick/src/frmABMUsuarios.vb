''' <summary>
''' A Windows Forms screen that lists operators in a grid and lets the user add, edit, delete and
''' reload them. Loading, the search button and the search menu all go through llenarGrilla, which
''' binds the grid to the "TablaMultiple" table of the dataset from clsOperarios, shows the record
''' count and sizes the columns. Adding and editing open frmAltaEditarUsuario as a modal dialog and
''' reload the grid when it closes. Deletion is refused while orders or stock adjustments reference
''' the operator. Every handler shows errors in a message box and logs them through
''' escribirLineaError with the form and method name.
''' </summary>
Public Class frmABMUsuarios
    Dim i As Integer
    Dim strFiltro As String = ""
    ''' <summary>
    ''' When this form is disposed, the main menu's operators item is enabled again.
    ''' </summary>
    Private Sub frmABMUsuarios_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuABMOperarios.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMUsuarios_Disposed")
        End Try
    End Sub
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The Using block disposes the dialog once ShowDialog returns. The grid is reloaded
            ' whether the dialog saved anything or was cancelled.
            Using frm As New frmAltaEditarUsuario
                frm.ShowDialog()
            End Using
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub
    
    Private Sub frmABMUsuarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key press on the form goes to ValidarAlfaNumerico, which gets the event
            ' arguments and may change how the key is handled.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMUsuarios_KeyPress")
        End Try
        
    End Sub
    
    Private Sub frmABMUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
            
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMUsuarios_LOAD")
        End Try
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The bar runs from 0 to 5, and the steps below add 2+1+1+1 = 5 to fill it exactly
            ' before it is reset to 0. Larger steps would go past Maximum and throw.
            Me.BarraProgreso.Maximum = 5
            Me.BarraProgreso.Minimum = 0
            Me.BarraProgreso.Value = 0
            Me.BarraProgreso.Value += 2
            ' The DataSource is the whole dataset, so the grid shows nothing until DataMember
            ' selects the table on the next lines.
            Grilla.DataSource = clsOperarios.getOperarios_DataSet
            Me.BarraProgreso.Value += 1
            Grilla.DataMember = "TablaMultiple"
            Me.BarraProgreso.Value += 1
            ' An empty criterion makes the status label read, for example, "Encontrados: 12."
            llenarBarraDeEstado(clsOperarios.CantidadRegistros, "")
            Me.BarraProgreso.Value += 1
            Me.BarraProgreso.Value = 0
            ' Column styles can only be applied after binding, because the columns come from the
            ' bound table.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' This line is outside the Try, so the cursor is reset even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub
    
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' For example, with 12 records and criterion "abc" the label reads "Encontrados: 12
            ' Criterio: abc."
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
    Private Sub setearEstilos()
        Try
            ' Column 0 holds the operator id, which abrirEditar and eliminarOperario read from the
            ' hidden cell. Column 1 is the description shown when confirming a delete. A table
            ' with fewer than three columns throws, and the error is caught below.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200
            Grilla.Columns(2).Width = 150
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

    ''' <summary>
    ''' The same routine also handles MenuFacturar.Click.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click, MenuFacturar.Click
        abrirNuevo()
    End Sub
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With no current cell nothing is selected, and the method only resets the cursor.
            If Not IsNothing(Grilla.CurrentCell) Then
                Using frm As New frmAltaEditarUsuario
                    ' The edit mode flag and the id from the hidden first column must be set
                    ' before ShowDialog, so the dialog opens in edit mode for that operator.
                    frm.esAlta = False
                    frm.idOperario = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value)
                    frm.ShowDialog()
                End Using
                Me.llenarGrilla()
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
        eliminarOperario()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarOperario()
    End Sub
    Private Sub eliminarOperario()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' The confirmation shows the description from column 1 of the current row. Any
                ' answer other than Yes leaves the data unchanged.
                If MessageBox.Show("Está seguro de ELIMINAR el Operario: " & vbLf & _
                "     " & vbLf & _
                "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(1).Value & vbLf & _
                " " & vbLf, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim idOperario As Long = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value)
                    ' Or evaluates both lookups, and a match in either one blocks the deletion.
                    If clsRepuesto_Pedido.existeOperario_en_Pedido(idOperario) Or clsRepuesto_Ajuste_Stock.existeOperario_en_AjustesStock(idOperario) Then
                        MessageBox.Show("Existen pedidos o ajustes de stock relacionados a este Operario", "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' The cursor is reset here because Exit Sub skips the reset after End Try.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' The operator's area assignments are removed before the operator record
                    ' itself.
                    clsArea_x_Operario.eliminarAreas_x_Operario(idOperario)
                    clsOperario.eliminarOperario(idOperario)
                    ' Deleting the bound DataRowView removes the row from the grid's table, so the
                    ' grid updates without a full reload.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarOperario")
        End Try
        Me.Cursor = Cursors.Default
    End Sub


End Class
