' Shows a dialog that creates or edits one tool model type description. The caller sets esAlta,
' and for editing also idHerramientaModeloTipo, before showing the form. In edit mode, Load
' fetches the record through clsHerramienta_Modelo_Tipo and fills the text box. Accept sends the
' text down the create path or the update path. Both paths reject an empty or duplicate
' description, pass the text to clsHerramienta_Modelo_Tipo, save it, confirm and close. Each
' handler catches its exceptions, shows the message in a box and writes a line to the error log.
Imports ClasesGestionQuick
Public Class frmAltaEditarHerramientaModeloTipo
    ''' <summary>
    ''' Defaults to True, so a form shown without setting this opens in create mode and never reads
    ''' idHerramientaModeloTipo.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only in edit mode: to load the record, in the duplicate check and as the target of the
    ''' update.
    ''' </summary>
    Public idHerramientaModeloTipo As Long
    Private strMensaje As String

    Private Sub frmAltaEditarHerramientaModeloTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Each keystroke on the form is passed, with its event args, to ValidarAlfaNumerico.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarHerramientaModeloTipo_KeyPress")
        End Try
    End Sub
    Private Sub frmAltaHerramientaModeloTipo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Ingrese la descripción"
            If Me.esAlta = False Then
                Me.Text = "Edite la descripción"
                ' This call must come before the getter on the next line, because the getter
                ' returns the description of the record loaded here.
                clsHerramienta_Modelo_Tipo.getHerramienta_Modelo_Tipo(idHerramientaModeloTipo)
                Me.txtdescripcion.Text = clsHerramienta_Modelo_Tipo.getdes_herramienta_modelo_tipo
                ' Selecting the whole existing text lets the user replace it simply by typing.
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length())
                Me.txtdescripcion.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaHerramientaModeloTipo_Load")
        End Try
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Cursor = Cursors.WaitCursor
            If Me.esAlta = True Then
                Me.guardarHerramientaModeloTipo()
            Else
                Me.actualizarHerramientaModeloTipo()
            End If
            Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        ' Reset again after the Try block, because an exception raised during the save skips the
        ' reset inside the block.
        Cursor = Cursors.Default
    End Sub

    Private Sub guardarHerramientaModeloTipo()
        Try
            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' The create path checks for a duplicate using only the text. The edit path uses a
            ' variant that also receives the record id.
            If clsHerramienta_Modelo_Tipo.esHerramienta_Modelo_TipoRepetido(Me.txtdescripcion.Text) = True Then
                MessageBox.Show(clsHerramienta_Modelo_Tipo.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length())
                Me.txtdescripcion.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Starts a new record in clsHerramienta_Modelo_Tipo before the description is set and
            ' saved; the order is new, set, save.
            clsHerramienta_Modelo_Tipo.nuevoHerramienta_Modelo_Tipo()
            clsHerramienta_Modelo_Tipo.setdes_herramienta_modelo_tipo(Me.txtdescripcion.Text)
            clsHerramienta_Modelo_Tipo.guardarHerramienta_Modelo_Tipo()
            Me.strMensaje = "El Tipo ha sido agregado con éxito !!."
            MessageBox.Show(Me.strMensaje, "Alta Tipo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor = Cursors.Default
            ' The form closes only after a successful save. After a failed check or an exception
            ' it stays open with the user's text so it can be corrected.
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarHerramientaModeloTipo")
        End Try
    End Sub
    Private Sub actualizarHerramientaModeloTipo()
        Try
            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Unlike the create path, this check also receives the id of the record being edited.
            If clsHerramienta_Modelo_Tipo.esHerramienta_Modelo_TipoRepetidoActualizar(Me.txtdescripcion.Text, Me.idHerramientaModeloTipo) = True Then
                MessageBox.Show(clsHerramienta_Modelo_Tipo.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length())
                Me.txtdescripcion.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' The edit path also starts a new record, so the update is built from this freshly
            ' started record plus the new description and is applied to the row identified by
            ' idHerramientaModeloTipo.
            clsHerramienta_Modelo_Tipo.nuevoHerramienta_Modelo_Tipo()
            clsHerramienta_Modelo_Tipo.setdes_herramienta_modelo_tipo(Me.txtdescripcion.Text)
            clsHerramienta_Modelo_Tipo.actualizarHerramienta_Modelo_Tipo(Me.idHerramientaModeloTipo)
            Me.strMensaje = "El Tipo ha sido actualizado con éxito !!."
            MessageBox.Show(Me.strMensaje, "Alta Tipo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor = Cursors.Default
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarHerramientaModeloTipo")
        End Try
        Cursor = Cursors.Default
    End Sub

End Class
