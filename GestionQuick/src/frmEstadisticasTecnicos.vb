' Lets the user compare service orders by technician in three ways: order counts per technician, a
' month-by-month trend for one technician, and total versus returned repairs per technician. The
' grouped and trend charts build PostgreSQL text here and hand it to a chart form. Their list
' views and the repairs chart instead fetch data through clsEstadisticas, clsTecnicos, clsOrdenes
' and clsOrden. Each result opens as a new MDI child docked to the right of this form. Each pair
' of month/year pickers bounds its own report.
Imports Dundas.Charting.WinControl

Public Class frmEstadisticasTecnicos


    ''' <summary>
    ''' Holds the SQL most recently built by a chart handler; each handler rebuilds it from scratch
    ''' before using it.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Filled only by the repairs chart handler, which iterates its rows as the outer loop.
    ''' </summary>
    Private myDatasetTecnicos As DataSet
    Private myDatasetOrdenes As DataSet

    ''' <summary>
    ''' Loop counters shared at class level; only the repairs chart handler uses them, j over
    ''' technicians and i over that technician's orders.
    ''' </summary>
    Private i, j As Integer

    Private Sub frmEstadisticasTecnicos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Every picker starts at today, so each report initially covers just the current month
            ' until the user changes a bound.
            dtMesAnoDesde_Agrupadas.Value = Date.Now()
            dtMesAnoHasta_Agrupadas.Value = Date.Now()
            dtMesAnoDesde_Evolucion.Value = Date.Now()
            dtMesAnoHasta_Evolucion.Value = Date.Now()
            dtMesAnoDesde_Cantidad.Value = Date.Now()
            dtMesAnoHasta_Cantidad.Value = Date.Now()
            ' The technician combo must be filled here, because the trend handlers read its
            ' SelectedValue and Text.
            llenarTecnicos()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEstadisticasTecnicos_Load")
        End Try
        ' Restores the cursor even when the Try block failed before its own reset.
        Me.Cursor = Cursors.Default
    End Sub

    Sub llenarTecnicos()
        Try
            Dim dv_Tecnicos As DataView
            ' The view is filtered to DataViewRowState.OriginalRows. The combo lists the
            ' technicians table's rows with "Nombre" shown and "ID" as the value passed to the
            ' queries.
            dv_Tecnicos = New DataView(clsTecnicos.getTecnicos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

            Me.CboTecnicosEvolucion.DataSource = dv_Tecnicos
            Me.CboTecnicosEvolucion.DisplayMember = "Nombre"
            Me.CboTecnicosEvolucion.ValueMember = "ID"

            Dim dv As DataView
            dv = New DataView(clsTecnicos.getTecnicos_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTecnicos")
        End Try

    End Sub

    ''' <summary>
    ''' Counts orders per technician within the month range and charts them, largest count first.
    ''' </summary>
    Private Sub btnGraficoAgrupadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoAgrupadas.Click
        Try

            query = "SELECT "
            query += "COUNT" 'Cantidad ordenes agrupadas por tecnico.
            query += "(o.id_orden) "
            query += "AS ""Cantidad"", "

            query += "t.des_tecnico as ""Técnico"" "

            query += "FROM ordenes AS o, "
            query += "tecnicos t "
            ' The radio button picks which technician link is counted: the one who repaired the
            ' order or the one who quoted it, so an order can count for different technicians in
            ' the two modes.
            If rdReparacionAgrupadas.Checked Then
                query += "WHERE o.fk_id_tecnico_reparacion = t.id_tecnico "
            Else
                query += "WHERE o.fk_id_tecnico_presupuesto = t.id_tecnico "
            End If

            ' Month-granular lower bound: an order passes if its year is later, or if both its
            ' month and year reach the start. With a start of Mar/2023, Jan/2024 passes on the
            ' year, Apr/2023 passes on month and year, and Feb/2023 fails both.
            query += "AND ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesde_Agrupadas.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Agrupadas.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Agrupadas.Value.Year & ")) "

            ' Mirror upper bound: with an end of Jun/2024, Dec/2023 passes on the year, while
            ' Jul/2024 fails because 7 > 6 and 2024 is not earlier.
            query += "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHasta_Agrupadas.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Agrupadas.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Agrupadas.Value.Year & ")) "

            query += "GROUP BY "
            query += "t.des_tecnico "
            query += "ORDER BY "
            query += "COUNT" 'Ordena el Group By por técnico.
            query += "(o.id_orden) "
            query += "DESC "

            ' The chart form receives the SQL text rather than data.
            Dim frmGrafico As New frmEstadisticasGrafico
            frmGrafico.query = query
            frmGrafico.MdiParent = Me.ActiveForm
            ' Must match the "Técnico" alias in the SELECT above; renaming one without the other
            ' breaks the column the chart reads.
            frmGrafico.campoColumnas = "Técnico"
            If rdReparacionAgrupadas.Checked = True Then
                frmGrafico.tituloGrafico = "Ordenes Reparadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
                frmGrafico.Text = "Ordenes Reparadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
            Else
                frmGrafico.tituloGrafico = "Ordenes Presupuestadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
                frmGrafico.Text = "Ordenes Presupuestadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
            End If

            frmGrafico.tituloEjeX = "Técnicos"
            frmGrafico.tituloEjeY = "Cantidad"
            frmGrafico.Top = Me.Top
            frmGrafico.Height = Me.Height
            ' Places the new window flush against this form's right edge with the same top and
            ' height.
            frmGrafico.Left = Me.Left + Me.Width
            frmGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoAgrupadas_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Same report as the grouped chart, but the rows come from clsEstadisticas using the same
    ''' range and repair/quote choice instead of the inline SQL.
    ''' </summary>
    Private Sub btnListadoAgrupadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoAgrupadas.Click
        Try
            Dim frmListado As New frmEstadisticaListado
            frmListado.myDataset = clsEstadisticas.getOrdenesReparadasPresupuestasAgrupadasPorTecnico_Dataset(dtMesAnoDesde_Agrupadas.Value, dtMesAnoHasta_Agrupadas.Value, rdReparacionAgrupadas.Checked)
            frmListado.MdiParent = Me.ActiveForm
            ' Left empty, so the list carries no extra info text beyond its caption.
            frmListado.strInfo = ""


            If rdReparacionAgrupadas.Checked = True Then
                frmListado.Text = "Ordenes Reparadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
            Else
                frmListado.Text = "Ordenes Presupuestadas agrupadas por técnico. Ingresadas entre " & dtMesAnoDesde_Agrupadas.Text & " y " & dtMesAnoHasta_Agrupadas.Text & "."
            End If

            frmListado.Top = Me.Top
            frmListado.Height = Me.Height
            frmListado.Left = Me.Left + Me.Width
            frmListado.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnListadoAgrupadas_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Charts one technician's order count per month across the selected range, in calendar order.
    ''' </summary>
    Private Sub btnGraficoEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoEvolucion.Click
        Try
            ' Guards every later use of SelectedValue; with no technician chosen, the warning
            ' shows and the handler returns before any query is built.
            If CboTecnicosEvolucion.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Técnico.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CboTecnicosEvolucion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            query = "SELECT "
            query += "COUNT" 'Cantidad ordenes agrupadas por tecnico.
            query += "(o.id_orden) "
            query += "AS ""Cantidad"", "

            ' PostgreSQL's 'MON' pattern yields English abbreviations, and these four replaces
            ' turn the ones that differ into Spanish. An order from 2024-08-15 becomes 'AUG', then
            ' 'AGO', labelled 'AGO/24'.
            query += "replace("
            query += "replace("
            query += "replace("
            query += "replace("
            query += "to_char(o.fec_ingreso_orden, 'MON') "
            query += ",'JAN','ENE')"
            query += ",'APR','ABR')"
            query += ",'AUG','AGO')"
            query += ",'DEC','DIC')"
            query += "|| '/' || "
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += " as ""Meses"", "
            ' Grouping key in "yy/month" form, e.g. 24/3 for Mar/2024. It is kept
            ' apart from the Spanish label.
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += "|| '/' || "
            query += "date_part('month', o.fec_ingreso_orden) "
            query += "as numeromesano "

            query += "FROM ordenes AS o, "
            query += "tecnicos t "
            If rdReparacionEvolucion.Checked Then
                query += "WHERE o.fk_id_tecnico_reparacion = t.id_tecnico "
            Else
                query += "WHERE o.fk_id_tecnico_presupuesto = t.id_tecnico "
            End If

            ' Same month-granular range test as the grouped chart, applied to the trend pickers.
            query += "AND ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesde_Evolucion.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Evolucion.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Evolucion.Value.Year & ")) "

            query += "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHasta_Evolucion.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Evolucion.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Evolucion.Value.Year & ")) "

            ' CLng turns the selected ID into a number before concatenating it into the SQL, and
            ' this condition narrows the counts to the chosen technician.
            query += "AND t.id_tecnico = " & CLng(CboTecnicosEvolucion.SelectedValue) & " "

            ' Both computed expressions appear in full in the GROUP BY because the SELECT aliases
            ' are not reused there. The grouping must match the selected non-aggregate columns
            ' exactly.
            query += "GROUP BY "
            query += "replace("
            query += "replace("
            query += "replace("
            query += "replace("
            query += "to_char(o.fec_ingreso_orden, 'MON') "
            query += ",'JAN','ENE')"
            query += ",'APR','ABR')"
            query += ",'AUG','AGO')"
            query += ",'DEC','DIC')"
            query += "|| '/' || "
            query += "to_char(o.fec_ingreso_orden, 'yy'), "
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += "|| '/' || "
            query += "date_part('month', o.fec_ingreso_orden) "
            query += "ORDER BY "
            ' Sorting the labels alphabetically would put 'ABR' before 'ENE'. Ordering by each
            ' group's earliest entry date keeps the months chronological across year boundaries.
            query += "MIN(o.fec_ingreso_orden) "

            Dim frmGrafico As New frmEstadisticasGrafico
            frmGrafico.query = query
            frmGrafico.MdiParent = Me.ActiveForm
            ' Must equal the "Meses" alias so the chart finds its category column.
            frmGrafico.campoColumnas = "Meses"
            If rdReparacionEvolucion.Checked = True Then
                ' The title embeds a separate total from clsEstadisticas for the same range, mode
                ' and technician. That call is made for both the title and the caption, so each
                ' click queries it twice.
                frmGrafico.tituloGrafico = "Evolución Reparaciones de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
                frmGrafico.Text = "Evolución Reparaciones de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
            Else
                frmGrafico.tituloGrafico = "Evolución Presupuestos de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
                frmGrafico.Text = "Evolución Presupuestos de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
            End If

            frmGrafico.tituloEjeX = "Meses"
            frmGrafico.tituloEjeY = "Cantidad"
            frmGrafico.Top = Me.Top
            frmGrafico.Height = Me.Height
            frmGrafico.Left = Me.Left + Me.Width
            frmGrafico.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoEvolucion_Click")
        End Try
    End Sub

    ''' <summary>
    ''' List counterpart of the trend chart. It does not repeat the empty-selection check, so it
    ''' relies on whatever clsEstadisticas does with the raw SelectedValue.
    ''' </summary>
    Private Sub btnListadoEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoEvolucion.Click
        Try
            Dim frmListado As New frmEstadisticaListado
            frmListado.myDataset = clsEstadisticas.getEvolucionOrdenesReparadasPresupuestasAgrupadasPorTecnico_Dataset(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue)
            frmListado.MdiParent = Me.ActiveForm
            ' Left empty, as in the grouped list.
            frmListado.strInfo = ""


            If rdReparacionEvolucion.Checked = True Then
                frmListado.Text = "Evolución Reparaciones de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
            Else
                frmListado.Text = "Evolución Presupuestos de " & CboTecnicosEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ".(" & clsEstadisticas.getCantidadTotalOrdenesPorTecnico(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, rdReparacionEvolucion.Checked, CboTecnicosEvolucion.SelectedValue) & ")."
            End If

            frmListado.Top = Me.Top
            frmListado.Height = Me.Height
            frmListado.Left = Me.Left + Me.Width
            frmListado.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnListadoEvolucion_Click")
        End Try
    End Sub

    ''' <summary>
    ''' For each technician, counts repaired orders in the range and how many were returned. Both
    ''' are plotted as two series labelled with the return percentage.
    ''' </summary>
    Private Sub btnGraficoHerramientasReparadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoHerramientasReparadas.Click
        Try


            Dim serie1 As New Dundas.Charting.WinControl.Series
            Dim serie2 As New Dundas.Charting.WinControl.Series

            Dim ordenesTotalesPorTecnico As Integer = 0
            Dim ordenesDevueltasTotalesPorTecnico As Integer = 0

            ' Runs one clsOrdenes query per technician inside the loop, so the database round
            ' trips grow with the number of technicians.
            myDatasetTecnicos = clsTecnicos.getTecnicos_DataSet

            For j = 0 To myDatasetTecnicos.Tables("TablaMultiple").Rows.Count - 1

                ' Reset per technician, while the two counters declared above accumulate across
                ' all technicians for the title.
                Dim ordenesTotalesDeCadaTecnico As Integer = 0
                Dim ordenesDevueltasDeCadaTecnico As Integer = 0

                myDatasetOrdenes = clsOrdenes.getOrdenesReparadasPorTecnico_DataSet(dtMesAnoDesde_Cantidad.Value, dtMesAnoHasta_Cantidad.Value, myDatasetTecnicos.Tables("TablaMultiple").Rows(j).Item("ID"))
                For i = 0 To myDatasetOrdenes.Tables("TablaMultiple").Rows.Count - 1

                    ordenesTotalesDeCadaTecnico += 1

                    ' Orders without an exit date cannot be returns and are only counted in the
                    ' total.
                    If Not (IsDBNull(myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("Fecha Egreso"))) Then
                        Dim fechaEgresoOrden As Date = CDate(myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("Fecha Egreso"))
                        ' An order counts as returned when clsOrden finds the same tool in a
                        ' window from the day after exit to three months after. For an exit on
                        ' 2024-01-10, the window is 2024-01-11 to 2024-04-10.
                        If clsOrden.haSidoOrdenDevuelta(fechaEgresoOrden.AddDays(1), fechaEgresoOrden.AddMonths(3), myDatasetOrdenes.Tables("TablaMultiple").Rows(i).Item("idHerramienta")) Then
                            ordenesDevueltasDeCadaTecnico += 1
                        End If
                    End If
                Next

                Dim datapoint1 As New DataPoint
                Dim datapoint2 As New DataPoint

                Dim tecnico As String = myDatasetTecnicos.Tables("TablaMultiple").Rows(j).Item("Nombre")

                ' Whenever returns are above zero, the total is too, because every returned order
                ' was also counted in the total. So the division below never has a zero divisor,
                ' and zero returns print a fixed 0.00 %.
                If ordenesDevueltasDeCadaTecnico = 0 Then
                    tecnico = tecnico & " (0.00 %)"
                Else
                    ' Worked example: 3 returns out of 40 orders gives 300 / 40 = 7.5, shown as
                    ' "Name (7.50 %)".
                    tecnico = tecnico & " (" & Format(((ordenesDevueltasDeCadaTecnico * 100) / ordenesTotalesDeCadaTecnico), "0.00") & " %)"
                End If

                ordenesTotalesPorTecnico = ordenesTotalesPorTecnico + ordenesTotalesDeCadaTecnico
                ordenesDevueltasTotalesPorTecnico = ordenesDevueltasTotalesPorTecnico + ordenesDevueltasDeCadaTecnico


                ' Both points use the same labelled name as X, so each technician's total and
                ' returned bars line up on one category.
                datapoint1.SetValueXY(tecnico, ordenesTotalesDeCadaTecnico)
                serie1.Points.Add(datapoint1)

                datapoint2.SetValueXY(tecnico, ordenesDevueltasDeCadaTecnico)
                serie2.Points.Add(datapoint2)
            Next

            Dim form As New frmEstadisticasGraficoSeries

            form.serie1 = serie1
            form.serie2 = serie2

            form.MdiParent = Me.ActiveForm

            ' The overall percentage follows the same zero rule as the per-technician labels,
            ' using the grand totals. For example, 5 returns out of 200 orders shows 2.50 %.
            If ordenesDevueltasTotalesPorTecnico = 0 Then
                form.Text = "Cantidad Herramientas Reparadas. Entre " & dtMesAnoDesde_Cantidad.Text & " y " & dtMesAnoHasta_Cantidad.Text & ". Ordenes " & ordenesTotalesPorTecnico & " Devol. " & ordenesDevueltasTotalesPorTecnico & " (0.00 %)"
                form.tituloGrafico = "Cantidad Herramientas Reparadas. Entre " & dtMesAnoDesde_Cantidad.Text & " y " & dtMesAnoHasta_Cantidad.Text & ". Ordenes " & ordenesTotalesPorTecnico & " Devol. " & ordenesDevueltasTotalesPorTecnico & " (0.00 %)"
            Else
                form.Text = "Cantidad Herramientas Reparadas. Entre " & dtMesAnoDesde_Cantidad.Text & " y " & dtMesAnoHasta_Cantidad.Text & ". Ordenes " & ordenesTotalesPorTecnico & " Devol. " & ordenesDevueltasTotalesPorTecnico & " (" & Format(((ordenesDevueltasTotalesPorTecnico * 100) / ordenesTotalesPorTecnico), "0.00") & " %)"
                form.tituloGrafico = "Cantidad Herramientas Reparadas. Entre " & dtMesAnoDesde_Cantidad.Text & " y " & dtMesAnoHasta_Cantidad.Text & ". Ordenes " & ordenesTotalesPorTecnico & " Devol. " & ordenesDevueltasTotalesPorTecnico & " (" & Format(((ordenesDevueltasTotalesPorTecnico * 100) / ordenesTotalesPorTecnico), "0.00") & " %)"
            End If
            form.tituloEjeX = "Técnicos"
            form.tituloEjeY = "Cantidad de Reparaciones"
            form.Top = Me.Top
            form.Height = Me.Height
            form.Left = Me.Left + Me.Width
            form.Show()



        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The logged handler name here is the text written to the error log for this method.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoEvolucion_Click")
        End Try
    End Sub
End Class
