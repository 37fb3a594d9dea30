' Lists sales houses in the grid Grilla and lets the user search, add, edit and delete them. Every
' search path ends in llenarGrilla, which queries clsCasas_de_Ventas with the text in TxtBuscar,
' binds the "TablaMultiple" table, updates the status bar and sets the column widths. Add and edit
' both open frmAltaEditarCasa_de_Venta as a modal dialog; edit also passes the record key from
' column 0 and reloads the grid afterwards. Delete asks for confirmation, is refused when
' clsHerramienta reports the key in use, and otherwise deletes the record and its bound row. Each
' handler catches its own exceptions, shows the message and logs it through escribirLineaError
' with the form and method name.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick

Public Class frmABMCasas_de_Ventas
    Private i As Integer
    Private strFiltro As String = ""

#Region " EVENTOS "
    Private Sub frmABMCasas_de_Ventas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Selects the whole search text whenever the form is activated, so the next typed
            ' search replaces the old one instead of appending to it.
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMCasas_de_Ventas_Activated")
        End Try
    End Sub
    Private Sub frmABMCasas_de_Ventas_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' Re-enables the main-menu entry for this form once this instance has been disposed.
            frmMenuPrincipal.MenuItemABMCasas_de_Ventas.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMCasas_de_Ventas_Disposed")
        End Try
    End Sub
#End Region

#Region " METODOS  "

    Private Sub abrirNuevo()
        Try
            ' The grid is not reloaded after the dialog closes, so a newly added record appears
            ' only after the next search.
            Me.Cursor = Cursors.WaitCursor
            Dim frmNuevaCasa_de_Venta As New frmAltaEditarCasa_de_Venta
            frmNuevaCasa_de_Venta.ShowDialog()
            frmNuevaCasa_de_Venta.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMCasas_de_Ventas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Key presses that reach the form are passed to ValidarAlfaNumerico, which receives
            ' the event arguments.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMCasas_de_Ventas_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The bar counts to 5: 2 at the start, then 1 after the query, 1 after binding and 1
            ' after the status bar (2+1+1+1 = 5), and it is then reset to 0.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2

            If (TxtBuscar.Text = "") Then
                strFiltro = "Filtro: <Ninguno>"
            Else
                strFiltro = "Filtro: " + TxtBuscar.Text
            End If
            ' An empty search box is passed as the empty string. DataMember must be set after
            ' DataSource so the grid shows the "TablaMultiple" table of the returned DataSet.
            Me.Grilla.DataSource = clsCasas_de_Ventas.getCasas_de_Ventas_DataSet(TxtBuscar.Text)
            BarraProgreso.Value += 1
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1
            ' CantidadRegistros is read only after the query above, so it reports the count for
            ' this search.
            llenarBarraDeEstado(clsCasas_de_Ventas.CantidadRegistros, TxtBuscar.Text)
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0


            ' Styles are applied after binding because the columns they index exist only once the
            ' table is bound.
            Call setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' The cursor reset sits outside the Try so that it also runs when loading fails.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' For example, 12 records and an empty criterion give "Encontrados: 12.", while
            ' criterion "norte" gives "Encontrados: 12 Criterio: norte.".
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 holds the value that abrirEditar and eliminarCasa_de_Venta read as the
            ' record key, so it is hidden but must stay first. The indices assume at least eight
            ' columns; if there are fewer, the exception is caught below and the remaining widths
            ' are not set.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200
            Grilla.Columns(2).Width = 150
            Grilla.Columns(3).Width = 100
            Grilla.Columns(4).Width = 100
            Grilla.Columns(5).Width = 100
            Grilla.Columns(6).Width = 100
            Grilla.Columns(7).Width = 100
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")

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

    Private Sub txtMenuItemBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyDown
        Try
            ' Key value 13 is Enter, so pressing Enter in the menu search box runs the search.
            If e.KeyValue = 13 Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")
        End Try
    End Sub

    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try
            ' Copies the menu box into TxtBuscar on every key release, because llenarGrilla reads
            ' only TxtBuscar.
            TxtBuscar.Text = txtMenuItemBuscar.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyUp")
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
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, and then the edit does nothing.
            If (Not IsNothing(Grilla.CurrentCell)) Then
                Dim frmEditar_Casa_de_Venta As New frmAltaEditarCasa_de_Venta
                ' esAlta False puts the shared dialog into edit mode for the key taken from column
                ' 0 of the current row.
                frmEditar_Casa_de_Venta.esAlta = False
                frmEditar_Casa_de_Venta.idCasa_de_Venta = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value)

                frmEditar_Casa_de_Venta.ShowDialog()
                frmEditar_Casa_de_Venta.Dispose()
                ' Reloads with the current search text so the edited values appear in the grid.
                Call llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.RowEnter
        Try
            ' Updates the shared GlobalIDCasaDeVenta each time a row gains focus, reading the "ID"
            ' column by name. If that value cannot be converted by CLng, an error message is
            ' shown.
            GlobalIDCasaDeVenta = CLng(Grilla.Rows(e.RowIndex).Cells("ID").Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Grilla_RowEnter")
        End Try
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarCasa_de_Venta()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarCasa_de_Venta()
    End Sub
    Private Sub eliminarCasa_de_Venta()
        Try
            Me.Cursor = Cursors.WaitCursor
            If (Not IsNothing(Grilla.CurrentCell)) Then
                ' The confirmation shows columns 1 and 2 of the current row. Only a Yes answer
                ' proceeds.
                If (MessageBox.Show("Está seguro de ELIMINAR la Casa de Venta: " & vbLf & _
                    "     " & vbLf & _
                    "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(1).Value & vbLf & _
                    "Dirección:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(2).Value & vbLf & _
                    " " & vbLf, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

                    ' If clsHerramienta reports that the key is in use, its error message is shown
                    ' and nothing is deleted. The cursor is reset here because Exit Sub skips the
                    ' reset after the Try.
                    If (clsHerramienta.existeCasa_de_Venta_en_Herramienta(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value))) Then
                        MessageBox.Show(clsHerramienta.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The deletion is sent to the data store first. The grid row is removed only
                    ' if that call does not throw.
                    clsCasa_de_Venta.eliminarCasa_de_Venta(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells.Item(0).Value))
                    ' Deleting the bound DataRowView removes the row from the grid without running
                    ' the query again.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarCasa_de_Venta")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            ' Enter in the main search box runs the same search as the Buscar button.
            If e.KeyValue = CInt(13) Then
                llenarGrilla()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TxtBuscar_KeyDown")
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub

#End Region

    Private Sub Grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.CellContentClick

    End Sub
End Class
