''' <summary>
''' A form for building a pending spare-parts order and saving it. The order lines live in the
''' shared GlobalDatasetItemsPedido table "Items" and the discount in GlobalPorcDescuentoPedido, so
''' they persist across openings of the form and are read by
''' frmMenuPrincipal.actualizarImportePedido, which each change calls to refresh the displayed
''' total. Items are added or edited through frmAltaEditarRepuestoPedido and deleted in place.
''' Saving writes one master record through clsRepuesto_Pedido, then one detail per line through
''' clsRepuesto_en_Pedido using the master's new ID. It optionally prints the saved order and then
''' empties the shared lines.
''' </summary>
Public Class frmABMRepuestoPedido

    ''' <summary>
    ''' Screen width of the main menu, used by Load to dock this form at its right edge. Set it
    ''' before the form is shown. For example, 1024 with a 600-wide form gives Left = 1024 - 600 -
    ''' 20 = 404, but if it is left at 0 the form is placed off-screen to the left.
    ''' </summary>
    Public intWidthMenuPrincipal As Integer = 0

#Region "Eventos del Formulario"

    'indico como es el comportamiento del boton Cerrar
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmABMRepuestoPedido_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            'Cada vez que se cierre deselecciono al punto de menu "Pedidos" para que se habilite cuando queda abierta la ventana
            frmMenuPrincipal.btnPedidos.Checked = False
        Catch ex As Exception
            ' Errors here and in every handler below are shown to the user and logged as one line:
            ' the message, the form name and a method tag.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestoPedido_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Clients are loaded first so the combo has data. The discount control is then seeded from the
    ''' shared global; if the value differs, this raises nudPorc_Desc_ValueChanged, which writes it
    ''' back and refreshes the total.
    ''' </summary>
    Private Sub frmABMRepuestoPedido_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Cursor = Cursors.WaitCursor

            llenarClientes()

            dtfec_repuesto_pedido.Value = DateTime.Now
            dtfec_repuesto_pedido.Enabled = False 'No se tiene que modificar la fecha
            nudPorc_Desc.Value = GlobalPorcDescuentoPedido
            llenarGrilla() 'llenarGrilla() tambien actualiza el importe del pedido

            Me.Left = intWidthMenuPrincipal - Me.Width - 20 'Siempre a la derecha arriba del Menu Principal
            Me.Top = 0

            ' Runs after llenarClientes, so the combo text starts empty even when that method
            ' selected a client from GlobalIDCliente.
            cboClientes.Text = ""

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMRepuestoPedido_Load")
        End Try
        ' Repeated after the Try so the cursor is restored on the error path as well.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Grilla y Carga"

    ''' <summary>
    ''' Binds the grid to the shared "Items" table and styles it by column name. Every name used
    ''' here must exist in that table, or Columns(...) returns Nothing and the error is caught
    ''' below. "ID" is hidden but still read by abrirEditar, and the save reads it from the table
    ''' directly.
    ''' </summary>
    Private Sub llenarGrilla()

        Try
            Me.Cursor = Cursors.WaitCursor

            Grilla.DataSource = GlobalDatasetItemsPedido
            Grilla.DataMember = "Items"
            Grilla.RowHeadersWidth = 25
            Grilla.Columns("ID").Visible = False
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

            ' Rebinding does not change the lines, but the total is refreshed so it matches the
            ' current discount and items.
            frmMenuPrincipal.actualizarImportePedido()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrillaReparacion")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Menu Contextual"

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCerrar.Click
        Me.Close()
    End Sub

    Private Sub MenuVaciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVaciar.Click
        VaciarGrilla()
    End Sub

    Private Sub btnVaciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVaciar.Click
        VaciarGrilla()
    End Sub

    ''' <summary>
    ''' DataSet.Clear removes the rows of every table in the shared dataset, not only "Items". The
    ''' discount is reset both in the global and in the control. Setting the control to 0 also fires
    ''' ValueChanged when it was not already 0.
    ''' </summary>
    Private Sub VaciarGrilla()
        'Lo coloco en un sub para que lo puedan invocar el boton y el menu contextual
        Try
            GlobalDatasetItemsPedido.Clear()
            GlobalPorcDescuentoPedido = 0 'Tambien vacio el nudPorc_Desc
            nudPorc_Desc.Value = 0
            llenarGrilla()
            frmMenuPrincipal.actualizarImportePedido()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "VaciarGrilla")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when there are no lines. guardarRepuestoPedido must run before
    ''' getid_repuesto_pedido is read, because every detail row stores that ID as its foreign key.
    ''' The customer is saved as the combo's text, so typed text is stored as well as a selected
    ''' name.
    ''' </summary>
    Private Sub guardarPedido()
        Try
            Me.Cursor = Cursors.WaitCursor

            'Guardo el pedido
            If GlobalDatasetItemsPedido.Tables("Items").Rows.Count > 0 Then

                Dim i As Integer
                Dim IDRepuesto_Pedido As Long
                Dim precionetoRepuesto As Double
                Dim divisor As Double

                'Creo el pedido (transaccion master)
                'Mas abajo creo los repuestos del pedido (transaccion detail)
                clsRepuesto_Pedido.nuevoRepuestoPedido()
                clsRepuesto_Pedido.setfec_repuesto_pedido(dtfec_repuesto_pedido.Value)
                clsRepuesto_Pedido.setdes_repuesto_pedido(cboClientes.Text)
                ' Saves the control's Decimal value directly, while the shared global holds it
                ' converted to Int32.
                clsRepuesto_Pedido.setporc_desc_repuesto_pedido(nudPorc_Desc.Value)
                clsRepuesto_Pedido.setfk_id_operario(Global_idOperario)
                clsRepuesto_Pedido.guardarRepuestoPedido()

                'Traigo el ID del pedido master creado
                IDRepuesto_Pedido = clsRepuesto_Pedido.getid_repuesto_pedido

                'Recorro la grilla donde estan los datos de la/s tabla/s child o hija/s 
                For i = 0 To GlobalDatasetItemsPedido.Tables("Items").Rows.Count - 1

                    clsRepuesto_en_Pedido.nuevoRepuesto_en_Pedido()
                    clsRepuesto_en_Pedido.setfk_id_repuesto_pedido(IDRepuesto_Pedido)
                    clsRepuesto_en_Pedido.setfk_id_repuesto(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("ID"))
                    clsRepuesto_en_Pedido.setfec_repuesto_en_pedido(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("Fecha"))
                    clsRepuesto_en_Pedido.setcan_repuesto(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("Cantidad"))

                    'Preparo para guardar
                    precionetoRepuesto = 0
                    ' The stored unit net price is rebuilt from the line's "$ Total" rather than
                    ' taken from "$ Neto". For example, a total of 121 with 21 % IVA gives a
                    ' divisor of 1.21 and a net of 100; with a quantity of 2, the unit net is 50.
                    ' When IVA is 0 the total is already the net.
                    If CDbl(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("% IVA")) <> 0 Then
                        'Obtengo el precio neto 
                        divisor = (CDbl(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("% IVA")) / 100) + 1
                        precionetoRepuesto = CDbl(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("$ Total")) / divisor
                    Else
                        precionetoRepuesto = GlobalDatasetItemsPedido.Tables("Items").Rows(i)("$ Total")
                    End If
                    'Obtengo el precio neto unitario 
                    precionetoRepuesto = precionetoRepuesto / CDbl(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("Cantidad"))

                    clsRepuesto_en_Pedido.setprecio_neto_repuesto(precionetoRepuesto)
                    clsRepuesto_en_Pedido.setporc_iva_repuesto(GlobalDatasetItemsPedido.Tables("Items").Rows(i)("% IVA"))

                    clsRepuesto_en_Pedido.guardarRepuesto_en_Pedido()

                Next

                ' The new order ID is passed to the report so it previews this order. Whatever the
                ' answer, the lines are emptied afterwards.
                If MessageBox.Show("El Pedido ha sido guardado. Desea Imprimirlo.", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Dim forReport As New frmReportes
                    forReport.strNombreReporte = "Pedido"
                    forReport.idRepuestoPedido = IDRepuesto_Pedido

                    forReport.Text = "Vista Previa - Pedido "
                    forReport.ShowDialog(Me)
                    forReport.Dispose()

                End If

                ' Restored before VaciarGrilla, which does not manage the cursor itself.
                Me.Cursor = Cursors.Default

                'Vacío el contenido de la grilla
                Call VaciarGrilla()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarPedido")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub MenuGuardarYVaciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGuardarYVaciar.Click
        guardarPedido()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        guardarPedido()
    End Sub

    ''' <summary>
    ''' Nothing is rebound after the dialog; the grid shows the shared table through its binding.
    ''' </summary>
    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim formAgregar As New frmAltaEditarRepuestoPedido
            formAgregar.StartPosition = FormStartPosition.CenterScreen
            formAgregar.ShowDialog(Me)
            formAgregar.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuAgregar_Click")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    ''' <summary>
    ''' Copies the current row's ID, quantity, net price and IVA into the edit dialog before the row
    ''' is deleted, because they cannot be read from the grid afterwards. The total is refreshed
    ''' before the dialog opens, so it excludes the item being edited. Unlike the add dialog, this
    ''' one is shown without an owner.
    ''' </summary>
    Private Sub abrirEditar()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' CurrentCell is Nothing when the grid has no rows or no selection, and then nothing
            ' happens.
            If Not IsNothing(Grilla.CurrentCell) Then

                Dim forEditar As New frmAltaEditarRepuestoPedido

                forEditar.idRepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value
                forEditar.canRepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Cantidad").Value
                forEditar.precionetoRepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("$ Neto").Value
                forEditar.porcIVARepuesto = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("% IVA").Value

                ' The row is removed before the dialog opens, so the edited item only comes back
                ' if that dialog adds it again. The table row is taken from the grid row that is
                ' bound to it, so it holds whatever order the grid shows.
                CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row.Delete()

                frmMenuPrincipal.actualizarImportePedido()

                forEditar.ShowDialog()
                forEditar.Dispose()

            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Deletes only after a Yes to a prompt that names the part and its quantity; Chr(10) splits
    ''' the message into lines. The total is refreshed right after the deletion.
    ''' </summary>
    Private Sub eliminarRepuestoDePedido()

        Try
            Me.Cursor = Cursors.WaitCursor

            If Not IsNothing(Grilla.CurrentCell) Then
                If MessageBox.Show("Está seguro de ELIMINAR el Repuesto del pedido: " & Chr(10) & "     " & Chr(10) & "Repuesto:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Repuesto").Value & Chr(10) & "Cantidad:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Cantidad").Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Same rule as in abrirEditar: the table row is the one bound to the grid
                    ' row.
                    CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row.Delete()
                    frmMenuPrincipal.actualizarImportePedido()
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarRepuestoDePedido")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarRepuestoDePedido()
    End Sub

#End Region

#Region "Evento doble-click en la celda de la grilla"
    ''' <summary>
    ''' abrirEditar works from Grilla.CurrentCell, not from e.RowIndex, so the row edited is the
    ''' current one.
    ''' </summary>
    Private Sub Grilla_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellDoubleClick
        'Para que abra la ventana para editar el item del detalle seleccionado en la grilla con un doble-click sobre una celda
        abrirEditar()
    End Sub
#End Region

#Region "Changed"

    ''' <summary>
    ''' Keeps the shared discount in step with the control. Convert.ToInt32 rounds a fractional
    ''' Decimal to the nearest even integer, so 12.5 becomes 12 and 13.5 becomes 14.
    ''' </summary>
    Private Sub nudPorc_Desc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPorc_Desc.ValueChanged

        Try
            GlobalPorcDescuentoPedido = Convert.ToInt32(nudPorc_Desc.Value)
            frmMenuPrincipal.actualizarImportePedido()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "nudPorc_Desc_ValueChanged")
        End Try

    End Sub
#End Region

#Region "Cliente y demas"

    ''' <summary>
    ''' GlobalIDCliente is zeroed before the client dialog opens. If it is still 0 when the dialog
    ''' closes, llenarClientes leaves the combo unselected; if the dialog sets it, that client is
    ''' selected.
    ''' </summary>
    Private Sub btnABMClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMClientes.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            GlobalIDCliente = 0

            Dim formAgregar As New frmABMClientes

            formAgregar.StartPosition = FormStartPosition.CenterScreen
            formAgregar.ShowDialog(Me)
            formAgregar.Dispose()

            llenarClientes()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMClientes_Click")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The view has no filter or sort and uses DataViewRowState.OriginalRows, so it lists the
    ''' original version of unchanged, modified and deleted rows and leaves out rows added but not
    ''' accepted. Items show the "Cliente" column and carry "ID" as their value.
    ''' </summary>
    Sub llenarClientes()
        Try

            Dim dv_Cliente = New DataView(clsClientes.getDescripcionTelefonos_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboClientes.DataSource = dv_Cliente
            cboClientes.DisplayMember = "Cliente"
            cboClientes.ValueMember = "ID"

            If GlobalIDCliente <> 0 Then
                cboClientes.SelectedValue = GlobalIDCliente
            Else
                ' With no preset client the combo starts with no selection rather than the first
                ' client.
                cboClientes.SelectedIndex = -1
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientes")
        End Try
    End Sub

#End Region

End Class
