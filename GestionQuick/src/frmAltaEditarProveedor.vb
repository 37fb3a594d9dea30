' Adds a new supplier or edits an existing one, depending on the public esAlta and idProveedor
' fields that the caller sets before showing the form. On load, four combo boxes are filled from
' data sets, and in edit mode the supplier is read through clsProveedor and copied into the
' controls. The accept button routes to guardarProveedor or actualizarProveedor. Each validates
' the description, the VAT situation and duplicates, fills clsProveedor through its setters, then
' saves or updates. Every handler catches its own exceptions, shows them, and logs them via
' TXTAccess.escribirLineaError with the form and method name.
Imports GestionQuick.mdlDefinicionClases

Public Class frmAltaEditarProveedor

    ''' <summary>
    ''' True means a new supplier. For editing, the caller must set it to False together with
    ''' idProveedor before the form loads, because Load reads both only once.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only when esAlta is False: it selects the record to load, is passed to the duplicate
    ''' check on update, and keys the update itself.
    ''' </summary>
    Public idProveedor As Long
    Private strMensaje As String


    ''' <summary>
    ''' Passes every key event reaching the form to ValidarAlfaNumerico, which receives the event
    ''' args and so can act on the key; any exception is shown and logged instead of escaping the
    ''' handler.
    ''' </summary>
    Private Sub frmAltaEditarProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarProveedor_KeyPress")
        End Try
    End Sub


    Private Sub frmAltaProveedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The lists are bound before the edit block because binding a DataSource resets a
            ' combo's selection, which would wipe the saved values assigned to .Text below.
            llenarTiposIVA()
            llenarBarrios()
            llenarLocalidades()
            llenarProvincias()
            ' The default entry date is now; in edit mode it is overwritten with the stored date.
            dtfec_ing_proveedor.Value = Date.Now

            'Especial para édición de datos

            If Not esAlta Then
                Me.Text = "Edite los datos"

                ' Loads the record into clsProveedor; every getter below reads from that loaded
                ' state, so this call must come first.
                clsProveedor.getProveedor(idProveedor)
                txtdes_proveedor.Text = clsProveedor.getdes_proveedor()
                txttel_proveedor.Text = clsProveedor.gettel_proveedor()
                txtcel_proveedor.Text = clsProveedor.getcel_proveedor()
                txtdir_proveedor.Text = clsProveedor.getdir_proveedor()
                ' Assigning Text lets each combo match a list item by its display text; for
                ' cboSitIVA that match is what sets SelectedValue, which the save paths depend on.
                cboBarrios.Text = clsProveedor.getbarrio_proveedor()
                cboLocalidades.Text = clsProveedor.getloc_proveedor()
                cboProvincias.Text = clsProveedor.getprov_proveedor()
                txtcp_proveedor.Text = clsProveedor.getcp_proveedor()
                txtmail_proveedor.Text = clsProveedor.getmail_proveedor()
                ' CDate parses the stored string; if it is not a valid date, the exception aborts
                ' the remaining fields and is reported by the Catch below.
                dtfec_ing_proveedor.Value = CDate(clsProveedor.getfec_ing_proveedor())
                cboSitIVA.Text = clsProveedor.getdes_tipo_iva()
                txtcuit_proveedor.Text = clsProveedor.getcuit_proveedor()
                txtib_proveedor.Text = clsProveedor.getib_proveedor()

                ' Preselects the whole name so that typing replaces it.
                txtdes_proveedor.Select(0, txtdes_proveedor.Text.Length)
                txtdes_proveedor.Focus()

            End If
            
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaProveedor_Load")
        End Try

    End Sub

    Public Sub llenarTiposIVA()
        Try
            ' An empty filter and sort with OriginalRows shows the table's rows in their original
            ' version; rows added in memory are left out.
            Dim dv As DataView = New DataView(clsTiposIVA.getTiposIVA_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboSitIVA.DataSource = dv
            cboSitIVA.DisplayMember = "Descripción"
            ' SelectedValue then yields the ID column, which is saved as the supplier's
            ' fk_id_tipo_iva.
            cboSitIVA.ValueMember = "ID"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTiposIVA")
        End Try
    End Sub

    Public Sub llenarBarrios()
        Try
            ' The old source is cleared before rebinding, so calling this again after a save
            ' reloads the list, including any value just entered.
            Me.cboBarrios.DataSource = Nothing
            Dim df As DataView = New DataView(clsProveedores.getBarrios_de_Proveedores_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboBarrios.DataSource = df
            ' No ValueMember is set: only the display text matters, and it is saved from
            ' cboBarrios.Text.
            cboBarrios.DisplayMember = "Barrio"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarrios")
        End Try

    End Sub

    Public Sub llenarLocalidades()
        Try
            Me.cboLocalidades.DataSource = Nothing
            Dim df As DataView = New DataView(clsProveedores.getLocalidades_de_Proveedores_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboLocalidades.DataSource = df
            cboLocalidades.DisplayMember = "Localidad"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarLocalidades")
        End Try
    End Sub

    Public Sub llenarProvincias()
        Try
            Me.cboProvincias.DataSource = Nothing
            Dim df As DataView = New DataView(clsProveedores.getProvincias_de_Proveedores_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboProvincias.DataSource = df
            cboProvincias.DisplayMember = "Provincia"


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarProvincias")
        End Try
    End Sub


    ''' <summary>
    ''' The cursor is reset both on the normal path and after the Catch, so it is restored even when
    ''' a save throws.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If (esAlta) Then
                guardarProveedor()

            Else
                actualizarProveedor()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarProveedor()
        Try
            If (clsUtilidades.esCadenaVacia(txtdes_proveedor.Text)) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_proveedor.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' Reassigning Text makes the combo look up the typed text among its items again, so
            ' SelectedValue reflects what is shown rather than an earlier selection.
            cboSitIVA.Text = cboSitIVA.Text

            ' No matching item means there is no VAT ID to save, so the save stops here.
            If cboSitIVA.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Situación de IVA.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboSitIVA.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Description and phone are checked together; the message shown comes from
            ' clsProveedor.getMensajedeError.
            If clsProveedor.esProveedorRepetido(txtdes_proveedor.Text(), txttel_proveedor.Text) Then
                MessageBox.Show(clsProveedor.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_proveedor.Select(0, txtdes_proveedor.Text.Length)
                txtdes_proveedor.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' nuevoProveedor is called before any setter; each field is then taken from the form,
            ' and guardarProveedor persists what was set.
            clsProveedor.nuevoProveedor()
            clsProveedor.setdes_proveedor(txtdes_proveedor.Text)
            clsProveedor.settel_proveedor(txttel_proveedor.Text)
            clsProveedor.setcel_proveedor(txtcel_proveedor.Text)
            clsProveedor.setdir_proveedor(txtdir_proveedor.Text)
            ' Neighbourhood, locality and province are stored upper-cased, while the other texts
            ' are stored as typed.
            clsProveedor.setbarrio_proveedor(cboBarrios.Text.ToUpper)
            clsProveedor.setloc_proveedor(cboLocalidades.Text.ToUpper)

            clsProveedor.setprov_proveedor(cboProvincias.Text.ToUpper)
            clsProveedor.setcp_proveedor(txtcp_proveedor.Text)


            clsProveedor.setmail_proveedor(txtmail_proveedor.Text)
            ' CStr formats the date with the current culture's settings.
            clsProveedor.setfec_ing_proveedor(CStr(dtfec_ing_proveedor.Value))
            clsProveedor.setfk_id_tipo_iva(CStr(cboSitIVA.SelectedValue))
            clsProveedor.setcuit_proveedor(txtcuit_proveedor.Text)
            clsProveedor.setib_proveedor(txtib_proveedor.Text)

            clsProveedor.guardarProveedor()

            strMensaje = "El Proveedor ha sido agregado con éxito !!."
            strMensaje += vbLf & vbLf
            strMensaje += "Desea agregar otro."
            strMensaje += vbLf & vbLf

            ' Yes reloads the three location lists so new values appear, then clears the text
            ' fields; the entry date and VAT situation keep their values for the next supplier.
            If MessageBox.Show(strMensaje, "Alta Proveedor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                llenarBarrios()
                llenarLocalidades()
                llenarProvincias()

                txtdes_proveedor.Text = ""

                txtdes_proveedor.Text = ""
                txttel_proveedor.Text = ""
                txtcel_proveedor.Text = ""
                txtdir_proveedor.Text = ""
                cboBarrios.Text = ""
                cboLocalidades.Text = ""
                cboProvincias.Text = ""
                txtcp_proveedor.Text = ""
                txtmail_proveedor.Text = ""
                txtcuit_proveedor.Text = ""
                txtib_proveedor.Text = ""

                txtdes_proveedor.Select(0, txtdes_proveedor.Text.Length)
                txtdes_proveedor.Focus()
            Else
                Me.Cursor = Cursors.Default
                ' No ends the session by closing the form.
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarProveedor")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors guardarProveedor but updates the record identified by idProveedor and closes the
    ''' form after a successful update.
    ''' </summary>
    Private Sub actualizarProveedor()

        Try
            If clsUtilidades.esCadenaVacia(txtdes_proveedor.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_proveedor.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            cboSitIVA.Text = cboSitIVA.Text

            If cboSitIVA.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Situación de IVA.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboSitIVA.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Unlike the add path, the duplicate check also receives idProveedor, the record being
            ' edited.
            If clsProveedor.esProveedorRepetidoActualizar(txtdes_proveedor.Text(), txttel_proveedor.Text(), idProveedor) Then
                MessageBox.Show(clsProveedor.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_proveedor.Select(0, txtdes_proveedor.Text.Length)
                txtdes_proveedor.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' nuevoProveedor is called here as well, so the update is built only from the setters
            ' below, not from the state loaded in Load.
            clsProveedor.nuevoProveedor()
            clsProveedor.setdes_proveedor(txtdes_proveedor.Text)
            clsProveedor.settel_proveedor(txttel_proveedor.Text)
            clsProveedor.setcel_proveedor(txtcel_proveedor.Text)
            clsProveedor.setdir_proveedor(txtdir_proveedor.Text)
            clsProveedor.setbarrio_proveedor(cboBarrios.Text.ToUpper)
            clsProveedor.setloc_proveedor(cboLocalidades.Text.ToUpper)

            clsProveedor.setprov_proveedor(cboProvincias.Text.ToUpper)
            clsProveedor.setcp_proveedor(txtcp_proveedor.Text)


            clsProveedor.setmail_proveedor(txtmail_proveedor.Text)
            clsProveedor.setfec_ing_proveedor(CStr(dtfec_ing_proveedor.Value))
            clsProveedor.setfk_id_tipo_iva(CStr(cboSitIVA.SelectedValue))
            clsProveedor.setcuit_proveedor(txtcuit_proveedor.Text)
            clsProveedor.setib_proveedor(txtib_proveedor.Text)

            ' Writes the values set above onto the supplier with this id.
            clsProveedor.actualizarProveedor(idProveedor)
            strMensaje = "El Proveedor ha sido actualizado con éxito !!."

            MessageBox.Show(strMensaje, "Alta Proveedor", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default

            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarProveedor")
        End Try
        ' Covers the exception path, where the Close and cursor reset above are skipped.
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub cboBarrios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBarrios.SelectedIndexChanged


    End Sub


End Class
