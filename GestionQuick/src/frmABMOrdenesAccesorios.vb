''' <summary>
''' A list window for order accessories that loads every record into a grid and lets the user add,
''' edit or delete one. Adding and editing open a modal dialog and then reload the whole grid;
''' editing passes the id held in the hidden first column of the current row. Deleting asks for
''' confirmation, refuses while a linked order record is reported to exist, and otherwise deletes
''' the record in storage and then drops the bound row locally without reloading. Each action shows
''' the wait cursor, and any exception is shown to the user and written to the error log with the
''' form and method name.
''' </summary>
Public Class frmABMOrdenesAccesorios
    Dim i As Int32
    Private strFiltro As String = ""

#Region "Abrir Form"
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The Using block disposes the dialog once ShowDialog returns. No mode or id is set
            ' here, unlike abrirEditar.
            Using abrirFormAcc As New frmAltaEditarOrdenAccesorio()
                abrirFormAcc.ShowDialog()
            End Using

            ' The dialog result is not checked, so the grid is reloaded whether or not the user
            ' saved anything.
            llenarGrilla()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub
#End Region

#Region "Funciones"
    Private Sub frmABMOrdenesAccesorios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key pressed on the form is passed to ValidarAlfaNumerico with its event args.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMOrdenesAccesorios_KeyPress")
        End Try
    End Sub

    Private Sub frmABMOrdenesAccesorios_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMOrdenesAccesorios_LOAD")
        End Try
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' Fetches the data set, binds it, updates the status bar and then styles the columns. The
    ''' styling must come after binding because the grid columns only exist once DataMember is set.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The steps below add 2, 1, 1 and 1, so the bar goes 2, 3, 4, 5 and back to 0. A
            ' Maximum below 5 would make a Value assignment throw, which is caught and logged.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2

            Grilla.DataSource = clsOrdenes_Accesorios.getOrdenes_Accesorios_DataSet
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' This must match a table name inside the returned data set, or binding fails.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' No filter criterion is applied here, so the status text shows only the count.
            llenarBarraDeEstado(clsOrdenes_Accesorios.CantidadRegistros(), "")
            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0

            setearEstilos()
            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try

        ' This sits outside the Try so the cursor is restored on the error path too.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Int64, criterio As String)
        Try
            ' With a count of 12 and no criterion, the text reads "Encontrados: 12."; with a
            ' criterion, the criterion text is appended before the final period.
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
            ' Column 0 holds the id that editing and deleting read, so it stays bound but hidden.
            ' Column 1 is the description quoted in the delete prompt. If the table has fewer than
            ' two columns, the error is caught and logged.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 350
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(sender As System.Object, e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(sender As System.Object, e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(sender As System.Object, e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub


    Private Sub MenuEditar_Click(sender As System.Object, e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Without a current cell, such as in an empty grid, nothing happens.
            If Not IsNothing(Me.Grilla.CurrentCell) Then
                Using abrirFormAcc As New frmAltaEditarOrdenAccesorio
                    abrirFormAcc.esAlta = False
                    ' CLng throws on a non-numeric or DBNull cell. That lands in the Catch, so the
                    ' dialog is not opened.
                    abrirFormAcc.idOrdenAccesorio = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                    abrirFormAcc.ShowDialog()
                End Using

                llenarGrilla()
            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try

        ' This repeats the reset above so the cursor also returns to normal after an exception.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(sender As Object, e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        eliminarOrdenAccesorio()
    End Sub

    Private Sub MenuEliminar_Click(sender As System.Object, e As System.EventArgs) Handles MenuEliminar.Click
        eliminarOrdenAccesorio()
    End Sub


    Private Sub eliminarOrdenAccesorio()
        Try
            Me.Cursor = Cursors.WaitCursor

            If Not IsNothing(Me.Grilla.CurrentCell) Then
                Dim str As String
                ' Chr(10) line feeds lay out the prompt around the description taken from column
                ' 1.
                str = "Está seguro de ELIMINAR el Tipo: " & Chr(10) & _
                      "     " & Chr(10) & "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                      " " & Chr(10)
                If MessageBox.Show(str, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'Fijarse si no existe como accesorio_x_tipo
                    If clsOrden_Accesorio_x_Orden.existeOrdenAccesorio_x_Orden(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)) Then
                        ' The message text comes from the linked-record class after its existence
                        ' check.
                        MessageBox.Show(clsOrden_Accesorio_x_Orden.getMensajedeError, "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Cursor = Cursors.Default
                        ' Returning here skips the reset at the end of the method, so the cursor
                        ' is reset just above.
                        Return
                    End If
                    ' The record is deleted in storage first; only if that succeeds is the local
                    ' row removed.
                    clsOrden_Accesorio.eliminarOrdenAccesorio(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    ' This marks the bound DataRow as deleted, so the row leaves the grid without
                    ' a reload.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarOrdenAccesorio")
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuAgregar_Click(sender As System.Object, e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub
#End Region

End Class
