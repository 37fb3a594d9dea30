' Loads an existing order into the edit form and handles saving on close. Load builds the priority
' list and the two in-memory item tables, fills the lookup combos, reads the order with
' clsOrden.getOrden(idOrden) and copies its fields into the controls on each tab. If the order has
' an exit date, the tabs are locked and the action buttons are hidden. cargoTodo stays False
' during loading and becomes True only once every step has succeeded; closing asks to save only
' when hayCambios is set.
Imports System
Imports System.Data
Imports Microsoft
Imports System.Data.SqlTypes

Partial Public Class frmEditarOrden
    Inherits System.Windows.Forms.Form

    Private Sub frmEditarOrden_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The cursor is reset both inside the Try and after it, so it returns to normal even
            ' when an exception is caught.
            Cursor = Cursors.WaitCursor
            ' The prompt only appears when there are pending changes. The form closes whether the
            ' user answers Yes or No, but stays open when saving fails.
            If hayCambios Then
                If MessageBox.Show("Guardar Cambios en Orden.", "Editar Orden", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    e.Cancel = Not aplicarCambios()
                End If
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Error log lines take the form message, form name, method name, separated by single
            ' spaces.
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEditarOrden_FormClosing")
        End Try
        Cursor = Cursors.Default
    End Sub

    Public Sub llenarTiposHerramientas()
        Try
            ' Unbinding first makes the combo drop its old list before the new view is attached.
            cboTipoHerramienta.DataSource = Nothing
            ' Empty filter and sort keep every row in table order. OriginalRows shows the rows as
            ' first loaded, so rows added later would not appear.
            Dim gridView As New DataView(clsHerramientas.getTipos_Herramientas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTipoHerramienta.DataSource = gridView
            ' No ValueMember is set, so SelectedValue returns the whole row view rather than a
            ' key.
            cboTipoHerramienta.DisplayMember = "Tipo"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTiposHerramientas")
        End Try

    End Sub

    Private Sub frmEditarOrden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If any step below throws, execution jumps to the Catch and cargoTodo stays False.
            cargoTodo = False

            cboPrioridad.Items.Clear()
            cboPrioridad.Items.Add("1 ALTA")
            cboPrioridad.Items.Add("2 MEDIA")
            cboPrioridad.Items.Add("3 BAJA")
            ' This default applies only until the order's stored priority replaces it further
            ' down.
            cboPrioridad.Text = "3 BAJA"
            cboPrioridad.Refresh()

            llenarTiposHerramientas()

            ' Adding a second table named "Items" to the same DataSet throws, so this setup can
            ' run only once per form instance.
            myDatasetItemsPresup.Tables.Add("Items")
            ' The columns are added without a type, so they hold strings.
            myDatasetItemsPresup.Tables("Items").Columns.Add("Cantidad")
            myDatasetItemsPresup.Tables("Items").Columns.Add("Descripcion")
            myDatasetItemsPresup.Tables("Items").Columns.Add("$ Total")

            myDatasetItems.Tables.Add("Items")
            myDatasetItems.Tables("Items").Columns.Add("Cantidad")
            myDatasetItems.Tables("Items").Columns.Add("Descripcion")
            myDatasetItems.Tables("Items").Columns.Add("$ Total")

            llenarServicios()

            GlobalIDCliente = 0
            llenarClientes()
            llenarEstados()
            ' Every clsOrden getter used below reads the order loaded by this call, so it must
            ' come first.
            clsOrden.getOrden(idOrden)

            ' Any non-blank exit date makes the order read-only: all tabs and the deposit field
            ' are disabled, and the deliver and accept buttons are hidden.
            If Trim(clsOrden.getfec_egreso_orden) <> "" Then
                TabCliente.Enabled = False
                TabDiagnostico.Enabled = False
                TabEstados.Enabled = False
                TabGenerales.Enabled = False
                TabHerramienta.Enabled = False
                TabPresupuesto.Enabled = False
                TabReparacion.Enabled = False
                btnEntregarOrden.Visible = False
                btnAceptar.Visible = False
                nudSenia.Enabled = False
            End If

            txtIDOrden.Text = idOrden

            txtIDHerramienta.Text = clsOrden.getfk_id_herramienta
            lblIDHerramientaActual.Text = clsOrden.getfk_id_herramienta
            GrupoHerramienta.Text = "Herramienta " & clsOrden.getfk_id_herramienta
            idHerramientaActual = clsOrden.getfk_id_herramienta
            idOrdenEstadoActual = clsOrden.getfk_id_orden_estado
            cboEstados.SelectedValue = CLng(clsOrden.getfk_id_orden_estado)

            cboPrioridad.Text = clsOrden.getprioridad_orden.Trim


            cboServicios.SelectedValue = CLng(clsOrden.getfk_id_orden_tipo_de_servicio)

            txtdes_orden_tipo_de_servicio_inicial.Text = clsOrden.getdes_orden_tipo_de_servicio_inicial

            dtfec_ingreso_orden.Value = clsOrden.getfec_ingreso_orden
            dtfec_ingreso_orden.Enabled = False
            dtfec_prometido_orden.Value = clsOrden.getfec_prometido_orden
            ' The promised date can only move later, from its stored value up to 30 days from
            ' today. For example, a date stored five days ago can be moved anywhere between that
            ' day and today plus 30.
            dtfec_prometido_orden.MinDate = clsOrden.getfec_prometido_orden
            dtfec_prometido_orden.MaxDate = Now.AddDays(30)
            txtfec_egreso_orden.Text = clsOrden.getfec_egreso_orden
            txtobs_orden.Text = clsOrden.getobs_orden
            ' A deposit outside the control's Minimum and Maximum makes this assignment throw,
            ' which ends the load in the Catch.
            nudSenia.Value = CDbl(clsOrden.getimp_senia_orden)
            llenarAccesorios()
            ' Accessories are marked only after the list exists, because marking depends on its
            ' items.
            marcarAccesorios()

            cboClientes.SelectedValue = CLng(clsOrden.getfk_id_cliente)
            llenarDatosCliente(clsOrden.getfk_id_cliente)

            GlobalIDHerramientaModelo = 0
            llenarHerramientasModelos()
            GlobalIDCasaDeVenta = 0
            llenarCasasDeVentas()

            llenarDatosHerramienta(clsOrden.getfk_id_herramienta)

            ' For example, if GlobalPrimerNumeroHerramientaCargada is 500, the label reads "Menor
            ' a 500".
            lblNumeroAnterior.Text = "Menor a " & CStr(GlobalPrimerNumeroHerramientaCargada)

            llenarGrillaEstados()

            txtdiag_cliente_orden.Text = clsOrden.getdiag_cliente_orden
            txtdiag_tecnico_orden.Text = clsOrden.getdiag_tecnico_orden

            llenarGrillaPresupuesto()

            llenarTecnicosPresupuesto()
            txtobs_importe_presupuesto.Text = clsOrden.getobs_importe_presupuesto
            ' The combo was just filled with nothing selected, so the technician is chosen by
            ' matching its display name, trimmed.
            cboTecnicosPresupuesto.Text = clsOrden.getdes_tecnico_presupuesto.Trim()
            ' A blank stored date leaves the picker unchecked and shows today's date only as a
            ' placeholder.
            If Trim(clsOrden.getfec_presupuestado_orden) <> "" Then
                dtfec_presupuestado_orden.Checked = True
                dtfec_presupuestado_orden.Value = clsOrden.getfec_presupuestado_orden
            Else
                dtfec_presupuestado_orden.Value = Now
                dtfec_presupuestado_orden.Checked = False
            End If

            llenarGrillaReparacion()

            llenarTecnicosReparacion()
            txtobs_importe.Text = clsOrden.getobs_importe
            cboTecnicosReparacion.Text = clsOrden.getdes_tecnico_reparacion.Trim()
            If Trim(clsOrden.getfec_reparado_orden) <> "" Then
                dtfec_reparado_orden.Checked = True
                dtfec_reparado_orden.Value = clsOrden.getfec_reparado_orden
            Else
                dtfec_reparado_orden.Value = Now
                dtfec_reparado_orden.Checked = False
            End If

            cargoTodo = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEditarOrden_Load")
        End Try

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the binding uses them
    ''' immediately. SelectedIndex -1 then clears any automatic selection until Load sets the
    ''' technician by name.
    ''' </summary>
    Private Sub llenarTecnicosPresupuesto()
        Try
            Cursor = Cursors.WaitCursor
            Dim gridViewTabla As New DataView(clsTecnicos.getTecnicos_Habilitados_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTecnicosPresupuesto.DisplayMember = "Nombre"
            cboTecnicosPresupuesto.ValueMember = "ID"
            cboTecnicosPresupuesto.DataSource = gridViewTabla
            cboTecnicosPresupuesto.SelectedIndex = -1
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTecnicosPresupuesto")
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' A separate DataView is built here, so this combo does not share its selected position with
    ''' the budget technicians combo.
    ''' </summary>
    Private Sub llenarTecnicosReparacion()
        Try
            Cursor = Cursors.WaitCursor
            Dim gridViewTabla As New DataView(clsTecnicos.getTecnicos_Habilitados_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            cboTecnicosReparacion.DisplayMember = "Nombre"
            cboTecnicosReparacion.ValueMember = "ID"
            cboTecnicosReparacion.DataSource = gridViewTabla
            cboTecnicosReparacion.SelectedIndex = -1
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTecnicosReparacion")
        End Try
        Cursor = Cursors.Default
    End Sub

End Class
