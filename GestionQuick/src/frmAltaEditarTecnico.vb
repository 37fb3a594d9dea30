''' <summary>
''' Lets the user add a technician or edit an existing one, and picks the mode from esAlta. The
''' caller sets esAlta and idTecnico before the form loads. In edit mode, Load fills the controls
''' from clsTecnico. Aceptar sends the data to guardarTecnico or actualizarTecnico, which check the
''' fields and then store them through clsTecnico. Each handler shows any exception and logs it
''' through TXTAccess with the form name and the handler name.
''' </summary>
Public Class frmAltaEditarTecnico
    ''' <summary>
    ''' Defaults to add mode. The caller must set this to False before the form loads, or Load
    ''' leaves the fields empty.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only in edit mode, where it picks the technician to load, check duplicates against and
    ''' update.
    ''' </summary>
    Public idTecnico As Long

    ''' <summary>
    ''' Holds the text of the confirmation message built after a save.
    ''' </summary>
    Dim strMensaje As String
    Dim myDataset As DataSet

    Dim i As Integer
    Dim j As Integer

    ''' <summary>
    ''' Passes every key event on the form to mdlSistema.ValidarAlfaNumerico. Key events from child
    ''' controls only arrive here if the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub frmAltaEditarTecnico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarTecnico_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaEditarTecnico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If esAlta = False Then
                Me.Text = "Edite los datos"

                ' Must run before the three getters, because they read the technician loaded by
                ' this call.
                clsTecnico.getTecnico(idTecnico)
                txtdes_tecnico.Text = clsTecnico.getdes_tecnico()
                txtcod_tecnico.Text = clsTecnico.getcod_tecnico()
                chkHabilitado.Checked = clsTecnico.gethabilitado()

                ' Selects the whole code so the first keystroke replaces it.
                txtcod_tecnico.Select(0, txtcod_tecnico.Text.Length)
                txtcod_tecnico.Focus()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarTecnico_Load")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The wait cursor is reset after the branch and again after the Try. That covers the
            ' case where an exception skips the first reset.
            Me.Cursor = Cursors.WaitCursor
            If esAlta = True Then
                guardarTecnico()
            Else
                actualizarTecnico()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs four checks in a fixed order: empty code, empty name, repeated code, repeated name. The
    ''' first failure shows a message, moves focus to its field, resets the cursor and exits, so
    ''' nothing is saved.
    ''' </summary>
    Private Sub guardarTecnico()
        Try
            If clsUtilidades.esCadenaVacia(txtcod_tecnico.Text) = True Then
                ' The message text comes from clsUtilidades, and the title names the field that
                ' failed.
                MessageBox.Show(clsUtilidades.getMensajeError(), "Código", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If clsUtilidades.esCadenaVacia(txtdes_tecnico.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Nombre", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Checked only after both fields are known to be non-empty.
            If clsTecnico.esCodigoRepetido(txtcod_tecnico.Text) = True Then
                MessageBox.Show(clsTecnico.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_tecnico.Select(0, txtcod_tecnico.Text.Length)
                txtcod_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If clsTecnico.esTecnicoRepetido(txtdes_tecnico.Text) = True Then
                MessageBox.Show(clsTecnico.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_tecnico.Select(0, txtdes_tecnico.Text.Length)
                txtdes_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' nuevoTecnico is called before the setters, so the values are set on a fresh
            ' technician before guardarTecnico stores it.
            clsTecnico.nuevoTecnico()
            clsTecnico.setdes_tecnico(txtdes_tecnico.Text)
            clsTecnico.setcod_tecnico(txtcod_tecnico.Text)
            ' CStr turns the Boolean into the string "True" or "False".
            clsTecnico.sethabilitado(CStr(chkHabilitado.Checked))
            clsTecnico.guardarTecnico()

            strMensaje = "El Tecnico ha sido agregado con éxito !!."
            strMensaje = strMensaje & vbLf & vbLf

            strMensaje = strMensaje & "Desea agregar otro."
            strMensaje = strMensaje & vbLf & vbLf

            ' Yes clears both text boxes and keeps the form open for another entry, and
            ' chkHabilitado keeps its last state. No closes the form.
            If (MessageBox.Show(strMensaje, "Alta Tecnico", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                txtdes_tecnico.Text = ""
                txtcod_tecnico.Text = ""
                txtdes_tecnico.Focus()
            Else
                Me.Cursor = Cursors.Default
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarTecnico")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same checks and order as guardarTecnico. Here the duplicate checks also receive
    ''' idTecnico.
    ''' </summary>
    Private Sub actualizarTecnico()
        Try
            If clsUtilidades.esCadenaVacia(txtcod_tecnico.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Código", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If clsUtilidades.esCadenaVacia(txtdes_tecnico.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Nombre", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            If clsTecnico.esCodigoRepetidoActualizar(txtcod_tecnico.Text, idTecnico) = True Then
                MessageBox.Show(clsTecnico.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcod_tecnico.Select(0, txtcod_tecnico.Text.Length)
                txtcod_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If clsTecnico.esTecnicoRepetidoActualizar(txtdes_tecnico.Text, idTecnico) = True Then
                MessageBox.Show(clsTecnico.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_tecnico.Select(0, txtdes_tecnico.Text.Length)
                txtdes_tecnico.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Builds a new technician from the fields, as in guardarTecnico. actualizarTecnico
            ' then writes it under idTecnico.
            clsTecnico.nuevoTecnico()
            clsTecnico.setdes_tecnico(txtdes_tecnico.Text)
            clsTecnico.setcod_tecnico(txtcod_tecnico.Text)
            clsTecnico.sethabilitado(CStr(chkHabilitado.Checked))
            clsTecnico.actualizarTecnico(idTecnico)

            strMensaje = "El Técnico ha sido actualizado con éxito !!."

            MessageBox.Show(strMensaje, "Alta Tecnico", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            ' Unlike an add, an edit always closes the form after the confirmation.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarTecnico")
        End Try
        ' Resets the cursor after the Try, so it is cleared even when an exception was caught.
        Me.Cursor = Cursors.Default
    End Sub

End Class
