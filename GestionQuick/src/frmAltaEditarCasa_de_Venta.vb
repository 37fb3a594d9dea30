''' <summary>
''' A single form both adds and edits a sales house; the caller picks the mode with esAlta and, for
''' an edit, names the record with idCasa_de_Venta before the form loads. Load fills the
''' neighbourhood, locality and province combos, then in edit mode loads the record into the shared
''' clsCasa_de_Venta object and copies its fields into the controls. Accept sends control to the add
''' or the update path. Each path rejects an empty description or a repeated description and phone,
''' then fills clsCasa_de_Venta from the controls and saves. On close, the id is copied to
''' GlobalIDCasaDeVenta for the caller, and every handler shows and logs its own exceptions.
''' </summary>
Public Class frmAltaEditarCasa_de_Venta
    ''' <summary>
    ''' Defaults to add mode, so a caller that wants to edit must set this to False before Load
    ''' runs; Load and btnAceptar_Click both read it.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read by Load and the update path in edit mode, and replaced by the new row's id after a
    ''' successful add.
    ''' </summary>
    Public idCasa_de_Venta As Long
    ''' <summary>
    ''' Holds the confirmation text that the save methods build before showing it.
    ''' </summary>
    Dim strMensaje As String

    Private Sub frmAltaEditarCasa_de_Venta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' This runs on every close, including Cancel or Esc. After an add it holds the id the
            ' insert gave back; after an edit it holds the id passed in. If an add is cancelled
            ' before saving, it keeps whatever the caller set, or 0 by default.
            GlobalIDCasaDeVenta = idCasa_de_Venta

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarCasa_de_Venta_FormClosing")
            '---------------------------------------------------------------------------
        End Try
    End Sub

    Private Sub frmAltaEditarCasa_de_Venta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' The event args are passed on whole, so ValidarAlfaNumerico can act on the pressed
            ' character.
            Call ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarCasa_de_Venta_KeyPress")
            '---------------------------------------------------------------------------
        End Try
    End Sub

    Private Sub frmAltaCasa_de_Venta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The lists are bound first, so the Text values set below in edit mode go into combos
            ' that are already bound rather than ones bound again later.
            Call llenarBarrios()
            Call llenarLocalidades()
            Call llenarProvincias()

            If esAlta = False Then
                Me.Text = "Edite los datos"
                ' The getters below read back the fields of the record this call loaded into
                ' clsCasa_de_Venta.
                clsCasa_de_Venta.getCasa_de_Venta(idCasa_de_Venta)

                txtdes_casa_de_venta.Text = clsCasa_de_Venta.getdes_casa_de_venta
                txttel_casa_de_venta.Text = clsCasa_de_Venta.gettel_casa_de_venta
                txtdir_casa_de_venta.Text = clsCasa_de_Venta.getdir_casa_de_venta
                cboBarrios.Text = clsCasa_de_Venta.getbarrio_casa_de_venta
                cboLocalidades.Text = clsCasa_de_Venta.getloc_casa_de_venta
                cboProvincias.Text = clsCasa_de_Venta.getprov_casa_de_venta
                txtcp_casa_de_venta.Text = clsCasa_de_Venta.getcp_casa_de_venta
                ' Selecting the whole description means the first key typed replaces it instead of
                ' adding to it.
                txtdes_casa_de_venta.Select(0, Me.txtdes_casa_de_venta.Text.Length)
                txtdes_casa_de_venta.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaCasa_de_Venta_Load")
            '---------------------------------------------------------------------------
        End Try

    End Sub

    Sub llenarBarrios()
        Try
            ' The old binding is dropped before the new view is attached, because this runs again
            ' after each "add another".
            cboBarrios.DataSource = Nothing
            ' An empty filter and sort keep every row in table order.
            ' DataViewRowState.OriginalRows shows rows as they were before any change was
            ' accepted, so a row added to the table but not yet accepted would not be listed.
            Dim dv As New DataView(clsCasas_de_Ventas.getBarrios_de_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboBarrios.DataSource = dv
            ' The column named here must exist in the returned table, or the combo shows the row
            ' type instead of a name.
            cboBarrios.DisplayMember = "Barrio"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarrios")
            '---------------------------------------------------------------------------
        End Try

    End Sub

    Public Sub llenarLocalidades()
        Try
            cboLocalidades.DataSource = Nothing
            ' Built the same way as the neighbourhood list, but from the locality query, showing
            ' the "Localidad" column.
            Dim dv As New DataView(clsCasas_de_Ventas.getLocalidades_de_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboLocalidades.DataSource = dv
            cboLocalidades.DisplayMember = "Localidad"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarLocalidades")
            '---------------------------------------------------------------------------
        End Try
    End Sub

    Sub llenarProvincias()
        Try
            cboProvincias.DataSource = Nothing
            ' Built the same way, from the province query, showing the "Provincia" column.
            Dim dv As New DataView(clsCasas_de_Ventas.getProvincias_de_Casas_de_Ventas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboProvincias.DataSource = dv
            cboProvincias.DisplayMember = "Provincia"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarProvincias")
            '---------------------------------------------------------------------------
        End Try

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If esAlta Then
                guardarCasa_de_Venta()
            Else
                actualizarCasa_de_Venta()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
            '---------------------------------------------------------------------------
        End Try
        ' This also runs after the Catch, so the cursor goes back to default even when a save
        ' throws.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarCasa_de_Venta()
        Try
            ' The message text comes from clsUtilidades, so the wording of the error is set there
            ' and not in this form.
            If clsUtilidades.esCadenaVacia(txtdes_casa_de_venta.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_casa_de_venta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A repeat is judged on description and phone together, and clsCasa_de_Venta supplies
            ' the reason shown to the user.
            If clsCasa_de_Venta.esCasa_de_VentaRepetido(txtdes_casa_de_venta.Text, txttel_casa_de_venta.Text) Then
                MessageBox.Show(clsCasa_de_Venta.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_casa_de_venta.Select(0, Me.txtdes_casa_de_venta.Text.Length)
                txtdes_casa_de_venta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Called before any setter, and the setters then fill in every field the form shows.
            clsCasa_de_Venta.nuevoCasa_de_Venta()

            clsCasa_de_Venta.setdes_casa_de_venta(txtdes_casa_de_venta.Text)
            clsCasa_de_Venta.settel_casa_de_venta(txttel_casa_de_venta.Text)
            clsCasa_de_Venta.setdir_casa_de_venta(txtdir_casa_de_venta.Text)
            ' Only the three combo values are upper-cased, so "centro" is stored as "CENTRO",
            ' while description, phone, address and postcode are stored as typed.
            clsCasa_de_Venta.setbarrio_casa_de_venta(Me.cboBarrios.Text.ToUpper)
            clsCasa_de_Venta.setloc_casa_de_venta(Me.cboLocalidades.Text.ToUpper)
            clsCasa_de_Venta.setprov_casa_de_venta(Me.cboProvincias.Text.ToUpper)
            clsCasa_de_Venta.setcp_casa_de_venta(txtcp_casa_de_venta.Text)

            ' Inserts the record, and the new id is read back just after it.
            clsCasa_de_Venta.guardarCasa_de_Venta()

            ' The new row's id, as the insert gave it back.
            idCasa_de_Venta = clsCasa_de_Venta.getid_casa_de_venta()

            strMensaje = "La Casa de Venta ha sido agregada con éxito !!."
            strMensaje += vbLf & vbLf
            strMensaje += "Desea agregar otra."
            strMensaje += vbLf & vbLf

            ' Answering Yes keeps the form open in add mode. The lists are read again from the
            ' data layer and every field is cleared, ready for the next entry.
            If MessageBox.Show(strMensaje, "Alta Casa de Venta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call llenarBarrios()
                Call llenarLocalidades()
                Call llenarProvincias()
                txtdes_casa_de_venta.Text = ""
                txtdes_casa_de_venta.Text = ""
                txttel_casa_de_venta.Text = ""
                txtdir_casa_de_venta.Text = ""
                cboBarrios.Text = ""
                cboLocalidades.Text = ""
                cboProvincias.Text = ""
                txtcp_casa_de_venta.Text = ""
                ' With the text now empty this selects nothing, so it only places the caret at the
                ' start.
                txtdes_casa_de_venta.Select(0, Me.txtdes_casa_de_venta.Text.Length)
                txtdes_casa_de_venta.Focus()
            Else
                Me.Cursor = Cursors.Default
                ' Closing raises FormClosing, which passes the new id to GlobalIDCasaDeVenta.
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarCasa_de_Venta")
            '---------------------------------------------------------------------------
        End Try
    End Sub

    Private Sub actualizarCasa_de_Venta()

        Try
            If clsUtilidades.esCadenaVacia(txtdes_casa_de_venta.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_casa_de_venta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Unlike the add check, this one also receives idCasa_de_Venta along with description
            ' and phone.
            If clsCasa_de_Venta.esCasa_de_VentaRepetidoActualizar(txtdes_casa_de_venta.Text, txttel_casa_de_venta.Text, idCasa_de_Venta) Then
                MessageBox.Show(clsCasa_de_Venta.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_casa_de_venta.Select(0, Me.txtdes_casa_de_venta.Text.Length)
                txtdes_casa_de_venta.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The update fills the shared object the same way as the add, then writes it under the
            ' id passed to actualizarCasa_de_Venta below.
            clsCasa_de_Venta.nuevoCasa_de_Venta()

            clsCasa_de_Venta.setdes_casa_de_venta(txtdes_casa_de_venta.Text)
            clsCasa_de_Venta.settel_casa_de_venta(txttel_casa_de_venta.Text)
            clsCasa_de_Venta.setdir_casa_de_venta(txtdir_casa_de_venta.Text)
            clsCasa_de_Venta.setbarrio_casa_de_venta(Me.cboBarrios.Text.ToUpper)
            clsCasa_de_Venta.setloc_casa_de_venta(Me.cboLocalidades.Text.ToUpper)
            clsCasa_de_Venta.setprov_casa_de_venta(Me.cboProvincias.Text.ToUpper)
            clsCasa_de_Venta.setcp_casa_de_venta(txtcp_casa_de_venta.Text)

            ' The record keeps its id, so on close GlobalIDCasaDeVenta gets the id of the edited
            ' record.
            clsCasa_de_Venta.actualizarCasa_de_Venta(idCasa_de_Venta)

            strMensaje = "La Casa de Venta ha sido actualizada con éxito !!."

            MessageBox.Show(strMensaje, "Editar Casa de Venta", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            ' The update path always closes after success and offers no "edit another" choice.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '---------------------------------------------------------------------------
            Call escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarCasa_de_Venta")
            '---------------------------------------------------------------------------
        End Try
        ' As in btnAceptar_Click, this also runs after a caught exception, so the cursor is reset
        ' on every path out.
        Me.Cursor = Cursors.Default
    End Sub

End Class
