''' <summary>
''' A Windows Forms dialog that either adds a new spare part or edits an existing one, chosen by
''' esAlta. On Load it binds the brand, shelf, row and column combo boxes to data sets, and in edit
''' mode it loads the record for idRepuesto into clsRepuesto and copies each getter's value into the
''' controls. Accept checks the fields in a fixed order and stops at the first failure with a
''' warning and focus on that field. It then rejects a duplicated code, copies the control values
''' into clsRepuesto through its setters and either saves a new record or updates the one keyed by
''' idRepuesto. Any exception is shown in a message box and logged through
''' TXTAccess.escribirLineaError with the form name and method name appended.
''' </summary>
Public Class frmAltaEditarRepuesto

    ''' <summary>
    ''' Defaults to True, so the form opens in add mode unless the caller sets it to False before
    ''' Load runs; Load and btnAceptar_Click both read it.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Used only in edit mode: to load the record on Load, to exclude that record from the
    ''' duplicate-code check, and as the key passed to clsRepuesto.actualizarRepuesto.
    ''' </summary>
    Public idRepuesto As Long
    ''' <summary>
    ''' Holds the confirmation text; guardarRepuesto and actualizarRepuesto each rebuild it from
    ''' scratch before showing it.
    ''' </summary>
    Private strMensaje As String

    ''' <summary>
    ''' Hands every key press on the form to ValidarAlfaNumerico together with its event args; an
    ''' error there is reported and logged but leaves the form open.
    ''' </summary>
    Private Sub frmAltaEditarRepuesto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is the exception message, the form's Name and the method name,
            ' separated by single spaces, so each entry can be traced to this handler.
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarRepuesto_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaEditarRepuesto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The four lists are filled before the record is read, so the SelectedValue and Text
            ' assignments below have items to match against.
            llenarMarcas()
            llenarEstanterias()
            llenarFilas()
            llenarColumnas()

            If Not esAlta Then

                Me.Text = "Edite los datos del repuesto"

                ' getRepuesto loads the record into clsRepuesto, and the getters that follow read
                ' from it, so this call must come first.
                clsRepuesto.getRepuesto(idRepuesto)
                Me.txtcod_repuesto.Text = clsRepuesto.getcod_repuesto()
                Me.txtdes_repuesto.Text = clsRepuesto.getdes_repuesto()
                Me.txtcosto_neto_repuesto.Text = clsRepuesto.getcosto_neto_repuesto()
                Me.txtprecio_neto_repuesto.Text = clsRepuesto.getprecio_neto_repuesto()
                Me.txtporc_iva_repuesto.Text = clsRepuesto.getporc_iva_repuesto()
                ' Selects the brand whose ID column, set as ValueMember in llenarMarcas, matches
                ' the record's brand key.
                Me.CboMarcas.SelectedValue = CLng(clsRepuesto.getfk_id_repuesto_marca())
                Me.txtstock_min_repuesto.Text = clsRepuesto.getstock_min_repuesto()
                Me.txtstock_ide_repuesto.Text = clsRepuesto.getstock_ide_repuesto()
                ' The location combos set only a DisplayMember, so the stored shelf, row and
                ' column are restored through Text rather than SelectedValue.
                Me.cboUbiEstanterias.Text = clsRepuesto.getubi_estanteria_repuesto()
                Me.cboUbiFilas.Text = clsRepuesto.getubi_fila_repuesto()
                Me.cboUbiColumnas.Text = clsRepuesto.getubi_columna_repuesto()

                ' Selecting the whole code means the user's first keystroke replaces it.
                Me.txtcod_repuesto.Select(0, Me.txtcod_repuesto.Text.Length)
                Me.txtcod_repuesto.Focus()

            End If


        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarRepuesto_Load")
        End Try
    End Sub

    Sub llenarEstanterias()

        Try

            ' Clearing DataSource first drops the previous binding, so this method can be called
            ' again to rebind.
            Me.cboUbiEstanterias.DataSource = Nothing

            Dim viewSimulado As DataView

            ' The view has no filter and no sort, and OriginalRows shows the rows as they were
            ' loaded, using the original values of any edited rows.
            viewSimulado = New DataView(clsRepuestos.getUbi_Estanterias_DataSet.Tables.Item("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            Me.cboUbiEstanterias.DataSource = viewSimulado

            ' Only the Estanterias column is shown; the chosen text is what guardarRepuesto and
            ' actualizarRepuesto later store.
            Me.cboUbiEstanterias.DisplayMember = "Estanterias"

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarEstanterias")
        End Try


    End Sub

    Sub llenarFilas()

        Try

            Me.cboUbiFilas.DataSource = Nothing

            Dim viewSimulado As DataView

            ' Built the same way as the shelf list, from the TablaMultiple table of the rows data
            ' set.
            viewSimulado = New DataView(clsRepuestos.getUbi_Filas_DataSet.Tables.Item("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            Me.cboUbiFilas.DataSource = viewSimulado

            Me.cboUbiFilas.DisplayMember = "Filas"

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarFilas")
        End Try


    End Sub

    Sub llenarColumnas()

        Try

            Me.cboUbiColumnas.DataSource = Nothing
            Dim viewSimulado As DataView

            ' Built the same way as the shelf list, from the TablaMultiple table of the columns
            ' data set.
            viewSimulado = New DataView(clsRepuestos.getUbi_Columnas_DataSet.Tables.Item("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            Me.cboUbiColumnas.DataSource = viewSimulado

            Me.cboUbiColumnas.DisplayMember = "Columnas"


        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarColumnas")
        End Try


    End Sub

    Sub llenarMarcas()

        Try

            Dim viewSimulado As DataView

            ' Also called again after the brand maintenance dialog closes, so brands added or
            ' changed there appear in the list.
            viewSimulado = New DataView(clsRepuestos_Marcas.getRepuestos_Marcas_DataSet.Tables.Item("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            Me.CboMarcas.DataSource = viewSimulado

            ' Users see the description, while SelectedValue yields the ID; that value is checked
            ' before saving and passed to setfk_id_repuesto_marca.
            Me.CboMarcas.DisplayMember = "Descripción"
            Me.CboMarcas.ValueMember = "ID"


        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarMarcas")
        End Try


    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try

            ' The wait cursor is restored on each validation exit inside the save and update
            ' methods, and again after the Try block.
            Me.Cursor = Cursors.WaitCursor

            ' In add mode a record is inserted; in edit mode the record for idRepuesto is updated.
            If esAlta Then
                guardarRepuesto()
            Else
                actualizarRepuesto()
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        ' Runs after both the normal path and a caught exception, so the cursor is reset in either
        ' case.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarRepuesto()
        Try

            ' Each check shows the message from clsUtilidades.getMensajeError under the field's
            ' caption and exits; only the first failing field is reported, checked in the order
            ' code, model, cost, price, VAT, brand, minimum stock, ideal stock.
            If clsUtilidades.esCadenaVacia(Me.txtcod_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Código", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcod_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            If clsUtilidades.esCadenaVacia(Me.txtdes_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtdes_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' Cost, price, VAT percentage and both stock levels must pass esNumeroCero_o_Positivo,
            ' which accepts zero.
            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtcosto_neto_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Costo Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcosto_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtprecio_neto_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Precio Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtprecio_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtporc_iva_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtporc_iva_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Assigning Text to itself makes the combo match its typed text against the list
            ' again, so SelectedValue follows what is shown rather than an earlier selection.
            Me.CboMarcas.Text = Me.CboMarcas.Text

            ' Both operands are Object, so this comparison is made at run time, where Nothing
            ' equals numeric zero. A brand with ID 0 is therefore rejected along with no
            ' selection.
            If Me.CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtstock_min_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Stock Mínimo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtstock_min_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtstock_ide_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Stock Ideal", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtstock_ide_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            'ver si existe el repuesto
            If clsRepuesto.esRepuestoRepetido(Me.txtcod_repuesto.Text) Then
                ' The duplicate-code message comes from clsRepuesto, and the code text is selected
                ' so it can be retyped at once.
                MessageBox.Show(clsRepuesto.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcod_repuesto.Select(0, Me.txtcod_repuesto.Text.Length)
                Me.txtcod_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' nuevoRepuesto is called before the setters. The setters pass the control texts
            ' unconverted, and the brand key is converted to a string, before guardarRepuesto
            ' writes the record.
            clsRepuesto.nuevoRepuesto()
            clsRepuesto.setcod_repuesto(Me.txtcod_repuesto.Text)
            clsRepuesto.setdes_repuesto(Me.txtdes_repuesto.Text)
            clsRepuesto.setcosto_neto_repuesto(Me.txtcosto_neto_repuesto.Text)
            clsRepuesto.setporc_iva_repuesto(Me.txtporc_iva_repuesto.Text)
            clsRepuesto.setprecio_neto_repuesto(Me.txtprecio_neto_repuesto.Text)
            clsRepuesto.setfk_id_repuesto_marca(CStr(Me.CboMarcas.SelectedValue))
            clsRepuesto.setstock_min_repuesto(Me.txtstock_min_repuesto.Text)
            clsRepuesto.setstock_ide_repuesto(Me.txtstock_ide_repuesto.Text)
            clsRepuesto.setubi_columna_repuesto(Me.cboUbiColumnas.Text)
            clsRepuesto.setubi_estanteria_repuesto(Me.cboUbiEstanterias.Text)
            clsRepuesto.setubi_fila_repuesto(Me.cboUbiFilas.Text)

            clsRepuesto.guardarRepuesto()

            ' Two line feeds after each sentence space out the question; Yes keeps the dialog open
            ' for another entry.
            strMensaje = "El Repuesto ha sido agregado con éxito !!."
            strMensaje += vbLf & vbLf
            strMensaje += "Desea agregar otro."
            strMensaje += vbLf & vbLf

            If System.Windows.Forms.MessageBox.Show(strMensaje, "Alta Repuesto", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' Only code, model, cost, price and the two stock levels are reset. The VAT
                ' percentage, the brand and the three location combos keep their values for the
                ' next part.
                Me.txtcod_repuesto.Text = ""
                Me.txtdes_repuesto.Text = ""
                Me.txtcosto_neto_repuesto.Text = "0.00"
                Me.txtprecio_neto_repuesto.Text = "0.00"
                Me.txtstock_ide_repuesto.Text = "0"
                Me.txtstock_min_repuesto.Text = "0"

                ' Focus returns to the code field so the next part can be typed straight away.
                Me.txtcod_repuesto.Focus()

            Else
                Me.Cursor = Cursors.Default
                ' No ends the add session by closing the form.
                Me.Close()

            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarRepuesto")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same checks in the same order as guardarRepuesto. The duplicate check excludes the
    ''' record being edited, so keeping its own code is allowed; the update is keyed by idRepuesto,
    ''' and the form closes after one success.
    ''' </summary>
    Private Sub actualizarRepuesto()
        Try


            If clsUtilidades.esCadenaVacia(Me.txtcod_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Código", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcod_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            If clsUtilidades.esCadenaVacia(Me.txtdes_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtdes_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtcosto_neto_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Costo Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcosto_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtprecio_neto_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Precio Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtprecio_neto_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtporc_iva_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtporc_iva_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Me.CboMarcas.Text = Me.CboMarcas.Text

            If Me.CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtstock_min_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Stock Mínimo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtstock_min_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(Me.txtstock_ide_repuesto.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Stock Ideal", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtstock_ide_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'ver si existe el repuesto
            If clsRepuesto.esRepuestoRepetidoActualizar(Me.txtcod_repuesto.Text, Me.idRepuesto) Then
                ' Passing idRepuesto lets esRepuestoRepetidoActualizar ignore the record that is
                ' being edited when it looks for the code.
                MessageBox.Show(clsRepuesto.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtcod_repuesto.Select(0, Me.txtcod_repuesto.Text.Length)
                Me.txtcod_repuesto.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Same setter sequence as in guardarRepuesto, so both paths send the same fields in
            ' the same form.
            clsRepuesto.nuevoRepuesto()
            clsRepuesto.setcod_repuesto(Me.txtcod_repuesto.Text)
            clsRepuesto.setdes_repuesto(Me.txtdes_repuesto.Text)
            clsRepuesto.setcosto_neto_repuesto(Me.txtcosto_neto_repuesto.Text)
            clsRepuesto.setporc_iva_repuesto(Me.txtporc_iva_repuesto.Text)
            clsRepuesto.setprecio_neto_repuesto(Me.txtprecio_neto_repuesto.Text)
            clsRepuesto.setfk_id_repuesto_marca(CStr(Me.CboMarcas.SelectedValue))
            clsRepuesto.setstock_min_repuesto(Me.txtstock_min_repuesto.Text)
            clsRepuesto.setstock_ide_repuesto(Me.txtstock_ide_repuesto.Text)
            clsRepuesto.setubi_columna_repuesto(Me.cboUbiColumnas.Text)
            clsRepuesto.setubi_estanteria_repuesto(Me.cboUbiEstanterias.Text)
            clsRepuesto.setubi_fila_repuesto(Me.cboUbiFilas.Text)

            ' Writes the values set above to the record with this ID.
            clsRepuesto.actualizarRepuesto(Me.idRepuesto)

            strMensaje = "El Repuesto ha sido actualizado con éxito !!."

            System.Windows.Forms.MessageBox.Show(strMensaje, "Editar Repuesto", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default
            Me.Close()


        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarRepuesto")
        End Try
        ' Resets the cursor whether the update succeeded, failed validation or raised a caught
        ' exception.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the brand maintenance form modally, and the Using block disposes it once it closes.
    ''' The brand list is then rebound so the combo reflects any changes made there.
    ''' </summary>
    Private Sub btnABMMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMMarcas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Using frmRepuestosMarca As New frmABMRepuestosMarcas
                frmRepuestosMarca.ShowDialog(Me)
            End Using
            llenarMarcas()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMMarcas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
