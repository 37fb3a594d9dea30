' A form for adding a new customer or editing an existing one, with the mode chosen by esAlta and
' idCliente before it is shown. On load it binds the lookup combo boxes to DataViews over each
' dataset's "TablaMultiple" table. In edit mode it then loads the record through clsCliente and
' copies each getter into its control. Accept validates the name, IVA situation and category,
' checks for a duplicate by name and phone, and stages every field into clsCliente through its
' setters before saving or updating. On close, idCliente is copied to mdlSistema.GlobalIDCliente,
' and every handler shows its errors in a message box and logs them through
' TXTAccess.escribirLineaError.
Option Explicit On

Public Class frmAltaEditarCliente

   ''' <summary>
   ''' Defaults to True, so a form shown without changing it opens in add mode; edit mode needs
   ''' esAlta = False and idCliente set before the form loads.
   ''' </summary>
   Public esAlta As Boolean = True
   ''' <summary>
   ''' In edit mode this is the record to load and update; in add mode it is filled after each
   ''' successful save, and it stays 0 (the Long default) if nothing was saved.
   ''' </summary>
   Public idCliente As Long
   ''' <summary>
   ''' Scratch text for the confirmation messages, rebuilt from scratch each time it is used.
   ''' </summary>
   Private strMensaje As String

   ''' <summary>
   ''' Runs on every close, whether through Close() after saving or by the user, so the global
   ''' always ends up with the form's current idCliente (0 after a cancelled add).
   ''' </summary>
   Private Sub frmAltaEditarCliente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      Try
         mdlSistema.GlobalIDCliente = idCliente
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarCliente_FormClosing")
      End Try
   End Sub

   ''' <summary>
   ''' Hands every key event on the form to ValidarAlfaNumerico; an exception there is shown and
   ''' logged instead of escaping the handler.
   ''' </summary>
   Private Sub frmAltaEditarCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
      Try
         ValidarAlfaNumerico(e)
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarCliente_KeyPress")
      End Try
   End Sub

   ''' <summary>
   ''' The lookup lists are bound before the edit values are assigned, because setting Text on a
   ''' bound combo can only select an existing item once its list is filled.
   ''' </summary>
   Private Sub frmAltaCliente_Load(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
   Handles MyBase.Load
      Try
         llenarTiposIVA()
         llenarBarrios()
         llenarLocalidades()
         llenarProvincias()
         llenarTransportes()
         llenarClientesCategorias()
         dtfec_ing_cliente.Value = Date.Now

         If esAlta = False Then
            Me.Text = "Edite los datos"
            ' Loads the record into clsCliente, which the getters below read from, so this call
            ' must come before them.
            clsCliente.getCliente(idCliente)

            txtdes_cliente.Text = clsCliente.getdes_cliente()
            txttel_cliente.Text = clsCliente.gettel_cliente()
            txtcel_cliente.Text = clsCliente.getcel_cliente()
            txtdir_cliente.Text = clsCliente.getdir_cliente()
            ' Barrios, localidades and provincias have no ValueMember, so only their Text matters:
            ' a value missing from the list stays as typed text and is saved that way.
            cboBarrios.Text = clsCliente.getbarrio_cliente()
            cboLocalidades.Text = clsCliente.getloc_cliente()
            cboProvincias.Text = clsCliente.getprov_cliente()
            txtcp_cliente.Text = clsCliente.getcp_cliente()
            txtmail_cliente.Text = clsCliente.getmail_cliente()
            ' CDate throws if the stored value is not a date; the catch then skips the remaining
            ' fields and the focus step.
            dtfec_ing_cliente.Value = CDate(clsCliente.getfec_ing_cliente)
            ' The IVA description is assigned as text so the combo selects the matching row, which
            ' supplies the ID that is checked and saved on accept.
            cboSitIVA.Text = clsCliente.getdes_tipo_iva
            txtcuit_cliente.Text = clsCliente.getcuit_cliente
            txtib_cliente.Text = clsCliente.getib_cliente
            ' Trimmed here to match the Trim applied when the observations are saved.
            txtobs_cliente.Text = clsCliente.getobs_cliente.Trim
            txtcont_cliente.Text = clsCliente.getcont_cliente

            cboTransportes.Text = clsCliente.getdes_transporte
            cboClientesCategorias.Text = clsCliente.getdes_cliente_categoria

            ' Selecting the whole name lets the user overwrite it by typing straight away.
            txtdes_cliente.Select(0, txtdes_cliente.Text.Length)
            txtdes_cliente.Focus()
         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaCliente_Load")
      End Try
   End Sub

   ''' <summary>
   ''' Binds the IVA combo to an unfiltered, unsorted view of the rows in their original state,
   ''' showing "Descripción" and yielding "ID" as SelectedValue; the accented column name must match
   ''' the dataset exactly.
   ''' </summary>
   Public Sub llenarTiposIVA()
      Try
         Dim dTablaTipos As New DataView(mdlDefinicionClases.clsTiposIVA.getTiposIVA_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

         cboSitIVA.DataSource = dTablaTipos
         cboSitIVA.DisplayMember = "Descripción"
         cboSitIVA.ValueMember = "ID"
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTiposIVA")
      End Try
   End Sub

   Public Sub llenarBarrios()
      Try
         ' Clearing DataSource first lets this method be called again after a save, replacing the
         ' list so that a newly typed barrio appears.
         cboBarrios.DataSource = Nothing
         Dim dTablaTipos As New DataView(mdlDefinicionClases.clsClientes.getBarrios_de_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

         cboBarrios.DataSource = dTablaTipos
         ' No ValueMember is set, so the list only offers suggestions and the saved value is taken
         ' from Text.
         cboBarrios.DisplayMember = "Barrio"
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarrios")
      End Try
   End Sub

   Public Sub llenarLocalidades()
      Try
            cboLocalidades.DataSource = Nothing
            Dim dTablaTipos As New DataView(mdlDefinicionClases.clsClientes.getLocalidades_de_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            cboLocalidades.DataSource = dTablaTipos
            cboLocalidades.DisplayMember = "Localidad"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarLocalidades")
      End Try
   End Sub

   Public Sub llenarProvincias()
      Try
            cboProvincias.DataSource = Nothing
            Dim dTablaTipos As New DataView(mdlDefinicionClases.clsClientes.getProvincias_de_Clientes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            cboProvincias.DataSource = dTablaTipos
            cboProvincias.DisplayMember = "Provincia"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarProvincias")
      End Try
   End Sub

   ''' <summary>
   ''' Picks insert or update by esAlta. Both called methods catch their own exceptions, and the
   ''' cursor reset after End Try runs on every path.
   ''' </summary>
   Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
      Try
         Me.Cursor = Windows.Forms.Cursors.WaitCursor
         If esAlta = True Then
            guardarCliente()
         Else
            actualizarCliente()
         End If
         Me.Cursor = Windows.Forms.Cursors.Default
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
      End Try
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub guardarCliente()
      Try
         ' The warning text comes from clsUtilidades.getMensajeError, after esCadenaVacia has
         ' judged the name empty.
         If clsUtilidades.esCadenaVacia(txtdes_cliente.Text) Then
            MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtdes_cliente.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         ' Reassigning Text makes the combo look the typed text up among its items again, so a
         ' typed description selects its row and ID before SelectedValue is checked.
         cboSitIVA.Text = cboSitIVA.Text
         ' With Option Strict off this is a value comparison against Nothing, so no selection
         ' fails it, and so does a numeric ID of 0.
         If cboSitIVA.SelectedValue = Nothing Then
            MessageBox.Show("Seleccione bien la Situación de IVA.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSitIVA.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         cboClientesCategorias.Text = cboClientesCategorias.Text
         If cboClientesCategorias.SelectedValue = Nothing Then
            MessageBox.Show("Seleccione bien la Categoría.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboClientesCategorias.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         ' The duplicate test uses the name and phone as typed; on a match the message comes from
         ' clsCliente and nothing is saved.
         If clsCliente.esClienteRepetido(txtdes_cliente.Text, txttel_cliente.Text) = True Then
            MessageBox.Show(clsCliente.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtdes_cliente.Select(0, txtdes_cliente.Text.Length)
            txtdes_cliente.Focus()
            Me.Cursor = Cursors.Default
         Else
            ' Starts a new record in clsCliente onto which the setters below stage each field;
            ' clsCliente.guardarCliente then writes what was staged.
            clsCliente.nuevoCliente()
            clsCliente.setdes_cliente(txtdes_cliente.Text)
            clsCliente.settel_cliente(txttel_cliente.Text)
            clsCliente.setcel_cliente(txtcel_cliente.Text)
            clsCliente.setdir_cliente(txtdir_cliente.Text)
            ' These three are stored uppercase, e.g. a typed "centro" is saved as "CENTRO".
            clsCliente.setbarrio_cliente(cboBarrios.Text.ToUpper)
            clsCliente.setloc_cliente(cboLocalidades.Text.ToUpper)
            clsCliente.setprov_cliente(cboProvincias.Text.ToUpper)
            clsCliente.setcp_cliente(txtcp_cliente.Text)
            clsCliente.setmail_cliente(txtmail_cliente.Text)
            clsCliente.setfec_ing_cliente(dtfec_ing_cliente.Value)
            ' The IVA ID is passed as the raw SelectedValue, unlike the category and transport
            ' IDs, which go through CLng.
            clsCliente.setfk_id_tipo_iva(cboSitIVA.SelectedValue)
            clsCliente.setcuit_cliente(txtcuit_cliente.Text)
            clsCliente.setobs_cliente(txtobs_cliente.Text.Trim)
            clsCliente.setib_cliente(txtib_cliente.Text)
            clsCliente.setcont_cliente(txtcont_cliente.Text)
            clsCliente.setfk_id_cliente_categoria(CLng(cboClientesCategorias.SelectedValue))
            ' The transport is optional: with no selection, such as the -1 index left by
            ' llenarTransportes, its setter is skipped, and so is an ID of 0 under the same
            ' Nothing comparison.
            If cboTransportes.SelectedValue <> Nothing Then
               clsCliente.setfk_id_transporte(CLng(cboTransportes.SelectedValue))
            End If

            clsCliente.guardarCliente()
            ' The new customer's id, as the insert gave it back.
            idCliente = CLng(clsCliente.getid_cliente)

            ' Builds a two-part prompt, separated by blank lines, asking whether to add another
            ' customer.
            strMensaje = "El Cliente ha sido agregado con éxito !!."
            strMensaje = strMensaje & vbLf & vbLf
            strMensaje = strMensaje & "Desea agregar otro."
            strMensaje = strMensaje & vbLf & vbLf

            ' Yes keeps the form open for another entry: the free-text lists are reloaded to
            ' include what was just saved, and the typed fields are cleared. The date, IVA,
            ' category and transport keep their values, and idCliente keeps the id just saved.
            If MessageBox.Show(strMensaje, "Alta Cliente", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                llenarBarrios()
                llenarLocalidades()
                llenarProvincias()
                txtdes_cliente.Text = ""
                txtdes_cliente.Text = ""
                txttel_cliente.Text = ""
                txtcel_cliente.Text = ""
                txtdir_cliente.Text = ""
                ' Rebinding in the llenar calls above selects the first row, so these combos are
                ' blanked after the reload, not before.
                cboBarrios.Text = ""
                cboLocalidades.Text = ""
                cboProvincias.Text = ""
                txtcp_cliente.Text = ""
                txtobs_cliente.Text = ""
                txtmail_cliente.Text = ""
                txtcuit_cliente.Text = ""
                txtib_cliente.Text = ""
                txtcont_cliente.Text = ""
                txtdes_cliente.Select(0, txtdes_cliente.Text.Length)
                txtdes_cliente.Focus()
            Else
                Me.Cursor = Cursors.Default
                ' Closing raises FormClosing, which publishes the new idCliente.
                Me.Close()
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarCliente")
      End Try
   End Sub

   ''' <summary>
   ''' Mirrors guardarCliente step for step. The differences are the duplicate check, which also
   ''' receives idCliente, the update of that record, and closing as soon as it succeeds.
   ''' </summary>
   Private Sub actualizarCliente()
      Try
         If clsUtilidades.esCadenaVacia(txtdes_cliente.Text) Then
            MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtdes_cliente.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         cboSitIVA.Text = cboSitIVA.Text
         If cboSitIVA.SelectedValue = Nothing Then
            MessageBox.Show("Seleccione bien la Situación de IVA.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSitIVA.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         cboClientesCategorias.Text = cboClientesCategorias.Text
         If cboClientesCategorias.SelectedValue = Nothing Then
            MessageBox.Show("Seleccione bien la Categoría.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboClientesCategorias.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
         End If

         ' Also receives idCliente, the record being edited, along with the typed name and phone.
         If clsCliente.esClienteRepetidoActualizar(txtdes_cliente.Text, txttel_cliente.Text, idCliente) = True Then
            MessageBox.Show(clsCliente.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtdes_cliente.Select(0, txtdes_cliente.Text.Length)
            txtdes_cliente.Focus()
            Me.Cursor = Cursors.Default
         Else
            ' Fields are staged on a fresh clsCliente record here too, then written over record
            ' idCliente by actualizarCliente.
            clsCliente.nuevoCliente()
            clsCliente.setdes_cliente(txtdes_cliente.Text)
            clsCliente.settel_cliente(txttel_cliente.Text)
            clsCliente.setcel_cliente(txtcel_cliente.Text)
            clsCliente.setdir_cliente(txtdir_cliente.Text)
            clsCliente.setbarrio_cliente(cboBarrios.Text.ToUpper)
            clsCliente.setloc_cliente(cboLocalidades.Text.ToUpper)
            clsCliente.setprov_cliente(cboProvincias.Text.ToUpper)
            clsCliente.setcp_cliente(txtcp_cliente.Text)
            clsCliente.setmail_cliente(txtmail_cliente.Text)
            clsCliente.setfec_ing_cliente(dtfec_ing_cliente.Value)
            clsCliente.setfk_id_tipo_iva(cboSitIVA.SelectedValue)
            clsCliente.setcuit_cliente(txtcuit_cliente.Text)
            clsCliente.setobs_cliente(txtobs_cliente.Text.Trim)
            clsCliente.setib_cliente(txtib_cliente.Text)
            clsCliente.setcont_cliente(txtcont_cliente.Text)
            clsCliente.setfk_id_cliente_categoria(CLng(cboClientesCategorias.SelectedValue))
            If cboTransportes.SelectedValue <> Nothing Then
               clsCliente.setfk_id_transporte(CLng(cboTransportes.SelectedValue))
            End If
            ' Writes the staged values to record idCliente; if it throws, the catch keeps the form
            ' open with the user's edits intact.
            clsCliente.actualizarCliente(idCliente)

            strMensaje = "El Cliente ha sido actualizado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Cliente", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Close()
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarCliente")
      End Try
      Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' Opens transport maintenance modally and disposes it on return. The list is then reloaded so
   ''' changes show, which also clears the current transport selection.
   ''' </summary>
   Private Sub btnABMTransportes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABMTransportes.Click
      Try
         Me.Cursor = Cursors.WaitCursor

         Dim frmABMTrans As New frmABMTransportes
         frmABMTrans.StartPosition = FormStartPosition.CenterScreen
         frmABMTrans.ShowDialog(Me)
         frmABMTrans.Dispose()

         llenarTransportes()

         Me.Cursor = Cursors.Default
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMTransportes_Click")
      End Try
      Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' SelectedIndex = -1 leaves no transport chosen, which is what lets the save steps skip the
   ''' optional transport ID.
   ''' </summary>
   Public Sub llenarTransportes()
      Try
         Dim dTablaTipos As New DataView(mdlDefinicionClases.clsTransportes.getDescripcion_Transportes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

         cboTransportes.DataSource = dTablaTipos
         cboTransportes.DisplayMember = "Descripcion"
         cboTransportes.ValueMember = "ID"
         cboTransportes.SelectedIndex = -1
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTransportes")
      End Try
   End Sub

   ''' <summary>
   ''' Unlike transports, the selection is not reset after binding, and the IDs from "ID" are what
   ''' the save steps convert with CLng.
   ''' </summary>
   Public Sub llenarClientesCategorias()
      Try
         Dim dTablaTipos As New DataView(mdlDefinicionClases.clsClientes_Categorias.getClientes_Categorias_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

         cboClientesCategorias.DataSource = dTablaTipos
         cboClientesCategorias.DisplayMember = "Descripción"
         cboClientesCategorias.ValueMember = "ID"
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientesCategorias")
      End Try
   End Sub

   ''' <summary>
   ''' Same pattern as the transport button: modal maintenance form, dispose, then rebind the
   ''' category list so additions appear.
   ''' </summary>
   Private Sub btnABMClientesCategorias_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABMClientesCategorias.Click
      Try
         Me.Cursor = Cursors.WaitCursor

         Dim frmConceptosFac As New frmABMClientesCategorias
         frmConceptosFac.StartPosition = FormStartPosition.CenterScreen
         frmConceptosFac.ShowDialog(Me)
         frmConceptosFac.Dispose()

         llenarClientesCategorias()

         Me.Cursor = Cursors.Default
      Catch ex As Exception
         MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMClientesCategorias_Click")
      End Try
      Me.Cursor = Cursors.Default
   End Sub

End Class
