''' <summary>
''' A dialog for adding a new tool-model use description or editing an existing one. The caller sets
''' esAlta, and for an edit also idHerramientaModeloUso, before the form loads. Load then fills the
''' text box from the record held by clsHerramienta_Modelo_Uso. Accept sends the text to either the
''' insert path or the update path. Each path rejects empty or repeated text, sets the description
''' on clsHerramienta_Modelo_Uso, saves it and closes the form. Every handler shows an exception in
''' a message box and logs a line with the error, the form name and the handler name.
''' </summary>
Public Class frmAltaEditarHerramientaModeloUso

    ''' <summary>
    ''' Defaults to True, so a form opened without setting it inserts a new row. For an edit, set it
    ''' to False and set idHerramientaModeloUso before the form loads.
    ''' </summary>
    Public esAlta As Boolean = True
    Public idHerramientaModeloUso As Long
    Dim strMensaje As String

    Private Sub frmAltaEditarHerramientaModeloUso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Try
            ' ValidarAlfaNumerico receives the key event arguments themselves, so any filtering of
            ' typed characters happens inside it.
            ValidarAlfaNumerico(e)


        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarHerramientaModeloUso_KeyPress")

        End Try

    End Sub
    Private Sub frmAltaHerramientaModeloUso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Text = "Ingrese la descripción"
            If esAlta = False Then
                Me.Text = "Edite la descripción"
                ' This loads the record into clsHerramienta_Modelo_Uso, and the getter on the next
                ' line reads the description from that loaded state, so the two calls must stay in
                ' this order.
                clsHerramienta_Modelo_Uso.getHerramienta_Modelo_Uso(idHerramientaModeloUso)
                txtdescripcion.Text = clsHerramienta_Modelo_Uso.getdes_herramienta_modelo_uso
                ' Selecting the whole text lets the user overwrite the old description by typing.
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaHerramientaModeloUso_Load")

        End Try

    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            If esAlta = True Then
                guardarHerramientaModeloUso()
            Else
                actualizarHerramientaModeloUso()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")


        End Try
        ' The cursor is reset again here so it also returns to default after the catch branch
        ' runs.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub guardarHerramientaModeloUso()
        Try

            ' Whitespace-only or empty text stops the save. The warning text comes from
            ' clsUtilidades, and the form stays open for correction.
            If clsUtilidades.esCadenaVacia(txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The duplicate check gets only the text, unlike the update path, which also passes
            ' the id being edited.
            If clsHerramienta_Modelo_Uso.esHerramienta_Modelo_UsoRepetido(txtdescripcion.Text) Then
                MessageBox.Show(clsHerramienta_Modelo_Uso.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The record object is reset before the description is set, so no field loaded earlier
            ' is carried into the insert.
            clsHerramienta_Modelo_Uso.nuevoHerramienta_Modelo_Uso()
            clsHerramienta_Modelo_Uso.setdes_herramienta_modelo_uso(txtdescripcion.Text)
            clsHerramienta_Modelo_Uso.guardarHerramienta_Modelo_Uso()

            strMensaje = "El Uso ha sido agregado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Uso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            ' The form closes only after a successful save. Each validation exit above leaves it
            ' open with the text box focused.
            Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarHerramientaModeloUso")

        End Try

    End Sub
    Private Sub actualizarHerramientaModeloUso()

        Try
            If clsUtilidades.esCadenaVacia(txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The id of the record being edited is passed along with the new text when checking
            ' for a repeated description.
            If clsHerramienta_Modelo_Uso.esHerramienta_Modelo_UsoRepetidoActualizar(txtdescripcion.Text, idHerramientaModeloUso) Then
                MessageBox.Show(clsHerramienta_Modelo_Uso.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The insert path and the update path both reset the record first. The update then
            ' writes only the new description under idHerramientaModeloUso.
            clsHerramienta_Modelo_Uso.nuevoHerramienta_Modelo_Uso()
            clsHerramienta_Modelo_Uso.setdes_herramienta_modelo_uso(txtdescripcion.Text)
            clsHerramienta_Modelo_Uso.actualizarHerramienta_Modelo_Uso(idHerramientaModeloUso)

            strMensaje = "El Uso ha sido actualizado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Uso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Close()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarHerramientaModeloUso")

        End Try
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        ' Closes without saving anything. Text typed into the box is discarded.
        Close()

    End Sub
End Class
