''' <summary>
''' Lets the user edit the spare parts on one order, identified by idPedido, which the caller must
''' set before the form loads. On load, the order's header is read through clsRepuesto_Pedido and
''' shown, and then the parts grid is built. The grid is rebuilt after every add or delete, so the
''' discounted total always matches the listed rows. Errors are shown to the user and also logged
''' with the form name and the routine name.
''' </summary>
Public Class frmEditarRepuestoPedido
    Public idPedido As Long
    Private Fecha

    Private Sub frmEditarRepuestoPedido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The header must be loaded before llenarGrilla, because the total reads its discount
            ' percentage from txtporc_desc.
            clsRepuesto_Pedido.getRepuestoPedido(Me.idPedido)
            txtfec_repuesto_pedido.Text = clsRepuesto_Pedido.getfec_repuesto_pedido
            txtdes_repuesto_pedido.Text = clsRepuesto_Pedido.getdes_repuesto_pedido
            txdes_operario.Text = clsRepuesto_Pedido.getdes_operario
            txtporc_desc.Text = clsRepuesto_Pedido.getporc_desc_repuesto_pedido
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEditarRepuestoPedido_Load")
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the order's parts, hides the two ID columns and formats the money columns
    ''' with two decimals. It then sums "$ Total" over all rows and applies the percentage discount.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Grilla.DataSource = clsRepuestos_en_Pedidos.getRepuestos_en_Pedidos_DataSet(idPedido)
            ' The returned DataSet is bound through its "TablaMultiple" table, so the column names
            ' below must match that table.
            Grilla.DataMember = "TablaMultiple"

            Grilla.RowHeadersWidth = 25
            Grilla.Columns("ID").Visible = False
            Grilla.Columns("IDRepuesto").Visible = False

            Grilla.Columns("Fecha").Width = 80
            Grilla.Columns("Cantidad").Width = 40
            Grilla.Columns("Repuesto").Width = 190
            Grilla.Columns("$ Neto").Width = 60
            Grilla.Columns("$ Neto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Neto").DefaultCellStyle.Format = "0.00"
            Grilla.Columns("% IVA").Width = 60
            Grilla.Columns("% IVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("% IVA").DefaultCellStyle.Format = "0.00"
            Grilla.Columns("$ Total").Width = 60
            Grilla.Columns("$ Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Total").DefaultCellStyle.Format = "0.00"

            ' The sum is taken from the bound grid cells, so it counts exactly the rows on screen.
            Dim total As Double = 0
            For fila As Integer = 0 To Grilla.RowCount - 1
                total = total + Grilla.Rows(fila).Cells("$ Total").Value
            Next
            ' Example: with rows totaling 200 and a discount of 10, this gives 200 - 10*200/100 =
            ' 180, shown as "$ 180.00". If the percentage text is not numeric, CDbl throws and the
            ' catch below handles it.
            txtTotal.Text = "$ " & Format(total - CDbl(txtporc_desc.Text) * total / 100, "0.00")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
    End Sub
    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        abrirEliminar()
    End Sub
    ''' <summary>
    ''' Deletes the selected part only if it was loaded today or later, asks for confirmation first,
    ''' and then reloads the grid.
    ''' </summary>
    Private Sub abrirEliminar()
        Try
            Cursor = Cursors.WaitCursor
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                ' Only the date part is compared, so any row dated today can still be deleted
                ' whatever its time.
                If CDate(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Fecha").Value).Date < Date.Today Then
                    MessageBox.Show("El Repuesto no se puede eliminar." & Chr(10) & Chr(10) & "La Fecha de carga es anterior.", "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                If Not IsNothing(Me.Grilla.CurrentCell) Then
                    If MessageBox.Show("Está seguro de ELIMINAR El repuesto del Pedido: " & Chr(10) & "     " & Chr(10) & "Cantidad:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Cantidad").Value & Chr(10) & "Repuesto:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Repuesto").Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The row is deleted by its hidden "ID" column, not by "IDRepuesto".
                        clsRepuesto_en_Pedido.eliminarRepuesto_en_Pedido_x_IDRespuestoEnPedido(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value))
                        llenarGrilla()
                    End If
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEliminar")
        End Try
        ' The cursor is reset again after the Try, so an exception cannot leave the wait cursor
        ' on.
        Cursor = Cursors.Default
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The add dialog receives this order's id and runs modally. It is disposed once it
            ' closes, and the grid is then reloaded so new parts appear.
            Dim frmAlta As New frmAltaRepuestoPedidoAgregar
            frmAlta.idRepuestoPedido = idPedido
            Call frmAlta.ShowDialog(Me)
            frmAlta.Dispose()
            llenarGrilla()
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAgregar_Click")
        End Try
        Cursor = Cursors.Default
    End Sub

End Class
