''' <summary>
''' Registers a new work order. Load fills the priority, service, client, tool-model, store and
''' accessory lists, pins the intake date to today and proposes a weekday promised date.
''' btnAceptar_Click validates the input and saves or resolves the tool by the selected tab (new
''' tool, existing number, or an earlier number). It then saves the order, its initial state row and
''' a row per checked accessory, keyed by the id the order insert returns. Editor buttons open modal
''' forms, then reload their combo and preselect the shared global id they reset to 0 beforehand.
''' Handlers show and log their own errors.
''' </summary>
Public Class frmAltaOrden

    ''' <summary>
    ''' Accessory catalog loaded by llenarAccesorios; its "TablaMultiple" table supplies each list
    ''' item's text and Tag.
    ''' </summary>
    Private myDataset As DataSet
    ''' <summary>
    ''' Loop counter shared by several methods of this form; see k for why the ItemChecked handler
    ''' does not use it.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Used only by ListaAccesorios_ItemChecked. Changing Checked inside a For i loop raises that
    ''' handler, so a shared counter would be overwritten in the middle of the outer loop.
    ''' </summary>
    Dim k As Integer
    ''' <summary>
    ''' Counter for the accessory save loop in btnAceptar_Click.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' False while llenarClientes rebinds cboClientes, so the SelectedIndexChanged events raised by
    ''' binding and preselection do not load client details.
    ''' </summary>
    Dim clientesLlenos As Boolean = False
    ''' <summary>
    ''' Builds the confirmation and "add another" prompts shown after a save.
    ''' </summary>
    Dim strMensaje As String
    ''' <summary>
    ''' False while the accessory list is being rebuilt; ListaAccesorios_ItemChecked only recounts
    ''' when it is True.
    ''' </summary>
    Dim accesoriosLlenos As Boolean = False
    ''' <summary>
    ''' Toggle state for the check-all button: each click flips it and applies it to every item,
    ''' regardless of checks the user made by hand.
    ''' </summary>
    Dim accesoriosCheckeados As Boolean = False
    ''' <summary>
    ''' Initial order state id, read once on load and written into both the order and its
    ''' state-history row.
    ''' </summary>
    Dim idOrdenEstado As Long
    ''' <summary>
    ''' Tool id the new order points to, set by whichever tab path ran in btnAceptar_Click.
    ''' </summary>
    Dim idHerramienta As Long
    ''' <summary>
    ''' Id returned by the order insert; it is the foreign key for the state and accessory rows.
    ''' </summary>
    Dim idOrden As Long

    ''' <summary>
    ''' Hands every KeyPress the form receives to mdlSistema.ValidarAlfaNumerico together with its
    ''' event args.
    ''' </summary>
    Private Sub frmAltaOrden_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaOrden_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the tool-type combo to a view of the types table; only its text is read later, in
    ''' agregarHerramienta.
    ''' </summary>
    Sub llenarTiposHerramientas()
        Try
            'se blanquea el combo
            cboTipoHerramienta.DataSource = Nothing
            ' DataViewRowState.OriginalRows shows the rows in the version they were loaded in.
            Dim _dv As DataView = New DataView(mdlDefinicionClases.clsHerramientas.getTipos_Herramientas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTipoHerramienta.DataSource = _dv
            cboTipoHerramienta.DisplayMember = "Tipo"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTiposHerramientas")
        End Try
    End Sub
    ''' <summary>
    ''' Load order matters: the intake date is set before the promised date is derived from it, and
    ''' each global id is set or cleared before the combo that reads it is filled.
    ''' </summary>
    Private Sub frmAltaOrden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboPrioridad.Items.Clear()
            cboPrioridad.Items.Add("1 ALTA")
            cboPrioridad.Items.Add("2 MEDIA")
            cboPrioridad.Items.Add("3 BAJA")

            ' The priority is saved as the full combo text, so a new order carries "3 BAJA" unless
            ' the user picks another.
            cboPrioridad.Text = "3 BAJA"
            cboPrioridad.Refresh()
            llenarTiposHerramientas()
            'Ordenes Estados Iniciales
            mdlDefinicionClases.clsOrden_Estado.getOrdenEstadoInicial()
            ' getOrdenEstadoInicial loads the initial state into clsOrden_Estado; its id and
            ' description are then read through the getters, so that call has to come first.
            idOrdenEstado = CLng(mdlDefinicionClases.clsOrden_Estado.getid_orden_estado)
            txtdes_orden_estado.Text = mdlDefinicionClases.clsOrden_Estado.getdes_orden_estado
            dtfec_ingreso_orden.Value = Date.Now
            ' Setting Min and Max to the same moment pins the intake picker to the load time, so
            ' the user cannot change it.
            dtfec_ingreso_orden.MinDate = Date.Now
            dtfec_ingreso_orden.MaxDate = Date.Now
            ' Setting Value raises ValueChanged, which refreshes lblPrometido with the order count
            ' for that date.
            dtfec_prometido_orden.Value = dtfec_ingreso_orden.Value.AddDays(2)
            dtfec_prometido_orden.MinDate = Date.Now
            ' The promised date may range from today up to 30 days after intake.
            dtfec_prometido_orden.MaxDate = dtfec_ingreso_orden.Value.AddDays(30)
            'se verifica que la fecha  de entrega  no sea Sábado o Domingo
            For i = 1 To 3
                ' Worked cases: intake on Thursday gives Saturday, and adding 2 gives Monday;
                ' intake on Friday gives Sunday, and adding 2 gives Tuesday. The first weekday
                ' found ends the loop, and at most three shifts are tried.
                If dtfec_prometido_orden.Value.DayOfWeek = DayOfWeek.Saturday Or dtfec_prometido_orden.Value.DayOfWeek = DayOfWeek.Sunday Then
                    dtfec_prometido_orden.Value = dtfec_prometido_orden.Value.AddDays(2)
                Else
                    Exit For
                End If
            Next

            'se llenan todos los combos 
            llenarServicios()
            llenarAccesorios()
            'nulamente es para que se muestre diferente de 0 para llegado el caso que exista un id lo encuentre 
            GlobalIDCliente = 0
            ' With the global at 0, llenarClientes leaves no client selected, so one has to be
            ' chosen before saving.
            llenarClientes()
            ' Same for the models: both model combos open with nothing selected.
            GlobalIDHerramientaModelo = 0
            llenarHerramientasModelos()
            ' GlobalIDCasaDeVenta is not reset here, so a nonzero value already in it preselects
            ' that store in both store combos.
            llenarCasasDeVentas()
            ' The text shown here and the limit checked on save in the old-number tab both use
            ' GlobalPrimerNumeroHerramientaCargada.
            lblNumeroAnterior.Text = "Menor a " & CStr(GlobalPrimerNumeroHerramientaCargada)
            dtfec_compra.Value = Date.Now
            dtfec_compra_anterior.Value = Date.Now
            ' Unchecked pickers mean no purchase date: agregarHerramienta and
            ' agregarHerramientaAnterior only send the date when Checked is True.
            dtfec_compra.Checked = False
            dtfec_compra_anterior.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaOrden_Load")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the accessory list from the catalog, one item per row, with the description as text
    ''' and the row's ID in Tag; btnAceptar_Click later saves that Tag for checked items.
    ''' </summary>
    Private Sub llenarAccesorios()
        Try
            ' Cleared first so ItemChecked events raised while items are cleared and added do not
            ' recount a partial list.
            accesoriosLlenos = False
            'se borra la lista
            ListaAccesorios.Items.Clear()
            'se obtiene el Dataset
            myDataset = mdlDefinicionClases.clsOrdenes_Accesorios.getOrdenes_Accesorios_DataSet
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                'Se lee cada fila del DataSet y se las agrega en la lista
                'se agreaga la información a la lista
                ListaAccesorios.Items.Add(myDataset.Tables("TablaMultiple").Rows(i).Item("Descripción"))
                ' Items(i) matches row i because the list was emptied just before and items are
                ' appended in row order.
                ListaAccesorios.Items(i).Tag = myDataset.Tables("TablaMultiple").Rows(i).Item("ID")
            Next
            ' Set only after the loop. If the load throws, the flag stays False and the counter
            ' label is no longer updated.
            accesoriosLlenos = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarAccesorios")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the service combo with ID as its value; btnAceptar_Click saves both the shown
    ''' description and this ID.
    ''' </summary>
    Sub llenarServicios()
        Try
            'se obtiene el Dataset
            Dim _dv As DataView = New DataView(mdlDefinicionClases.clsOrdenes_Tipos_de_Servicios.getOrdenesTiposDeServicios_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboServicios.DataSource = _dv
            cboServicios.DisplayMember = "Descripcion"
            cboServicios.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarServicios")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the two model combos, one per tab, each to its own DataView so their selections stay
    ''' independent; a single shared source would tie both combos to the same current row.
    ''' </summary>
    Sub llenarHerramientasModelos()
        Try
            Dim _dv As DataView = New DataView(mdlDefinicionClases.clsHerramientas_Modelos.getModelosCodigos_Herramientas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboHerramientasModelos.DataSource = _dv
            cboHerramientasModelos.DisplayMember = "Modelo"
            cboHerramientasModelos.ValueMember = "ID"

            Dim _dv2 As DataView = New DataView(mdlDefinicionClases.clsHerramientas_Modelos.getModelosCodigos_Herramientas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboHerramientasModelosAnterior.DataSource = _dv2
            cboHerramientasModelosAnterior.DisplayMember = "Modelo"
            cboHerramientasModelosAnterior.ValueMember = "ID"

            ' A nonzero GlobalIDHerramientaModelo selects that model in both combos, and 0 clears
            ' both selections.
            If GlobalIDHerramientaModelo <> 0 Then
                cboHerramientasModelos.SelectedValue = GlobalIDHerramientaModelo
                cboHerramientasModelosAnterior.SelectedValue = GlobalIDHerramientaModelo
            Else
                cboHerramientasModelos.SelectedIndex = -1
                cboHerramientasModelosAnterior.SelectedIndex = -1
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientes")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the two store combos, except that the selection is cleared first and is
    ''' only overridden when GlobalIDCasaDeVenta is nonzero.
    ''' </summary>
    Sub llenarCasasDeVentas()
        Try

            Dim _dv As DataView = New DataView(mdlDefinicionClases.clsCasas_de_Ventas.getDescripcion_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboCasasVentas.DataSource = _dv
            cboCasasVentas.DisplayMember = "Descripcion"
            cboCasasVentas.ValueMember = "ID"
            cboCasasVentas.SelectedIndex = -1

            Dim _dv2 As DataView = New DataView(mdlDefinicionClases.clsCasas_de_Ventas.getDescripcion_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboCasasVentasAnterior.DataSource = _dv2
            cboCasasVentasAnterior.DisplayMember = "Descripcion"
            cboCasasVentasAnterior.ValueMember = "ID"
            cboCasasVentasAnterior.SelectedIndex = -1

            If GlobalIDCasaDeVenta <> 0 Then
                cboCasasVentas.SelectedValue = GlobalIDCasaDeVenta
                cboCasasVentasAnterior.SelectedValue = GlobalIDCasaDeVenta
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarCasasDeVentas")
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the client combo with ID as its value and preselects GlobalIDCliente when it is
    ''' nonzero.
    ''' </summary>
    Sub llenarClientes()
        Try
            clientesLlenos = False

            Dim _dv As DataView = New DataView(mdlDefinicionClases.clsClientes.getDescripcionTelefonos_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboClientes.DataSource = _dv
            cboClientes.DisplayMember = "Cliente"
            cboClientes.ValueMember = "ID"

            ' This preselection happens while clientesLlenos is False, so the handler skips it and
            ' the address and phone boxes keep their previous text.
            If GlobalIDCliente <> 0 Then
                cboClientes.SelectedValue = GlobalIDCliente
            Else
                cboClientes.SelectedIndex = -1
            End If

            clientesLlenos = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientes")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the client into the shared clsCliente and copies its address and "phone - mobile" into
    ''' the text boxes; getCliente must run before the getters.
    ''' </summary>
    Private Sub llenarDatosCliente(ByVal idCliente As Long)
        Try
            'se setea el cliente
            mdlDefinicionClases.clsCliente.getCliente(idCliente)
            txtdir_cliente.Text = mdlDefinicionClases.clsCliente.getdir_cliente
            ' For example, phone 1234 and mobile 5678 show as "1234 - 5678".
            txttel_cliente.Text = mdlDefinicionClases.clsCliente.gettel_cliente & " - " & mdlDefinicionClases.clsCliente.getcel_cliente
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosCliente")
        End Try
    End Sub

    Private Sub cboClientes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClientes.SelectedIndexChanged
        Try
            ' Skips the events raised while the combo is being rebound.
            If clientesLlenos = True Then
                llenarDatosCliente(CLng(cboClientes.SelectedValue))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosCliente")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the client editor modally, then rebinds the client list so that new or edited clients
    ''' appear.
    ''' </summary>
    Private Sub btnABMClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMClientes.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'se pone la variable global en 0 o NULL
            GlobalIDCliente = 0
            Dim mfrmABMClientes As New frmABMClientes
            mfrmABMClientes.StartPosition = FormStartPosition.CenterScreen
            mfrmABMClientes.ShowDialog(Me)
            mfrmABMClientes.Dispose()
            ' Selects whatever nonzero id is in GlobalIDCliente after the dialog; having been
            ' reset to 0 above, it stays unselected if the id is still 0.
            llenarClientes()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMClientes_Click")
        End Try
        ' Kept outside the Try so the cursor is restored whether or not an error was caught.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Model editor for the Nueva tab. The reload refreshes both model combos, so a model added
    ''' here also appears on the earlier-number tab.
    ''' </summary>
    Private Sub btnABMHerramientasModelos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMHerramientasModelos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'se pone la variable global en 0 o NULL
            GlobalIDHerramientaModelo = 0
            Dim mfrmABMHerramientasModelos As New frmABMHerramientasModelos
            mfrmABMHerramientasModelos.StartPosition = FormStartPosition.CenterScreen
            mfrmABMHerramientasModelos.ShowDialog(Me)
            mfrmABMHerramientasModelos.Dispose()
            llenarHerramientasModelos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMHerramientasModelos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Store editor; the reload refills both store combos and selects GlobalIDCasaDeVenta in each
    ''' when it is nonzero.
    ''' </summary>
    Private Sub btnABMCasasVentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMCasasVentas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'se pone la variable global en 0 o NULL
            GlobalIDCasaDeVenta = 0
            Dim mfrmABMCasas_de_Ventas As New frmABMCasas_de_Ventas
            mfrmABMCasas_de_Ventas.StartPosition = FormStartPosition.CenterScreen
            mfrmABMCasas_de_Ventas.ShowDialog(Me)
            mfrmABMCasas_de_Ventas.Dispose()
            llenarCasasDeVentas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMCasasVentas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Check-all toggle: the first click checks every accessory, the next unchecks every one, and
    ''' so on. Each change raises ItemChecked, so the counter label follows.
    ''' </summary>
    Private Sub btnCheckListaAccesorios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckListaAccesorios.Click

        Try
            If accesoriosCheckeados = False Then
                accesoriosCheckeados = True
                For i = 0 To ListaAccesorios.Items.Count - 1
                    ListaAccesorios.Items(i).Checked = accesoriosCheckeados
                Next
            Else
                accesoriosCheckeados = False
                For i = 0 To ListaAccesorios.Items.Count - 1
                    ListaAccesorios.Items(i).Checked = accesoriosCheckeados
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnCheckListaAccesorios_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recounts all checked items on each change instead of adjusting by one, so the label stays
    ''' right however many items changed; for example, 3 checked out of 8 shows "Seleccionados: 3".
    ''' </summary>
    Private Sub ListaAccesorios_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListaAccesorios.ItemChecked
        Dim _TotalAccesorios As Integer
        Try
            If accesoriosLlenos Then
                _TotalAccesorios = 0
                For k = 0 To ListaAccesorios.Items.Count - 1
                    If ListaAccesorios.Items(k).Checked Then
                        _TotalAccesorios += 1
                    End If
                Next
                lblAccesoriosSeleccionados.Text = "Seleccionados: " & _TotalAccesorios
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "ListaAccesorios_ItemChecked")
        End Try

    End Sub

    ''' <summary>
    ''' After the accessory editor closes, the list is rebuilt, which drops any checks made before
    ''' it was opened.
    ''' </summary>
    Private Sub btnABMOrdenesAccesorios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMOrdenesAccesorios.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim mfrmABMOrdenesAccesorios As New frmABMOrdenesAccesorios
            mfrmABMOrdenesAccesorios.ShowDialog(Me)
            mfrmABMOrdenesAccesorios.Dispose()
            llenarAccesorios()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMOrdenesAccesorios_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the order in a fixed sequence: common checks, tab checks, diagnosis, repeated invoice,
    ''' tool, order, state row, accessories, then the print or add-another prompts. A failed check
    ''' shows a message, focuses the field and leaves before anything is saved.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Solapas NORMAL MENOR A 2007
            If cboServicios.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboServicios.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A client is required on every tab.
            If cboClientes.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Cliente.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboClientes.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Tab-specific checks compare the selected tab's Name; a tab not listed here gets no
            ' tool checks.
            Select Case TabHerramienta.SelectedTab.Name
                Case TabNueva.Name
                    If cboHerramientasModelos.SelectedValue = Nothing Then
                        MessageBox.Show("Seleccione bien el Modelo de Herramienta.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        cboHerramientasModelos.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Case TabExistente.Name
                    ' Existing tool: the number must be numeric and must already exist.
                    ' btnBuscarHerramienta_Click runs the same checks.
                    If Not clsUtilidades.esNumero(txtIDHerramienta.Text) Then
                        MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Numero de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Selecting the whole text lets the user type over the wrong number.
                        txtIDHerramienta.Select(0, txtIDHerramienta.Text.Length)
                        txtIDHerramienta.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    'Buscamos si la herramienta a agregar ya existe
                    If Not clsHerramienta.existeHerramienta(CLng(txtIDHerramienta.Text)) Then
                        'se verifica si intenta buscar la herramienta 
                        'La Herramienta no Existe
                        MessageBox.Show(mdlDefinicionClases.clsHerramienta.getMensajedeError, "Herramienta Inexistente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtIDHerramienta.Select(0, txtIDHerramienta.Text.Length)
                        txtIDHerramienta.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub

                    End If
                ' Earlier-number tab: the reverse of the existing-tool case, so the number must be
                ' numeric and must not exist yet.
                Case TabNumeroAnterior.Name
                    If Not clsUtilidades.esNumero(txtIDNroAnterior.Text) Then
                        MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Numero de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                        txtIDNroAnterior.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    'se verifica si existe la herramienta a cargar
                    If mdlDefinicionClases.clsHerramienta.existeHerramienta(CLng(txtIDNroAnterior.Text)) Then
                        'se verifica que la herramienta que se intenta guardar no exista aprobado
                        MessageBox.Show("La Herramienta ya esta cargada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                        txtIDNroAnterior.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    'se verifica que el nro no sea mayor al de control 
                    If CLng(txtIDNroAnterior.Text) >= GlobalPrimerNumeroHerramientaCargada Then
                        ' Reached when the number is at or above
                        ' GlobalPrimerNumeroHerramientaCargada. For example, with that value at
                        ' 5000, 4999 passes and 5000 or more is rejected.
                        MessageBox.Show("El número ingresado esdemasiado alto", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtIDNroAnterior.Select(0, txtIDNroAnterior.Text.Length)
                        txtIDNroAnterior.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If cboHerramientasModelosAnterior.SelectedValue = Nothing Then
                        MessageBox.Show("Seleccione bien el Modelo de Herramienta.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        cboHerramientasModelosAnterior.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Case Else
            End Select

            ' The client's diagnosis is required on every tab; esCadenaVacia supplies the message
            ' shown.
            If clsUtilidades.esCadenaVacia(txtdiag_cliente_orden.Text) Then
                MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Diágnostico Cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdiag_cliente_orden.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Runs whatever tab is selected. The old-number tab uses its own store and invoice
            ' fields; the other tabs use the Nueva tab's. With no store chosen, CLng(Nothing) gives 0.
            Dim _casaVenta As Long = CLng(cboCasasVentas.SelectedValue)
            Dim _txtFactura As TextBox = txtnro_factura
            If TabHerramienta.SelectedTab.Name = TabNumeroAnterior.Name Then
                _casaVenta = CLng(cboCasasVentasAnterior.SelectedValue)
                _txtFactura = txtnro_factura_anterior
            End If
            If clsHerramienta.existeNumeroFactura_Repetido(_casaVenta, _txtFactura.Text.Trim) Then
                MessageBox.Show(clsHerramienta.getMensajedeError, "Número Factura Repetido", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                _txtFactura.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The tool step runs only once every check has passed, and it leaves the tool's id in
            ' idHerramienta for the order.
            Select Case TabHerramienta.SelectedTab.Name
                Case TabNueva.Name
                    ' agregarHerramienta rethrows on failure, so the Catch below ends the save
                    ' before any order is created.
                    agregarHerramienta()
                Case TabExistente.Name
                    ' An existing tool is not saved again; the typed number is used as its id.
                    idHerramienta = CLng(txtIDHerramienta.Text)
                Case TabNumeroAnterior.Name
                    agregarHerramientaAnterior()
                Case Else
            End Select
            'Damos de Alta la orden de trabajo.
            mdlDefinicionClases.clsOrden.nuevaOrden()
            ' The service is stored twice: its description as the initial service text, and its ID
            ' as the foreign key set below.
            mdlDefinicionClases.clsOrden.setdes_orden_tipo_de_servicio_inicial(cboServicios.Text)
            mdlDefinicionClases.clsOrden.setdiag_cliente_orden(txtdiag_cliente_orden.Text)
            ' Dates are passed as strings built by CStr, which formats them with the current
            ' culture.
            mdlDefinicionClases.clsOrden.setfec_ingreso_orden(CStr(dtfec_ingreso_orden.Value))
            mdlDefinicionClases.clsOrden.setfec_prometido_orden(CStr(dtfec_prometido_orden.Value))
            mdlDefinicionClases.clsOrden.setfk_id_cliente(CStr(cboClientes.SelectedValue))
            mdlDefinicionClases.clsOrden.setfk_id_herramienta(CStr(idHerramienta))
            mdlDefinicionClases.clsOrden.setfk_id_orden_estado(CStr(idOrdenEstado))
            mdlDefinicionClases.clsOrden.setfk_id_orden_tipo_de_servicio(CStr(cboServicios.SelectedValue))
            mdlDefinicionClases.clsOrden.setprioridad_orden(cboPrioridad.Text)
            mdlDefinicionClases.clsOrden.setobs_orden(txtobs_orden.Text)
            ' Must run after all the setters and before getid_orden is read below.
            mdlDefinicionClases.clsOrden.guardarOrden()
            ' The new order's id, as the insert gave it back. The state row and the accessory
            ' rows below are linked to this value.
            idOrden = CLng(mdlDefinicionClases.clsOrden.getid_orden())
            If TabHerramienta.SelectedTab.Name = TabExistente.Name Then
                'Como no se usan Herramientas en la orden se eliminan las que no poseen orden
                clsHerramientas.eliminarHerramientasSinOrdenes()
            End If
            'Ahora guardo el Ordenestadoxorden
            mdlDefinicionClases.clsOrden_Estado_x_Orden.nuevoOrdenEstado_x_Orden()
            ' The history row records the logged operator, the new order, the initial state, the
            ' service and the current time.
            mdlDefinicionClases.clsOrden_Estado_x_Orden.setfk_id_operario(CStr(mdlSistema.Global_idOperario))
            mdlDefinicionClases.clsOrden_Estado_x_Orden.setfk_id_orden(CStr(idOrden))
            mdlDefinicionClases.clsOrden_Estado_x_Orden.setfk_id_orden_estado(CStr(idOrdenEstado))
            mdlDefinicionClases.clsOrden_Estado_x_Orden.setfk_id_orden_tipo_de_servicio(CStr(cboServicios.SelectedValue))
            mdlDefinicionClases.clsOrden_Estado_x_Orden.setfec_orden_estado_x_orden(CStr(Date.Now))
            mdlDefinicionClases.clsOrden_Estado_x_Orden.guardarOrdenEstado_x_Orden()
            'Ahora recorro la lista vieja y la grabo en la bd if es checked 
            For j = 0 To ListaAccesorios.Items.Count - 1
                ' One association row per checked item, using the accessory ID kept in Tag; for
                ' example, 2 checked items give 2 rows for this order.
                If ListaAccesorios.Items(j).Checked Then
                    mdlDefinicionClases.clsOrden_Accesorio_x_Orden.nuevoOrdenAccesorio_x_Orden()
                    mdlDefinicionClases.clsOrden_Accesorio_x_Orden.setfk_id_orden(CStr(idOrden))
                    mdlDefinicionClases.clsOrden_Accesorio_x_Orden.setfk_id_orden_accesorio(CStr(ListaAccesorios.Items(j).Tag))
                    mdlDefinicionClases.clsOrden_Accesorio_x_Orden.guardarOrdenAccesorio_x_Orden()
                End If
            Next
            ' The summary shows the order and tool ids and asks whether to print.
            strMensaje = "La Orden ha sido agregada con éxito !!."
            strMensaje += ControlChars.Lf & ControlChars.Lf
            strMensaje += "Orden: " & CStr(idOrden)
            strMensaje += ControlChars.Lf
            strMensaje += "Herramienta: " & CStr(idHerramienta)
            strMensaje += ControlChars.Lf & ControlChars.Lf
            strMensaje += "Desea imprimirla."
            strMensaje += ControlChars.Lf & ControlChars.Lf
            If MessageBox.Show(strMensaje, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Answering Yes to "Imprimir Directo" calls imprimirOrden with False, and No calls
                ' it with True; both paths then close the form.
                If MessageBox.Show("Imprimir Directo", "Imprimir", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    imprimirOrden(idOrden, False)
                    Me.Close()
                Else
                    imprimirOrden(idOrden, True)
                    Me.Close()
                End If
            Else
                ' When not printing, Yes keeps the form open and clears it through LimpiarCampos
                ' for another order, and No closes it.
                strMensaje = "Desea agregar otra."
                strMensaje += ControlChars.Lf & ControlChars.Lf
                If MessageBox.Show(strMensaje, "Alta Orden", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    LimpiarCampos()
                    cboServicios.Focus()
                Else
                    Me.Cursor = Cursors.Default
                    Me.Close()
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves a new tool from the Nueva tab. Its id is the one the insert gives back.
    ''' </summary>
    Private Sub agregarHerramienta()
        Try
            mdlDefinicionClases.clsHerramienta.nuevaHerramienta()
            ' The store is optional; without one, fk_id_casa_de_venta is left as nuevaHerramienta
            ' set it.
            If cboCasasVentas.SelectedValue <> Nothing Then
                mdlDefinicionClases.clsHerramienta.setfk_id_casa_de_venta(CStr(cboCasasVentas.SelectedValue))
            End If
            mdlDefinicionClases.clsHerramienta.setfk_id_herramienta_modelo(CStr(cboHerramientasModelos.SelectedValue))
            mdlDefinicionClases.clsHerramienta.setnro_fac_herramienta(CStr(txtnro_factura.Text))
            mdlDefinicionClases.clsHerramienta.setnro_serie_herramienta(CStr(txtnro_serie.Text))
            ' Tool type and manufacture date are set only on this path, not for earlier-number
            ' tools.
            mdlDefinicionClases.clsHerramienta.settipo_herramienta(cboTipoHerramienta.Text.Trim)
            If dtfec_compra.Checked Then
                mdlDefinicionClases.clsHerramienta.setfec_com_herramienta(CStr(dtfec_compra.Value))
            End If
            mdlDefinicionClases.clsHerramienta.setfec_fab_herramienta(CStr(txtfec_fab_herramienta.Text.Trim))
            mdlDefinicionClases.clsHerramienta.guardarHerramienta()
            ' Read after guardarHerramienta so the id is the one the insert produced.
            idHerramienta = CLng(mdlDefinicionClases.clsHerramienta.getid_herramienta())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "agregarHerramienta")
            ' Rethrown after showing and logging, so btnAceptar_Click stops instead of saving an
            ' order without a tool id.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves a tool typed on the earlier-number tab under the number the user entered.
    ''' btnAceptar_Click has already checked that number to be numeric, unused and below
    ''' GlobalPrimerNumeroHerramientaCargada.
    ''' </summary>
    Private Sub agregarHerramientaAnterior()
        Try
            mdlDefinicionClases.clsHerramienta.nuevaHerramienta()

            If cboCasasVentasAnterior.SelectedValue <> Nothing Then
                mdlDefinicionClases.clsHerramienta.setfk_id_casa_de_venta(CStr(cboCasasVentasAnterior.SelectedValue))
            End If
            mdlDefinicionClases.clsHerramienta.setfk_id_herramienta_modelo(CStr(cboHerramientasModelosAnterior.SelectedValue))
            mdlDefinicionClases.clsHerramienta.setnro_fac_herramienta(CStr(txtnro_factura_anterior.Text))
            mdlDefinicionClases.clsHerramienta.setnro_serie_herramienta(CStr(txtnro_serie_anterior.Text))
            If dtfec_compra_anterior.Checked Then
                mdlDefinicionClases.clsHerramienta.setfec_com_herramienta(CStr(dtfec_compra_anterior.Value))
            End If
            ' The chosen number is passed to the save instead of taking an id from the insert.
            mdlDefinicionClases.clsHerramienta.guardarHerramientaAnterior(CLng(txtIDNroAnterior.Text))
            ' se guarda con el valor del anterior 
            idHerramienta = CLng(txtIDNroAnterior.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "agregarHerramientaAnterior")
            ' Rethrown as in agregarHerramienta, so no order is saved when this fails.
            Throw
        End Try
    End Sub

    Private Sub btnLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click
        LimpiarCampos()
    End Sub

    ''' <summary>
    ''' Prepares the form for another order: it refreshes the promised-date count and clears serial,
    ''' invoice, diagnosis, observations and accessory checks. Client, service, priority, dates,
    ''' selected tab, combo choices and the other tabs' text boxes are kept.
    ''' </summary>
    Private Sub LimpiarCampos()
        Try
            lblPrometido.Text = "Prometido("
            ' The label reads "Prometido(n):", where n is what
            ' getCantidad_de_Ordenes_Fecha_Prometido returns for the picked date; for example,
            ' "Prometido(4):".
            lblPrometido.Text = lblPrometido.Text & clsOrdenes.getCantidad_de_Ordenes_Fecha_Prometido(CStr(dtfec_prometido_orden.Value))
            lblPrometido.Text = lblPrometido.Text & ")" & ":"
            txtnro_serie.Text = ""
            txtnro_factura.Text = ""
            txtdiag_cliente_orden.Text = ""
            txtobs_orden.Text = ""
            ' Each item that changes raises ItemChecked, which recomputes the counter label.
            For i = 0 To ListaAccesorios.Items.Count - 1
                ListaAccesorios.Items(i).Checked = False
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "LimpiarCampos")
        End Try
    End Sub

    ''' <summary>
    ''' Shows an existing tool's details after the same numeric and existence checks used on the
    ''' existing-tool tab.
    ''' </summary>
    Private Sub btnBuscarHerramienta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarHerramienta.Click
        Try
            If Not clsUtilidades.esNumero(txtIDHerramienta.Text) Then
                MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Numero de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtIDHerramienta.Select(0, txtIDHerramienta.Text.Length)
                txtIDHerramienta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'Buscamos si la herramienta a agregar ya existe
            If Not clsHerramienta.existeHerramienta(CLng(txtIDHerramienta.Text)) Then
                'se verifica si intenta buscar la herramienta 
                'La Herramienta no Existe
                MessageBox.Show(mdlDefinicionClases.clsHerramienta.getMensajedeError, "Herramienta Inexistente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtIDHerramienta.Select(0, txtIDHerramienta.Text.Length)
                txtIDHerramienta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' si ya existe mostramos la información 
            Dim frmHerramienta As New frmInfoHerramienta
            ' Set before ShowDialog so the dialog has the id when it opens.
            frmHerramienta.idHerramienta = CLng(txtIDHerramienta.Text)
            frmHerramienta.ShowDialog(Me)
            frmHerramienta.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBuscarHerramienta_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps lblPrometido in step with the picker, including the value changes made during Load.
    ''' </summary>
    Private Sub dtfec_prometido_orden_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfec_prometido_orden.ValueChanged
        Try
            lblPrometido.Text = "Prometido("
            lblPrometido.Text = lblPrometido.Text & clsOrdenes.getCantidad_de_Ordenes_Fecha_Prometido(CStr(dtfec_prometido_orden.Value))
            lblPrometido.Text = lblPrometido.Text & ")" & ":"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "dtfec_prometido_orden_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Model editor opened from the earlier-number tab; it does the same reload as
    ''' btnABMHerramientasModelos_Click and refreshes both model combos.
    ''' </summary>
    Private Sub btnABMHerramientasModelosAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMHerramientasModelosAnterior.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'se pone la variable global en 0 o NULL
            GlobalIDHerramientaModelo = 0
            Dim mfrmABMHerramientasModelos As New frmABMHerramientasModelos
            mfrmABMHerramientasModelos.StartPosition = FormStartPosition.CenterScreen
            mfrmABMHerramientasModelos.ShowDialog(Me)
            mfrmABMHerramientasModelos.Dispose()
            llenarHerramientasModelos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMHerramientasModelosAnterior_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Store editor opened from the earlier-number tab; it behaves like btnABMCasasVentas_Click and
    ''' refreshes both store combos.
    ''' </summary>
    Private Sub btnABMCasasVentasAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMCasasVentasAnterior.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'se pone la variable global en 0 o NULL
            GlobalIDCasaDeVenta = 0
            Dim mfrmABMCasas_de_Ventas As New frmABMCasas_de_Ventas
            mfrmABMCasas_de_Ventas.StartPosition = FormStartPosition.CenterScreen
            mfrmABMCasas_de_Ventas.ShowDialog(Me)
            mfrmABMCasas_de_Ventas.Dispose()
            llenarCasasDeVentas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMCasasVentasAnterior_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub


End Class
