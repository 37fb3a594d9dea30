' Lets the user add a new order task or edit an existing one, storing its description, net price
' and IVA percentage. The caller sets esAlta and, for an edit, idOrdenTarea before the form loads:
' Load then fills the boxes from clsOrden_Tarea, and Aceptar sends the boxes to either the insert
' path or the update path. Both paths check the same fields in the same order, copy the text into
' clsOrden_Tarea through its setters and then call its save or update method. Every handler
' catches its own errors, shows them and writes them to the error log.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick

Public Class frmAltaEditarOrdenTarea

    ''' <summary>
    ''' True means insert mode. Load reads this field, so it must be set to False before the form is
    ''' shown for Load to switch to edit mode.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Key of the task to edit. Only edit mode uses it: Load fetches the record with it, and the
    ''' update path uses it for the duplicate check and the write.
    ''' </summary>
    Public idOrdenTarea As Long
    Dim strMensaje As String

    ''' <summary>
    ''' A form-level KeyPress receives keys typed into child controls only when the form's
    ''' KeyPreview is on. The event args go to ValidarAlfaNumerico, which can act on the key.
    ''' </summary>
    Private Sub frmAltaEditarOrdenTarea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch oExcepcion As Exception
            MessageBox.Show(oExcepcion.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is the exception message, the form name and the handler name, separated
            ' by single spaces, so the log shows where the error came from.
            TXTAccess.escribirLineaError(oExcepcion.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarOrdenTarea_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaEditarOrdenTarea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not esAlta Then
                Me.Text = "Edite los datos de la Tarea"
                ' getOrdenTarea loads the record into clsOrden_Tarea, and the getters below then
                ' read from it. The load has to come first.
                clsOrden_Tarea.getOrdenTarea(idOrdenTarea)
                txtdes_tarea.Text = clsOrden_Tarea.getdes_orden_tarea()
                txtprecio_neto_tarea.Text = CStr(clsOrden_Tarea.getprecio_neto_orden_tarea())
                txtporc_iva_tarea.Text = CStr(clsOrden_Tarea.getporc_iva_orden_tarea())

                ' Selecting the whole description lets the user overwrite it by typing.
                txtdes_tarea.Select(0, txtdes_tarea.Text.Length)
                txtdes_tarea.Focus()
            End If
        Catch oExcepcion As Exception
            MessageBox.Show(oExcepcion.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(oExcepcion.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarOrdenTarea_Load")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The wait cursor stays on while the save runs. Each validation exit in the two save
            ' methods puts the default cursor back, and it is reset again after the Try block in
            ' case an exception skipped those resets.
            Me.Cursor = Cursors.WaitCursor
            If esAlta Then
                guardarOrdenTarea()
            Else
                actualizarOrdenTarea()
            End If
            Me.Cursor = Cursors.Default
        Catch oExcepcion As Exception
            MessageBox.Show(oExcepcion.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(oExcepcion.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub guardarOrdenTarea()
        Try
            ' The checks run in a fixed order: description, net price, IVA, then duplicate
            ' description. The first failure shows the message from the helper, moves focus to
            ' that field and stops. The caption names the field, with "Modelo" used for the
            ' description.
            If clsUtilidades.esCadenaVacia(txtdes_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf Not clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "$ Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtprecio_neto_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf Not clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtporc_iva_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf clsOrden_Tarea.esTareaRepetida(txtdes_tarea.Text) Then
                MessageBox.Show(clsOrden_Tarea.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_tarea.Select(0, txtdes_tarea.Text.Length)
                txtdes_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' nuevaOrdenTarea is called before the setters, so the new values fill a freshly
                ' started record. The setters receive the raw text from the boxes.
                clsOrden_Tarea.nuevaOrdenTarea()
                clsOrden_Tarea.setdes_orden_tarea(txtdes_tarea.Text)
                clsOrden_Tarea.setporc_iva_orden_tarea(txtporc_iva_tarea.Text)
                clsOrden_Tarea.setprecio_neto_orden_tarea(txtprecio_neto_tarea.Text)
                clsOrden_Tarea.guardarOrdenTarea()

                strMensaje = "La Tarea ha sido agregada con éxito !!."
                strMensaje &= vbLf & vbLf
                strMensaje &= "Desea agregar otra."
                strMensaje &= vbLf & vbLf
                If MessageBox.Show(strMensaje, "Alta Tarea", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Only the description and the price are cleared, so the IVA percentage
                    ' carries over to the next task.
                    txtdes_tarea.Text = ""
                    txtprecio_neto_tarea.Text = ""
                    txtdes_tarea.Focus()
                Else
                    Me.Cursor = Cursors.Default
                    Me.Close()
                End If
            End If
        Catch oExcepcion As Exception
            MessageBox.Show(oExcepcion.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(oExcepcion.Message & Space(1) & Me.Name & Space(1) & "guardarOrdenTarea")
        End Try
    End Sub

    Private Sub actualizarOrdenTarea()
        Try
            If clsUtilidades.esCadenaVacia(txtdes_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Modelo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf Not clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "$ Neto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtprecio_neto_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf Not clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva_tarea.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "% IVA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtporc_iva_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf clsOrden_Tarea.esTareaRepetidaActualizar(txtdes_tarea.Text, idOrdenTarea) Then
                MessageBox.Show(clsOrden_Tarea.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_tarea.Select(0, txtdes_tarea.Text.Length)
                txtdes_tarea.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' The same steps as the insert path fill the record, but it is written with
                ' actualizarOrdenTarea under idOrdenTarea. The form then closes after a
                ' confirmation, with no option to continue.
                clsOrden_Tarea.nuevaOrdenTarea()
                clsOrden_Tarea.setdes_orden_tarea(txtdes_tarea.Text)
                clsOrden_Tarea.setporc_iva_orden_tarea(txtporc_iva_tarea.Text)
                clsOrden_Tarea.setprecio_neto_orden_tarea(txtprecio_neto_tarea.Text)
                clsOrden_Tarea.actualizarOrdenTarea(idOrdenTarea)

                strMensaje = "La tarea ha sido actualizada con éxito !!."
                MessageBox.Show(strMensaje, "Editar Tarea", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Me.Close()
            End If
        Catch oExcepcion As Exception
            MessageBox.Show(oExcepcion.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(oExcepcion.Message & Space(1) & Me.Name & Space(1) & "actualizarOrdenTarea")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
