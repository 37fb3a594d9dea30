''' <summary>
''' Dialog that adds a spare part to the order being built: the user picks a part from the combo,
''' enters quantity, net price and VAT percentage, and the form appends a row to the shared
''' `GlobalDatasetItemsPedido` "Items" table. The caller may set `idRepuesto`, `canRepuesto`,
''' `precionetoRepuesto` and `porcIVARepuesto` before showing the form; a nonzero `idRepuesto` makes
''' Load preselect that part and fill the fields. `llenarRepuestos` binds the combo and raises
''' `repuestosLlenos`. `llenarDatosRepuesto` pulls catalog price and VAT for the selected part, but
''' only once that flag is set. Saving validates through `esIngresoValido`, computes the rounded
''' total, adds the row and refreshes the order amount on `frmMenuPrincipal`.
''' </summary>
Public Class frmAltaEditarRepuestoPedido

    ''' <summary>
    ''' Stays False while the combo is being rebound, because setting DataSource raises
    ''' SelectedIndexChanged. It is also left False if binding throws. `llenarDatosRepuesto` checks
    ''' it so it does not look up a part mid-binding.
    ''' </summary>
    Dim repuestosLlenos As Boolean
    ''' <summary>
    ''' Zero means "new item"; any other value is treated as a part ID to preselect on Load.
    ''' </summary>
    Public idRepuesto As Long = 0
    Public canRepuesto As Double = 0
    Public precionetoRepuesto As Double = 0
    Public porcIVARepuesto As Double = 0

    Dim strMensaje As String


    Private Sub btnABMRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim frmABMRepuestos As New frmABMRepuestos
            frmABMRepuestos.StartPosition = FormStartPosition.CenterScreen
            frmABMRepuestos.ShowDialog(Me)
            ' The dialog may have added or edited parts, so the combo is reloaded after it closes.
            frmABMRepuestos.Dispose()

            llenarRepuestos()

            Me.Cursor = Cursors.Default

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "btnABMRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Sub llenarRepuestos()
        Try
            ' Cleared before rebinding so the SelectedIndexChanged events fired by the DataSource
            ' assignment only reset price and VAT to "0.00".
            repuestosLlenos = False
            Dim dv As DataView

            ' The OriginalRows state filter shows rows as they were loaded, leaving out rows added
            ' or modified later in the DataSet.
            dv = New DataView(clsRepuestos.getRepuestos_Combo_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboRepuestos.DataSource = dv
            cboRepuestos.DisplayMember = "Repuesto"
            cboRepuestos.ValueMember = "ID"
            repuestosLlenos = True

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "llenarRepuestos")
        End Try
    End Sub

    Private Sub frmAltaEditarRepuestoPedido_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Order matters. The combo is bound first, then catalog values are loaded for the
            ' default selection, and only then are the caller's values applied.
            llenarRepuestos()

            llenarDatosRepuesto()

            If idRepuesto <> 0 Then
                ' Setting SelectedValue fires SelectedIndexChanged, which overwrites price and VAT
                ' from the catalog. The next lines then restore the caller's own values, so they
                ' must stay after this assignment.
                cboRepuestos.SelectedValue = idRepuesto
                txtcan_repuesto.Text = canRepuesto
                txtprecio_neto_repuesto.Text = precionetoRepuesto
                txtporc_iva_repuesto.Text = porcIVARepuesto
            End If

            Me.Cursor = Cursors.Default

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarRepuestoPedido_Load")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboRepuestos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRepuestos.SelectedIndexChanged
        Try
            llenarDatosRepuesto()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "cboRepuestos_SelectedIndexChanged")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills net price and VAT from the catalog for the part currently in the combo, through
    ''' `clsRepuesto.getRepuesto` and its getters. Before binding completes, it writes "0.00" to
    ''' both fields instead.
    ''' </summary>
    Private Sub llenarDatosRepuesto()
        Try
            If repuestosLlenos Then
                ' Re-assigning the typed text makes the combo match it against its items, so text
                ' that names no item leaves SelectedValue at Nothing for the check below.
                cboRepuestos.Text = cboRepuestos.Text
                If cboRepuestos.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el repuesto.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cboRepuestos.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                clsRepuesto.getRepuesto(cboRepuestos.SelectedValue)

                txtprecio_neto_repuesto.Text = clsRepuesto.getprecio_neto_repuesto
                txtporc_iva_repuesto.Text = clsRepuesto.getporc_iva_repuesto
            Else
                txtprecio_neto_repuesto.Text = "0.00"
                txtporc_iva_repuesto.Text = "0.00"
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "llenarDatosRepuesto")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            guardarRepuestoPedido()

            Me.Cursor = Cursors.Default

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does nothing unless validation passes. Any conversion or table error is shown and logged,
    ''' and no row is added.
    ''' </summary>
    Private Sub guardarRepuestoPedido()
        Try
            If esIngresoValido() = True Then

                Dim precioNeto As Double

                ' The text boxes are multiplied directly through Visual Basic's implicit
                ' string-to-Double conversion, so the input must parse under the current culture.
                precioNeto = txtcan_repuesto.Text * txtprecio_neto_repuesto.Text

                precioNeto = precioNeto + (txtporc_iva_repuesto.Text * precioNeto) / 100

                ' The total is rounded up to a whole unit. For example, 3 × 10.50 = 31.50, plus
                ' 21% (6.615) gives 38.115, which becomes 39, stored as "39.00".
                precioNeto = Math.Ceiling(precioNeto)

                ' The column order must match the "Items" table: part ID, timestamp, quantity,
                ' part name, net price, VAT %, then the formatted total as text.
                GlobalDatasetItemsPedido.Tables("Items").Rows.Add(cboRepuestos.SelectedValue, Date.Now, txtcan_repuesto.Text, cboRepuestos.Text, txtprecio_neto_repuesto.Text, txtporc_iva_repuesto.Text, Format(precioNeto, "0.00"))

                ' Recalculates the order total on the main menu so it includes the row just added.
                frmMenuPrincipal.actualizarImportePedido()

                frmMenuPrincipal.btnPedidos.Checked() = True

                strMensaje = "El Repuesto ha sido agregado con éxito al pedido !!."
                strMensaje = strMensaje & vbLf & vbLf
                strMensaje = strMensaje & "Desea agregar otro."
                strMensaje = strMensaje & vbLf & vbLf

                Me.Cursor = Cursors.Default

                ' Answering Yes keeps the form open with focus on the combo, ready for another
                ' part. Its fields are not cleared, so the previous values remain. Answering No
                ' closes the form.
                If MessageBox.Show(strMensaje, "Alta Repuesto en pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    cboRepuestos.Focus()
                Else
                    Me.Close()
                End If

            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "guardarRepuestoPedido")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same total calculation as saving, but without validation or storing anything.
    ''' Non-numeric input throws and is reported through the catch block.
    ''' </summary>
    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        Try
            Dim precioNeto As Double

            precioNeto = txtcan_repuesto.Text * txtprecio_neto_repuesto.Text

            precioNeto = precioNeto + (txtporc_iva_repuesto.Text * precioNeto) / 100

            precioNeto = Math.Ceiling(precioNeto)

            MessageBox.Show("Total: $ " & Format(precioNeto, "0.00"))
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "btnCalcular_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if every check passes. Each failed check shows the helper's error message,
    ''' selects and focuses the offending field, and exits with the result still False. An exception
    ''' also yields False.
    ''' </summary>
    Private Function esIngresoValido() As Boolean
        Dim blnResultado As Boolean
        Try
            blnResultado = False

            cboRepuestos.Text = cboRepuestos.Text

            If cboRepuestos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Repuesto.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboRepuestos.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If

            ' Quantity must be strictly positive, while net price and VAT below may be zero.
            If clsUtilidades.esNumeroPositivo(txtcan_repuesto.Text) = False Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Cantidad", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcan_repuesto.Select(0, txtcan_repuesto.Text.Length)
                txtcan_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If

            If clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_repuesto.Text) = False Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "$ Neto", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtprecio_neto_repuesto.Select(0, txtprecio_neto_repuesto.Text.Length)
                txtprecio_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If

            If clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_repuesto.Text) = False Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtporc_iva_repuesto.Select(0, txtporc_iva_repuesto.Text.Length)
                txtporc_iva_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If

            blnResultado = True

        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(exc.Message & Space(1) & Me.Name & Space(1) & "esIngresoValido")
        End Try
        Return blnResultado
    End Function

End Class
