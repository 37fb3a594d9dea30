''' <summary>
''' A form that adds one spare part to an existing order. The part is chosen from a combo, its net
''' price and VAT percentage are loaded into text boxes, and it is saved as an order line under
''' idRepuestoPedido. Loading the form, or returning from the parts maintenance form, rebinds the
''' combo and then refreshes the price fields. The flag repuestosLlenos keeps the selection handler
''' from reading the combo while it is being bound. Accepting runs validation, then the price
''' calculation, then the save through the shared clsRepuesto_en_Pedido state, in that order.
''' </summary>
Public Class frmAltaRepuestoPedidoAgregar

    ''' <summary>
    ''' False while the combo is being bound or after a failed bind. While it is false,
    ''' llenarDatosRepuesto writes "0.00" into the price fields instead of reading the selection.
    ''' </summary>
    Dim repuestosLlenos As Boolean
    ''' <summary>
    ''' Set by the caller before the form is shown. It is copied into every saved line as the
    ''' order's foreign key, and it stays 0 if never set.
    ''' </summary>
    Public idRepuestoPedido As Long = 0
    Dim strMensaje As String

    ''' <summary>
    ''' Opens the parts maintenance form modally, then rebinds the list and refreshes the prices so
    ''' parts added or edited there appear at once.
    ''' </summary>
    Private Sub btnABMRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmABMRepuestos As New frmABMRepuestos
            With frmABMRepuestos
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog(Me)
            End With
            ' A form shown with ShowDialog is not disposed on close, so it is released here
            ' explicitly.
            frmABMRepuestos.Dispose()
            Call llenarRepuestos()
            Call llenarDatosRepuesto()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                          "Error", _
                          MessageBoxButtons.OK, _
                          MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMRepuestos_Click")
        End Try
        ' Repeated after the Try so the cursor is also restored when the Catch branch runs.
        Me.Cursor = Cursors.Default
    End Sub

    Sub llenarRepuestos()
        Try
            ' Cleared first because assigning DataSource raises SelectedIndexChanged before
            ' DisplayMember and ValueMember are set.
            repuestosLlenos = False
            ' A view over the "TablaMultiple" table with no filter and no sort, keeping only the
            ' rows as originally loaded.
            Dim dvRepuestos As New DataView(clsRepuestos.getRepuestos_Combo_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboRepuestos.DataSource = dvRepuestos
            'el Campo que muestro
            cboRepuestos.DisplayMember = "Repuesto"
            'El valor oculto, en este caso, el ID._
            cboRepuestos.ValueMember = "ID"
            ' Reached only after the bind completed, so a failed bind leaves the flag false and
            ' the price fields at zero.
            repuestosLlenos = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                         "Error", _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarRepuestos")
        End Try
    End Sub

    ''' <summary>
    ''' The list must be bound before llenarDatosRepuesto runs, otherwise it only shows zeros.
    ''' </summary>
    Private Sub frmAltaRepuestoPedidoAgregar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            Call llenarRepuestos()
            Call llenarDatosRepuesto()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                     "Error", _
                                     MessageBoxButtons.OK, _
                                     MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaRepuestoPedidoAgregar_Load")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fires on every selection change, including the ones raised while llenarRepuestos is binding;
    ''' the flag filters those out.
    ''' </summary>
    Private Sub cboRepuestos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRepuestos.SelectedIndexChanged
        Try
            Call llenarDatosRepuesto()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                               "Error", _
                                               MessageBoxButtons.OK, _
                                               MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cboRepuestos_SelectedIndexChanged")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarDatosRepuesto()
        Try
            If repuestosLlenos = True Then
                ' Re-assigning the visible text makes the combo resolve its selection from what is
                ' shown, so text typed by hand is checked against the list.
                cboRepuestos.Text = cboRepuestos.Text
                If cboRepuestos.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el repuesto.", _
                                          "Error", _
                                          MessageBoxButtons.OK, _
                                          MessageBoxIcon.Exclamation)
                    cboRepuestos.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' getRepuesto loads the chosen part into shared state in clsRepuesto, and the
                    ' two getters below read from that state, so this call must come first.
                    clsRepuesto.getRepuesto(CLng(cboRepuestos.SelectedValue))
                    txtprecio_neto_repuesto.Text = clsRepuesto.getprecio_neto_repuesto
                    txtporc_iva_repuesto.Text = clsRepuesto.getporc_iva_repuesto
                End If
            Else
                ' Placeholder values shown until the list has been bound.
                txtprecio_neto_repuesto.Text = "0.00"
                txtporc_iva_repuesto.Text = "0.00"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                                "Error", _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosRepuesto")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Call guardarRepuestoPedido()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The rounding is done on the line total with VAT, and the stored unit net is derived back
    ''' from it. Example: quantity 3, net 10.50, VAT 21 gives 31.5, plus 21% is 38.115, rounded up
    ''' to 39. 39 / 1.21 = 32.2314, divided by 3 gives 10.7438. Then 3 × 10.7438 × 1.21 reproduces
    ''' the rounded 39.
    ''' </summary>
    Private Sub guardarRepuestoPedido()
        Dim precio_costo_repuesto_real As Double
        Dim precio_costo_repuesto_real_con_iva As Double
        Dim iva_100 As Double
        Try
            If esIngresoValido() Then
                ' Starts a fresh record in the shared state before the setters fill it;
                ' guardarRepuesto_en_Pedido at the end persists what was set.
                clsRepuesto_en_Pedido.nuevoRepuesto_en_Pedido()
                clsRepuesto_en_Pedido.setfk_id_repuesto_pedido(idRepuestoPedido)
                clsRepuesto_en_Pedido.setfk_id_repuesto(CLng(cboRepuestos.SelectedValue))
                ' The line is stamped with the current local date and time, not a date entered by
                ' the user.
                clsRepuesto_en_Pedido.setfec_repuesto_en_pedido(Date.Now())
                clsRepuesto_en_Pedido.setcan_repuesto(CDbl(txtcan_repuesto.Text))
                'Ante los redondeos del neto y demás, tengo que calcular el precio neto por separado por un lado y el iva por el otro
                precio_costo_repuesto_real_con_iva = 0.0
                precio_costo_repuesto_real_con_iva = CDbl(txtcan_repuesto.Text) * CDbl(txtprecio_neto_repuesto.Text)
                ' Math.Ceiling rounds the VAT-inclusive total up to the next whole unit, the same
                ' formula btnCalcular_Click shows.
                precio_costo_repuesto_real_con_iva = CDbl(Math.Ceiling(CDbl(precio_costo_repuesto_real_con_iva + (CDbl(txtporc_iva_repuesto.Text) * (precio_costo_repuesto_real_con_iva) / 100))))
                precio_costo_repuesto_real = 0.0
                ' With a 0% rate the divisor would be 1, so the rounded total is kept as the net
                ' total. Either way it is then divided by the quantity, which validation required
                ' to be positive.
                If CDbl(txtporc_iva_repuesto.Text) <> 0.0 Then
                    iva_100 = CDbl(txtporc_iva_repuesto.Text) / 100 + 1
                    precio_costo_repuesto_real = CDbl(precio_costo_repuesto_real_con_iva) / iva_100
                Else
                    precio_costo_repuesto_real = precio_costo_repuesto_real_con_iva
                End If
                'a hora divido por la cantidad, pero este no tiene iva incluido
                precio_costo_repuesto_real = precio_costo_repuesto_real / CDbl(txtcan_repuesto.Text)
                clsRepuesto_en_Pedido.setprecio_neto_repuesto(precio_costo_repuesto_real)
                clsRepuesto_en_Pedido.setporc_iva_repuesto(CDbl(txtporc_iva_repuesto.Text))
                clsRepuesto_en_Pedido.guardarRepuesto_en_Pedido()
                strMensaje = "El Repuesto ha sido agregado con éxito al pedido !!."
                strMensaje += ControlChars.Lf & ControlChars.Lf
                strMensaje += "Desea agregar otro."
                strMensaje += ControlChars.Lf & ControlChars.Lf
                Me.Cursor = Cursors.Default
                ' Yes keeps the form open with its current values so another line can be added to
                ' the same order; No closes it.
                If MessageBox.Show(strMensaje, _
                                    "Alta Repuesto en pedido", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    cboRepuestos.Focus()
                Else
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarRepuestoPedido")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the same rounded-up total that saving would produce, without validating or saving.
    ''' Text that does not convert to a number ends in the Catch branch.
    ''' </summary>
    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        Try
            Dim total As Double = CDbl(txtcan_repuesto.Text) * CDbl(txtprecio_neto_repuesto.Text)
            total = CDbl(Math.Ceiling(CDbl(total + (CDbl(txtporc_iva_repuesto.Text) * total) / 100)))
            MessageBox.Show("Total: $ " & Format(total, "0.00"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnCalcular_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the part, then the quantity, then the net price, then the VAT in that order. At the
    ''' first failure it shows a message, focuses that field and returns False. An exception also
    ''' returns False, because False is assigned first.
    ''' </summary>
    Private Function esIngresoValido() As Boolean
        Try
            esIngresoValido = False
            ' Same re-resolution of the typed text as in llenarDatosRepuesto, so a part name typed
            ' by hand is checked against the list.
            cboRepuestos.Text = cboRepuestos.Text
            If cboRepuestos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Repuesto.", _
                                    "Error al ingresar los datos", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                cboRepuestos.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            ' The quantity must be strictly positive because the save divides the total by it.
            ' Price and VAT only need to be zero or positive.
            If Not (clsUtilidades.esNumeroPositivo(txtcan_repuesto.Text)) Then
                MessageBox.Show(clsUtilidades.getMensajeError, _
                                "Cantidad", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                ' Selects the whole entry so the user can retype the value directly.
                txtcan_repuesto.Select(0, txtcan_repuesto.Text.Length)
                txtcan_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            If Not (clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_repuesto.Text)) Then
                MessageBox.Show(clsUtilidades.getMensajeError, _
                                "$ Neto", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                txtprecio_neto_repuesto.Select(0, txtprecio_neto_repuesto.Text.Length)
                txtprecio_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            If Not (clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_repuesto.Text)) Then
                MessageBox.Show(clsUtilidades.getMensajeError, _
                                "% IVA", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                txtporc_iva_repuesto.Select(0, txtporc_iva_repuesto.Text.Length)
                txtporc_iva_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            esIngresoValido = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                                "Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "esIngresoValido")
        End Try
    End Function

End Class
