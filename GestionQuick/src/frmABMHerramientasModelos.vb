''' <summary>
''' Lists tool models in a grid filtered by a search text and lets the user add, edit or delete them
''' through a modal dialog. Every search path (buttons, menu items and Enter in either search box)
''' ends in llenarGrilla, which loads a data set through clsHerramientas_Modelos, binds its
''' "TablaMultiple" table, updates the status label and applies column styles. Edit and delete
''' identify the record by the hidden ID in column 0 of the current row, and delete first checks
''' whether any tool still uses the model. Entering a row publishes its ID to
''' mdlSistema.GlobalIDHerramientaModelo, and disposing the form turns its main menu item back on.
''' </summary>
Public Class frmABMHerramientasModelos

    ''' <summary>
    ''' strFiltro is rebuilt on every llenarGrilla as a label of the active filter, for example
    ''' "Filtro: &lt;Ninguno&gt;" when the search box is empty.
    ''' </summary>
    Dim i As Integer, strFiltro As String = ""

    Private Sub frmABMHerramientasModelos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Selecting the whole search text each time the form is activated means the next typed
            ' search replaces the old one instead of appending to it.
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelos_Activated")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' Turning the main menu item back on when the form is disposed makes the menu entry
            ' usable again once this window is gone.
            frmMenuPrincipal.MenuItemABMHerramientasModelos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelos_Disposed")
        End Try
    End Sub

    Private Sub abrirNuevo()
        Try
            Cursor = Cursors.WaitCursor
            Dim frmAlta As New frmAltaEditarHerramientaModelo
            ' The dialog is modal, so execution waits here until it closes. A form shown with
            ' ShowDialog is not disposed on close, hence the explicit Dispose. Unlike abrirEditar,
            ' no reload follows, so a new model appears only after the next search.
            frmAlta.ShowDialog()
            frmAlta.Dispose()
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMHerramientasModelos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key press on the form goes to mdlSistema.ValidarAlfaNumerico with its event
            ' arguments, so that routine can change or mark the key as handled.
            GestionQuick.mdlSistema.ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelos_KeyPress")
        End Try
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub llenarGrilla()
        Try
            Cursor = Cursors.WaitCursor
            ' The bar runs from 0 to 5 and the later steps add 2+1+1+1, which reaches exactly 5
            ' before it is reset to 0. A larger step would exceed Maximum and throw.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value = BarraProgreso.Value + 2
            If TxtBuscar.Text = "" Then
                strFiltro = "Filtro: <Ninguno>"
            Else
                strFiltro = "Filtro: " & TxtBuscar.Text
            End If
            ' The data member must be set after the data source. Until "TablaMultiple" is chosen,
            ' the grid has no specific table of the returned data set to show.
            Grilla.DataSource = mdlDefinicionClases.clsHerramientas_Modelos.getHerramientas_Modelos_DataSet(TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The status label gets the bound row count and the raw search text. For example, 12
            ' rows for "taladro" gives "Encontrados: 12 Criterio: taladro.", while an empty search
            ' omits the criterion.
            llenarBarraDeEstado(Grilla.RowCount, TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1
            BarraProgreso.Value = 0
            ' Styles are applied after binding because the columns exist only once the data is
            ' bound. If fewer than nine columns come back, the index access throws and the error
            ' is reported by setearEstilos' own handler.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' The cursor is reset outside the Try, so it returns to normal even after a failed load.
        Cursor = Cursors.Default
    End Sub
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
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
            ' Column 0 holds the record ID. It is hidden from the user but still read by
            ' abrirEditar and eliminarHerramientaModelo.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 100
            Grilla.Columns(2).Width = 200
            Grilla.Columns(3).Width = 100
            ' Columns 3 to 5 are right-aligned, while the other visible columns keep the default
            ' alignment.
            Grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(4).Width = 100
            Grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(5).Width = 100
            Grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(6).Width = 150
            Grilla.Columns(7).Width = 150
            Grilla.Columns(8).Width = 150
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub txtMenuItemBuscar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
                ' KeyUp of each earlier character has already copied the menu box into TxtBuscar,
                ' and Enter adds no text, so llenarGrilla searches the full typed text.
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")
        End Try
    End Sub
    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try
            ' llenarGrilla reads only TxtBuscar, so this copy is what lets the menu search box
            ' drive the search.
            TxtBuscar.Text = txtMenuItemBuscar.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyUp")
        End Try
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub
    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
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
            Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid is empty or unbound, in which case nothing
            ' opens.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim frmEditar As New frmAltaEditarHerramientaModelo
                ' Both esAlta and the ID must be set before ShowDialog, so the dialog opens in
                ' edit mode on the selected record rather than as a new entry.
                frmEditar.esAlta = False
                frmEditar.idHerramientaModelo = CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                frmEditar.ShowDialog()
                frmEditar.Dispose()
                ' Reloading with the current search text shows any changes made in the dialog. It
                ' also resets the row selection.
                llenarGrilla()
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Cursor = Cursors.Default
    End Sub
    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarHerramientaModelo()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarHerramientaModelo()
    End Sub
    Private Sub eliminarHerramientaModelo()
        Try
            Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' The confirmation shows the code from column 1 and the description from column 2
                ' of the current row. Any answer other than Yes leaves the data untouched.
                If MessageBox.Show("Está seguro de ELIMINAR el Modelo de Herramienta: " & _
                          vbLf & "     " & _
                          vbLf & "Código:        " & Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                          "Descripción:  " & Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells(2).Value & Chr(10) & " " & Chr(10), _
                          "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' A model still referenced by a tool cannot be removed. The reason text comes
                    ' from clsHerramienta.getMensajedeError, and the method returns before any
                    ' deletion.
                    If mdlDefinicionClases.clsHerramienta.existeModeloHerramienta_en_Herramienta(CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells(0).Value)) = True Then
                        MessageBox.Show(mdlDefinicionClases.clsHerramienta.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' The record is deleted in storage first. Only then is the bound row marked
                    ' deleted in the local table, which removes it from the grid without
                    ' reloading.
                    mdlDefinicionClases.clsHerramienta_Modelo.eliminarHerramientaModelo(CLng(Grilla.Rows.Item(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarHerramientaModelo")
        End Try
        ' The cursor is reset here for the paths that end normally or through the catch. The early
        ' exit above resets it itself.
        Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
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

    Private Sub Grilla_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.RowEnter
        Try
            ' Unlike the other handlers, this one reads the ID by the column name "ID" rather than
            ' by index. RowEnter also fires while rows are bound, so the global value follows the
            ' first row after each load.
            mdlSistema.GlobalIDHerramientaModelo = CLng(Grilla.Rows.Item(e.RowIndex).Cells("ID").Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Grilla_RowEnter")
        End Try
    End Sub
End Class
