' A dialog that either creates a new description record or edits an existing one, depending on
' esAlta and idHerramientaModeloMarca, which the caller sets before showing it. In edit mode, Load
' fetches the record through clsHerramienta_Modelo_Marca and fills the text box. Accept routes to
' the save or the update routine. Each routine rejects empty or repeated descriptions before
' writing and closes the form on success. Every handler shows an exception to the user and appends
' it to the error log with the form name and routine name.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick
Imports System.Data
Imports Npgsql

Public Class frmAltaEditarHerramientaModeloMarca
    ''' <summary>
    ''' The default True means create; the caller sets False to edit the record identified by
    ''' idHerramientaModeloMarca.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Read only when esAlta is False, for loading, the duplicate check and the update.
    ''' </summary>
    Public idHerramientaModeloMarca As Long

    Private strMensaje As String

    ''' <summary>
    ''' Each key pressed on the form is passed to ValidarAlfaNumerico; an exception is reported and
    ''' logged rather than propagated.
    ''' </summary>
    Private Sub frmAltaEditarHerramientaModeloMarca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarHerramientaModeloMarca_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaHerramientaModeloMarca_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Text = "Ingrese la descripción"

            If Not esAlta Then
                Text = "Edite la descripción"
                ' The record is fetched first so the getter on the next line returns its
                ' description.
                clsHerramienta_Modelo_Marca.getHerramienta_Modelo_Marca(idHerramientaModeloMarca)
                txtdescripcion.Text = clsHerramienta_Modelo_Marca.getdes_herramienta_modelo_marca()
                ' Selecting the whole text lets the user overwrite the old description by typing.
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaHerramientaModeloMarca_Load")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The wait cursor is reset both after the call and after the Try block, so it returns
            ' to default even if the routine throws.
            Me.Cursor = Cursors.WaitCursor
            If (esAlta = True) Then
                Call guardarHerramientaModeloMarca()
            Else
                Call actualizarHerramientaModeloMarca()
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarHerramientaModeloMarca()
        Try
            ' A blank description is rejected before the duplicate lookup, so no query runs for
            ' empty input. The cursor is reset here because Exit Sub skips the reset below.
            If clsUtilidades.esCadenaVacia(txtdescripcion.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' If the description already exists, the text is selected for correction and the form
            ' stays open.
            If clsHerramienta_Modelo_Marca.esHerramienta_Modelo_MarcaRepetido(txtdescripcion.Text) = True Then
                MessageBox.Show(clsHerramienta_Modelo_Marca.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The order is required: start a new entity, set its description, then save it.
            clsHerramienta_Modelo_Marca.nuevoHerramienta_Modelo_Marca()
            clsHerramienta_Modelo_Marca.setdes_herramienta_modelo_marca(txtdescripcion.Text)
            clsHerramienta_Modelo_Marca.guardarHerramienta_Modelo_Marca()

            strMensaje = "La Marca ha sido agregado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Marca", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarHerramientaModeloMarca")
        End Try
    End Sub

    Private Sub actualizarHerramientaModeloMarca()
        Try
            If clsUtilidades.esCadenaVacia(txtdescripcion.Text) = True Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The edit path uses the check that also takes idHerramientaModeloMarca, unlike the
            ' create path.
            If clsHerramienta_Modelo_Marca.esHerramienta_Modelo_MarcaRepetidoActualizar(txtdescripcion.Text, idHerramientaModeloMarca) = True Then
                MessageBox.Show(clsHerramienta_Modelo_Marca.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdescripcion.Select(0, txtdescripcion.Text.Length)
                txtdescripcion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            clsHerramienta_Modelo_Marca.nuevoHerramienta_Modelo_Marca()
            clsHerramienta_Modelo_Marca.setdes_herramienta_modelo_marca(txtdescripcion.Text)
            ' This writes to the record identified by idHerramientaModeloMarca instead of saving a
            ' new one.
            clsHerramienta_Modelo_Marca.actualizarHerramienta_Modelo_Marca(idHerramientaModeloMarca)

            strMensaje = "La Marca ha sido actualizado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Marca", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarHerramientaModeloMarca")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
