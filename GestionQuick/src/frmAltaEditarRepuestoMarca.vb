Public Class frmAltaEditarRepuestoMarca
    ''' <summary>
    ''' The caller must set esAlta to False and set idRepuestoMarca before the form loads, because
    ''' Load reads both to choose edit mode.
    ''' </summary>
    Public esAlta As Boolean = True
    Public idRepuestoMarca As Long
    Dim strMensaje As String

#Region "Eventos del formulario"
    ''' <summary>
    ''' KeyPreview is on, so this runs before txtdescripcion receives each key, and whatever
    ''' ValidarAlfaNumerico does to e also applies to typing in the text box.
    ''' </summary>
    Private Sub frmAltaEditarRepuestoMarca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarRepuestoMarca_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaRepuestoMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Inicializa el titulo del formulario
        Try
            Me.Text = "Ingrese la descripción"

            'Sirve para saber si la forma es de alta o edición
            If Not (Me.esAlta = True) Then
                Me.Text = "Edite la descripción"
                'Recupera la informacion de la marca a editar
                clsRepuesto_Marca.getRepuesto_Marca(Me.idRepuestoMarca)
                'Pone en el formulario la informacion recuperada de la marca
                Me.txtdescripcion.Text = clsRepuesto_Marca.getdes_repuesto_marca()
                'Selecciono el texto para luego editar
                Me.txtdescripcion.Select(0, Me.txtdescripcion.Text.Length)
                'focus al textbox
                Me.txtdescripcion.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaRepuestoMarca_Load")
        End Try
    End Sub

    ''' <summary>
    ''' AcceptButton points here, so Enter in the text box also runs this handler.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ''' <summary>
        ''' Boton que solicita la actualizacion o la insercion de nuevos datos
        ''' </summary>
        Try
            Me.Cursor = Cursors.WaitCursor
            'Visualización el mouse indicando procesando
            If Me.esAlta = True Then
                guardarRepuestoMarca()
            Else
                actualizarRepuestoMarca()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        ' This resets the cursor again after the Catch, so an error cannot leave the wait cursor
        ' showing.
        Me.Cursor = Cursors.Default
    End Sub

#End Region
#Region "Rutinas"
    Private Sub guardarRepuestoMarca()
        Try
            Dim lVal As Boolean

            'Verifico si los datos del formulario son correctos
            lVal = clsUtilidades.esCadenaVacia(txtdescripcion.Text)

            If lVal = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'Verifico si la desc. repuesto marca existe
            lVal = clsRepuesto_Marca.esRepuesto_MarcaRepetido(txtdescripcion.Text)

            If lVal = True Then
                MessageBox.Show(clsRepuesto_Marca.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The whole repeated text is selected so the user can overwrite it by typing.
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'Guarda los datos
            'Inicializa el objeto
            clsRepuesto_Marca.nuevoRepuesto_Marca()
            'Le pasa al objeto los datos de la nueva marca
            clsRepuesto_Marca.setdes_repuesto_marca(txtdescripcion.Text)
            'Guarda la desc. repuesto marca
            clsRepuesto_Marca.guardarRepuesto_Marca()

            'Mensaje de guardado exitoso
            Me.strMensaje = "La Marca ha sido agregada con éxito !!."
            MessageBox.Show(Me.strMensaje, "Alta Marca", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            ' The form closes only after a successful save; every validation failure keeps it open
            ' with focus on the description.
            Me.Close()
            'Cierra el formulario
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarRepuestoMarca")
        End Try
    End Sub

    Private Sub actualizarRepuestoMarca()
        Dim lVal As Boolean

        Try
            'Verifico si los datos del formulario son correctos
            lVal = clsUtilidades.esCadenaVacia(txtdescripcion.Text)

            If lVal = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'Verifico si la desc. repuesto marca existe
            lVal = clsRepuesto_Marca.esRepuesto_MarcaRepetidoActualizar(txtdescripcion.Text, idRepuestoMarca)

            If lVal = True Then
                MessageBox.Show(clsRepuesto_Marca.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'Actualiza los datos
            'Inicializa el objeto
            clsRepuesto_Marca.nuevoRepuesto_Marca()
            'Pasa los datos
            clsRepuesto_Marca.setdes_repuesto_marca(txtdescripcion.Text)
            'Actualiza la marca
            clsRepuesto_Marca.actualizarRepuesto_Marca(idRepuestoMarca)

            'Mensaje de actualizacion exitosa
            Me.strMensaje = "La Marca ha sido actualizada con éxito !!."
            MessageBox.Show(Me.strMensaje, "Alta Marca", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            'Cierra el formulario
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarRepuestoMarca")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' CancelButton points here, so Esc also closes the form without saving.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
