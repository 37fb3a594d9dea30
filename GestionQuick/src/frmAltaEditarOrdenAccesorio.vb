''' <summary>
''' Dialog for creating or editing the description of an order accessory. The caller sets esAlta and
''' idOrdenAccesorio before the form loads, and these choose the mode. In edit mode, Load fetches
''' the record through clsOrden_Accesorio and fills the text box. Accept sends control to
''' guardarOrdenAccesorio or actualizarOrdenAccesorio, which check that the text is not empty and
''' not repeated, push it into clsOrden_Accesorio, save, and close the form. Each handler catches
''' its own exceptions, shows the message and logs it with the form name and method name.
''' </summary>
Public Class frmAltaEditarOrdenAccesorio
    ''' <summary>
    ''' True by default, so a form shown without setting it works as a create dialog; set it to
    ''' False before showing the form to edit a record.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only when esAlta is False, by Load and by the update path, so it must hold the record's
    ''' id before the form loads.
    ''' </summary>
    Public idOrdenAccesorio As Long
    Dim strMensaje As String

    Private Sub frmAltaEditarOrdenAccesorio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Each key pressed on the form goes to ValidarAlfaNumerico with its event args; an
            ' exception from it is shown and logged rather than raised.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarOrdenAccesorio_KeyPress")
        End Try
    End Sub
    Private Sub frmAltaOrdenAccesorio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Text = "Ingrese la descripción"

            ' getOrdenAccesorio runs before getdes_orden_accesorio because the description is read
            ' back from the state the first call leaves in clsOrden_Accesorio. Selecting the whole
            ' text means typing replaces the old description.
            If Not esAlta Then
                Me.Text = "Edite la descripción"
                clsOrden_Accesorio.getOrdenAccesorio(idOrdenAccesorio)
                txtdescripcion.Text = clsOrden_Accesorio.getdes_orden_accesorio
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaOrdenAccesorio_Load")
        End Try
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If esAlta Then
                Call guardarOrdenAccesorio()
            Else
                Call actualizarOrdenAccesorio()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try

        ' Resetting the cursor after the Try restores it even when the catch path runs.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub guardarOrdenAccesorio()
        Try
            'valido los datos

            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' In create mode the repeat check uses only the text; the update path also passes the
            ' id being edited.
            If clsOrden_Accesorio.esOrdenAccesorioRepetido(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsOrden_Accesorio.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'guardo los datos

            clsOrden_Accesorio.nuevoOrdenAccesorio()
            ' The description is set after nuevoOrdenAccesorio and before the save call, so the
            ' save works from the state those calls leave.
            clsOrden_Accesorio.setdes_orden_accesorio(Me.txtdescripcion.Text)
            clsOrden_Accesorio.guardarOrdenAccesorio()
            strMensaje = "El Accesorio ha sido agregado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Accesorio", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            ' The form closes only after the save returns; on a failed check it stays open with
            ' focus in the text box.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarOrdenAccesorio")
        End Try
    End Sub

    Private Sub actualizarOrdenAccesorio()
        Try
            'valido los datos

            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Unlike the create path, this check also receives idOrdenAccesorio along with the
            ' text.
            If clsOrden_Accesorio.esOrdenAccesorioRepetidoActualizar(Me.txtdescripcion.Text, Me.idOrdenAccesorio) Then
                MessageBox.Show(clsOrden_Accesorio.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'guardo los datos

            clsOrden_Accesorio.nuevoOrdenAccesorio()
            clsOrden_Accesorio.setdes_orden_accesorio(Me.txtdescripcion.Text)
            ' The update targets the record chosen by idOrdenAccesorio, using the description just
            ' set.
            clsOrden_Accesorio.actualizarOrdenAccesorio(Me.idOrdenAccesorio)
            strMensaje = "El Accesorio ha sido actualizado con éxito !!."
            MessageBox.Show(strMensaje, "Editar Accesorio", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarOrdenAccesorio")
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
