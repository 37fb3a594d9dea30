' Lets the user build the item list of one order or budget (presupuesto) and save it. On load it
' reads the stored items into ListaItems, whose columns hold number, quantity, description, unit
' net, IVA %, line total, source tab name and catalog ID. Rows are added, edited and removed
' through the input fields on the repuestos, tareas and conceptos tabs. Three Double fields keep
' running net, IVA and grand totals, and every add, edit or clear must adjust them in step with
' the list; the general discount/surcharge percentage is applied only to the displayed grand
' total. Callers set idOrden and the two flags before the form loads, and confirming deletes the
' stored items of the order and rewrites them from the list rows.
Imports ClasesConexionGestionQuick.TXTAccess
Imports ClasesGestionQuick.mdlDefinicionClases
Public Class frmAltaItemsOrden
    'variable que indica si el proceso es de carga o modificación

    Public esPresupuesto As Boolean = False
    ''' <summary>
    ''' When True, the items and the discount percentage are read from the presupuesto side even if
    ''' esPresupuesto is False, while saving still follows esPresupuesto, so an order can be filled
    ''' from its budget and stored as order items.
    ''' </summary>
    Public importaDatosDePresupuesto As Boolean = False
    ''' <summary>
    ''' Key of the order whose items are loaded and later rewritten; it must be set before the form
    ''' is shown because Load reads it.
    ''' </summary>
    Public idOrden As Long

    'variables Private
    Private tareasLlenas As Boolean
    ''' <summary>
    ''' Guard flags that stay False while a combo is being bound; setting a DataSource raises
    ''' SelectedIndexChanged, and while the flag is off the detail loaders write 0.00 into price and
    ''' IVA instead of looking up the catalog.
    ''' </summary>
    Private repuestosLlenos As Boolean
    Private strMensaje As String
    ''' <summary>
    ''' Loop counters shared across methods; j is kept apart so the multi-add loop in
    ''' btnABMRepuestos_Click is not disturbed by btnAgregar_Click, which loops on i.
    ''' </summary>
    Private i As Integer
    Private j As Integer
    ''' <summary>
    ''' Row index of the item being edited or moved, taken from the single selected index before
    ''' restarItem_a_Totales reads that row.
    ''' </summary>
    Private indiceListaItemsSeleccionado As Integer
    Private myDataset As DataSet
    ''' <summary>
    ''' Row index used by llenarListaItems while appending; btnAgregar_Click declares its own local
    ''' of the same name.
    ''' </summary>
    Private fila As Integer
    ''' <summary>
    ''' Running totals of the list without the general discount: net, IVA, and net plus IVA. They
    ''' are changed incrementally by llenarListaItems, sumarItem_a_Totales and restarItem_a_Totales
    ''' and zeroed by btnBorrarLista_Click, so any change to the list rows must go through one of
    ''' these to keep the totals matching.
    ''' </summary>
    Private dblTotalNeto As Double = 0
    Private dblTotalIVA As Double = 0
    Private dblTotalOrden As Double = 0

    'procedimientos del formulario
    Private Sub frmAltaItemsOrden_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the shared repuestos filter so it does not carry over after this form closes.
        Try
            'inicializa el filtro de repuestos
            GlobalFiltroRepuestos = ""
        Catch ex As Exception
            ' Errors here, as in every handler of the form, are shown and logged with the form and
            ' method name, and execution continues after the Try.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaItemsOrden_FormClosing")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Load order matters: the order record is read first for the discount percentage, the list is
    ''' filled so dblTotalOrden holds the stored total before the discount is applied to it, and the
    ''' repuestos combo is bound before the selected repuesto's price is shown.
    ''' </summary>
    Private Sub frmAltaItemsOrden_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            ' Zero means no repuesto to preselect; llenarRepuestos only selects GlobalIDRepuesto
            ' when it is non-zero.
            GlobalIDRepuesto = 0
            'inicializa el filtro de repuestos
            GlobalFiltroRepuestos = ""
            'carga las variables de clase orden
            clsOrden.getOrden(idOrden)
            'agrega los valores que contiene la orden actual para efectuar modificaciones
            If esPresupuesto Or importaDatosDePresupuesto Then
                ' The discount field comes from the presupuesto percentage when the items come
                ' from the budget side, otherwise from the order percentage; it must be filled
                ' before btnAplicarDescuentoGeneral_Click runs, which validates and uses it.
                txtporc_desc_orden.Text = Format(CDbl(clsOrden.getporc_desc_presupuesto), "0.00")
            Else
                txtporc_desc_orden.Text = Format(CDbl(clsOrden.getporc_desc_orden), "0.00")
            End If
            'llena la lista de Items
            llenarListaItems()
            'aplica el descuento/recargo general de la orden si lo hubiese
            btnAplicarDescuentoGeneral_Click(sender, e)

            'llena la lista de repuestos 
            llenarRepuestos()
            'llena la lista de tareas
            llenarTareas()
            'llena la lista de conceptos
            llenarConceptos()
            'llena los datos del repuesto que está seleccionado
            llenarDatosRepuesto()
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaItemsOrden_Load")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Appends one row per stored item of idOrden, reading the presupuesto or order side by the
    ''' same rule as the discount in Load. Description, unit net, IVA, total, type and ID columns
    ''' are filled from whichever link lookup (repuesto, tarea or concepto) finds the item's ID. The
    ''' running fields are added to, not replaced, so they are expected to be zero before the first
    ''' call.
    ''' </summary>
    Public Sub llenarListaItems()
        Dim dblTotalizadorSubNeto As Double, dblTotalizadorSubIVA As Double
        Try
            If esPresupuesto Or importaDatosDePresupuesto Then
                myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, True)
            Else
                myDataset = clsOrdenes_Items.getOrdenes_Items_DataSet(idOrden, False)
            End If

            'recorre el dataset y llena la lista
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                ' Row numbers are zero-padded to three digits so the text sort in ordenarLista
                ' follows numeric order.
                fila = ListaItems.Items.Count
                ListaItems.Items.Add(Format(fila + 1, "000"))
                ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Cantidad")), "0.00"))
                ' Columns after quantity are only added inside these three checks, so an item
                ' found by none of them shows just its number and quantity.
                If clsRepuesto_x_Item.existeRepuesto_x_Item(myDataset.Tables("TablaMultiple").Rows(i)("ID")) Then
                    ListaItems.Items(fila).SubItems.Add(clsRepuesto_x_Item.getcod_repuesto & " - " & clsRepuesto_x_Item.getdes_repuesto & " - " & clsRepuesto_x_Item.getdes_repuesto_marca)
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Neto")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("IVA")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Total")), "0.00"))
                    ' Column 6 stores the tab name as the item type; btnAgregar_Click,
                    ' ListaItems_DoubleClick and guardarItemsOrden all branch on it, so the three
                    ' tab names must stay distinct.
                    ListaItems.Items(fila).SubItems.Add(TabRepuestos.Name)
                    ListaItems.Items(fila).SubItems.Add(clsRepuesto_x_Item.getfk_id_repuesto)
                End If
                'tarea
                If clsOrden_Tarea_x_Item.existeTarea_x_Item(myDataset.Tables("TablaMultiple").Rows(i)("ID")) Then
                    ListaItems.Items(fila).SubItems.Add(clsOrden_Tarea_x_Item.getdes_orden_tarea)
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Neto")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("IVA")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Total")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(TabTareas.Name)
                    ListaItems.Items(fila).SubItems.Add(clsOrden_Tarea_x_Item.getfk_id_orden_tarea)
                End If
                'concepto
                If clsOrden_Concepto_x_Item.existeOrdenConcepto_x_Item(myDataset.Tables("TablaMultiple").Rows(i)("ID")) Then
                    ListaItems.Items(fila).SubItems.Add(clsOrden_Concepto_x_Item.getdes_orden_concepto)
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Neto")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("IVA")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(Format(CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Total")), "0.00"))
                    ListaItems.Items(fila).SubItems.Add(TabConceptos.Name)
                    ' Concept rows carry 0 in the ID column; on saving, the description in column
                    ' 2 is used for them instead.
                    ListaItems.Items(fila).SubItems.Add("0")
                End If
                ' Totals are rebuilt from quantity times unit net rather than from the stored
                ' Total column. Example: quantity 2, Neto 10.00 and IVA 21 add 20.00 to net and 21
                ' × 20 / 100 = 4.20 to IVA.
                dblTotalizadorSubNeto = dblTotalizadorSubNeto + (CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Cantidad")) * CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Neto")))
                dblTotalizadorSubIVA = dblTotalizadorSubIVA + (CDbl(myDataset.Tables("TablaMultiple").Rows(i)("IVA")) * (CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Cantidad")) * CDbl(myDataset.Tables("TablaMultiple").Rows(i)("Neto")))) / 100
            Next i
            dblTotalNeto = dblTotalNeto + dblTotalizadorSubNeto
            dblTotalIVA = dblTotalIVA + dblTotalizadorSubIVA
            ' The grand total is net plus IVA of everything counted so far, before any general
            ' discount.
            dblTotalOrden = dblTotalNeto
            dblTotalOrden = dblTotalOrden + dblTotalIVA
            'resetea la etiqueta de totales
            ActualizarTotales()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarListaItems")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the repuestos combo to the catalog with Repuesto shown and ID as value, so
    ''' SelectedValue is the repuesto ID that is compared against column 7 of the list.
    ''' </summary>
    Public Sub llenarRepuestos()
        Dim myDataview As DataView
        Try
            ' Cleared during binding so the SelectedIndexChanged raised by setting DataSource does
            ' not run the catalog lookup in llenarDatosRepuesto on a half-bound combo.
            repuestosLlenos = False
            'carga la grilla de Repuestos
            myDataview = New DataView(clsRepuestos.getRepuestos_Combo_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboRepuestos.DataSource = myDataview
            cboRepuestos.DisplayMember = "Repuesto"
            cboRepuestos.ValueMember = "ID"
            repuestosLlenos = True
            ' A non-zero GlobalIDRepuesto preselects that repuesto and puts the cursor on the
            ' quantity with its text selected, ready to be typed over.
            If GlobalIDRepuesto <> 0 Then
                cboRepuestos.SelectedValue = GlobalIDRepuesto
                txtcantidad.Select(0, txtcantidad.Text.Length)
                txtcantidad.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarRepuestos")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as llenarRepuestos for tareas: Descripción is shown, ID is the value, and
    ''' tareasLlenas stays False while binding.
    ''' </summary>
    Public Sub llenarTareas()
        Dim myDataview As DataView
        Try
            tareasLlenas = False
            'carga la grilla de Tareas
            myDataview = New DataView(clsOrdenes_Tareas.getOrdenes_Tareas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTareas.DataSource = myDataview
            cboTareas.DisplayMember = "Descripción"
            cboTareas.ValueMember = "ID"
            tareasLlenas = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTareas")
        End Try
    End Sub

    ''' <summary>
    ''' Conceptos get no ValueMember, so only the chosen or typed text is used; the DataSource is
    ''' set to Nothing before the new view is bound.
    ''' </summary>
    Public Sub llenarConceptos()
        Dim myDataview As DataView
        Try
            'carga la grilla de conceptos
            cboConceptos.DataSource = Nothing
            myDataview = New DataView(clsOrdenes_Conceptos.getDescripciones_de_Conceptos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboConceptos.DataSource = myDataview
            cboConceptos.DisplayMember = "Concepto"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarConceptos")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the repuestos maintenance dialog, which reports back through Global_myGrilla and
    ''' GlobalIDRepuesto; both are cleared first so a value left from an earlier use is not taken as
    ''' this dialog's result.
    ''' </summary>
    Private Sub btnABMRepuestos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnABMRepuestos.Click
        Dim frmABMRepuestosNuevo As frmABMRepuestos
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            'inicializa la grilla
            Global_myGrilla = Nothing
            GlobalIDRepuesto = 0
            'instancia el formulario de ABM
            frmABMRepuestosNuevo = New frmABMRepuestos
            'posiciona el formulario
            frmABMRepuestosNuevo.StartPosition = FormStartPosition.CenterScreen
            'carga el formulario
            frmABMRepuestosNuevo.ShowDialog(Me)
            'selecciona el ultimo repuesto que se dió de alta o modificó
            If Not IsNothing(Global_myGrilla) Then
                If Global_myGrilla.RowCount > 0 Then
                    ' No selected row does nothing; one row selects GlobalIDRepuesto as set by the
                    ' dialog; several rows, after confirmation, are each selected and added with
                    ' quantity 1 through btnAgregar_Click, so each one still passes validation,
                    ' the 20-item limit and the duplicate prompt.
                    Select Case Global_myGrilla.SelectedRows.Count
                        Case 0
                        Case 1
                            cboRepuestos.SelectedValue = GlobalIDRepuesto
                        Case Else
                            If MessageBox.Show("¿ Está seguro de agregar " & Global_myGrilla.SelectedRows.Count & " repuesto/s seleccionado/s. ?" & vbLf & "     ", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                For j = 0 To Global_myGrilla.SelectedRows.Count - 1
                                    ' The ID is read from the grid row the selection points to;
                                    ' when setting SelectedValue changes the selection,
                                    ' SelectedIndexChanged loads that repuesto's price and IVA
                                    ' into the fields btnAgregar_Click then uses.
                                    cboRepuestos.SelectedValue = CLng(Global_myGrilla.Rows(Global_myGrilla.SelectedRows.Item(j).Index).Cells("ID").Value())
                                    txtcantidad.Text = "1"
                                    btnAgregar_Click(sender, e)
                                Next
                            End If
                    End Select
                End If
            End If
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMRepuestos_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Keeps price and IVA in step with the chosen repuesto whenever the selection changes,
    ''' including changes made from code.
    ''' </summary>
    Private Sub cboRepuestos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRepuestos.SelectedIndexChanged
        Try
            'llena los datos del repuesto que está seleccionado
            llenarDatosRepuesto()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cboRepuestos_SelectedIndexChanged")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    'procedimientos miscelaneos
    Private Sub llenarDatosRepuesto()
        ' Fills the unit net and IVA % fields from the catalog record of the selected repuesto;
        ' before the combo is bound it writes 0.00 into both instead.
        Try
            'llena los datos del repuesto
            If repuestosLlenos Then
                ' Reassigning Text lets a typed text that exactly matches an item become the
                ' selection; a Nothing SelectedValue stops here with a warning before any lookup.
                cboRepuestos.Text = cboRepuestos.Text
                If cboRepuestos.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el repuesto.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboRepuestos.Focus()
                    'vuelve el cursor a su forma original
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Loads the repuesto record into the shared clsRepuesto, whose getters supply the
                ' two fields.
                clsRepuesto.getRepuesto(cboRepuestos.SelectedValue)
                txtprecio_neto.Text = Format(CDbl(clsRepuesto.getprecio_neto_repuesto), "0.00")
                txtporc_iva.Text = clsRepuesto.getporc_iva_repuesto
            Else
                txtprecio_neto.Text = "0.00"
                txtporc_iva.Text = "0.00"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosRepuesto")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same as llenarDatosRepuesto but for tareas, except the price is copied without the 0.00
    ''' formatting.
    ''' </summary>
    Private Sub llenarDatosTarea()
        Try
            'llena los datos de la tarea
            If tareasLlenas Then
                cboTareas.Text = cboTareas.Text
                If cboTareas.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien la Tarea.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboTareas.Focus()
                    'vuelve el cursor a su forma original
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                clsOrden_Tarea.getOrdenTarea(cboTareas.SelectedValue)
                txtprecio_neto.Text = clsOrden_Tarea.getprecio_neto_orden_tarea
                txtporc_iva.Text = clsOrden_Tarea.getporc_iva_orden_tarea
            Else
                txtprecio_neto.Text = "0.00"
                txtporc_iva.Text = "0.00"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarDatosTarea")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboTareas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTareas.SelectedIndexChanged
        Try
            'llena los datos de la tarea
            llenarDatosTarea()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cboTareas_SelectedIndexChanged")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' While focus is inside the add-items group, Enter triggers btnAgregar; leaving the group
    ''' gives Enter back to btnConfirmar.
    ''' </summary>
    Private Sub GrupoAgregarItems_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupoAgregarItems.Enter
        Try
            Me.AcceptButton = btnAgregar
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "GrupoAgregarItems_Enter")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrupoAgregarItems_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupoAgregarItems.Leave
        Try
            Me.AcceptButton = btnConfirmar
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "GrupoAgregarItems_Leave")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets only price and IVA; the quantity and the chosen item stay as they are.
    ''' </summary>
    Private Sub btnLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click
        Try
            txtprecio_neto.Text = "0.00"
            txtporc_iva.Text = "0.00"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnLimpiar_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the rounded line total the current inputs would produce without adding anything; the
    ''' same Math.Ceiling rounding is used when the item is actually added.
    ''' </summary>
    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            If esIngresoDeItemValido() Then 'si los datos de ingreso son correctos
                ' Example: quantity 2, price 10.25 and IVA 21 give 24.805, shown as 25.00.
                strMensaje = "Importe Total Item : $ " & Format(Math.Ceiling(traerImporteTotalItem), "0.00") & vbLf
                strMensaje = strMensaje & vbLf
                MessageBox.Show(strMensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnCalcular_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Line total with IVA from the three input fields: quantity × unit net × (1 + IVA / 100).
    ''' Example: 2 × 10.25 = 20.50, plus 21% gives 24.805. Callers round it up with Math.Ceiling. If
    ''' a field does not convert to a number, the error is shown and the function returns 0.
    ''' </summary>
    Private Function traerImporteTotalItem() As Double
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            traerImporteTotalItem = (CDbl(txtcantidad.Text) * CDbl(txtprecio_neto.Text))
            traerImporteTotalItem = traerImporteTotalItem + ((CDbl(txtporc_iva.Text) * traerImporteTotalItem) / 100)
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "traerImporteTotalItem")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Checks in order that quantity is positive, price is zero or positive, and IVA is zero or
    ''' positive and a valid percentage; the first failure warns, selects and focuses that field and
    ''' returns False.
    ''' </summary>
    Private Function esIngresoDeItemValido() As Boolean
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            ' Starts False so every early Exit Function and the exception path report the input as
            ' invalid.
            esIngresoDeItemValido = False
            'chequea los datos cargados
            If Not clsUtilidades.esNumeroPositivo(txtcantidad.Text) Then
                MessageBox.Show("La cantidad ingresada no es correcta!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtcantidad.Select(0, txtcantidad.Text.Length)
                txtcantidad.Focus()
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            If Not clsUtilidades.esNumeroCero_o_Positivo(txtprecio_neto.Text) Then
                MessageBox.Show("El Precio Neto ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtprecio_neto.Select(0, txtprecio_neto.Text.Length)
                txtprecio_neto.Focus()
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            ' IVA must pass both checks; a negative or non-numeric value and an out-of-range
            ' percentage get the same message.
            If clsUtilidades.esNumeroCero_o_Positivo(txtporc_iva.Text) Then
                If Not clsUtilidades.esPorcentaje(txtporc_iva.Text) Then
                    MessageBox.Show("El porcentaje de IVA ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtporc_iva.Select(0, txtporc_iva.Text.Length)
                    txtporc_iva.Focus()
                    'vuelve el cursor a su forma original
                    Me.Cursor = Cursors.Default
                    Exit Function
                End If
            Else
                MessageBox.Show("El porcentaje de IVA ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtporc_iva.Select(0, txtporc_iva.Text.Length)
                txtporc_iva.Focus()
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            esIngresoDeItemValido = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "esIngresoDeItemValido")
        End Try
    End Function

    ''' <summary>
    ''' Validates the inputs, takes description and catalog ID from the active tab, appends a row
    ''' and adjusts the running totals. It is also called in a loop by btnABMRepuestos_Click, so it
    ''' reads everything it needs from the input fields and combos.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim strDescripcion As String, lngIDArticulo As Long
        Dim fila As Integer, strTipoClick As String
        Dim valorIVA As Double
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            ' Caps the list at 20 rows: with 20 present, any further add is refused.
            If ListaItems.Items.Count >= 20 Then
                MessageBox.Show("No se pueden cargar mas de 20 items.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If esIngresoDeItemValido() Then
                strDescripcion = ""
                lngIDArticulo = 0
                ' The active tab decides the item type stored in column 6; a tab other than the
                ' three known ones leaves the description empty and the ID at 0.
                strTipoClick = TabItems.SelectedTab.Name
                Select Case strTipoClick
                    Case TabConceptos.Name
                        'chequea los datos cargados
                        If clsUtilidades.esCadenaVacia(cboConceptos.Text) Then
                            MessageBox.Show("Debe ingresar un concepto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            cboConceptos.Focus()
                            'vuelve el cursor a su forma original
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            strDescripcion = cboConceptos.Text
                        End If
                    Case TabRepuestos.Name
                        ' Same typed-text re-match as in llenarDatosRepuesto, then a check that a
                        ' repuesto is really selected.
                        cboRepuestos.Text = cboRepuestos.Text
                        If cboRepuestos.SelectedValue = Nothing Then
                            MessageBox.Show("Seleccione bien el Repuesto.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            cboRepuestos.Focus()
                            'vuelve el cursor a su forma original
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        'chequea la existencia del repuesto en la lista
                        If ListaItems.Items.Count > 0 Then
                            For i = 0 To ListaItems.Items.Count - 1
                                ' A duplicate is a row whose column 7 equals the selected ID and
                                ' whose column 6 is this tab; answering No cancels the add, while
                                ' Yes stops searching and adds a second row for the same repuesto.
                                If cboRepuestos.SelectedValue = ListaItems.Items(i).SubItems(7).Text And TabRepuestos.Name = ListaItems.Items(i).SubItems(6).Text Then
                                    If MessageBox.Show("El repuesto que intenta agregar ya fué cargado." & vbLf & vbLf _
                                                    & "Desea agregarlo de todas formas", "Confirmar", MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question) = DialogResult.No Then

                                        'vuelve el cursor a su forma original
                                        Me.Cursor = Cursors.Default
                                        Exit Sub
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next i
                        End If
                        strDescripcion = cboRepuestos.Text
                        ' Only repuestos and tareas carry an ID; it ends up in column 7 and later
                        ' in the link table.
                        lngIDArticulo = cboRepuestos.SelectedValue
                    Case TabTareas.Name
                        cboTareas.Text = cboTareas.Text
                        If cboTareas.SelectedValue = Nothing Then
                            MessageBox.Show("Seleccione bien la Tarea.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            cboTareas.Focus()
                            'vuelve el cursor a su forma original
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        'chequea la existencia de la tarea en la lista
                        If ListaItems.Items.Count > 0 Then
                            For i = 0 To ListaItems.Items.Count - 1
                                ' Same duplicate rule for tareas, matched on the tareas tab name
                                ' so a repuesto with the same numeric ID is not taken as a
                                ' duplicate.
                                If cboTareas.SelectedValue = ListaItems.Items(i).SubItems(7).Text And TabTareas.Name = ListaItems.Items(i).SubItems(6).Text Then
                                    If MessageBox.Show("La tarea que intenta agregar ya fué cargada." & vbLf & vbLf _
                                                    & "Desea agregarla de todas formas", "Confirmar", MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question) = DialogResult.No Then
                                        'vuelve el cursor a su forma original
                                        Me.Cursor = Cursors.Default
                                        Exit Sub
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next i
                        End If
                        strDescripcion = cboTareas.Text
                        lngIDArticulo = cboTareas.SelectedValue
                    Case Else

                End Select
                ' Appends at the end; this relies on ListaItems.Sorting being None, which
                ' ordenarLista restores after each sort, so that Items(fila) is the row just
                ' added.
                fila = ListaItems.Items.Count
                ListaItems.Items.Add(Format(fila + 1, "000"))
                ListaItems.Items(fila).SubItems.Add(Format(CDbl(txtcantidad.Text), "0.00"))
                ListaItems.Items(fila).SubItems.Add(strDescripcion)
                ' The shown unit net is recomputed from the rounded line total so the row's
                ' columns agree. Example: quantity 2, price 10.25, IVA 21 give ceiling(24.805) =
                ' 25; 25 / 1.21 = 20.66, divided by 2 gives 10.33 in column 3, with 21.00 in
                ' column 4 and 25.00 in column 5.
                valorIVA = ((100 + CDbl(txtporc_iva.Text)) / 100)
                ListaItems.Items(fila).SubItems.Add(Format(((Math.Ceiling(traerImporteTotalItem) / valorIVA) / CDbl(txtcantidad.Text)), "0.00"))
                ListaItems.Items(fila).SubItems.Add(Format(CDbl(txtporc_iva.Text), "0.00"))
                ListaItems.Items(fila).SubItems.Add(Format(Math.Ceiling(traerImporteTotalItem), "0.00"))
                ListaItems.Items(fila).SubItems.Add(TabItems.SelectedTab.Name)
                ' Column 7 holds the catalog ID, 0 for concepts. The totals are then updated,
                ' shown, and the discount reapplied in that order, because ActualizarTotales
                ' writes the grand total box without the discount.
                ListaItems.Items(fila).SubItems.Add(lngIDArticulo)
                'la siguiente linea aplica la suma del desc_rec correspondiente al item
                'que está siendo agregado con el porcentaje de desc/rec general
                sumarItem_a_Totales()
                'resetea la etiqueta de totales
                ActualizarTotales()
                'aplica el descuento/recargo general de la orden si lo hubiese
                btnAplicarDescuentoGeneral_Click(sender, e)
                'cambia el foco al tab de items para resaltar la lista
                TabItems.Focus()
            End If
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAgregar_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds the new item to the running totals with the same split as its row: the rounded line
    ''' total divided by (1 + IVA / 100) is net and the rest is IVA. With total 25 and IVA 21, net
    ''' grows by 20.66, IVA by 4.34 and the grand total by 25. It reads the input fields, so it must
    ''' run before they change.
    ''' </summary>
    Private Sub sumarItem_a_Totales()
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            'la siguiente linea aplica la suma del desc_rec correspondiente al item
            'que está siendo agregado con el porcentaje de desc/rec general
            Dim valorIVA As Double = ((100 + CDbl(txtporc_iva.Text)) / 100)
            dblTotalNeto = dblTotalNeto + (Math.Ceiling(traerImporteTotalItem) / valorIVA)
            dblTotalIVA = dblTotalIVA + Math.Ceiling(traerImporteTotalItem) - (Math.Ceiling(traerImporteTotalItem) / valorIVA)
            dblTotalOrden = dblTotalOrden + Math.Ceiling(traerImporteTotalItem)
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "sumarItem_a_Totales")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the running totals to the three total boxes; the grand total box gets the figure
    ''' without the general discount, so callers run btnAplicarDescuentoGeneral_Click afterwards
    ''' when the discount should show.
    ''' </summary>
    Private Sub ActualizarTotales()
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            'aplica el desc_rec correspondiente al item que está siendo agregado 
            txtTotalNeto.Text = Format(dblTotalNeto, "0.00")
            txtTotalIVA.Text = Format(dblTotalIVA, "0.00")
            'y suma todos los valores desc_rec al total de la orden
            If Math.Abs(dblTotalOrden) < 0.5 Then
                ' A grand total within 0.5 of zero is set to zero in the field itself, the string
                ' converting to the Double 0; for example 0.3 shows as 0.00.
                dblTotalOrden = "0.00"
            End If
            txtTotalGeneral.Text = Format(dblTotalOrden, "0.00")
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "ActualizarTotales")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Takes the selected row's amounts off the totals, splitting the line total by the IVA % from
    ''' the displayed columns. It must run while that row is still in the list.
    ''' </summary>
    Private Sub restarItem_a_Totales()
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            ' Example: a row with total 25.00 and IVA 21.00 takes 25 / 1.21 = 20.66 off net, 4.34
            ' off IVA and 25 off the grand total, the reverse of sumarItem_a_Totales.
            dblTotalNeto = dblTotalNeto - (CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(5).Text) / ((100 + CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(4).Text)) / 100))
            dblTotalIVA = dblTotalIVA - (CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(5).Text) - (CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(5).Text) / ((100 + CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(4).Text)) / 100)))
            dblTotalOrden = dblTotalOrden - CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(5).Text)
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "restarItem_a_Totales")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens tareas maintenance, disposes it, then rebinds the tareas combo so added or edited
    ''' tareas can be chosen.
    ''' </summary>
    Private Sub btnABMTareas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMTareas.Click
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            Dim frmABMTareasNuevo As New frmABMOrdenesTareas
            'posiciona el formulario
            frmABMTareasNuevo.StartPosition = FormStartPosition.CenterScreen
            'carga el formulario
            frmABMTareasNuevo.ShowDialog(Me)
            frmABMTareasNuevo.Dispose()
            'carga la grilla de Tareas
            llenarTareas()
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMTareas_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the grand total adjusted by the general percentage, where negative values discount and
    ''' positive ones surcharge. Example: a running total of 1000 with -10 shows 900.00, with 5
    ''' shows 1050.00. Only the text box changes and dblTotalOrden keeps the unadjusted figure, so
    ''' running this repeatedly never compounds the percentage; invalid input leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub btnAplicarDescuentoGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarDescuentoGeneral.Click
        Dim dblTotalGeneral As Double
        Try
            If esDescuentoGeneralValido() Then
                dblTotalGeneral = 0
                dblTotalGeneral = dblTotalOrden + (CDbl(txtporc_desc_orden.Text) * dblTotalOrden / 100)
                txtTotalGeneral.Text = Format(dblTotalGeneral, "0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAplicarDescuentoGeneral_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The percentage must be a number and a valid positive-or-negative percentage; otherwise the
    ''' field is selected and focused and False is returned.
    ''' </summary>
    Private Function esDescuentoGeneralValido() As Boolean
        Try
            esDescuentoGeneralValido = False
            If clsUtilidades.esNumero(txtporc_desc_orden.Text) Then
                If Not clsUtilidades.esPorcentajePositivo_o_Negativo(txtporc_desc_orden.Text) Then
                    MessageBox.Show("El porcentaje de Descuento/Recargo General ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtporc_desc_orden.Select(0, txtporc_desc_orden.Text.Length)
                    txtporc_desc_orden.Focus()
                    'vuelve el cursor a su forma original
                    Me.Cursor = Cursors.Default
                    Exit Function
                End If
            Else
                MessageBox.Show("El porcentaje de Descuento/Recargo General ingresado no es correcto!. ", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtporc_desc_orden.Select(0, txtporc_desc_orden.Text.Length)
                txtporc_desc_orden.Focus()
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Function
            End If
            esDescuentoGeneralValido = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "esDescuentoGeneralValido")
        End Try
    End Function

    ''' <summary>
    ''' Editing takes a row out of the list and back into the input fields so it can be changed and
    ''' re-added with btnAgregar. Its amounts are subtracted while it is still present, its values
    ''' are copied to the fields, the matching tab and combo entry are selected, the discount is
    ''' reapplied, and the row is removed and the rest renumbered.
    ''' </summary>
    Private Sub ListaItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaItems.DoubleClick
        Dim strTipoDoubleClick As String
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            ' Acts only with exactly one row selected; with none or several, nothing happens.
            If ListaItems.SelectedIndices.Count = 1 Then
                indiceListaItemsSeleccionado = ListaItems.SelectedIndices(0)
                restarItem_a_Totales()
                ActualizarTotales()
                txtcantidad.Text = ListaItems.Items(indiceListaItemsSeleccionado).SubItems(1).Text
                txtprecio_neto.Text = Format(CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(3).Text), "0.00")
                txtporc_iva.Text = ListaItems.Items(indiceListaItemsSeleccionado).SubItems(4).Text

                ' Column 6 decides which tab and combo receive the row; when setting the combo
                ' value or the tab changes the selection, the change handlers reload price and IVA
                ' from the catalog over the values just copied from the row.
                strTipoDoubleClick = ListaItems.Items(indiceListaItemsSeleccionado).SubItems(6).Text
                Select Case strTipoDoubleClick
                    Case TabRepuestos.Name
                        cboRepuestos.SelectedValue = CLng(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(7).Text)
                        TabItems.SelectedTab = TabRepuestos
                    Case TabTareas.Name
                        cboTareas.SelectedValue = CLng(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(7).Text)
                        TabItems.SelectedTab = TabTareas
                    Case TabConceptos.Name
                        cboConceptos.Text = ListaItems.Items(indiceListaItemsSeleccionado).SubItems(2).Text
                        TabItems.SelectedTab = TabConceptos
                        ' Switching to the conceptos tab sets the price to 0.00 in
                        ' TabItems_SelectedIndexChanged, so the row's unit net is copied again
                        ' after the switch.
                        txtprecio_neto.Text = Format(CDbl(ListaItems.Items(indiceListaItemsSeleccionado).SubItems(3).Text), "0.00")
                    Case Else
                End Select
                'vuelve a aplicar el desc_rec. general a la nueva lista
                btnAplicarDescuentoGeneral_Click(sender, e)
                'elimina el item de la Lista
                ListaItems.Items(indiceListaItemsSeleccionado).Remove()
                ListaItems.Refresh()
                ' Renumbers the remaining rows from 001 so the move commands keep finding
                ' consecutive numbers.
                actualizarNumeroDeOrdenItems()
            End If
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "ListaItems_DoubleClick")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The context-menu edit shares the double-click logic.
    ''' </summary>
    Private Sub MenuItemListaEditarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemListaEditarItem.Click
        ListaItems_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Moves the selected row up by swapping its number with the row numbered one lower, then
    ''' sorting by number. Example: selecting 003 makes it 002 and the old 002 becomes 003. The
    ''' first row, numbered 001, stays where it is.
    ''' </summary>
    Private Sub MenuItemMoverArriba_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemMoverArriba.Click
        Dim intNumeroItemActual As Integer, intNumeroItemAnterior As Integer
        Try
            If ListaItems.SelectedIndices.Count = 1 Then
                indiceListaItemsSeleccionado = ListaItems.SelectedIndices(0)
                If CInt(ListaItems.Items(indiceListaItemsSeleccionado).Text) > 1 Then 'no es el primero
                    intNumeroItemActual = ListaItems.Items(indiceListaItemsSeleccionado).Text
                    intNumeroItemAnterior = intNumeroItemActual - 1
                    For i = 0 To ListaItems.Items.Count - 1
                        If CInt(ListaItems.Items(i).Text) = intNumeroItemAnterior Then
                            ListaItems.Items(i).Text = Format(intNumeroItemActual, "000")
                            ListaItems.Items(indiceListaItemsSeleccionado).Text = Format(intNumeroItemAnterior, "000")
                            Exit For
                        End If
                    Next
                End If
            End If
            ordenarLista()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemMoverArriba_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of moving up: the number is swapped with the next one, and a row whose number equals
    ''' the item count is already last and stays.
    ''' </summary>
    Private Sub MenuItemMoverAbajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemMoverAbajo.Click
        Dim intNumeroItemActual As Integer, intNumeroItemSiguiente As Integer, intCantidadItems As Integer
        Try
            intCantidadItems = ListaItems.Items.Count
            If ListaItems.SelectedIndices.Count = 1 Then
                indiceListaItemsSeleccionado = ListaItems.SelectedIndices(0)
                If CInt(ListaItems.Items(indiceListaItemsSeleccionado).Text) < intCantidadItems Then
                    intNumeroItemActual = ListaItems.Items(indiceListaItemsSeleccionado).Text
                    intNumeroItemSiguiente = intNumeroItemActual + 1
                    For i = 0 To ListaItems.Items.Count - 1
                        If CInt(ListaItems.Items(i).Text) = intNumeroItemSiguiente Then
                            ListaItems.Items(i).Text = Format(intNumeroItemActual, "000")
                            ListaItems.Items(indiceListaItemsSeleccionado).Text = Format(intNumeroItemSiguiente, "000")
                            Exit For
                        End If
                    Next
                End If
            End If
            ordenarLista()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemMoverAbajo_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Sorts rows by their number text in column 0; the three-digit padding makes text order match
    ''' numeric order, so 002 comes before 010. Sorting is set back to None so later Add calls
    ''' append at the end, which btnAgregar_Click and llenarListaItems rely on when they address the
    ''' new row by the old count.
    ''' </summary>
    Private Sub ordenarLista()
        Try
            ListaItems.Sorting = SortOrder.Ascending
            ListaItems.Sort()
            ListaItems.Sorting = SortOrder.None
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "ordenarLista")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the numbers as 001 to n in current display order, so 001, 003, 004 after a removal
    ''' become 001, 002, 003; an empty list is left alone.
    ''' </summary>
    Private Sub actualizarNumeroDeOrdenItems()
        Try
            If ListaItems.Items.Count > 0 Then
                'recorre la listaitems y reordena los números de orden de los items
                For i = 0 To ListaItems.Items.Count - 1
                    ListaItems.Items(i).Text = Format(i + 1, "000")
                Next
                ListaItems.Refresh()
                ordenarLista()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarNumeroDeOrdenItems")
        End Try
    End Sub

    ''' <summary>
    ''' Saving replaces rather than merges: after validating the discount, requiring at least one
    ''' row and asking for confirmation, it deletes the stored item links and items of the order on
    ''' the esPresupuesto side, stores the discount percentage on that side, then inserts every row
    ''' again through guardarItemsOrden. The form closes only when all of that finishes without an
    ''' exception.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor

            If Not esDescuentoGeneralValido() Then
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'aplica el descuento/recargo general
            btnAplicarDescuentoGeneral_Click(sender, e)
            'si la lista esta vacia
            If ListaItems.Items.Count = 0 Then
                MessageBox.Show("Debe ingresar algún Item.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If MessageBox.Show("Está seguro de agregar los items.", "Verifique los datos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                'vuelve el cursor a su forma original
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'borra los items de la orden
            clsRepuesto_x_Item.eliminarRepuesto_x_Item(idOrden, esPresupuesto)
            ' Link rows are deleted before the order items they refer to.
            clsOrden_Tarea_x_Item.eliminarOrden_Tarea_x_Item(idOrden, esPresupuesto)
            clsOrden_Concepto_x_Item.eliminarOrdenConcepto_x_Orden(idOrden, esPresupuesto)
            clsOrden_Item.eliminarOrdenItem_x_idOrden(idOrden, esPresupuesto)
            'actualiza los datos del descuento/recargo de la orden
            If esPresupuesto Then
                ' The side written follows esPresupuesto alone, so with importaDatosDePresupuesto
                ' set, the budget items and percentage read in Load are saved as the order's.
                clsOrden.actualizarPorcentajeDescuentoPresupuesto(idOrden, CDbl(txtporc_desc_orden.Text))
            Else
                clsOrden.actualizarPorcentajeDescuentoOrden(idOrden, CDbl(txtporc_desc_orden.Text))
            End If
            'actualiza los datos de la orden
            guardarItemsOrden()
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
            'cierra el formulario
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnConfirmar_Click")
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Inserts one order item per list row, in list order, with quantity, unit net and IVA taken
    ''' from columns 1, 3 and 4, then one link row chosen by the type in column 6.
    ''' </summary>
    Private Sub guardarItemsOrden()
        Dim lngIDOrdenItem As Long, lngIDOrdenConcepto As Long
        Dim strTipoInsert As String
        Try
            'pone el cursor de espera(reloj de arena)
            Me.Cursor = Cursors.WaitCursor
            'recorre la listaitems y hace el insert y update necesarios
            For i = 0 To ListaItems.Items.Count - 1
                clsOrden_Item.nuevoOrdenItem()
                clsOrden_Item.setcantidad_orden_item(ListaItems.Items(i).SubItems(1).Text)
                clsOrden_Item.setprecio_neto_orden_item(ListaItems.Items(i).SubItems(3).Text)
                clsOrden_Item.setporc_iva_orden_item(ListaItems.Items(i).SubItems(4).Text)
                clsOrden_Item.setes_presupuesto(esPresupuesto)
                clsOrden_Item.setfk_id_orden(idOrden)
                clsOrden_Item.guardarOrdenItem()
                'recupera la clave de la orden_item grabada
                lngIDOrdenItem = clsOrden_Item.getid_orden_item()

                strTipoInsert = ListaItems.Items(i).SubItems(6).Text
                Select Case strTipoInsert
                    Case TabRepuestos.Name
                        'items
                        clsRepuesto_x_Item.nuevoRepuesto_x_Item()
                        clsRepuesto_x_Item.setfk_id_orden_item(lngIDOrdenItem)
                        clsRepuesto_x_Item.setfk_id_repuesto(CLng(ListaItems.Items(i).SubItems(7).Text))
                        clsRepuesto_x_Item.guardarRepuesto_x_Item()
                    Case TabTareas.Name
                        'items
                        clsOrden_Tarea_x_Item.nuevoOrden_Tarea_x_Item()
                        clsOrden_Tarea_x_Item.setfk_id_orden_item(lngIDOrdenItem)
                        clsOrden_Tarea_x_Item.setfk_id_orden_tarea(CLng(ListaItems.Items(i).SubItems(7).Text))
                        clsOrden_Tarea_x_Item.guardarOrden_Tarea_x_Item()
                    Case TabConceptos.Name
                        'primero inserto el concepto en la tabla
                        clsOrden_Concepto.nuevoOrdenConcepto()
                        clsOrden_Concepto.setdes_orden_concepto(ListaItems.Items(i).SubItems(2).Text)
                        clsOrden_Concepto.guardarOrdenConcepto()
                        ' traigo cual fue la última modificada o insertada
                        lngIDOrdenConcepto = clsOrden_Concepto.getid_orden_concepto
                        'items
                        clsOrden_Concepto_x_Item.nuevoOrdenConcepto_x_Item()
                        clsOrden_Concepto_x_Item.setfk_id_orden_item(lngIDOrdenItem)
                        clsOrden_Concepto_x_Item.setfk_id_orden_concepto(lngIDOrdenConcepto)
                        clsOrden_Concepto_x_Item.guardarOrdenConcepto_x_Item()
                    Case Else

                End Select
            Next i
            'vuelve el cursor a su forma original
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarItemsOrden")
            ' Rethrows after logging so btnConfirmar_Click skips Me.Close and the form stays open.
            Throw
        End Try
        'vuelve el cursor a su forma original
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes without saving; nothing is written to storage before confirmation.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        'cierra el formulario
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties the list and zeroes the three running totals together so they stay consistent; only
    ''' the form changes, and stored items are untouched until confirmation.
    ''' </summary>
    Private Sub btnBorrarLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarLista.Click
        Try
            'vacía la lista
            If ListaItems.Items.Count > 0 Then
                If MessageBox.Show("Está seguro vaciar la lista de items.", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ListaItems.Items.Clear()
                    ListaItems.Refresh()
                    dblTotalIVA = 0
                    dblTotalNeto = 0
                    dblTotalOrden = 0
                    'resetea la etiqueta de totales
                    ActualizarTotales()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBorrarLista_Click")
        End Try
    End Sub

    Private Sub MenuItemVaciarLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVaciarLista.Click
        btnBorrarLista_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps price and IVA in step with the tab just chosen: catalog values for repuestos and
    ''' tareas, and a 0.00 price for conceptos, which are priced by hand.
    ''' </summary>
    Private Sub TabItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabItems.SelectedIndexChanged
        Dim strTabItemsSeleccionado As String
        Try
            strTabItemsSeleccionado = TabItems.SelectedTab.Name
            Select Case strTabItemsSeleccionado
                Case TabRepuestos.Name
                    'llena los datos de repuestos
                    llenarDatosRepuesto()
                Case TabTareas.Name
                    'llena los datos de tareas
                    llenarDatosTarea()
                Case TabConceptos.Name
                    txtprecio_neto.Text = "0.00"
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "TabItems_SelectedIndexChanged")
        End Try
    End Sub
End Class
