''' <summary>
''' Lists the tool model types in a grid and lets the user add, edit or delete them. Every load,
''' search or return from the add/edit dialog goes through llenarGrilla, which rebinds the grid to a
''' freshly fetched data set, shows the record count and then hides and sizes columns. Edit and
''' delete both read the record id from hidden column 0 of the current row. Each handler catches its
''' own exceptions, shows the message and logs it together with the form and method name.
''' </summary>
Public Class frmABMHerramientasModelosTipos
    Private i As Integer    'Contador de Registros
    Dim strFiltro As String = ""

    Private Sub abrirNuevo()
        Try
            'Status
            Me.Cursor = Cursors.WaitCursor
            'Abrir Formulario
            Dim frm As New frmAltaEditarHerramientaModeloTipo
            ' ShowDialog blocks until the dialog closes, so the reload below runs only afterwards
            ' and picks up any record the dialog saved.
            frm.ShowDialog()
            frm.Dispose()
            'Actualizar Esta Grilla
            llenarGrilla()
            'Status
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The log line joins the message, form name and method name with single spaces, and
            ' every other handler on this form follows the same pattern.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelosTipos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' ValidarAlfaNumerico receives the event args, so it can filter or change the typed
            ' character before any control handles it.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelosTipos_KeyPress")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelosTipos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelosTipos_LOAD")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()
        Try
            'STATUS
            Me.Cursor = Cursors.WaitCursor
            '******************
            'BARRA DE PROGRESO
            BarraProgreso.Maximum = 5
            ' The bar runs from 0 to 5, and the steps below add 2, 1, 1 and 1, which reaches
            ' exactly 5 before it is reset to 0.
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            '************************************************
            BarraProgreso.Value = BarraProgreso.Value + 2
            Grilla.DataSource = clsHerramientas_Modelos_Tipos.getHerramientas_Modelos_Tipos_DataSet()
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' DataMember picks the table named "TablaMultiple" inside the returned data set, so
            ' the grid has no columns until this line runs.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' An empty criterion is passed, so the status bar shows only the count.
            llenarBarraDeEstado(clsHerramientas_Modelos_Tipos.CantidadRegistros, "")
            BarraProgreso.Value = BarraProgreso.Value + 1
            '************************************************
            '******************
            BarraProgreso.Value = 0
            'Setear estilos
            setearEstilos()
            'Enfocar Grilla
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        'Status ALTO
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            '*******************
            'BARRA DE ESTADO
            If criterio = "" Then
                ' For example, with 12 records and no criterion, the label reads "Encontrados:
                ' 12.".
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            ' Refresh repaints the status bar right away instead of waiting for the next paint
            ' cycle.
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 holds the id that abrirEditar and eliminarHerramientaModeloTipo read, so it
            ' stays in the grid but hidden.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 350
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

#Region "BARRA HERRAMIENTAS"
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub
    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    Private Sub abrirEditar()
        Try
            'Status
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, and in that case nothing opens.
            If Not (IsNothing(Grilla.CurrentCell)) Then
                Dim frm As New frmAltaEditarHerramientaModeloTipo
                frm.esAlta = False
                ' Setting esAlta to False and passing the id from hidden column 0 puts the dialog
                ' into edit mode for that record.
                frm.idHerramientaModeloTipo = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value())
                frm.ShowDialog()
                frm.Dispose()
                'Actualiza Grilla
                llenarGrilla()
            End If
            'Status
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        ' The cursor is reset here as well, so it also goes back to default when an exception was
        ' caught.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarHerramientaModeloTipo()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarHerramientaModeloTipo()
    End Sub
    Private Sub eliminarHerramientaModeloTipo()
        Try
            'Status
            Me.Cursor = Cursors.WaitCursor
            If Not (IsNothing(Grilla.CurrentCell)) Then
                ' The confirmation shows the description from column 1, and only a Yes answer goes
                ' on to the checks and the deletion.
                If MessageBox.Show("Está seguro de ELIMINAR el Tipo: " & vbLf & "     " & vbLf & "Descripción:        " & _
                        Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & vbLf & " " & vbLf, _
                        "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' A type still used by a tool model is not deleted, and the user sees the
                    ' message supplied by clsHerramienta_Modelo.
                    If clsHerramienta_Modelo.existeTipo_en_Herramienta_Modelo(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)) Then
                        MessageBox.Show(clsHerramienta_Modelo.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub skips the cursor reset at the end of the method, so the cursor
                        ' is reset before leaving.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The stored record is deleted first, so if this call throws, the grid row
                    ' stays in place.
                    clsHerramienta_Modelo_Tipo.eliminarHerramienta_Modelo_Tipo(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    'Quita el Registro de esta Grilla.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarHerramientaModeloTipo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Does the same as btnAgregar, opening the dialog in its default mode.
    ''' </summary>
    Private Sub MenuAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub
End Class
