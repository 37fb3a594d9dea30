' A dialog for adding or editing one tool model. It fills the brand, type and use combos from the
' clsHerramientas_Modelos_* classes, and in edit mode it also loads the record through
' clsHerramienta_Modelo. On Aceptar the same field checks run, then the values are copied into
' clsHerramienta_Modelo and either saved as new or updated by id. The shared clsHerramienta_Modelo
' state is always filled by a getHerramientaModelo call or a nuevoHerramientaModelo call before
' its getters or setters are used. The id of the record saved or edited is passed back through
' GlobalIDHerramientaModelo when the form closes.
Imports System.Windows.Forms
Imports ClasesGestionQuick

Public Class frmAltaEditarHerramientaModelo

#Region " Variables a nivel de Formulario"
    ''' <summary>
    ''' The caller sets this before showing the form. True means a new model is added, and False
    ''' means the record idHerramientaModelo is loaded and updated.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' In edit mode this is the record to load and update. In add mode it starts at 0 and is set to
    ''' the new id after each successful save.
    ''' </summary>
    Public idHerramientaModelo As Long
    ''' <summary>
    ''' A reusable buffer for building the success message text in the save and update paths.
    ''' </summary>
    Private strMensaje As String

#End Region

#Region " Eventos "

    Private Sub frmAltaEditarHerramientaModelo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Runs on every close, whether after saving, after cancelling or from the window's
            ' close box. If nothing was saved in add mode, the value handed out is still 0.
            GlobalIDHerramientaModelo = idHerramientaModelo
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmAltaEditarHerramientaModelo_FormClosing")
        End Try
    End Sub

    Private Sub frmAltaEditarHerramientaModelo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Each key press goes to mdlSistema.ValidarAlfaNumerico, which receives the event args
            ' and so can act on the key.
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmAltaEditarHerramientaModelo_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaEditarHerramientaModelo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The combos are filled first so that their SelectedValue assignments in edit mode can
            ' match loaded items.
            llenarMarcas()
            llenarTipos()
            llenarUsos()

            If Not esAlta Then
                Text = "Edite los datos del modelo"

                ' This loads the record into clsHerramienta_Modelo's state, and the getter calls
                ' below read from that loaded record. It must come before them.
                clsHerramienta_Modelo.getHerramientaModelo(idHerramientaModelo)

                txtcod_herramienta_modelo.Text = clsHerramienta_Modelo.getcod_herramienta_modelo
                txtdes_herramienta_modelo.Text = clsHerramienta_Modelo.getdes_herramienta_modelo
                ' nudGarantia.Value is assigned directly. A stored warranty outside the control's
                ' Minimum to Maximum range raises an exception, and the Catch below reports it.
                nudGarantia.Value = clsHerramienta_Modelo.getgarantia_herramienta_modelo
                txtprecio_neto_herramienta_modelo.Text = clsHerramienta_Modelo.getprecio_neto_herramienta_modelo
                txtporc_iva_herramienta_modelo.Text = clsHerramienta_Modelo.getporc_iva_herramienta_modelo
                ' CLng gives the stored foreign key as a Long before it is matched against the
                ' combo's ID values. If no item matches, the combo shows no brand.
                CboMarcas.SelectedValue = CLng(clsHerramienta_Modelo.getfk_id_herramienta_modelo_marca)
                cboTipos.SelectedValue = CLng(clsHerramienta_Modelo.getfk_id_herramienta_modelo_tipo)
                cboUsos.SelectedValue = CLng(clsHerramienta_Modelo.getfk_id_herramienta_modelo_uso)

                ' The whole code is selected and focused so the user can overwrite it straight
                ' away.
                txtcod_herramienta_modelo.Select(0, txtcod_herramienta_modelo.Text.Length)
                txtcod_herramienta_modelo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmAltaEditarHerramientaModelo_Load")
        End Try
    End Sub

#End Region

#Region " Métodos "

    Sub llenarMarcas()
        Try
            ' OriginalRows shows rows in their original version, so rows added to the table but
            ' not yet accepted are left out. The empty filter and sort strings keep the table's
            ' own order. Display uses the "Descripción" column and the value uses "ID".
            Dim dvModelos As New DataView(clsHerramientas_Modelos_Marcas.getHerramientas_Modelos_Marcas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            CboMarcas.DataSource = dvModelos
            CboMarcas.DisplayMember = "Descripción"
            CboMarcas.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarMarcas")
        End Try
    End Sub

    Sub llenarTipos()
        Try
            ' Same binding as llenarMarcas, applied to the tool model types table.
            Dim dvModelos As New DataView(clsHerramientas_Modelos_Tipos.getHerramientas_Modelos_Tipos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTipos.DataSource = dvModelos
            cboTipos.DisplayMember = "Descripción"
            cboTipos.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarTipos")
        End Try
    End Sub

    Sub llenarUsos()
        Try
            ' Same binding as llenarMarcas, applied to the tool model uses table.
            Dim dvModelos As New DataView(clsHerramientas_Modelos_Usos.getHerramientas_Modelos_Usos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboUsos.DataSource = dvModelos
            cboUsos.DisplayMember = "Descripción"
            cboUsos.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarUsos")
        End Try
    End Sub

#End Region

#Region " Guardar "

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' Each validation failure path in the called methods also resets the cursor before
            ' Exit Sub. The reset after End Try covers an exception caught here.
            Cursor = Cursors.WaitCursor

            ' The mode chosen by the caller decides whether a new record is inserted or the one
            ' identified by idHerramientaModelo is updated.
            If esAlta Then
                guardarHerramientasModelo()
            Else
                actualizarHerramientasModelo()
            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnAceptar_Click")
        End Try
        ' This runs on both the normal path and the exception path, so the wait cursor never stays
        ' on.
        Cursor = Cursors.Default
    End Sub

    Private Sub guardarHerramientasModelo()
        Try

            ' The checks run in a fixed order, and the first failure stops the save. The message
            ' text is read from clsUtilidades.getMensajeError after that check, its caption names
            ' the field, and the failing control gets focus.
            If clsUtilidades.esCadenaVacia(txtcod_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Código", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If clsUtilidades.esCadenaVacia(txtdes_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Price and IVA are checked as text here. The same text is later passed unchanged to
            ' the setters.
            If Not clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "$ Neto", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtprecio_neto_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtporc_iva_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Reassigning the text makes the combo match what was typed against its items, so
            ' SelectedValue follows the visible text rather than an earlier pick.
            CboMarcas.Text = CboMarcas.Text
            If CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            cboTipos.Text = cboTipos.Text
            If cboTipos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Tipo.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboTipos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            cboUsos.Text = cboUsos.Text
            If cboUsos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Uso.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboUsos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The duplicate-code check runs only after every field has passed. Its message comes
            ' from clsHerramienta_Modelo.getMensajedeError.
            If (clsHerramienta_Modelo.esCodigoHerramientaRepetido(txtcod_herramienta_modelo.Text) = True) Then
                MessageBox.Show(clsHerramienta_Modelo.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_herramienta_modelo.Select(0, txtcod_herramienta_modelo.Text.Length)
                txtcod_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The shared model state is reset before the setters run. Values therefore come only
            ' from this form and not from a record loaded earlier.
            clsHerramienta_Modelo.nuevoHerramientaModelo()
            clsHerramienta_Modelo.setcod_herramienta_modelo(txtcod_herramienta_modelo.Text)
            clsHerramienta_Modelo.setdes_herramienta_modelo(txtdes_herramienta_modelo.Text)
            clsHerramienta_Modelo.setgarantia_herramienta_modelo(nudGarantia.Value)
            clsHerramienta_Modelo.setporc_iva_herramienta_modelo(txtporc_iva_herramienta_modelo.Text)
            clsHerramienta_Modelo.setprecio_neto_herramienta_modelo(txtprecio_neto_herramienta_modelo.Text)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_marca(CboMarcas.SelectedValue)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_tipo(cboTipos.SelectedValue)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_uso(cboUsos.SelectedValue)

            ' After the save, getid_herramienta_modelo is read to capture the new record's id.
            clsHerramienta_Modelo.guardarHerramientaModelo()

            idHerramientaModelo = clsHerramienta_Modelo.getid_herramienta_modelo

            strMensaje = "El Modelo ha sido agregado con éxito !!."
            ' The two line feeds put a blank line between the confirmation and the question in the
            ' dialog.
            strMensaje += ControlChars.Lf & ControlChars.Lf
            strMensaje += "Desea agregar otro."
            strMensaje += ControlChars.Lf & ControlChars.Lf
            ' Yes keeps the form open for another model. No closes it, and FormClosing then hands
            ' out the id just saved.
            If MessageBox.Show(strMensaje, "Alta Modelo de Herramienta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Only code, description and price are cleared. Warranty, IVA and the three combo
                ' choices carry over to the next model.
                txtcod_herramienta_modelo.Text = ""
                txtdes_herramienta_modelo.Text = ""
                txtprecio_neto_herramienta_modelo.Text = ""

                txtcod_herramienta_modelo.Focus()

            Else
                Cursor = Cursors.Default

                Me.Close()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "guardarHerramientasModelo")
        End Try
    End Sub

#End Region

#Region " Actualizar "

    ''' <summary>
    ''' This uses the same checks and order as guardarHerramientasModelo. Only the duplicate check
    ''' and the final call differ.
    ''' </summary>
    Private Sub actualizarHerramientasModelo()
        Try

            If clsUtilidades.esCadenaVacia(txtcod_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Código", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If clsUtilidades.esCadenaVacia(txtdes_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "$ Neto", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtprecio_neto_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            If Not clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_herramienta_modelo.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtporc_iva_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            CboMarcas.Text = CboMarcas.Text
            If CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            cboTipos.Text = cboTipos.Text
            If cboTipos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Tipo.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboTipos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            cboUsos.Text = cboUsos.Text
            If cboUsos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Uso.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboUsos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Unlike the add path, the id of the record being edited is passed along with the
            ' code.
            If (clsHerramienta_Modelo.esCodigoHerramientaRepetidaActualizar(txtcod_herramienta_modelo.Text, idHerramientaModelo) = True) Then
                MessageBox.Show(clsHerramienta_Modelo.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_herramienta_modelo.Select(0, txtcod_herramienta_modelo.Text.Length)
                txtcod_herramienta_modelo.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The state is reset and refilled from the form. actualizarHerramientaModelo then
            ' writes it to the record with id idHerramientaModelo.
            clsHerramienta_Modelo.nuevoHerramientaModelo()
            clsHerramienta_Modelo.setcod_herramienta_modelo(txtcod_herramienta_modelo.Text)
            clsHerramienta_Modelo.setdes_herramienta_modelo(txtdes_herramienta_modelo.Text)
            clsHerramienta_Modelo.setgarantia_herramienta_modelo(nudGarantia.Value)
            clsHerramienta_Modelo.setporc_iva_herramienta_modelo(txtporc_iva_herramienta_modelo.Text)
            clsHerramienta_Modelo.setprecio_neto_herramienta_modelo(txtprecio_neto_herramienta_modelo.Text)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_marca(CboMarcas.SelectedValue)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_tipo(cboTipos.SelectedValue)
            clsHerramienta_Modelo.setfk_id_herramienta_modelo_uso(cboUsos.SelectedValue)

            clsHerramienta_Modelo.actualizarHerramientaModelo(idHerramientaModelo)

            strMensaje = "El Modelo de Herramienta ha sido actualizado con éxito !!."
            ' Unlike the add path, no "add another" choice is offered. The form always closes
            ' after a successful update.
            MessageBox.Show(strMensaje, "Editar Modelo de Herramienta", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Cursor = Cursors.Default
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "actualizarHerramientasModelo")
        End Try
        ' This runs on both the normal path and the exception path, so the wait cursor never stays
        ' on.
        Cursor = Cursors.Default
    End Sub

#End Region

#Region " Botones para el ABM rápido"

    Private Sub btnABMTipos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABMTipos.Click
        Try
            Cursor = Cursors.WaitCursor

            ' A fresh maintenance form is created on each click. It is shown modally with this
            ' form as owner and disposed once it returns.
            Dim frmABMHerramientasModelosTipos_Instance As New frmABMHerramientasModelosTipos

            frmABMHerramientasModelosTipos_Instance.ShowDialog(Me)
            frmABMHerramientasModelosTipos_Instance.Dispose()

            ' The types combo is reloaded after the dialog closes, so changes made there appear
            ' without reopening this form.
            llenarTipos()

            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnABMTipos_Click")
        End Try
        Cursor = Cursors.Default
    End Sub


    Private Sub btnABMUsos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABMUsos.Click
        Try
            Cursor = Cursors.WaitCursor

            ' This follows the same pattern as btnABMTipos_Click, using the uses maintenance form.
            Dim frmABMHerramientasModelosUsos_Instance As New frmABMHerramientasModelosUsos

            frmABMHerramientasModelosUsos_Instance.ShowDialog(Me)
            frmABMHerramientasModelosUsos_Instance.Dispose()

            ' The uses combo is reloaded so additions or edits from the dialog are listed.
            llenarUsos()

            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnABMUsos_Click")
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnABMMarcas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnABMMarcas.Click
        Try
            Cursor = Cursors.WaitCursor

            ' This follows the same pattern as btnABMTipos_Click, using the brands maintenance
            ' form.
            Dim frmABMHerramientasModelosMarcas_Instance As New frmABMHerramientasModelosMarcas

            frmABMHerramientasModelosMarcas_Instance.ShowDialog(Me)
            frmABMHerramientasModelosMarcas_Instance.Dispose()

            ' The brands combo is reloaded so additions or edits from the dialog are listed.
            llenarMarcas()

            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnABMMarcas_Click")
        End Try
        Cursor = Cursors.Default
    End Sub

#End Region

End Class
