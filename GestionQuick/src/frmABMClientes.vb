' Lists clients in a grid, filters them by text and optionally by category, and from the selected
' row opens add or edit dialogs, deletes a client, or prints a listing. llenarGrilla does the
' searching: it queries clsClientes, binds the "TablaMultiple" table, and updates the status bar
' and column widths. It also sets strFiltro and idClienteCategoria, which imprimirReporte later
' reads. Editing refreshes only the current row from clsCliente, and deleting is refused when
' orders reference the client. Printing reruns the search, writes a separated text file from the
' grid, then calls imprimirListadoClientes with the filter caption.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.IO

Public Class frmABMClientes

    ''' <summary>
    ''' Loop counter for the row loop in crearArchivoTXT, which iterates with For Me.i.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Caption built on each search and handed to imprimirListadoClientes, for example "Filtro: gar
    ''' Categoría: Norte." when both a text and a category are used.
    ''' </summary>
    Dim strFiltro As String = ""
    ''' <summary>
    ''' Category key sent to getClientes_DataSet; 0 is used when the "all categories" toggle is
    ''' checked.
    ''' </summary>
    Dim idClienteCategoria As Long = 0

    Private Sub frmABMClientes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Selecting all of the previous criterion means that typing after the form regains
            ' focus replaces the old text rather than appending to it.
            TxtBuscar.Select(0, TxtBuscar.Text.Length)
            TxtBuscar.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientes_Activated")
        End Try
    End Sub

    Private Sub frmABMClientes_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' Re-enables the main menu item for this form once the form is disposed.
            frmMenuPrincipal.MenuItemABMClientes.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientes_Disposed")
        End Try
    End Sub

    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Unlike abrirEditar, neither esAlta nor idCliente is set, so the dialog keeps its own
            ' defaults; the grid is not refreshed here, so a new client shows only after the next
            ' search.
            Dim f As New frmAltaEditarCliente

            f.ShowDialog()
            f.Dispose()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMClientes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Key presses raised on the form are handed, with their event args, to
            ' ValidarAlfaNumerico.
            ValidarAlfaNumerico(e)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientes_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The bar runs from 0 to 5 in steps of +2, +1, +1 and +1, which reaches exactly 5
            ' before it is reset to 0 after the status bar update.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0

            BarraProgreso.Value = BarraProgreso.Value + 2

            'MODIFICADO:25-5-2012---------------------------------------------
            If TxtBuscar.Text = "" Then
                strFiltro = "Filtro: <Ninguno>"
            Else
                Me.strFiltro = "Filtro: " & TxtBuscar.Text
            End If
            ' The toggle checked means no category filter (key 0); unchecked requires a valid
            ' selection in the combo.
            If Me.btnClienteCategoria.Checked Then
                idClienteCategoria = 0
            Else
                If cboClientesCategorias.ComboBox.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien la Categoría. !!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboClientesCategorias.Focus()
                    Me.Cursor = Cursors.Default
                    ' Exit Sub inside the Try skips the cursor reset after End Try, which is why
                    ' the cursor is restored just above.
                    Exit Sub
                End If
                idClienteCategoria = cboClientesCategorias.ComboBox.SelectedValue
                strFiltro = Me.strFiltro & " Categoría: " & cboClientesCategorias.ComboBox.Text & "."
            End If
            '----------------------------------------------------------------

            Me.Grilla.DataSource = clsClientes.getClientes_DataSet(TxtBuscar.Text, idClienteCategoria)

            BarraProgreso.Value = BarraProgreso.Value + 1
            ' The returned DataSet is shown through its "TablaMultiple" table; setearEstilos runs
            ' after this so that the columns exist.
            Me.Grilla.DataMember = "TablaMultiple"

            BarraProgreso.Value = BarraProgreso.Value + 1
            ' RowCount reflects the rows just bound, so the status bar shows the number of matches
            ' for this search.
            llenarBarraDeEstado(Me.Grilla.RowCount, TxtBuscar.Text)
            BarraProgreso.Value = BarraProgreso.Value + 1
            BarraProgreso.Value = 0

            ' Column widths are set by position, which ties this step to the column order returned
            ' by getClientes_DataSet.
            setearEstilos()

            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the status text from the count and the optional criterion: (12, "") gives
    ''' "Encontrados: 12." and (12, "gar") gives "Encontrados: 12 Criterio: gar.".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                Me.lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                Me.lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If

            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    Private Sub setearEstilos()
        Try
            ' Column 0 is the key read as Cells(0) by abrirEditar and eliminarCliente; it is
            ' hidden but must stay first. If there are fewer than 16 columns, one of these lines
            ' throws and the rest of the widths stay unchanged.
            Me.Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200 'Razon Social
            Grilla.Columns(2).Width = 150 'Direccion
            Grilla.Columns(3).Width = 100 'Barrio
            Grilla.Columns(4).Width = 100 'Telefono
            Grilla.Columns(5).Width = 100 'mail
            Grilla.Columns(6).Width = 100 'celular
            Grilla.Columns(7).Width = 80 'CP
            Grilla.Columns(8).Width = 100 'Provincia
            Grilla.Columns(9).Width = 100 'Localidad
            Grilla.Columns(10).Width = 100 'CUIT
            Grilla.Columns(11).Width = 100 'Ing Brutos
            Grilla.Columns(12).Width = 80 'FEc Ing
            Grilla.Columns(13).Width = 120 'cliente categoria
            Grilla.Columns(14).Width = 120 'Transporte
            Grilla.Columns(15).Width = 120 'Tipo IVA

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
            ' Enter in the toolbar search box runs the same search as the button; the text is
            ' copied into TxtBuscar on KeyUp, and llenarGrilla reads TxtBuscar.
            If e.KeyValue = Keys.Enter Then
                llenarGrilla()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtMenuItemBuscar_KeyDown")
        End Try
    End Sub

    Private Sub txtMenuItemBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMenuItemBuscar.KeyUp
        Try
            ' Mirrors the toolbar box into TxtBuscar after every key release, so both boxes hold
            ' the same criterion.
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
            ' With no current cell, nothing is opened and only the cursor is reset.
            If Not IsNothing(Grilla.CurrentCell) Then

                Dim f As New frmAltaEditarCliente
                f.esAlta = False
                ' The client key comes from column 0 of the current row and is converted to Long
                ' before the dialog opens.
                f.idCliente = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                f.ShowDialog()
                f.Dispose()

                ' After the dialog closes, the client is reloaded through clsCliente and its
                ' fields are copied into the current row by column name, so the grid shows the
                ' changes without running the search again. This also happens when the dialog
                ' closes without saving.
                clsCliente.getCliente(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))

                ' These column names must match the headers of the DataSet returned by
                ' getClientes_DataSet, or the lookup throws and the Catch below reports it.
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Descripción").Value = clsCliente.getdes_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Dirección").Value = clsCliente.getdir_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Barrio").Value = clsCliente.getbarrio_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Telefono").Value = clsCliente.gettel_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Mail").Value = clsCliente.getmail_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Celular").Value = clsCliente.getcel_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("C.P.").Value = clsCliente.getcp_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Localidad").Value = clsCliente.getloc_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Provincia").Value = clsCliente.getprov_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("CUIT").Value = clsCliente.getcuit_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Ing. Brutos").Value = clsCliente.getib_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Ingreso").Value = clsCliente.getfec_ing_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Contacto").Value = clsCliente.getcont_cliente
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Categoría").Value = clsCliente.getdes_cliente_categoria
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("Transporte").Value = clsCliente.getdes_transporte
                Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("sit. IVA").Value = clsCliente.getdes_tipo_iva


            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarCliente()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarCliente()
    End Sub

    Private Sub eliminarCliente()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                ' The confirmation shows columns 1, 4 and 2 by position (name, phone and address
                ' according to setearEstilos), separated by Chr(10) line breaks.
                If MessageBox.Show("Está seguro de ELIMINAR el Cliente: " & _
                                          Chr(10) & _
                                          "     " & Chr(10) & _
                                          "Razon Social:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & _
                                          "Telefono:  " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(4).Value & Chr(10) & _
                                          "Domicilio:      " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(2).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                    ' The client is deleted only if clsOrden finds no orders for it; otherwise the
                    ' user is warned and the cursor is reset before leaving.
                    If clsOrden.existeCliente_en_Orden(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells("ID").Value)) Then
                        MessageBox.Show("Existen ordenes relacionadas a este Cliente", "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The database delete runs first; if it throws, the Catch skips the grid
                    ' delete, so the row stays visible.
                    clsCliente.eliminarCliente(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    ' Deleting through the bound DataRowView removes the row from the grid's data
                    ' source without a new query.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarCliente")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TxtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBuscar.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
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

    Private Sub Grilla_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grilla.RowEnter
        Try
            ' Each row the user enters updates the shared GlobalIDCliente with that row's "ID"
            ' value.
            GlobalIDCliente = CLng(Grilla.Rows(e.RowIndex).Cells("ID").Value)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Grilla_RowEnter")
        End Try
    End Sub

    'MODIFICADO:25-5-2012---------------------------------------------------------
    Private Sub btnVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClienteCategoria.Click
        Try
            ' Hiding the combo when the toggle is checked matches llenarGrilla, which then ignores
            ' the combo and searches all categories.
            If btnClienteCategoria.Checked Then
                cboClientesCategorias.Visible = False
            Else
                cboClientesCategorias.Visible = True
                cboClientesCategorias.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnVendedor_Click")
        End Try
    End Sub

    Private Sub llenarClientesCategorias()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The view is built over the category table with no row filter or sort, showing
            ' original rows; the combo then displays "Descripción" and returns "ID" as its
            ' SelectedValue.
            Dim dv As New DataView(clsClientes_Categorias.getClientes_Categorias_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboClientesCategorias.ComboBox.DataSource = dv
            cboClientesCategorias.ComboBox.DisplayMember = "Descripción"
            cboClientesCategorias.ComboBox.ValueMember = "ID"

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarClientesCategorias")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmABMClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The category combo is filled once at load, before any search can read its
            ' SelectedValue.
            llenarClientesCategorias()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMClientes_Load")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    '------------------------------------------------------------
    Private Sub MenuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImprimir.Click
        imprimirReporte()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        imprimirReporte()
    End Sub

    Private Sub imprimirReporte()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Runs the search again so that the grid, strFiltro and idClienteCategoria match the
            ' current inputs before exporting.
            llenarGrilla()

            ' Nothing is written or printed when the grid is empty.
            If Me.Grilla.RowCount > 0 Then
                crearArchivoTXT()

                ' Answering No prints without preview (False); Yes asks for a preview (True). Both
                ' calls receive the caption built by llenarGrilla.
                If MessageBox.Show("Mostrar Vista Previa", "Imprimir", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    imprimirListadoClientes(False, strFiltro)
                Else
                    imprimirListadoClientes(True, strFiltro)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "imprimirReporte")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub crearArchivoTXT()
        '------------------ARCHIVO
        Dim reportesTXTFile As StreamWriter

        Try
            ' The path is the temp reports folder joined with the listing's file name; False makes
            ' StreamWriter overwrite any earlier file.
            reportesTXTFile = New StreamWriter(GetCarpetaReportesTXTTemp() & GetDatosListadoClientes(), False)
            Dim separador As String = GetSeparadorReportesTXT()

            Dim Registro As String

            BarraProgreso.Maximum = Grilla.RowCount
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0

            '-----------GRABAR TITULOS --------------------------------------------
            Registro = "Descripcion"
            ' The header has eight fields, in the same order as the per-row fields written below;
            ' with ";" as the separator it begins "Descripcion;Direccion;Barrio".
            Registro = Registro & separador
            Registro = Registro & "Direccion"
            Registro = Registro & separador
            Registro = Registro & "Barrio"
            Registro = Registro & separador
            Registro = Registro & "Telefono"
            Registro = Registro & separador
            Registro = Registro & "Celular"
            Registro = Registro & separador
            Registro = Registro & "Mail"
            Registro = Registro & separador
            Registro = Registro & "Localidad"
            Registro = Registro & separador
            Registro = Registro & "Contacto"

            reportesTXTFile.WriteLine(Registro)

            ' Rows are read by column name, so the file does not depend on column order, only on
            ' these names existing.
            For Me.i = 0 To Grilla.RowCount - 1
                Registro = Grilla.Rows(i).Cells("Descripción").Value
                Registro = Registro & separador
                Registro = Registro & Grilla.Rows(i).Cells("Dirección").Value
                Registro = Registro & separador
                Registro = Registro & Grilla.Rows(i).Cells("Barrio").Value
                Registro = Registro & separador
                ' The phone and mobile values get a leading space inside their fields.
                Registro = Registro & " " & Grilla.Rows(i).Cells("Telefono").Value
                Registro = Registro & separador
                Registro = Registro & " " & Grilla.Rows(i).Cells("Celular").Value
                Registro = Registro & separador
                Registro = Registro & Grilla.Rows(i).Cells("Mail").Value
                Registro = Registro & separador
                Registro = Registro & Grilla.Rows(i).Cells("Localidad").Value
                Registro = Registro & separador
                Registro = Registro & Grilla.Rows(i).Cells("Contacto").Value

                reportesTXTFile.WriteLine(Registro)

                ' The bar's maximum is RowCount, and each written row sets its index as the value.
                BarraProgreso.Value = i
            Next

            ' Closing the writer flushes the rows to disk.
            reportesTXTFile.Close()
            BarraProgreso.Value = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "crearArchivoTXT")
        End Try
    End Sub

End Class
