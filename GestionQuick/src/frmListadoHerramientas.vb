''' <summary>
''' Windows form that lists tools in a grid, filtered by the text in TxtBuscar. The search button,
''' the accept button and the search menu all call llenarGrilla. It loads a DataSet from
''' clsHerramientas.getHerramientas_DataSet, binds its "TablaMultiple" table, writes the record
''' count and filter to the status label, and then sets the column widths. The info button and menu
''' open frmInfoHerramienta as a modal dialog for the tool whose id is in the first cell of the
''' current row. Each handler catches its own exceptions, shows them, and logs them together with
''' the form and procedure name.
''' </summary>
Public Class frmListadoHerramientas
    Dim i As Integer

    ' - Mensaje
    Dim strFiltro As String = ""

    Private myDataset As DataSet

#Region "Manejadores de Eventos"

    ''' <summary>
    ''' Selecting the whole search text on every activation means the next typed text replaces the
    ''' previous search instead of appending to it.
    ''' </summary>
    Private Sub frmListadoHerramientas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' - Selecciono todo lo que se encuentre en el txt Buscar
            TxtBuscar.Select(0, TxtBuscar.Text.Length())
            TxtBuscar.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is the message, the form name and the procedure name, separated by
            ' single spaces.
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoHerramientas_Activated")
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables the main menu item for this form once this instance is disposed, whether it was
    ''' closed by btnSalir, MenuSalir or any other way.
    ''' </summary>
    Private Sub frmListadoHerramientas_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' - Habilito el botón que abre este formulario
            frmMenuPrincipal.MenuItemListadoDeHerramientas.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoHerramientas_Disposed")
        End Try
    End Sub

    Private Sub frmListadoHerramientas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' - Valida que el caracter ingresado sea válido (alfanumérico)
        Try
            ' The event args are passed so the validator can act on the pressed key itself.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoHerramientas_KeyPress")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub


#End Region

#Region "Procedimientos Privados"

    ''' <summary>
    ''' Rebuilds the grid from the current search text, then the status bar, then the column widths.
    ''' Widths are applied last because the columns only exist after the DataMember is bound.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' - Barra de progreso
            BarraProgreso.Maximum = 5

            ' The bar goes 0 to 2 to 3 to 4 to 5 across the steps below, exactly reaching Maximum
            ' 5, and is then reset to 0.
            BarraProgreso.Minimum = 0

            BarraProgreso.Value = 0

            BarraProgreso.Value = BarraProgreso.Value + 2

            ' - Seteo el mensaje
            If TxtBuscar.Text = "" Then
                ' An empty search shows as "Filtro: <Ninguno>", so criterio passed below is never
                ' empty from this method.
                strFiltro = "Filtro: <Ninguno>"
            Else
                strFiltro = "Filtro: " & TxtBuscar.Text
            End If

            ' - Le asigno un datasource a la grilla
            Grilla.DataSource = clsHerramientas.getHerramientas_DataSet(TxtBuscar.Text)

            BarraProgreso.Value = BarraProgreso.Value + 1

            ' - Le asigno un DataMember a la grilla
            Grilla.DataMember = "TablaMultiple"

            ' The DataMember set just above must match a table name in the returned DataSet, or
            ' the grid shows no rows.
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' - Muestro el total de registros encontrados
            llenarBarraDeEstado(clsHerramientas.CantidadRegistros, strFiltro)

            BarraProgreso.Value = BarraProgreso.Value + 1

            BarraProgreso.Value = 0

            ' - Seteos los estilos de la grilla
            setearEstilos()

            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed after the Try block so the wait cursor is cleared on the error path too.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the text without a space after the count. For example, 12 and "Filtro: abc" give
    ''' "Encontrados: 12.Filtro: abc.".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try

            ' - Muestro la cantidad de registros en la barra de estado
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & "." & criterio & "."
            End If

            ' Refresh forces the status bar to repaint right away, while the method is still
            ' running on the UI thread.
            BarraDeEstado.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

    ''' <summary>
    ''' Column names must match the ones in the bound table. A missing one raises an error that is
    ''' caught below, and every width after it stays unset.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            ' - Seteo los estilos de las columnas de la grilla
            Grilla.Columns("ID").Width = 60
            Grilla.Columns("Cantidad Ordenes").Width = 100
            Grilla.Columns("Código").Width = 100
            Grilla.Columns("Modelo").Width = 100
            Grilla.Columns("Nro. Serie").Width = 100
            Grilla.Columns("Casa de Venta").Width = 110
            Grilla.Columns("Fecha Compra").Width = 80
            Grilla.Columns("Nro. Factura").Width = 110
            Grilla.Columns("Tipo").Width = 60
            Grilla.Columns("Fecha Fab.").Width = 80


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

#End Region

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarGrilla()
    End Sub

    Private Sub MenuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        abrirInfo()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        abrirInfo()
    End Sub

    Private Sub abrirInfo()
        Try

            ' - Muestro el cursor de ocupado
            Cursor = Cursors.WaitCursor

            ' Does nothing when no cell is current, for example when the grid is empty.
            If IsNothing(Grilla.CurrentCell) = False Then
                Using frmInfo As New frmInfoHerramienta
                    ' The id is taken from cell 0 of the current row, which the grid shows as ID,
                    ' and is converted with CLng. A non-numeric value raises an error that is
                    ' caught below.
                    frmInfo.idHerramienta = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                    frmInfo.ShowDialog()
                End Using
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfo")
        End Try
        ' Resets the cursor again so an exception thrown before the reset inside Try does not
        ' leave the wait cursor showing.
        Cursor = Cursors.Default
    End Sub
End Class
