' Handles the buttons and change events of the order edit form: it opens child dialogs for items,
' tools, sales houses and models, deletes budget or repair items, and delivers the order. Each
' button handler wraps its work in Try, shows any exception in a message box and logs it through
' escribirLineaError with the form name and a handler tag. Child forms are shown modally with this
' form as owner and then disposed. The related grid or combo is then refilled so edits made in the
' dialog appear. Every field-change handler goes through ponerHAYCAMBIOSenTRUE, which sets the
' shared hayCambios flag only when cargoTodo is True.
Partial Public Class frmEditarOrden
    Inherits System.Windows.Forms.Form

#Region "Botones"
    ''' <summary>
    ''' Opens the item editor for the repair side of this order (esPresupuesto False). When a budget
    ''' total exists, it first offers to copy the budget's items into that editor. The repair grid
    ''' is reloaded afterwards whether or not anything was saved in the dialog.
    ''' </summary>
    Private Sub btnAgregarEditarItemsOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarEditarItemsOrden.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim f As New frmAltaItemsOrden
            f.StartPosition = FormStartPosition.CenterScreen
            f.esPresupuesto = False
            f.idOrden = idOrden
            ' The textbox text is implicitly converted to a number for this comparison. A total of
            ' 0 or less skips the question, and this handler then leaves importaDatosDePresupuesto
            ' unset.
            If txtImporteTotalPresupuesto.Text > 0 Then
                If MessageBox.Show("Desea importar los items del presupuesto.", "Agregar items", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    f.importaDatosDePresupuesto = True
                End If
            End If
            ' ShowDialog blocks until the item form closes, so llenarGrillaReparacion below reads
            ' the rows as the dialog left them.
            f.ShowDialog(Me)
            f.Dispose()
            Call llenarGrillaReparacion()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The logged tag is "btnAgregarEditarItemsOrdenPresupuesto_Click", not this method's
            ' name, so search the error log by that tag.
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAgregarEditarItemsOrdenPresupuesto_Click")
        End Try
        ' Placed after End Try so the wait cursor is restored on both the normal and the error
        ' path.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes every budget item of the order together with its parts, tasks and concepts. The True
    ''' argument selects the budget set, matching the False used by btnBorrarItems for repair items.
    ''' An empty grid does nothing and shows no message.
    ''' </summary>
    Private Sub btnBorrarItemsPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarItemsPresupuesto.Click
        Try
            If grillaPresupuesto.RowCount > 0 Then
                If MessageBox.Show("Está seguro Eliminar los items del presupuesto.", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Attached parts, tasks and concepts are removed before clsOrden_Item deletes
                    ' the items themselves; the repair deletion below uses the same order.
                    clsRepuesto_x_Item.eliminarRepuesto_x_Item(idOrden, True)
                    clsOrden_Tarea_x_Item.eliminarOrden_Tarea_x_Item(idOrden, True)
                    clsOrden_Concepto_x_Item.eliminarOrdenConcepto_x_Orden(idOrden, True)
                    clsOrden_Item.eliminarOrdenItem_x_idOrden(idOrden, True)
                    ' Reloads only the budget grid; the repair grid is not refreshed by this
                    ' deletion.
                    llenarGrillaPresupuesto()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBorrarItemsPresupuesto_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the budget deletion for repair items, keyed on the same idOrden with False.
    ''' Afterwards only the repair grid is reloaded.
    ''' </summary>
    Private Sub btnBorrarItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarItems.Click
        Try
            If grillaReparacion.RowCount > 0 Then
                If MessageBox.Show("Está seguro Eliminar los items de la reparación.", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    clsRepuesto_x_Item.eliminarRepuesto_x_Item(idOrden, False)
                    clsOrden_Tarea_x_Item.eliminarOrden_Tarea_x_Item(idOrden, False)
                    clsOrden_Concepto_x_Item.eliminarOrdenConcepto_x_Orden(idOrden, False)
                    clsOrden_Item.eliminarOrdenItem_x_idOrden(idOrden, False)
                    llenarGrillaReparacion()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBorrarItems_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Shows the info form for the tool number typed in txtIDHerramientaReemplazar. Two checks run
    ''' first, and each failure reselects the text and returns focus to the box.
    ''' </summary>
    Private Sub btnBuscarHerramienta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarHerramienta.Click
        Try
            ' esNumero must pass before existeHerramienta is asked and before CLng below, so the
            ' conversion only sees text already checked as numeric. For example, "12a" stops here
            ' with clsUtilidades' message.
            If Not clsUtilidades.esNumero(txtIDHerramientaReemplazar.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Numero de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtIDHerramientaReemplazar.Select(0, txtIDHerramientaReemplazar.Text.Length)
                txtIDHerramientaReemplazar.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If Not clsHerramienta.existeHerramienta(txtIDHerramientaReemplazar.Text) Then
                MessageBox.Show(clsHerramienta.getMensajedeError(), "Herramienta Inexistente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtIDHerramientaReemplazar.Select(0, txtIDHerramientaReemplazar.Text.Length)
                txtIDHerramientaReemplazar.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim frm As New frmInfoHerramienta
            frm.idHerramienta = CLng(txtIDHerramientaReemplazar.Text)
            frm.ShowDialog(Me)
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBuscarHerramienta_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the order as delivered; the second prompt warns that it cannot be modified afterwards.
    ''' It requires a selected state that clsOrden_Estado reports as final, then two Yes answers.
    ''' </summary>
    Private Sub btnEntregarOrden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntregarOrden.Click
        Try
            ' An unselected combo has a SelectedValue equal to Nothing, and the user is sent to
            ' the general tab to choose a state.
            If cboEstados.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Estado.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TabOrden.SelectedTab = TabGenerales
                cboEstados.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The final-state check uses the displayed text of the state, not its SelectedValue.
            If clsOrden_Estado.esOrdenEstadoFinal(cboEstados.Text) = False Then
                MessageBox.Show("El Estado seleccionado no es un estado FINAL.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If MessageBox.Show("Está seguro de Entregar la Orden " & idOrden, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                strMensaje = "Entregando la Orden no podrá modificarla posteriormente"
                strMensaje += ControlChars.Lf
                strMensaje += ControlChars.Lf
                strMensaje += "Desea Continuar."
                ' Second confirmation; answering No on either prompt leaves the order and the form
                ' as they were.
                If MessageBox.Show(strMensaje, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    ' The egress timestamp is set on clsOrden before egresarOrden is called for
                    ' this idOrden. If either call throws, the Catch reports it and the form stays
                    ' open, because Me.Close is skipped.
                    clsOrden.setfec_egreso_orden(DateTime.Now)
                    clsOrden.egresarOrden(idOrden)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnEntregarOrden_Click")
        End Try

    End Sub
#End Region

#Region "Controles"
    ''' <summary>
    ''' Besides flagging a change, this shows how many orders already share the chosen promised
    ''' date. With 3 orders the label reads "Prometido(3):".
    ''' </summary>
    Private Sub dtfec_prometido_orden_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfec_prometido_orden.ValueChanged
        Try
            ponerHAYCAMBIOSenTRUE()
            lblPrometido.Text = "Prometido("
            lblPrometido.Text = lblPrometido.Text & clsOrdenes.getCantidad_de_Ordenes_Fecha_Prometido(dtfec_prometido_orden.Value)
            lblPrometido.Text = lblPrometido.Text & "):"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "dtfec_prometido_orden_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' The handlers from here to the end of the region only flag the order as modified. Any new
    ''' editable field needs a handler of this kind to take part in hayCambios.
    ''' </summary>
    Private Sub cboServicios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServicios.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboEstados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEstados.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub dtfec_ingreso_orden_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfec_ingreso_orden.ValueChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtobs_orden_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtobs_orden.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub ListaAccesorios_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListaAccesorios.ItemChecked
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtIDHerramientaReemplazar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIDHerramientaReemplazar.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtnro_serie_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnro_serie.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboCasasVentas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCasasVentas.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtnro_factura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnro_factura.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub dtfec_compra_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfec_compra.ValueChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtdiag_cliente_orden_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdiag_cliente_orden.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtdiag_tecnico_orden_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdiag_tecnico_orden.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboTecnicosPresupuesto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTecnicosPresupuesto.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtobs_importe_presupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtobs_importe_presupuesto.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboTecnicosReparacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTecnicosReparacion.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtobs_importe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtobs_importe.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
#End Region

#Region "Funciones Propias"

    ''' <summary>
    ''' Change events raised while cargoTodo is False leave hayCambios as it is. In this file the
    ''' flag is only ever set to True, never cleared.
    ''' </summary>
    Private Sub ponerHAYCAMBIOSenTRUE()
        If cargoTodo Then
            hayCambios = True
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Opens the sales-house maintenance form with GlobalIDCasaDeVenta reset to 0. It then refills
    ''' the sales-house choices through llenarCasasDeVentas so entries added in the dialog can be
    ''' picked. btnABMCasasVentasAnterior runs the same steps.
    ''' </summary>
    Private Sub btnABMCasasVentas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnABMCasasVentas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Reset before the dialog opens so an ID chosen on an earlier visit is not carried
            ' into this one.
            GlobalIDCasaDeVenta = 0
            Dim f As New frmABMCasas_de_Ventas
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog(Me)
            f.Dispose()
            llenarCasasDeVentas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMCasasVentas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same pattern for tool models: GlobalIDHerramientaModelo is cleared, the model form is shown
    ''' modally, and llenarHerramientasModelos reloads the choices afterwards.
    ''' </summary>
    Private Sub btnABMHerramientasModelosAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMHerramientasModelosAnterior.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            GlobalIDHerramientaModelo = 0
            Dim f As New frmABMHerramientasModelos
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog(Me)
            f.Dispose()
            llenarHerramientasModelos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMHerramientasModelosAnterior_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnABMCasasVentasAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMCasasVentasAnterior.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            GlobalIDCasaDeVenta = 0
            Dim f As New frmABMCasas_de_Ventas
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog(Me)
            f.Dispose()
            llenarCasasDeVentas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMCasasVentasAnterior_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The remaining handlers cover the fields of the previous tool and, like the others, only flag
    ''' the form as changed through ponerHAYCAMBIOSenTRUE.
    ''' </summary>
    Private Sub txtIDNroAnterior_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDNroAnterior.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboHerramientasModelosAnterior_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHerramientasModelosAnterior.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtnro_serie_anterior_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnro_serie_anterior.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub cboCasasVentasAnterior_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCasasVentasAnterior.SelectedIndexChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub txtnro_factura_anterior_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnro_factura_anterior.TextChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
    Private Sub dtfec_compra_anterior_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfec_compra_anterior.ValueChanged
        ponerHAYCAMBIOSenTRUE()
    End Sub
End Class
