''' <summary>
''' A Windows Forms screen that lists transport records in a grid, filters them by the text in
''' TxtBuscar, and opens frmAltaEditarTransporte as a modal dialog to add or edit one, reloading the
''' grid through llenarGrilla after every dialog and every search. Deletion asks for confirmation,
''' refuses when clsCliente reports that clients still reference the transport, and otherwise
''' deletes it through clsTransporte and drops the bound row locally. The menu search box mirrors
''' its text into TxtBuscar on each key release, so menu and toolbar searches use the same filter.
''' Every handler that can fail shows the exception message and logs it through
''' TXTAccess.escribirLineaError, tagged with the form's Name and the method name.
''' </summary>
Public Class frmABMTransportes

    Dim i As Integer
    Dim strFiltro As String = ""
    Private Sub frmABMTransportes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is the exception message, the form's Name and the method name,
            ' separated by single spaces, e.g. "Timeout frmABMTransportes frmABMTransportes_Load".
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMTransportes_Load")
        End Try
    End Sub
    Private Sub frmABMTransportes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try

            ' Each time the form is activated, the previous search text is selected and focused,
            ' so typing replaces it instead of appending to it.
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMTransportes_Activated")
        End Try

    End Sub
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmAltaEditar As New frmAltaEditarTransporte
            frmAltaEditar.ShowDialog()
            frmAltaEditar.Dispose()
            'actualizar la Grilla
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMTransportes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Every key press that reaches the form is passed to mdlSistema.ValidarAlfaNumerico,
            ' which receives the event args and can act on them.
            mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMTransportes_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The bar counts the loading steps: 2 + 1 + 1 + 1 reaches exactly the Maximum of 5.
            ' Adding another increment without raising Maximum would push Value past 5, which
            ' throws and drops into the Catch.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value = BarraProgreso.Value + 2
            If TxtBuscar.Text = "" Then
                strFiltro = "Filtro: <Ninguno>"
            Else
                strFiltro = "Filtro: " & TxtBuscar.Text
            End If
            ' TxtBuscar's text is passed as the search criterion; an empty box passes an empty
            ' string.
            Grilla.DataSource = clsTransportes.getTransportes_DataSet(TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' DataMember must match the name of the table inside the returned DataSet, or the grid
            ' shows no rows.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The count comes from clsTransportes.CantidadRegistros, read after the query has run.
            llenarBarraDeEstado(clsTransportes.CantidadRegistros(), TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The bar is reset once loading finishes, so it only shows progress while a load is
            ' running.
            BarraProgreso.Value = 0
            ' Column styles are applied after every reload, because rebinding the grid regenerates
            ' its columns.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' The cursor is restored outside the Try so it resets even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' For example, 3 rows and criterion "abc" give "Encontrados: 3 Criterio: abc."; with
            ' no criterion they give "Encontrados: 3.".
            If criterio = "" Then
                'No se tipio ningun criterio por el cual buscar 

                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                'Se realizó una "Busqueda" por algun campo
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."

            End If

            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try


            ' Column 0 holds the transport id, which abrirEditar and eliminarTransporte read from
            ' Cells(0). It is hidden here, not removed. The code assumes at least six columns;
            ' with fewer, the index fails and the error is logged.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200
            Grilla.Columns(2).Width = 150
            Grilla.Columns(3).Width = 100

            Grilla.Columns(4).Width = 100
            Grilla.Columns(5).Width = 100

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub txtMenuItemBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyDown
        Try
            ' KeyValue 13 is Enter. Earlier KeyUp events have already copied the menu text into
            ' TxtBuscar, so llenarGrilla filters by what was typed in the menu box.
            If e.KeyValue = 13 Then
                'PRESIONA ENTER Y EJECUTO LA CONSULTA 
                llenarGrilla()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")
        End Try
    End Sub
    'SI MODIFICA EL CONTENIDO DEL MENUITEM TXTBUSCAR ENTONCES MODIFICO EL DEL TXTBUSCAR POR EL MISMO CONTENIDO
    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try

            ' The copy runs on every key release, so TxtBuscar always holds the menu box's latest
            ' text.
            TxtBuscar.Text = txtMenuItemBuscar.Text


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyUp")
        End Try
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows or no selection; the edit is then
            ' skipped silently.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim frmAltaEditar As New frmAltaEditarTransporte
                ' esAlta and idTransporte are set before ShowDialog, so the dialog opens in edit
                ' mode for the id read from hidden column 0 of the current row.
                frmAltaEditar.esAlta = False
                frmAltaEditar.idTransporte = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                ' The grid is reloaded after the dialog closes, whether the user saved or
                ' cancelled.
                frmAltaEditar.ShowDialog()
                frmAltaEditar.Dispose()
                'actualizar la Grilla
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarTransporte()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarTransporte()
    End Sub

    Private Sub eliminarTransporte()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' The confirmation shows columns 1 and 2 of the selected row, joined by Chr(10)
                ' line breaks. Only a Yes answer leads to any action.
                Select Case MessageBox.Show("Está seguro de ELIMINAR la Casa de Venta: " & Chr(10) & _
                    "     " & Chr(10) & "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & "Dirección:  " & _
                    Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(2).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        'ANALIZAR SI ESTA SIENDO USADA EN UNA TABLA FOREING KEY
                        If clsCliente.existeTransporte_en_Cliente(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)) Then
                            ' The reason shown comes from clsCliente.getMensajedeError. The cursor
                            ' is reset here because Exit Sub skips the reset at the end of the
                            ' method.
                            MessageBox.Show(clsCliente.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            'SI NO ESTA UTILIZANDO EL TRANSPORTE ENTONCES LO BORRO...

                            clsTransporte.eliminarTransporte(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                            ' The database delete runs first. If it throws, the local row is kept
                            ' and the error is logged. On success, deleting the DataRowView
                            ' removes the row from the grid without reloading it.
                            CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                        End If
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarTransporte")

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            ' Pressing Enter in the search box runs the same reload as the search buttons and menu
            ' items.
            If e.KeyValue = 13 Then
                llenarGrilla()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TxtBuscar_KeyDown")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub


End Class
