''' <summary>
''' Form to create or edit an operator user: a description, a user name, a password with its
''' confirmation, and a checked list of areas. The caller sets the public esAlta flag to choose the
''' mode and sets idOperario to pick the record to edit. Both must be set before the form loads,
''' because Load reads them. Load fills the area list and, in edit mode, ticks the operator's areas
''' and copies its stored fields into the text boxes. Accept sends control to guardarOperario or
''' actualizarOperario; each runs the same chain of checks, stopping at the first failure, then
''' writes the operator and rebuilds its area links.
''' </summary>
Public Class frmAltaEditarUsuario
    ''' <summary>
    ''' Defaults to True, so a caller that never sets it opens the form in create mode; in edit mode
    ''' idOperario must hold the record to load.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' In create mode this is overwritten with the new record's id once the insert succeeds, and
    ''' then used as the foreign key for the area links.
    ''' </summary>
    Public idOperario As Long
    Private strMensaje As String
    Private myDataset As DataSet
    ''' <summary>
    ''' The loop counters are shared form fields rather than locals; llenarAreas and marcarAreas
    ''' both use i, and the nested and save loops use j.
    ''' </summary>
    Private i As Integer
    Private j As Integer

    Private Sub frmAltaEditarOperario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Key filtering is delegated to ValidarAlfaNumerico; any exception is shown and logged
            ' with the form and handler name, like every handler here.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarOperario_KeyPress")
        End Try
    End Sub

    Private Sub frmAltaEditarOperario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Must run before marcarAreas, which matches linked areas against the Tags that
            ' llenarAreas stores on each item.
            Call llenarAreas()
            If Not esAlta Then
                Me.Text = "Edite los datos"
                ' Loads the record into clsOperario, whose getters below return the stored fields.
                clsOperario.getOperario(idOperario)
                Call marcarAreas()
                txtdes_operario.Text = clsOperario.getdes_operario()
                txtNombreUsuario.Text = clsOperario.getnombre_usuario()
                txtContrasena.Text = clsOperario.getcontrasena_usuario()
                ' The confirmation box gets the same stored password, so saving an edit without
                ' retyping it passes the equality check in actualizarOperario.
                txtConfirmarContrasena.Text = clsOperario.getcontrasena_usuario()
                ' Selecting all of the text lets the user's first keystroke replace the
                ' description.
                txtdes_operario.Select(0, txtdes_operario.Text.Length)
                txtdes_operario.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarOperario_Load")
        End Try
    End Sub

    Private Sub llenarAreas()
        Try
            myDataset = clsAreas.getAreas_DataSet()
            ' Items are appended in row order to the list, so row i becomes item i, and Items(i)
            ' reaches the item just added; this holds only if the list starts empty.
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                Lista.Items.Add(myDataset.Tables("TablaMultiple").Rows(i)("Area"))
                ' The area ID is kept in Tag so that marking and saving can recover it from the
                ' checked item.
                Lista.Items(i).Tag = myDataset.Tables("TablaMultiple").Rows(i)("ID")
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarAreas")
        End Try
    End Sub

    Private Sub marcarAreas()
        Try
            myDataset = clsAreas_x_Operario.getAreas_x_Operario_DataSet(idOperario)
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                For j = 0 To Lista.Items.Count - 1
                    ' Each linked row is compared with every item's Tag as a Long; for example, 3
                    ' linked areas and 10 items make 30 comparisons. A linked idArea with no
                    ' matching item ticks nothing.
                    If myDataset.Tables("TablaMultiple").Rows(i)("idArea") = CLng(Lista.Items(j).Tag) Then
                        Lista.Items(j).Checked = True
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "marcarAreas")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' The wait cursor is also reset after the Try block, because the Catch path does not
            ' restore it.
            Cursor = Cursors.WaitCursor
            If esAlta Then
                Call guardarOperario()
            Else
                Call actualizarOperario()
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub guardarOperario()
        Try

            'Valido la descripcion
            If clsUtilidades.esCadenaVacia(txtdes_operario.Text) Then
                ' The warning text is whatever clsUtilidades reports after the empty-string check.
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_operario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Veo si el operario está repetido. Si está repetido sale 
            If clsOperario.esOperarioRepetido(txtdes_operario.Text) Then
                MessageBox.Show(clsOperario.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_operario.Select(0, txtdes_operario.Text.Length)
                txtdes_operario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If


            'Valido el nombre
            If clsUtilidades.esCadenaVacia(txtNombreUsuario.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Nombre de Usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNombreUsuario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Veo si el nombre de usurio está repetido. Si está repetido sale 
            If clsOperario.esNombreUsuarioRepetido(txtNombreUsuario.Text) Then
                MessageBox.Show(clsOperario.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNombreUsuario.Select(0, txtNombreUsuario.Text.Length)
                txtNombreUsuario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If


            ' The comparison is a plain string equality, so two empty password boxes pass; nothing
            ' here requires a password.
            If Not txtContrasena.Text = txtConfirmarContrasena.Text Then
                MessageBox.Show("Las contraseñas ingresadas no son iguales.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtContrasena.Select(0, txtContrasena.Text.Length)
                txtContrasena.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The order is fixed: nuevoOperario first, then the three setters, then
            ' guardarOperario persists the values that were set.
            clsOperario.nuevoOperario()
            clsOperario.setdes_operario(txtdes_operario.Text)
            clsOperario.setnombre_usuario(txtNombreUsuario.Text)
            clsOperario.setcontrasena_usuario(txtContrasena.Text)
            clsOperario.guardarOperario()


            ' The new id is read back only after the save, because the area links below need it.
            idOperario = CLng(clsOperario.getid_operario())
            ' The links are deleted first and then one is inserted for each checked item, so the
            ' stored links match the ticks exactly.
            Call clsArea_x_Operario.eliminarAreas_x_Operario(idOperario)
            For j = 0 To Lista.Items.Count - 1
                If Lista.Items(j).Checked Then
                    clsArea_x_Operario.nuevoArea_x_Operario()
                    ' The Tag from llenarAreas is passed as a string, and so is the operator id on
                    ' the next line.
                    clsArea_x_Operario.setfk_id_area(CType(Lista.Items(j).Tag, String))
                    clsArea_x_Operario.setfk_id_operario(CStr(idOperario))
                    clsArea_x_Operario.guardarArea_x_Operario()
                End If
            Next

            strMensaje = "El Operario ha sido agregado con éxito !!."
            strMensaje = strMensaje & vbLf & vbLf
            strMensaje = strMensaje & "Desea agregar otro."
            strMensaje = strMensaje & vbLf & vbLf
            ' Answering Yes clears the four text boxes but leaves the area ticks as they are, so
            ' the next operator starts with the same areas checked; the form stays in create mode.
            If MessageBox.Show(strMensaje, "Alta Operario", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                txtdes_operario.Text = ""
                txtNombreUsuario.Text = ""
                txtContrasena.Text = ""
                txtConfirmarContrasena.Text = ""
                txtdes_operario.Select(0, txtdes_operario.Text.Length)
                txtdes_operario.Focus()
            Else
                Cursor = Cursors.Default
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarOperario")
        End Try
    End Sub

    Private Sub actualizarOperario()
        Try
            'Valido la descripcion
            If clsUtilidades.esCadenaVacia(txtdes_operario.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_operario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Veo si el operario está repetido. Si está repetido sale 
            If clsOperario.esOperarioRepetidoActualizar(txtdes_operario.Text, idOperario) Then
                MessageBox.Show(clsOperario.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtdes_operario.Select(0, txtdes_operario.Text.Length)
                txtdes_operario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If


            'Valido el nombre
            If clsUtilidades.esCadenaVacia(txtNombreUsuario.Text) Then
                MessageBox.Show(clsUtilidades.getMensajeError(), "Nombre de Usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNombreUsuario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Veo si el nombre de usurio está repetido. Si está repetido sale 
            If clsOperario.esNombreUsuarioRepetidoActualizar(txtNombreUsuario.Text, idOperario) Then
                MessageBox.Show(clsOperario.getMensajedeError(), "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNombreUsuario.Select(0, txtNombreUsuario.Text.Length)
                txtNombreUsuario.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If


            If Not txtContrasena.Text = txtConfirmarContrasena.Text Then
                MessageBox.Show("Las contraseñas ingresadas no son iguales.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtContrasena.Select(0, txtContrasena.Text.Length)
                txtContrasena.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The same nuevoOperario and setter sequence is used as in guardarOperario, but
            ' actualizarOperario(idOperario) writes to the existing record instead of inserting
            ' one.
            clsOperario.nuevoOperario()
            clsOperario.setdes_operario(txtdes_operario.Text)
            clsOperario.setnombre_usuario(txtNombreUsuario.Text)
            clsOperario.setcontrasena_usuario(txtContrasena.Text)
            clsOperario.actualizarOperario(idOperario)

            ' The area links are rebuilt with the same delete-then-insert approach, keyed by the
            ' id set by the caller.
            Call clsArea_x_Operario.eliminarAreas_x_Operario(idOperario)
            For j = 0 To Lista.Items.Count - 1
                If Lista.Items(j).Checked Then
                    clsArea_x_Operario.nuevoArea_x_Operario()
                    clsArea_x_Operario.setfk_id_area(CType(Lista.Items(j).Tag, String))
                    clsArea_x_Operario.setfk_id_operario(CStr(idOperario))
                    clsArea_x_Operario.guardarArea_x_Operario()
                End If
            Next

            strMensaje = "El Operario ha sido actualizado con éxito !!."
            MessageBox.Show(strMensaje, "Alta Operario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor = Cursors.Default
            ' Edit mode closes after one save; there is no prompt to continue as in create mode.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarOperario")
        End Try
        ' This runs after any validation exit or exception as well, so the cursor always returns
        ' to default.
        Cursor = Cursors.Default
    End Sub
End Class
