' Shows the details of one tool, picked by idHerramienta, plus the orders linked to it. On load it
' calls clsHerramienta.getHerramienta with that id, then copies the values clsHerramienta exposes
' into the read-only text boxes. It then binds the grid to an order query filtered by the same id
' and sets the column widths. Double-clicking a row opens the order's own detail dialog. Each step
' catches its own exceptions, shows the message and logs it with the form and method name.
Imports GestionQuick
Imports ClasesConexionElvoRix.clsConexionGestion
Imports ClasesConexionElvoRix.clsDataSet

Namespace Global.ElvoRix
Public Class frmInfoHerramienta

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it at once; if left unset it stays
    ''' 0 and that id is queried.
    ''' </summary>
    Public idHerramienta As Long

    Private Sub frmInfoHerramienta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Detalle de la Herramienta Nro.: " & idHerramienta
            ' The getters below are read only after this call, so this call must come first.
            clsHerramienta.getHerramienta(idHerramienta)
            txtnro_serie.Text = clsHerramienta.getnro_serie_herramienta
            txtdes_casa_de_venta.Text = clsHerramienta.getdes_casa_de_venta
            txtnro_factura.Text = clsHerramienta.getnro_fac_herramienta
            txtfec_compra.Text = clsHerramienta.getfec_com_herramienta
            txtfec_fab.Text = clsHerramienta.getfec_fab_herramienta
            txtTipo.Text = clsHerramienta.gettipo_herramienta
            txtcod_herramienta_modelo.Text = clsHerramienta.getcod_herramienta_modelo
            txtdes_herramienta_modelo.Text = clsHerramienta.getdes_herramienta_modelo
            txtgarantia_herramienta_modelo.Text = clsHerramienta.getgarantia_herramienta_modelo
            txtdes_marca.Text = clsHerramienta.getdes_herramienta_modelo_marca
            txtdes_uso.Text = clsHerramienta.getdes_herramienta_modelo_uso
            txtdes_tipo.Text = clsHerramienta.getdes_herramienta_modelo_tipo
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmInfoHerramienta_Load")
        End Try
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Only the fourth filter carries a value: the tool id as text. The other filters are
            ' empty strings and the last is 0.
            Grilla.DataSource = clsOrdenes.getOrdenes_DataSet("", "", "", CStr(idHerramienta), "", 0)
            ' The grid shows the "TablaMultiple" table from the returned data set.
            Grilla.DataMember = "TablaMultiple"

            ' The count is read from clsOrdenes after the query, so it refers to this grid's rows.
            GrupoOrdenes.Text = "Ordenes: " & clsOrdenes.CantidadRegistros()
            setearEstilos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        ' Sits outside the Try, so the cursor is reset even when loading fails.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub setearEstilos()
        Try
            ' Expects at least 16 columns. With only 10 columns, widths for 0–9 are applied, then
            ' index 10 throws, which is shown and logged.
            Grilla.Columns(0).Width = 60
            Grilla.Columns(1).Width = 80
            Grilla.Columns(2).Width = 80
            Grilla.Columns(3).Width = 100
            Grilla.Columns(4).Width = 110
            Grilla.Columns(5).Width = 110
            Grilla.Columns(6).Width = 90
            Grilla.Columns(7).Width = 150
            Grilla.Columns(8).Width = 150
            Grilla.Columns(9).Width = 100
            Grilla.Columns(10).Width = 100
            Grilla.Columns(11).Width = 100
            Grilla.Columns(12).Width = 100
            Grilla.Columns(13).Width = 100
            Grilla.Columns(14).Width = 100
            ' Columns 14 and 15 are right-aligned.
            Grilla.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(15).Width = 100
            Grilla.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub abrirInfo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, so nothing opens.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim frmInfoOrden As New frmInfoOrden
                ' Column 0 of the selected row must hold the order id in a form that converts to
                ' Long, otherwise the catch below handles the error.
                frmInfoOrden.idOrden = CType(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value, Long)
                frmInfoOrden.ShowDialog()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirInfo")
        End Try
        ' Also runs after an exception, when the reset inside the Try was skipped.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirInfo()
    End Sub
End Class
End Namespace
