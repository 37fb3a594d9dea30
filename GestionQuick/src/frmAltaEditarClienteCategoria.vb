' Dialog that both creates and edits a client category description, chosen by esAlta. In edit
' mode, Load fetches the record named by idClienteCategoria into the text box. The Aceptar button
' sends the text to the insert or update routine. Each routine checks for an empty description,
' then for a duplicate, and then writes through clsCliente_Categoria. Each handler catches its own
' errors, shows the message and logs it with the form and routine name.
Imports ClasesGestionQuick.mdlDefinicionClases
Imports ClasesGestionQuick.modActividadesSistema

Public Class frmAltaEditarClienteCategoria
    ' true para dar de alta
    ' y false para editar en la misma pantalla
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only when esAlta is False. The caller must set it before the form loads, because Load
    ''' uses it to fetch the record and the update writes back to the same id.
    ''' </summary>
    Public idClienteCategoria As Long
    Dim strMensaje As String

    ' *********************************************************************************
    ' procedimientos para el manejo de la entrada de las teclas desde el teclado.
    Private Sub frmAltaEditarClienteCategoria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every key typed goes through mdlSistema.ValidarAlfaNumerico with the event args. Any
        ' exception is reported rather than allowed to escape the event.
        Try
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Log line format is the message, the form name and the handler name, separated by
            ' single spaces.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarClienteCategoria_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaClienteCategoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Ingrese la descripción"
            ' Insert mode keeps the blank text box and the "Ingrese" caption. Only edit mode loads
            ' data.
            If Not esAlta Then
                Me.Text = "Edite la descripción"
                ' The record is fetched by id first, and the description getter is read
                ' afterwards, so these two calls must stay in this order.
                clsCliente_Categoria.getCliente_Categoria(idClienteCategoria)
                txtdescripcion.Text = clsCliente_Categoria.getdes_cliente_categoria
                ' Seleccionar el texto para sobrescribirlo.
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaClienteCategoria_Load")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' Either path may return early on a validation failure. Each early return resets the
            ' cursor itself.
            Me.Cursor = Cursors.WaitCursor

            If esAlta Then
                guardarClienteCategoria()
            Else
                actualizarClienteCategoria()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        ' Runs after the Try as well, so the cursor is restored even when an exception was caught
        ' above.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarClienteCategoria()
        Try
            ' Blank input is rejected before the duplicate lookup. The form stays open with focus
            ' on the text box so the user can correct it.
            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Looks for an existing category with the same description. If one is found, the
            ' warning shows the class's own message and the text is selected for retyping.
            If clsCliente_Categoria.esCliente_CategoriaRepetido(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsCliente_Categoria.getMensajedeError, "Error al ingresar los datos", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                ' Seleccionar el texto para sobrescribirlo.
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Sequence is new record, then set description, then save. The description is set
            ' after nuevoCliente_Categoria, so this order must be kept.
            clsCliente_Categoria.nuevoCliente_Categoria()
            clsCliente_Categoria.setdes_cliente_categoria(Me.txtdescripcion.Text)
            clsCliente_Categoria.guardarCliente_Categoria()
            strMensaje = "La Categoría ha sido agregada con éxito !!."
            MessageBox.Show(strMensaje, "Alta Categoría", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default
            ' The form closes only after a successful save. Both validation exits leave it open.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarClienteCategoria")
        End Try
    End Sub

    Private Sub actualizarClienteCategoria()
        Try
            If clsUtilidades.esCadenaVacia(Me.txtdescripcion.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError, "Descripción", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Unlike the insert check, this one also receives the id of the record being edited.
            If clsCliente_Categoria.esCliente_CategoriaRepetidoActualizar(Me.txtdescripcion.Text, Me.idClienteCategoria) Then
                MessageBox.Show(clsCliente_Categoria.getMensajedeError, "Error al ingresar los datos", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                ' Seleccionar el texto para sobrescribirlo.
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length)
                Me.txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Same new-and-set sequence as the insert, but it ends with
            ' actualizarCliente_Categoria on the stored id instead of guardarCliente_Categoria.
            clsCliente_Categoria.nuevoCliente_Categoria()
            clsCliente_Categoria.setdes_cliente_categoria(Me.txtdescripcion.Text)
            clsCliente_Categoria.actualizarCliente_Categoria(idClienteCategoria)

            strMensaje = "La Categoría ha sido actualizada con éxito !!."
            MessageBox.Show(strMensaje, "Editar Categoría", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarClienteCategoria")
        End Try
        ' Restores the cursor whether the update succeeded, failed validation or threw.
        Me.Cursor = Cursors.Default
    End Sub
End Class
