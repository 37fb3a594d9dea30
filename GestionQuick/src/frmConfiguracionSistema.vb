' Edits system settings. On load, the order top margin is read from the INI store into a numeric
' box and the brand combo is filled. Save writes the margin back and closes the form. The apply
' button applies a percentage to the prices of the chosen brand and closes. Each handler shows any
' exception in a message box and logs its message, the form name and the handler name.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick

Public Class frmConfiguracionSistema
    Private Sub frmConfiguracionSistema_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The margin is read before the brands are loaded, so a failure reading it skips
            ' filling the combo.
            Me.nudMargenSuperiorOrden.Value = INIAccess.GetMargenSuperiorOrden()
            llenarMarcas()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmConfiguracionSistema_Load")
        End Try
        ' This runs after the Try as well, so the cursor is restored even when an exception skips
        ' the reset inside it.
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub llenarMarcas()
        Dim dvTabla As DataView

        Try
            ' The filter and sort are empty, and OriginalRows shows rows as they were loaded,
            ' leaving out newly added ones.
            dvTabla = New DataView(mdlDefinicionClases.clsRepuestos_Marcas.getRepuestos_Marcas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            'enlace de la tabla con los combos
            Me.CboMarcas.DataSource = dvTabla
            Me.CboMarcas.DisplayMember = "Descripción"
            ' ID is the value that the apply button reads as SelectedValue.
            Me.CboMarcas.ValueMember = "ID"

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarMarcas")
        End Try
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            INIAccess.SetMargenSuperiorOrden(CStr(Me.nudMargenSuperiorOrden.Value))
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGuardar_Click")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAplicarPorcentajePrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarPorcentajePrecio.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Reassigning the typed text makes the combo match it against its items again. Text
            ' that names no brand leaves SelectedValue empty, which the check below catches.
            Me.CboMarcas.Text = Me.CboMarcas.Text
            If Me.CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' If this fails, the form stays open and the catch only logs and resets the cursor.
            mdlDefinicionClases.clsRepuesto.aplicarPorcentajeAPrecio(CDbl(Me.nudPorcentajePrecio.Value), CLng(Me.CboMarcas.SelectedValue))
            MessageBox.Show("Los Precios se han actualizado con éxito", "Mensaje", MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAplicarPorcentajePrecio_Click")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
