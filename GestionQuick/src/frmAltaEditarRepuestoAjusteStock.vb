''' <summary>
''' Lets the user add or change one stock adjustment (text, quantity, date) for a spare part. The
''' public esAlta flag picks the path on both load and accept, and the caller must set it, plus
''' idRepuestoAjusteStock when editing or idRepuesto when adding, before the form loads. In edit
''' mode Load asks clsRepuesto_Ajuste_Stock to fetch the record and copies its getter values into
''' the controls. On accept, the entered values are checked, pushed into that same type through its
''' setters, and stored with a save or update call. Every handler shows any exception in a message
''' box and writes it to the error log.
''' </summary>
Public Class frmAltaEditarRepuestoAjusteStock

    ' *************************************************************************************************
    ' Fecha:       11-05-2010
    ' Descripción: Declaraciones de variables globales
    ' *************************************************************************************************
    ' *************************************************************************************************
    Public esAlta As Boolean = True

    ''' <summary>
    ''' Read only in edit mode: Load fetches this record, and the update call uses it as the key of
    ''' the row to change.
    ''' </summary>
    Public idRepuestoAjusteStock As Long
    ''' <summary>
    ''' Used only when adding, as the part foreign key; the edit path never sets the part, so an
    ''' existing adjustment keeps its part.
    ''' </summary>
    Public idRepuesto As Long
    ' *************************************************************************************************

    ' *************************************************************************************************
    ' Fecha:        11-05-2010
    ' Descripción:  Valida las teclas pulsadas en el formulario
    ' *************************************************************************************************
    Private Sub frmAltaEditarRepuestoAjusteStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' An exception from the key check is caught here, so it is reported and logged instead
            ' of escaping the event.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Log line layout: exception message, one space, form name, one space, name of the
            ' failing handler.
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmAltaEditarRepuestoAjusteStock_KeyPress")
        End Try
    End Sub

    ' *************************************************************************************************
    ' Fecha:       11-05-2010
    ' Descripción: Carga los datos del ajuste de stock a editar
    ' *************************************************************************************************
    Private Sub frmAltaEditarRepuestoAjusteStock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' In add mode nothing is loaded, so the controls keep their designer values and the
            ' title is left as designed.
            If (esAlta = False) Then
                Me.Text = "Edite los datos del Ajuste de Stock"

                ' Must run before the getters below, because they return the values this call
                ' loaded.
                clsRepuesto_Ajuste_Stock.getRepuestoAjustesStock(idRepuestoAjusteStock)

                txtdes_repuesto_ajuste_stock.Text = clsRepuesto_Ajuste_Stock.getdes_repuesto_ajuste_stock()

                txtcan_repuesto_ajuste_stock.Text = clsRepuesto_Ajuste_Stock.getcan_repuesto_ajuste_stock()

                ' CDate throws if the stored value cannot be read as a date; the catch then
                ' reports it and skips the selection and focus steps.
                dtfec_repuesto_ajuste_stock.Value = CDate(clsRepuesto_Ajuste_Stock.getfec_repuesto_ajuste_stock())

                ' Selecting the whole description lets the user overwrite it simply by typing.
                txtdes_repuesto_ajuste_stock.Select(0, txtdes_repuesto_ajuste_stock.Text.Length)
                txtdes_repuesto_ajuste_stock.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmAltaEditarRepuestoAjusteStock_Load")
        End Try
    End Sub
    ' *************************************************************************************************

    ' *************************************************************************************************
    ' Fecha:       18-04-2010
    ' Descripción: Utilizado para redireccionar la funcionalidad
    ' *************************************************************************************************
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The wait cursor is set here and reset both after the call and after the catch, so an
            ' error still restores the normal cursor.
            Me.Cursor = Cursors.WaitCursor

            If (esAlta = True) Then
                guardarRepuestoAjusteStock()
            Else
                actualizarRepuestoAjusteStock()
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnAceptar_Click")
        End Try

        Me.Cursor = Cursors.Default
    End Sub
    ' *************************************************************************************************

    ' *************************************************************************************************
    ' Fecha:        11-05-2010
    ' Descripción:  Hace la inserción de un nuevo ajuste de stock en la BBDD
    ' *************************************************************************************************
    Private Sub guardarRepuestoAjusteStock()
        Try
            ' The description is checked before the quantity; the first failing field gets the
            ' message and the focus, and nothing is stored.
            If clsUtilidades.esCadenaVacia(txtdes_repuesto_ajuste_stock.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Detalle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_repuesto_ajuste_stock.Focus()
                ' Reset here because Exit Sub returns before the rest of this method runs.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If (clsUtilidades.esNumero(txtcan_repuesto_ajuste_stock.Text) = False) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Cantidad", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcan_repuesto_ajuste_stock.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Same order on both paths: this call first, then the setters, then the storing call.
            clsRepuesto_Ajuste_Stock.nuevoRepuestoAjustesStock()

            clsRepuesto_Ajuste_Stock.setdes_repuesto_ajuste_stock(txtdes_repuesto_ajuste_stock.Text)

            ' The quantity goes in as text, and the esNumero check above has already accepted it.
            clsRepuesto_Ajuste_Stock.setcan_repuesto_ajuste_stock(txtcan_repuesto_ajuste_stock.Text)

            clsRepuesto_Ajuste_Stock.setfec_repuesto_ajuste_stock(dtfec_repuesto_ajuste_stock.Value)

            clsRepuesto_Ajuste_Stock.setfk_id_repuesto(idRepuesto)

            ' The operator is taken from Global_idOperario, not from any control on this form.
            clsRepuesto_Ajuste_Stock.setfk_id_operario(Global_idOperario)

            ' All setters must have run before this call, since it stores whatever values they
            ' set.
            clsRepuesto_Ajuste_Stock.guardarRepuestoAjustesStock()

            MessageBox.Show("El Ajuste de Stock ha sido agregado con éxito!!", "Alta Ajuste Stock", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default
            ' The form closes only after a successful save; on an exception it stays open and
            ' keeps what the user typed.
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "guardarRepuestoAjusteStock")
        End Try
    End Sub
    ' *************************************************************************************************

    ' *************************************************************************************************
    ' Fecha:       11-05-2010
    ' Descripción: Hace update de los datos de un ajuste de stock
    ' *************************************************************************************************
    Private Sub actualizarRepuestoAjusteStock()
        Try
            If clsUtilidades.esCadenaVacia(txtdes_repuesto_ajuste_stock.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Detalle", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtdes_repuesto_ajuste_stock.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The checks match the add path, so an edit is held to the same rules as a new entry.
            If (clsUtilidades.esNumero(txtcan_repuesto_ajuste_stock.Text) = False) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Cantidad", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtcan_repuesto_ajuste_stock.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The edit path also calls this before its setters, but it skips setfk_id_repuesto and
            ' picks the row by idRepuestoAjusteStock.
            clsRepuesto_Ajuste_Stock.nuevoRepuestoAjustesStock()

            clsRepuesto_Ajuste_Stock.setdes_repuesto_ajuste_stock(txtdes_repuesto_ajuste_stock.Text)

            clsRepuesto_Ajuste_Stock.setcan_repuesto_ajuste_stock(txtcan_repuesto_ajuste_stock.Text)

            clsRepuesto_Ajuste_Stock.setfec_repuesto_ajuste_stock(dtfec_repuesto_ajuste_stock.Value)

            ' The operator is set again on edit, so the stored operator becomes whoever made this
            ' change.
            clsRepuesto_Ajuste_Stock.setfk_id_operario(Global_idOperario)

            clsRepuesto_Ajuste_Stock.actualizarRepuestoAjustesStock(idRepuestoAjusteStock)

            MessageBox.Show("El Ajuste de Stock ha sido editado con éxito!!", "Alta Ajuste Stock", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Cursor = Cursors.Default
            ' As with adding, the form closes only when the update call returns without an
            ' exception.
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "actualizarRepuestoAjusteStock")
        End Try

        ' Runs after success, after the early exits, and after the catch, so the cursor is reset
        ' on every path out of this method.
        Me.Cursor = Cursors.Default
    End Sub
    ' *************************************************************************************************
End Class
