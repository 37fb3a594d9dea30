' Records a purchase delivery note: the user picks a supplier, whose details fill the text boxes
' beside the combo, sets branch and note numbers, and builds a list of lines that are either spare
' parts chosen from two linked combos or free-text concepts. Each ListaItems row carries what
' saving needs: column 0 the formatted quantity, 1 the description, 2 the kind ("repuesto" or
' "concepto"), 3 the combo index and 4 the spare part ID. On confirm the header is saved first,
' and its returned ID links each saved item. Each item's returned ID then links one concept or
' spare part row. The flags datosLlenosProveedor and datosLlenosRepuestos keep the combo change
' handlers idle while the combos are being rebound, and every handler catches its own exceptions,
' shows them and logs them with the form and method name.
Imports ClasesGestionQuick

Public Class frmAltaRemitoCompra
    Dim datosLlenosProveedor As Boolean 'para cuando el combo de proveedores se llena por primera vez
    Dim datosLlenosRepuestos As Boolean 'para cuando el combo de repuestos se llena por primera vez
    ''' <summary>
    ''' ID of the header just saved in btnConfirmar_Click, read after guardarRemito_Compra and set
    ''' as the parent key of every item of that note.
    ''' </summary>
    Dim Mayor_idRemitoCompra As Long
    ''' <summary>
    ''' ID of the item saved in the current pass of the confirm loop; the concept or spare part link
    ''' row of that same pass takes it.
    ''' </summary>
    Dim Mayor_idItemRemitoCompra As Long
    ''' <summary>
    ''' ID of the concept row saved in the current confirm pass, passed on to its link row.
    ''' </summary>
    Dim Mayor_idConceptoCompra As Long
    ''' <summary>
    ''' Row chosen by double click; its values go back to the inputs before the row is removed.
    ''' </summary>
    Dim indiceListaItemsSeleccionado As Integer
    ''' <summary>
    ''' Message buffer shared by btnHelp_Click and btnConfirmar_Click; each starts it over with "="
    ''' before appending, so no text carries over between them.
    ''' </summary>
    Dim strMensaje As String
    ''' <summary>
    ''' Form-level loop counter used by both the duplicate check in btnAgregar_Click and the save
    ''' loop in btnConfirmar_Click; neither loop calls the other, so the shared value is never
    ''' needed across them.
    ''' </summary>
    Dim i As Integer

    ''' <summary>
    ''' Turns the main menu entry for this form back on once the form is disposed, whether it was
    ''' closed by button or otherwise.
    ''' </summary>
    Private Sub frmAltaRemitoCompra_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuItemAgregarRemitosCompras.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaRemitoCompra_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: suppliers are bound first, the branch box is filled before
    ''' actualizarNroRemitoCompra reads it, and the spare parts come last; the closing handler call
    ''' runs after datosLlenosProveedor is True, so it refreshes the supplier details.
    ''' </summary>
    Private Sub frmAltaRemitoCompra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            dtpfec_remito_compra.Value = Date.Now

            llenarProveedores()

            ' The note number below is derived from whatever text getNroSucComprobante(1) puts
            ' here, so this line must come first.
            txtnro_suc_remito_compra.Text = getNroSucComprobante(1)
            actualizarNroRemitoCompra(txtnro_suc_remito_compra.Text)

            llenarRepuestos()

            CboProveedores_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaRemitoCompra_Load")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Proposes the next note number for a branch: the highest stored number for that branch plus
    ''' one, formatted by getNroComprobante. E.g. if getMayor_Nro_Remito returns 41, the box gets
    ''' getNroComprobante(42). Branch text that fails esNumeroPositivo shows a warning, selects the
    ''' text, and leaves the note number as it was.
    ''' </summary>
    Private Sub actualizarNroRemitoCompra(ByVal nro_suc As String)
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not clsUtilidades.esNumeroPositivo(nro_suc) Then
                MessageBox.Show("El número de sucursal ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtnro_suc_remito_compra.Select(0, txtnro_suc_remito_compra.Text.Length)
                txtnro_suc_remito_compra.Focus()
                ' Exit Sub leaves the method without reaching the cursor reset after End Try, so
                ' the cursor is reset here first.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' getMayor_Nro_Remito is looked up per branch, so two branches keep separate number
            ' series.
            txtnro_remito_compra.Text = getNroComprobante(clsRemito_Compra.getMayor_Nro_Remito(nro_suc) + 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarNroRemitoCompra")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Both spare part combos are bound to the same DataView, so a given index means the same spare
    ''' part in either one; the two SelectedIndexChanged handlers rely on this to keep code and
    ''' model in step. The flag is False while DataSource is set, so the events raised by binding
    ''' are ignored.
    ''' </summary>
    Sub llenarRepuestos()
        Try
            Dim dsConsultaRepuestos As DataView
            Me.datosLlenosRepuestos = False
            ' An empty filter and sort with OriginalRows shows the rows of "TablaMultiple" as
            ' loaded, in table order.
            dsConsultaRepuestos = New DataView(clsRepuestos.getRepuestos_Combo_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.CboRepuestosCodigo.DataSource = dsConsultaRepuestos
            Me.CboRepuestosCodigo.DisplayMember = "Código"
            Me.CboRepuestosCodigo.ValueMember = "ID"
            Me.CboRepuestosDetalle.DataSource = dsConsultaRepuestos
            Me.CboRepuestosDetalle.DisplayMember = "Modelo"
            Me.CboRepuestosDetalle.ValueMember = "ID"
            Me.datosLlenosRepuestos = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarRepuestos")
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the supplier combo with the same flag guard as llenarRepuestos, then fills the
    ''' detail boxes directly, because the change events raised during binding were ignored.
    ''' </summary>
    Sub llenarProveedores()
        Try
            Dim dsConsultaProveedores As DataView
            Me.datosLlenosProveedor = False
            dsConsultaProveedores = New DataView(clsProveedores.getProveedores_DataSet("").Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.CboProveedores.DataSource = dsConsultaProveedores
            Me.CboProveedores.DisplayMember = "Descripción"
            Me.CboProveedores.ValueMember = "ID"
            Me.datosLlenosProveedor = True
            ' Called here so the detail boxes match whichever supplier binding left selected.
            llenarDatosProveedor()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarproveedores")
        End Try
    End Sub

    ''' <summary>
    ''' With no supplier selected, all eight detail boxes are emptied. Otherwise getProveedor loads
    ''' that supplier into the shared clsProveedor, and each getter then reads from that loaded
    ''' record, so the getters are only valid after getProveedor.
    ''' </summary>
    Private Sub llenarDatosProveedor()
        Try
            Me.Cursor = Cursors.WaitCursor
            If CboProveedores.SelectedValue = Nothing Then
                Me.txtnom_fan_porveedor.Text = ""
                Me.txtdir_proveedor.Text = ""
                Me.txttel_proveedor.Text = ""
                Me.txtloc_proveedor.Text = ""
                Me.txtCUIT_proveedor.Text = ""
                Me.txtSitIVA.Text = ""
                Me.txtib_proveedor.Text = ""
                Me.txtprov_proveedor.Text = ""
            Else
                clsProveedor.getProveedor(CboProveedores.SelectedValue)
                Me.txtnom_fan_porveedor.Text = clsProveedor.getdes_proveedor
                Me.txtdir_proveedor.Text = clsProveedor.getdir_proveedor
                Me.txttel_proveedor.Text = clsProveedor.gettel_proveedor
                Me.txtloc_proveedor.Text = clsProveedor.getloc_proveedor
                Me.txtCUIT_proveedor.Text = clsProveedor.getcuit_proveedor
                Me.txtSitIVA.Text = clsProveedor.getdes_tipo_iva
                Me.txtib_proveedor.Text = clsProveedor.getib_proveedor
                Me.txtprov_proveedor.Text = clsProveedor.getprov_proveedor
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosProveedor")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Ignored until llenarProveedores has finished binding, so binding alone never triggers a
    ''' lookup.
    ''' </summary>
    Private Sub CboProveedores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboProveedores.SelectedIndexChanged
        Try
            If datosLlenosProveedor Then
                llenarDatosProveedor()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cboproveedors_SelectedIndexChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the index to the model combo so both show the same spare part; a change with no value
    ''' selected, or one during binding, is not passed on.
    ''' </summary>
    Private Sub CboRepuestosCodigo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRepuestosCodigo.SelectedIndexChanged
        Try
            If datosLlenosRepuestos Then
                If CboRepuestosCodigo.SelectedValue <> Nothing Then
                    Me.CboRepuestosDetalle.SelectedIndex = Me.CboRepuestosCodigo.SelectedIndex
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "CboRepuestosCodigo_SelectedIndexChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the code combo handler: a model choice moves the code combo to the same row of the
    ''' shared view.
    ''' </summary>
    Private Sub CboRepuestosDetalle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRepuestosDetalle.SelectedIndexChanged
        Try
            If datosLlenosRepuestos Then
                If CboRepuestosDetalle.SelectedValue <> Nothing Then
                    Me.CboRepuestosCodigo.SelectedIndex = Me.CboRepuestosDetalle.SelectedIndex
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "CboRepuestosDetalle_SelectedIndexChanged")
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves, the typed note number is rewritten in the form getNroComprobante gives.
    ''' </summary>
    Private Sub txtnro_comprobante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnro_remito_compra.Leave
        Try
            txtnro_remito_compra.Text = getNroComprobante(txtnro_remito_compra.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtnro_comprobante_Leave")
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves, the typed branch number is rewritten in the form getNroSucComprobante
    ''' gives; the note number is not recomputed here.
    ''' </summary>
    Private Sub txtnro_suc_comprobante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnro_suc_remito_compra.Leave
        Try
            txtnro_suc_remito_compra.Text = getNroSucComprobante(txtnro_suc_remito_compra.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtnro_suc_comprobante_Leave")
        End Try
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks the first input of the tab just shown.
    ''' </summary>
    Private Sub TabuladorRepuestos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabuladorRepuestos.SelectedIndexChanged
        Try
            Select Case Me.TabuladorRepuestos.SelectedTab.Name
                Case "TabAgregarRepuestos"
                    CboRepuestosCodigo.Focus()
                Case "TabAgregarConceptos"
                    txtdes_concepto.Focus()
                Case Else
            End Select
            CboRepuestosCodigo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TabuladorRepuestos_SelectedIndexChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Opens spare part maintenance as a modal dialog, disposes it once it closes, and then rebinds
    ''' both combos so parts added or changed there can be chosen.
    ''' </summary>
    Private Sub btnABMRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmRepuestos As New frmABMRepuestos
            frmRepuestos.ShowDialog(Me)
            frmRepuestos.Dispose()
            llenarRepuestos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern for suppliers; llenarProveedores also reloads the detail boxes for whatever is
    ''' selected after rebinding.
    ''' </summary>
    Private Sub btnABMProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMProveedores.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmProveedores As New frmABMProveedores
            frmProveedores.ShowDialog(Me)
            frmProveedores.Dispose()
            llenarProveedores()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMProveedores_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' While focus is inside the item group, the Enter key adds a line; GrupoAgregarItems_Leave
    ''' gives it back to Confirmar.
    ''' </summary>
    Private Sub GrupoAgregarItems_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrupoAgregarItems.Enter
        Try
            Me.AcceptButton = btnAgregar
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "GrupoAgregarItems_Enter")
        End Try
    End Sub

    ''' <summary>
    ''' Removes every line; also called after a save when the user asks for another note.
    ''' </summary>
    Private Sub btnBorrarLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrarLista.Click
        Try
            Me.ListaItems.Items.Clear()
            Me.ListaItems.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBorrarLista_Click")
        End Try
    End Sub

    Private Sub btnLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click
        Try
            borrarDatosRepuestos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnLimpiar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the quantity to "0" and empties the concept text; the spare part combos keep their
    ''' selection.
    ''' </summary>
    Private Sub borrarDatosRepuestos()
        Try
            Me.txtcan_item.Text = "0"
            txtdes_concepto.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "borrarDatosRepuestos")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the help text for the quantity field of each line.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            strMensaje = "Datos a Ingresar por cada item de remito: " & ControlChars.Lf
            strMensaje += ControlChars.Lf
            strMensaje += "CANTIDAD: cantidad de unidades del item del remito." & ControlChars.Lf
            strMensaje += ControlChars.Lf
            MessageBox.Show(strMensaje, "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnHelp_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the quantity passes esNumeroPositivo. On failure it warns, selects
    ''' the text and returns False; an exception also leaves the result False, since it is set
    ''' before any check.
    ''' </summary>
    Private Function esIngresoDeItemValido() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            esIngresoDeItemValido = False
            If Not clsUtilidades.esNumeroPositivo(txtcan_item.Text) Then
                MessageBox.Show("La cantidad ingresada no es correcta!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcan_item.Select(0, txtcan_item.Text.Length)
                txtcan_item.Focus()
                Me.Cursor = Cursors.Default
                Exit Function
            End If

            esIngresoDeItemValido = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "esIngresoDeItemValido")
        End Try
    End Function

    ''' <summary>
    ''' Adds one line after checking the quantity, then either a non-empty concept or a selected
    ''' spare part, asking first when that part is already listed. Each new row gets five columns;
    ''' e.g. quantity 3 for the part at combo index 5 with ID 120 becomes "3.00", the model text,
    ''' "repuesto", "5", "120". The decimal separator follows the current culture.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim idItem As Integer

            If esIngresoDeItemValido() Then
                Dim esConcepto As Boolean = False
                ' A tab page is only Visible while it is the selected tab, so this tells which
                ' kind of line is being entered.
                If Me.TabAgregarConceptos.Visible Then
                    esConcepto = True 'se está cargando un concepto
                    If clsUtilidades.esCadenaVacia(txtdes_concepto.Text) Then
                        MessageBox.Show("Debe ingresar un concepto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtdes_concepto.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else 'se está cargando un repuesto
                    If Me.CboRepuestosCodigo.SelectedValue = Nothing Then
                        MessageBox.Show("Seleccione bien el Repuesto.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.CboRepuestosCodigo.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If Me.ListaItems.Items.Count > 0 Then
                        For i = 0 To Me.ListaItems.Items.Count - 1
                            ' Compares the selected spare part ID with the stored ID of each spare
                            ' part row. Each matching row asks the question again, and the first
                            ' No cancels the add.
                            If (Me.ListaItems.Items(i).SubItems(2).Text = "repuesto" AndAlso CStr(Me.CboRepuestosCodigo.SelectedValue) = Me.ListaItems.Items(i).SubItems(4).Text) Then
                                If (System.Windows.Forms.MessageBox.Show("El repuesto que intenta agregar ya fué cargado." & ControlChars.Lf & ControlChars.Lf & "Desea agregarlo de todas formas", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If

                ' Count before Add is the index the new row will have.
                idItem = Me.ListaItems.Items.Count

                ' CDbl reads the quantity with the current culture, and btnConfirmar_Click parses
                ' this formatted text back the same way.
                Me.ListaItems.Items.Add(Format(CDbl(Me.txtcan_item.Text), "0.00"))
                If esConcepto Then
                    Me.ListaItems.Items(idItem).SubItems.Add(Me.txtdes_concepto.Text)
                Else
                    Me.ListaItems.Items(idItem).SubItems.Add(Me.CboRepuestosDetalle.Text)
                End If

                If esConcepto Then
                    Me.ListaItems.Items(idItem).SubItems.Add("concepto")
                    ' Concept rows get "0" in columns 3 and 4 so every row has the same five
                    ' columns.
                    Me.ListaItems.Items(idItem).SubItems.Add("0")
                    Me.ListaItems.Items(idItem).SubItems.Add("0")
                Else
                    Me.ListaItems.Items(idItem).SubItems.Add("repuesto")
                    Me.ListaItems.Items(idItem).SubItems.Add(Me.CboRepuestosCodigo.SelectedIndex)
                    ' Column 4 keeps the spare part ID; btnConfirmar_Click and
                    ' ListaItems_DoubleClick both read it from here.
                    Me.ListaItems.Items(idItem).SubItems.Add(Me.CboRepuestosCodigo.SelectedValue)
                End If

                ' Clears the inputs for the next line through the Limpiar handler.
                Me.btnLimpiar_Click(sender, e)

                If esConcepto Then
                    Me.txtdes_concepto.Focus()
                Else
                    Me.CboRepuestosCodigo.Focus()
                End If

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAgregar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves a single selected line back into the inputs for editing and removes it from the list,
    ''' so the user must add it again with Agregar; with no row or several rows selected, nothing
    ''' happens.
    ''' </summary>
    Private Sub ListaItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaItems.DoubleClick
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.ListaItems.SelectedIndices.Count = 1 Then
                indiceListaItemsSeleccionado = Me.ListaItems.SelectedIndices(0)
                ' Column 0 is the formatted quantity, as written by btnAgregar_Click.
                Me.txtcan_item.Text = Me.ListaItems.Items(indiceListaItemsSeleccionado).SubItems(0).Text

                Select Case Me.ListaItems.Items(indiceListaItemsSeleccionado).SubItems(2).Text
                    Case "concepto"
                        Me.txtdes_concepto.Text = Me.ListaItems.Items(indiceListaItemsSeleccionado).SubItems(1).Text
                        Me.TabuladorRepuestos.SelectedTab = Me.TabAgregarConceptos
                    Case "repuesto"
                        ' Selects by subitem 4, the spare part ID, so the right part is found
                        ' even after llenarRepuestos rebinds the combo.
                        Me.CboRepuestosCodigo.SelectedValue = CLng(Me.ListaItems.Items(indiceListaItemsSeleccionado).SubItems(4).Text)
                        Me.TabuladorRepuestos.SelectedTab = Me.TabAgregarRepuestos
                    Case Else
                End Select

                ' The row is removed only after its values have been copied out.
                Me.ListaItems.Items(indiceListaItemsSeleccionado).Remove()
                Me.ListaItems.Refresh()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "ListaItems_DoubleClick")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Once focus leaves the item group, the Enter key confirms the whole note.
    ''' </summary>
    Private Sub GrupoAgregarItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrupoAgregarItems.Leave
        Try
            Me.AcceptButton = btnConfirmar
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "GrupoAgregarItems_Leave")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the supplier, the branch number, the note number, that the branch and note pair is
    ''' not already stored, and that at least one line exists. Each failure exits before anything is
    ''' saved. Then the header is saved, and each row saves an item plus its concept or spare part
    ''' link, all keyed by the IDs returned along the way.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.CboProveedores.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Proveedor.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.CboProveedores.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroPositivo(txtnro_suc_remito_compra.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Nro. Sucursal", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtnro_suc_remito_compra.Select(0, txtnro_suc_remito_compra.Text.Length)
                txtnro_suc_remito_compra.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroPositivo(txtnro_remito_compra.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Nro. Remito", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtnro_remito_compra.Select(0, txtnro_remito_compra.Text.Length)
                txtnro_remito_compra.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Checked here, after both numbers are known to be valid, so the lookup only receives
            ' numeric text.
            If clsRemito_Compra.existeRemito_Compra(txtnro_suc_remito_compra.Text, txtnro_remito_compra.Text) Then
                MessageBox.Show(clsRemito_Compra.getMensajedeError(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtnro_remito_compra.Select(0, txtnro_remito_compra.Text.Length)
                txtnro_remito_compra.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A note with no lines is rejected before the header is saved.
            If Me.ListaItems.Items.Count = 0 Then
                MessageBox.Show("Debe ingresar algún Item al Remito.!", "Nro. Remito", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Each shared record object is used in the same order: nuevo..., the setters,
            ' guardar..., and only then the get of the new ID.
            clsRemito_Compra.nuevoRemito_Compra()
            clsRemito_Compra.setfec_remito_compra(dtpfec_remito_compra.Value)
            clsRemito_Compra.setnro_suc_remito_compra(txtnro_suc_remito_compra.Text)
            clsRemito_Compra.setnro_remito_compra(txtnro_remito_compra.Text)
            clsRemito_Compra.setfk_id_proveedor(Me.CboProveedores.SelectedValue)
            clsRemito_Compra.setobs_remito_compra(txtobs_remito_compra.Text)
            clsRemito_Compra.guardarRemito_Compra()

            ' The new header's ID, as the insert gave it back. The items below link to this value.
            Mayor_idRemitoCompra = clsRemito_Compra.getid_remito_compra()

            For i = 0 To Me.ListaItems.Items.Count - 1

                clsItem_Remito_Compra.nuevoItem_Remito_Compra()
                clsItem_Remito_Compra.setfk_id_remito_compra(Mayor_idRemitoCompra)
                ' Items(i).Text is column 0, the quantity text formatted in btnAgregar_Click.
                clsItem_Remito_Compra.setcan_item_remito_compra(CDbl(Me.ListaItems.Items(i).Text))
                clsItem_Remito_Compra.guardarItem_Remito_Compra()

                Mayor_idItemRemitoCompra = clsItem_Remito_Compra.getid_item_remito_compra()

                ' Column 2 decides which link row goes with the item just saved.
                Select Case Me.ListaItems.Items(i).SubItems(2).Text
                    Case "concepto"
                        clsConcepto_Compra.nuevoConcepto_Compra()
                        clsConcepto_Compra.setdes_concepto_compra(Me.ListaItems.Items(i).SubItems(1).Text)
                        clsConcepto_Compra.guardarConcepto_Compra()

                        ' A concept row is inserted for every concept line, even when two lines
                        ' carry the same text. The link row then takes the new concept's ID.
                        Mayor_idConceptoCompra = clsConcepto_Compra.getid_concepto_compra()

                        clsConcepto_x_Item_Remito_Compra.nuevoConcepto_x_Item_Remito_Compra()
                        clsConcepto_x_Item_Remito_Compra.setfk_id_item_remito_compra(Mayor_idItemRemitoCompra)
                        clsConcepto_x_Item_Remito_Compra.setfk_id_concepto_compra(Mayor_idConceptoCompra)
                        clsConcepto_x_Item_Remito_Compra.guardarConcepto_x_Item_Remito_Compra()

                    Case "repuesto"
                        clsRepuesto_x_Item_Remito_Compra.nuevoRepuesto_x_Item_Remito_Compra()
                        clsRepuesto_x_Item_Remito_Compra.setfk_id_item_remito_compra(Mayor_idItemRemitoCompra)
                        ' Column 4 holds the spare part ID stored when the line was added.
                        clsRepuesto_x_Item_Remito_Compra.setfk_id_repuesto(CLng(Me.ListaItems.Items(i).SubItems(4).Text))
                        clsRepuesto_x_Item_Remito_Compra.guardarRepuesto_x_Item_Remito_Compra()

                    Case Else
                End Select
            Next

            ' Reached only after every line has been saved.
            strMensaje = "El Remito de Compra ha sido agregado con éxito"
            strMensaje += ControlChars.Lf & ControlChars.Lf
            strMensaje += "Desea agregar otro."
            strMensaje += ControlChars.Lf & ControlChars.Lf

            ' Yes empties the list and proposes the next number for the same branch, which now
            ' counts the note just saved. Supplier, date and observations are kept. No closes the
            ' form.
            If (MessageBox.Show(strMensaje, "Alta Remito Compra", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                btnBorrarLista_Click(sender, e)
                actualizarNroRemitoCompra(txtnro_suc_remito_compra.Text)
                CboProveedores.Focus()
            Else
                Me.Cursor = Cursors.Default
                Me.Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnConfirmar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Empties the observations box.
    ''' </summary>
    Private Sub limpiarTabOtros()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.txtobs_remito_compra.Text = ""
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "limpiarTabOtros")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
