' Shows a stock ledger for one spare part: a carry-over balance at a chosen start date, then every
' later purchase receipt, repair-order use, order and manual adjustment, each with a running
' balance. llenarLista does the main work. It computes the opening balance from four totals, loads
' four movement datasets into the ListView keyed by a sortable date string, sorts the rows and
' walks them to fill the Stock column. Double-clicking a row opens the dialog for that movement
' type, and adjustment dialogs and printing reload the list, so the figures and the exported text
' file follow the current selection. A part must be chosen in the combo before listing or adding
' an adjustment.
Imports ClasesGestionQuick.Elementos
Imports ClasesGestionQuick.Diccionarios
Imports ClasesGestionQuick.Listados
Imports System.Data


Public Class frmListadoMovimientosStockRepuestos

    ''' <summary>
    ''' Running balance shared by llenarLista and the status bar. It starts as the carry-over total,
    ''' and after the loop over the sorted rows it holds the closing stock.
    ''' </summary>
    Private dblStock As Double = 0
    ''' <summary>
    ''' Index of the ListView row being built. It is taken from Items.Count just before each Add, so
    ''' it always points at the new row.
    ''' </summary>
    Private NroFila As Integer
    ''' <summary>
    ''' Form-level loop counter reused by llenarLista and crearArchivoTXT; neither method relies on
    ''' its value after its own loop.
    ''' </summary>
    Dim i As Integer
    Dim myDatasetAjustes As DataSet
    Dim myDatasetOrdenes As DataSet
    Dim myDatasetPedidos As DataSet
    Dim myDatasetRemitosCompras As DataSet
    Dim indiceListaItemsSeleccionado As Integer
    ''' <summary>
    ''' Set by the caller before the form is shown, to preselect a part and list it on load; zero
    ''' means no preselection.
    ''' </summary>
    Public idRepuesto As Long = 0

#Region "Metodos y Funciones del Formulario"

    ''' <summary>
    ''' Moves focus to the part selector each time the form becomes active, not only on first load.
    ''' </summary>
    Private Sub frmListadoMovimientosStockRepuestos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            cboRepuestos.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoMovimientosStockRepuestos_Activated")
        End Try
    End Sub

    ''' <summary>
    ''' The combo must be bound before SelectedValue can be set from idRepuesto. The default start
    ''' date is one month before now.
    ''' </summary>
    Private Sub frmListadoMovimientosStockRepuestos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            llenarRepuestos()
            dtpfecha_desde.Value = Date.Now.AddMonths(-1)
            If idRepuesto <> 0 Then
                cboRepuestos.ComboBox.SelectedValue = idRepuesto
                llenarLista()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmListadoMovimientosStockRepuestos_Load")
        End Try
    End Sub

    Sub llenarRepuestos()
        Try
            ' Binds the combo to a view over the "TablaMultiple" table, with no row filter and no
            ' sort, showing its original row versions.
            Dim dv As New DataView(clsRepuestos.getRepuestos_Combo_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            cboRepuestos.ComboBox.DataSource = dv
            cboRepuestos.ComboBox.DisplayMember = "Repuesto"
            cboRepuestos.ComboBox.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarRepuestos")
        End Try
    End Sub

    ''' <summary>
    ''' The carry-over row is added first with sort key "0", and the four movement types follow with
    ''' date keys. After an ascending sort, each Cantidad is added to the balance in turn. Orders
    ''' and "pedidos" are shown negative; receipts and adjustments keep the sign they come with.
    ''' </summary>
    Sub llenarLista()
        Try

            Me.Cursor = Cursors.WaitCursor
            Lista.Sorting = SortOrder.None
            ' The list is cleared before validation, so an invalid selection leaves it empty;
            ' imprimirReporte relies on that to skip the report.
            Lista.Items.Clear()

            ' Reassigns the typed text so the combo can match it against its items before
            ' SelectedValue is read.
            cboRepuestos.ComboBox.Text = cboRepuestos.ComboBox.Text
            If cboRepuestos.ComboBox.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Repuesto.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboRepuestos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            dblStock = 0

            'ARRASTRE DE STOCK A LA FECHA DESDE
            dblStock = clsRepuestos_Ajustes_Stock.traerCantidad_RepuestosAjustesStock_HastaFecha(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            dblStock -= clsOrdenes_Items.traerCantidad_Repuestos_Ordenes_HastaFecha(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            dblStock -= clsRepuestos_en_Pedidos.traerCantidad_Repuestos_en_Pedidos_HastaFecha(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            dblStock += clsRepuestos_x_Items_Remitos_Compras.traerCantidad_Repuestos_en_RemitosCompras_HastaFecha(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)

            NroFila = Lista.Items.Count
            ' The key "0" sorts ahead of every date key built below, which all begin with a year,
            ' so this row stays at index 0 after sorting.
            Lista.Items.Add("0")
            ' Column layout used everywhere below: item text is the sort key, then sub-items 1 ID,
            ' 2 type, 3 detail, 4 display date, 5 quantity, 6 running stock.
            Lista.Items(NroFila).SubItems.Add("")                   ' ID
            Lista.Items(NroFila).SubItems.Add("")                   ' Tipo
            Lista.Items(NroFila).SubItems.Add("ARRASTRE DE STOCK A LA FECHA")                 ' Detalle
            Lista.Items(NroFila).SubItems.Add(Format(dtpfecha_desde.Value, "Short Date"))  ' Fecha
            Lista.Items(NroFila).SubItems.Add(CStr(dblStock))      ' Cantidad
            ' The stock column here is provisional; it is rewritten after sorting at the row-0
            ' assignment.
            Lista.Items(NroFila).SubItems.Add(CStr(dblStock))      ' Stock

            myDatasetOrdenes = clsOrdenes_Items.getOrdenesItems_idRepuesto_DesdeFecha_DataSet(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            myDatasetAjustes = clsRepuestos_Ajustes_Stock.getAjustes_idRepuesto_DesdeFecha_DataSet(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            myDatasetPedidos = clsRepuestos_en_Pedidos.getPedidos_x_idRepuesto_DesdeFecha_DataSet(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)
            myDatasetRemitosCompras = clsRepuestos_x_Items_Remitos_Compras.getRemitosCompras_x_idRepuesto_DesdeFecha_DataSet(cboRepuestos.ComboBox.SelectedValue, dtpfecha_desde.Value)

            ' One progress step per movement row plus one for the carry-over row, which is why
            ' Value starts at 1 and ends at Maximum.
            BarraProgreso.Maximum = myDatasetAjustes.Tables("TablaMultiple").Rows.Count + myDatasetOrdenes.Tables("TablaMultiple").Rows.Count + myDatasetPedidos.Tables("TablaMultiple").Rows.Count + myDatasetRemitosCompras.Tables("TablaMultiple").Rows.Count + 1
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 1

            If myDatasetRemitosCompras.Tables("TablaMultiple").Rows.Count > 0 Then
                For i = 0 To myDatasetRemitosCompras.Tables("TablaMultiple").Rows.Count - 1
                    NroFila = Lista.Items.Count
                    ' "yyyy-MM-dd-HH-mm" makes plain string order match time order, so the
                    ' ListView's text sort gives chronological rows.
                    Lista.Items.Add(Format(myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("Fecha"), "yyyy-MM-dd-HH-mm"))
                    ' The purchase-receipt ID stored here is what the double-click handler passes
                    ' to frmInfoRemitoCompra.
                    Lista.Items(NroFila).SubItems.Add(myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("IDRemitoCompra"))
                    Lista.Items(NroFila).SubItems.Add("RemitoCompra")
                    Lista.Items(NroFila).SubItems.Add("Remito Compra " & myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("NroSuc") & "-" & myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("Nro"))
                    Lista.Items(NroFila).SubItems.Add(Format(myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("Fecha"), "Short Date"))
                    Lista.Items(NroFila).SubItems.Add(CDbl(myDatasetRemitosCompras.Tables("TablaMultiple").Rows(i).Item("Cantidad")))
                    Lista.Items(NroFila).SubItems.Add("0")
                    BarraProgreso.Value = BarraProgreso.Value + 1
                Next
            End If

            If myDatasetOrdenes.Tables("TablaMultiple").Rows.Count > 0 Then
                For i = 0 To myDatasetOrdenes.Tables("TablaMultiple").Rows.Count - 1
                    NroFila = Lista.Items.Count
                    ' Orders are dated by their "Fecha Reparado" column, not by a general date.
                    Lista.Items.Add(Format(myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("Fecha Reparado"), "yyyy-MM-dd-HH-mm"))
                    Lista.Items(NroFila).SubItems.Add(myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("IDOrden"))
                    Lista.Items(NroFila).SubItems.Add("Orden")
                    Lista.Items(NroFila).SubItems.Add("Orden " & myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("IDOrden"))
                    Lista.Items(NroFila).SubItems.Add(Format(myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("Fecha Reparado"), "Short Date"))
                    ' Negates by putting a minus sign before the quantity text and parsing it: a
                    ' stored 3 becomes "-3", then -3.
                    Lista.Items(NroFila).SubItems.Add(CDbl("-" & myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("Cantidad")))
                    Lista.Items(NroFila).SubItems.Add("0")
                    BarraProgreso.Value = BarraProgreso.Value + 1
                Next
            End If

            If myDatasetPedidos.Tables("TablaMultiple").Rows.Count > 0 Then
                For i = 0 To myDatasetPedidos.Tables("TablaMultiple").Rows.Count - 1
                    NroFila = Lista.Items.Count
                    Lista.Items.Add(Format(myDatasetPedidos.Tables("TablaMultiple").Rows(i).Item("Fecha"), "yyyy-MM-dd-HH-mm"))
                    ' The ID column holds IDRepuestoPedido, which is what the double-click handler
                    ' opens with frmInfoRepuestoPedido.
                    Lista.Items(NroFila).SubItems.Add(myDatasetPedidos.Tables("TablaMultiple").Rows(i).Item("IDRepuestoPedido"))
                    Lista.Items(NroFila).SubItems.Add("Pedido")
                    Lista.Items(NroFila).SubItems.Add("Pedido " & myDatasetPedidos.Tables("TablaMultiple").Rows(i).Item("Detalle"))
                    Lista.Items(NroFila).SubItems.Add(Format(myDatasetPedidos.Tables("TablaMultiple").Rows(i).Item("Fecha"), "Short Date"))
                    ' Same negation as for orders: parts in "pedidos" reduce stock.
                    Lista.Items(NroFila).SubItems.Add(CDbl("-" & myDatasetPedidos.Tables("TablaMultiple").Rows(i).Item("Cantidad")))
                    Lista.Items(NroFila).SubItems.Add("0")
                    BarraProgreso.Value = BarraProgreso.Value + 1
                Next
            End If

            If myDatasetAjustes.Tables("TablaMultiple").Rows.Count > 0 Then
                For i = 0 To myDatasetAjustes.Tables("TablaMultiple").Rows.Count - 1
                    NroFila = Lista.Items.Count
                    ' Adjustments use a date-only key. A shorter prefix sorts before longer keys
                    ' of the same day, so adjustments come ahead of that day's timed movements.
                    Lista.Items.Add(Format(myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("Fecha"), "yyyy-MM-dd"))
                    Lista.Items(NroFila).SubItems.Add(myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("ID"))
                    Lista.Items(NroFila).SubItems.Add("Ajuste Stock")
                    Lista.Items(NroFila).SubItems.Add("Ajuste Stock: " & myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("Detalle") & " Usr: " & myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("Usuario"))
                    Lista.Items(NroFila).SubItems.Add(Format(myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("Fecha"), "Short Date"))
                    ' Adjustment quantities are taken as stored, so a negative adjustment lowers
                    ' the running balance and a positive one raises it.
                    Lista.Items(NroFila).SubItems.Add(myDatasetAjustes.Tables("TablaMultiple").Rows(i).Item("Cantidad"))
                    Lista.Items(NroFila).SubItems.Add("0")
                    BarraProgreso.Value = BarraProgreso.Value + 1
                Next
            End If

            ' Sorting here compares the item text, that is the date keys, so ascending order is
            ' chronological with the carry-over row first.
            Lista.Sorting = SortOrder.Ascending
            Lista.Refresh()

            ' Running balance over the sorted rows. Example: carry-over 10, then a receipt of 5
            ' and an order of 3 give stock values 10, 15 and 12, and 12 goes to the status bar.
            Lista.Items.Item(0).SubItems.Item(6).Text = CStr(dblStock)
            For i = 1 To Lista.Items.Count - 1
                ' Reads back the quantity text written above. CStr and CDbl both use the current
                ' culture, so the value round-trips.
                dblStock += CDbl(Lista.Items.Item(i).SubItems.Item(5).Text)
                Lista.Items.Item(i).SubItems.Item(6).Text = CStr(dblStock)
            Next

            llenarBarraDeEstado(dblStock)
            BarraProgreso.Value = 0
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarLista")
        End Try
        ' Restores the cursor on both the normal and the error path, since an exception skips the
        ' reset inside Try.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' A closing balance of exactly zero shows "Sin Stock". Any other value, negative ones
    ''' included, shows as "Stock: " followed by the number, for example "Stock: -2".
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal stock As Double)
        Try
            Select Case stock
                Case 0
                    lblInfo.Text = "Sin Stock"
                Case Else
                    lblInfo.Text = "Stock: " & stock
            End Select
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub

#End Region

#Region "Eventos Boton Salir"

    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        llenarLista()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

#End Region

#Region "Eventos de la Lista de Datos"

    ''' <summary>
    ''' Acts only on a single selected row. The type text in sub-item 2 picks the dialog and the ID
    ''' in sub-item 1 is passed to it. The carry-over row has an empty type, so it matches no branch
    ''' and nothing opens.
    ''' </summary>
    Private Sub Lista_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Lista.DoubleClick
        Dim tipEvento As String
        Try
            Me.Cursor = Cursors.WaitCursor
            If Lista.SelectedIndices.Count = 1 Then
                indiceListaItemsSeleccionado = Lista.SelectedIndices.Item(0)
                tipEvento = Lista.Items(indiceListaItemsSeleccionado).SubItems(2).Text
                If tipEvento = "Orden" Then
                    abrirInfoOrden(CLng(Lista.Items.Item(indiceListaItemsSeleccionado).SubItems(1).Text))
                ElseIf tipEvento = "Ajuste Stock" Then
                    abrirEditarEliminarAjusteStock(CLng(Lista.Items.Item(indiceListaItemsSeleccionado).SubItems(1).Text))
                ElseIf tipEvento = "Pedido" Then
                    abrirInfoPedido(CLng(Lista.Items.Item(indiceListaItemsSeleccionado).SubItems(1).Text))
                ElseIf tipEvento = "RemitoCompra" Then
                    abrirInfoRemitoCompra(CLng(Lista.Items.Item(indiceListaItemsSeleccionado).SubItems(1).Text))
                Else
                End If
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Lista_DoubleClick")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the order detail modally and disposes it when it closes. The list is not reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub abrirInfoOrden(ByVal idOrden As Long)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmInfo As New frmInfoOrden
            frmInfo.idOrden = idOrden
            frmInfo.ShowDialog()
            frmInfo.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfoOrden")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same modal pattern for a "pedido", keyed by the row's IDRepuestoPedido.
    ''' </summary>
    Private Sub abrirInfoPedido(ByVal idPedido As Long)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmInfo As New frmInfoRepuestoPedido
            frmInfo.idPedido = idPedido
            frmInfo.ShowDialog()
            frmInfo.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfoPedido")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same modal pattern for a purchase receipt, keyed by the row's IDRemitoCompra.
    ''' </summary>
    Private Sub abrirInfoRemitoCompra(ByVal idRemitoCompra As Long)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmInfo As New frmInfoRemitoCompra
            frmInfo.idRemitoCompra = idRemitoCompra
            frmInfo.ShowDialog()
            frmInfo.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfoRemitoCompra")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Answering Yes deletes the adjustment at once; answering No opens it in the editor instead
    ''' (esAlta = False). Either way the list is rebuilt, so the balances reflect the change.
    ''' </summary>
    Private Sub abrirEditarEliminarAjusteStock(ByVal idAjusteStock As Long)
        Try
            Me.Cursor = Cursors.WaitCursor
            If MessageBox.Show("Desea Eliminar el Ajuste de Stock seleccionado ", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                clsRepuesto_Ajuste_Stock.eliminarRepuestoAjustesStock(idAjusteStock)
            Else
                Dim frmABMC As New frmAltaEditarRepuestoAjusteStock
                frmABMC.esAlta = False
                frmABMC.idRepuestoAjusteStock = idAjusteStock
                frmABMC.ShowDialog()
                frmABMC.Dispose()
            End If
            llenarLista()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditarEliminarAjusteStock")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Eventos del Menu Contextual"

    ''' <summary>
    ''' Toolbar entry; the context menu's MenuItemAjusteStock reaches the same routine.
    ''' </summary>
    Private Sub btnAjusteStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjusteStock.Click
        abrirAjusteStockNuevo()
    End Sub

    ''' <summary>
    ''' Uses the same selection check as llenarLista, then opens the adjustment form for the
    ''' selected part as a new entry. The list is reloaded after the dialog closes, so a saved
    ''' adjustment appears at once.
    ''' </summary>
    Private Sub abrirAjusteStockNuevo()
        Try

            Me.Cursor = Cursors.WaitCursor
            cboRepuestos.ComboBox.Text = cboRepuestos.ComboBox.Text
            If cboRepuestos.ComboBox.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Repuesto.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboRepuestos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim frmABMC As New frmAltaEditarRepuestoAjusteStock
            ' Passes the part ID; esAlta is not set here, unlike the edit path, which sets it to
            ' False.
            frmABMC.idRepuesto = cboRepuestos.ComboBox.SelectedValue
            frmABMC.ShowDialog()
            frmABMC.Dispose()
            llenarLista()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirAjusteStockNuevo")
        End Try
    End Sub

    ''' <summary>
    ''' btnAceptar, btnActualizar and MenuBuscar all rebuild the list with the current part and
    ''' start date.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        llenarLista()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarLista()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuItemAjusteStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAjusteStock.Click
        abrirAjusteStockNuevo()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        imprimirReporte()
    End Sub

    Private Sub MenuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImprimir.Click
        imprimirReporte()
    End Sub

#End Region

#Region "Generacion de archivos"

    ''' <summary>
    ''' Rebuilds the list first so the file matches the current selection and date. If validation
    ''' failed the list is empty, and neither the file nor the report is produced.
    ''' </summary>
    Private Sub imprimirReporte()
        Try

            Me.Cursor = Cursors.WaitCursor

            llenarLista()
            If Lista.Items.Count > 0 Then

                ' The file must be written before frmReportesTXT opens, since the report is shown
                ' from that temporary text file.
                crearArchivoTXT()

                Dim FrmReportes As New frmReportesTXT
                FrmReportes.strRepuesto = cboRepuestos.ComboBox.Text
                FrmReportes.strNombreReporte = "MovimientosStockRepuesto"
                FrmReportes.ShowDialog()
                FrmReportes.Dispose()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "imprimirReporte")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one header line and one line per ListView row (detail, date, quantity, stock) joined
    ''' by the configured separator. The sort key and the ID and type columns are not exported.
    ''' </summary>
    Private Sub crearArchivoTXT()
        Try
            Dim mySW As System.IO.StreamWriter
            ' Passing False for append overwrites any earlier file at the same path, so each print
            ' starts fresh.
            mySW = New System.IO.StreamWriter(GetCarpetaReportesTXTTemp() & GetDatosMovimientosStockRepuesto(), False)
            Dim Separador As String

            Separador = GetSeparadorReportesTXT()
            Dim lineaTitulos As String = ""
            Dim lineaDatos As String = ""
            BarraProgreso.Maximum = Lista.Items.Count
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0

            lineaTitulos = "Movimiento"
            lineaTitulos &= Separador
            lineaTitulos &= "Fecha"
            lineaTitulos &= Separador
            lineaTitulos &= "Cantidad"
            lineaTitulos &= Separador
            lineaTitulos &= "Stock"

            mySW.WriteLine(lineaTitulos)
            ' Rows are written in their sorted display order, so the carry-over line comes first
            ' and the stock column reads as a running balance.
            For i = 0 To Lista.Items.Count - 1
                lineaDatos = Lista.Items(i).SubItems(3).Text
                lineaDatos &= Separador
                lineaDatos &= Lista.Items(i).SubItems(4).Text
                lineaDatos &= Separador
                lineaDatos &= Lista.Items(i).SubItems(5).Text
                lineaDatos &= Separador
                lineaDatos &= Lista.Items(i).SubItems(6).Text
                mySW.WriteLine(lineaDatos)
                BarraProgreso.Value = i
            Next
            ' Closing the writer flushes the text to disk. Without it the report dialog could find
            ' the file incomplete.
            mySW.Close()

            BarraProgreso.Value = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "crearArchivoTXT")
        End Try
    End Sub

#End Region


End Class
