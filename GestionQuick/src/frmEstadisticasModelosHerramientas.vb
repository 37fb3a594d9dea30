' Shows statistics on tool models taken in with orders: a ranking of the most frequent models over
' a month range, and a month-by-month evolution for one model chosen in the combo. The chart
' buttons build SQL text (date_part, to_char and || in PostgreSQL style) into the shared query
' field and pass it to frmEstadisticasGrafico. The list buttons instead ask clsEstadisticas for a
' DataSet and pass it to frmEstadisticaListado. Load must run first: it sets the date pickers and
' fills the combo whose ID values the evolution handlers read. Every result window is docked to
' the right of this form, with the same top and height.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick
Imports mdlDefinicionClases


Public Class frmEstadisticasModelosHerramientas
    ''' <summary>
    ''' Shared by both chart handlers. Each one starts it again with "SELECT ", so nothing carries
    ''' over from an earlier click.
    ''' </summary>
    Dim query As String


    Private Sub frmEstadisticasProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            ' The cursor is reset inside the Try and again after it, so it also returns to default
            ' when an exception is caught.
            Me.Cursor = Cursors.WaitCursor

            ' Only Year and Month of these pickers reach the filters, so starting all four on
            ' today gives a default range of just the current month.
            dtMesAnoDesdeRanking.Value = Date.Now
            dtMesAnoHastaRanking.Value = Date.Now

            dtMesAnoDesde_Evolucion.Value = Date.Now
            dtMesAnoHasta_Evolucion.Value = Date.Now


            ' Has its own Try, so a failure loading models is reported under that method's name
            ' and Load still finishes.
            llenarModelosHerramientas()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Every handler reports errors the same way: a message box, then a log line of the
            ' form "message formName methodName".
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEstadisticasProductos_Load")

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Sub llenarModelosHerramientas()
        Try
            Dim dvLocalidades As DataView
            ' Wraps table "TablaMultiple" with no filter and no sort, and exposes only the
            ' original versions of its rows.
            dvLocalidades = New DataView(clsHerramientas_Modelos.getModelosCodigos_Herramientas_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            CboModelosHerramientasEvolucion.DataSource = dvLocalidades
            ' The display text is the model name and the value is its ID, so SelectedValue in the
            ' evolution handlers holds the model ID.
            CboModelosHerramientasEvolucion.DisplayMember = "Modelo"
            CboModelosHerramientasEvolucion.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarModelosHErramientas")
        End Try
    End Sub

    Private Sub btnGraficoRanking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoRanking.Click
        Try

            ' Counts orders per model code by joining orders to tools to tool models through WHERE
            ' conditions.
            query = "SELECT "
            query = query & "COUNT"
            query = query & "(h.fk_id_herramienta_modelo) "
            query = query & "AS ""Cantidad"", "
            query = query & "hm.cod_herramienta_modelo as ""Código"" "
            query = query & "FROM ordenes AS o, "
            query = query & "herramientas AS h, "
            query = query & "herramientas_modelos as hm "
            query = query & "WHERE o.fk_id_herramienta = h.id_herramienta "
            query = query & "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
            ' Filters by whole months. For the lower bound, a row passes if its year is after the
            ' start year, or its month and year are both at or after the start. With a start of
            ' March 2023, January 2024 passes through the year branch, while February 2023 fails
            ' both branches. The upper bound mirrors this.
            query = query & "AND ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesdeRanking.Value.Year & ") "
            query = query & "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesdeRanking.Value.Month & " "
            query = query & "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesdeRanking.Value.Year & ")) "
            query = query & "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHastaRanking.Value.Year & ") "
            query = query & "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHastaRanking.Value.Month & " "
            query = query & "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHastaRanking.Value.Year & ")) "
            query = query & "GROUP BY "
            query = query & "hm.cod_herramienta_modelo "
            query = query & "ORDER BY "
            query = query & "COUNT"
            query = query & "(h.fk_id_herramienta_modelo) "
            query = query & "DESC "
            ' Ordering by count descending and then limiting to the up-down value keeps the top N
            ' models.
            query = query & "LIMIT " & nudLimiteRanking.Value & " "

            ' campoColumnas must match the "Código" alias in the SELECT, since it names the column
            ' the chart uses for categories.
            Dim fGrafico As New frmEstadisticasGrafico
            fGrafico.query = query
            fGrafico.MdiParent = Form.ActiveForm
            fGrafico.campoColumnas = "Código"
            ' The titles use each picker's Text, so dates appear in the picker's display format,
            ' not as the numbers used in the query.
            fGrafico.tituloGrafico = "Ranking Modelos Herramientas (" & nudLimiteRanking.Value & "). Ingresadas entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."
            fGrafico.Text = "Ranking Modelos Herramientas (" & nudLimiteRanking.Value & "). Ingresadas entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."
            fGrafico.tituloEjeX = "Modelos de Herramientas"
            fGrafico.tituloEjeY = "Cantidad"
            ' Places the new window directly to the right of this form.
            fGrafico.Top = Me.Top
            fGrafico.Height = Me.Height
            fGrafico.Left = Me.Left + Me.Width
            fGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoRanking_Click")
        End Try
    End Sub

    Private Sub btnListadoRanking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoRanking.Click
        Try

            Dim fListado As New frmEstadisticaListado
            ' The up-down holds a Decimal, so CInt converts the limit before the statistics call,
            ' which receives the same two dates.
            fListado.myDataset = clsEstadisticas.getTopModelosHerramientas_Dataset(dtMesAnoDesdeRanking.Value, dtMesAnoHastaRanking.Value, CInt(Me.nudLimiteRanking.Value))
            fListado.MdiParent = Form.ActiveForm
            fListado.strInfo = ""
            fListado.Text = "Ranking Modelos Herramientas (" & nudLimiteRanking.Value & "). Ingresadas entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."
            fListado.Top = Me.Top
            fListado.Height = Me.Height
            fListado.Left = Me.Left + Me.Width
            fListado.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnListadoRanking_Click")
        End Try
    End Sub


    Private Sub btnGraficoEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoEvolucion.Click
        Try


            ' Without a selected model the handler warns, puts focus on the combo and exits before
            ' building any query.
            If Me.CboModelosHerramientasEvolucion.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Producto.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.CboModelosHerramientasEvolucion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If



            query = "SELECT "
            query = query & "COUNT"
            query = query & "(h.fk_id_herramienta_modelo) "
            query = query & "AS ""Cantidad"", "

            ' to_char with 'MON' gives English month abbreviations. The nested replaces turn the
            ' four that differ in Spanish into Spanish ones before appending '/' and a two-digit
            ' year. For example, an order from August 2023 gives 'AUG', then 'AGO', then 'AGO/23';
            ' March stays 'MAR/23'.
            query = query & "replace("
            query = query & "replace("
            query = query & "replace("
            query = query & "replace("
            query = query & "to_char(o.fec_ingreso_orden, 'MON') "
            query = query & ",'JAN','ENE')"
            query = query & ",'APR','ABR')"
            query = query & ",'AUG','AGO')"
            query = query & ",'DEC','DIC')"
            query = query & "|| '/' || "
            query = query & "to_char(o.fec_ingreso_orden, 'yy') "
            query = query & " as ""Meses"", "

            ' Adds a second month key made of the two-digit year and the month number, for example
            ' '23/8' for August 2023.
            query = query & "to_char(o.fec_ingreso_orden, 'yy') "
            query = query & "|| '/' || "
            query = query & "date_part('month', o.fec_ingreso_orden) "
            query = query & "as numeromesano "

            query = query & "FROM ordenes AS o, "
            query = query & "herramientas AS h, "
            query = query & "herramientas_modelos as hm "
            query = query & "WHERE o.fk_id_herramienta = h.id_herramienta "
            query = query & "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
            query = query & "AND ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesde_Evolucion.Value.Year & ") "
            query = query & "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Evolucion.Value.Month & " "
            query = query & "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesde_Evolucion.Value.Year & ")) "
            query = query & "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHasta_Evolucion.Value.Year & ") "
            query = query & "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Evolucion.Value.Month & " "
            query = query & "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHasta_Evolucion.Value.Year & ")) "

            ' The selected model ID from the combo is concatenated straight into the filter.
            query = query & "AND hm.id_herramienta_modelo = " & Me.CboModelosHerramientasEvolucion.SelectedValue & " "

            ' Both non-aggregated SELECT expressions are repeated here exactly, because each
            ' grouped label column must appear in GROUP BY.
            query = query & "GROUP BY "

            query = query & "replace("
            query = query & "replace("
            query = query & "replace("
            query = query & "replace("
            query = query & "to_char(o.fec_ingreso_orden, 'MON') "
            query = query & ",'JAN','ENE')"
            query = query & ",'APR','ABR')"
            query = query & ",'AUG','AGO')"
            query = query & ",'DEC','DIC')"
            query = query & "|| '/' || "
            query = query & "to_char(o.fec_ingreso_orden, 'yy'), "

            query = query & "to_char(o.fec_ingreso_orden, 'yy') "
            query = query & "|| '/' || "
            query = query & "date_part('month', o.fec_ingreso_orden) "

            query = query & "ORDER BY "
            ' Sorting by the earliest date in each group gives chronological order. Sorting by the
            ' label text would order 'ABR/23' before 'ENE/23'.
            query = query & "MIN(o.fec_ingreso_orden) "

            Dim fGrafico As New frmEstadisticasGrafico
            fGrafico.query = query
            fGrafico.MdiParent = Form.ActiveForm
            fGrafico.campoColumnas = "Meses"
            ' The total in parentheses comes from a separate statistics call with the same dates
            ' and model. The next line repeats the call for the window text, so it runs twice.
            fGrafico.tituloGrafico = "Evolución de " & Me.CboModelosHerramientasEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ". (" & clsEstadisticas.getCantidadTotalModeloHerramienta(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, Me.CboModelosHerramientasEvolucion.SelectedValue) & ")."
            fGrafico.Text = "Evolución de " & Me.CboModelosHerramientasEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ". (" & clsEstadisticas.getCantidadTotalModeloHerramienta(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, Me.CboModelosHerramientasEvolucion.SelectedValue) & ")."
            fGrafico.tituloEjeX = "Meses"
            fGrafico.tituloEjeY = "Cantidad"
            fGrafico.Top = Me.Top
            fGrafico.Height = Me.Height
            fGrafico.Left = Me.Left + Me.Width
            fGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoEvolucion_Click")
        End Try
    End Sub

    Private Sub btnListadoEvolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoEvolucion.Click
        Try

            ' Same guard as the evolution chart: without a model selected, no dataset is
            ' requested.
            If Me.CboModelosHerramientasEvolucion.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Modelo.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.CboModelosHerramientasEvolucion.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim fListado As New frmEstadisticaListado
            ' The dataset is built by clsEstadisticas from the same date range and the selected
            ' model ID, not from the query field.
            fListado.myDataset = clsEstadisticas.getEvolucionModelosHerramientas_Dataset(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, Me.CboModelosHerramientasEvolucion.SelectedValue)
            fListado.MdiParent = Form.ActiveForm
            fListado.strInfo = ""
            ' The window text includes the model's total for the range, from its own call to the
            ' statistics class.
            fListado.Text = "Evolución de " & Me.CboModelosHerramientasEvolucion.Text & ". Entre " & dtMesAnoDesde_Evolucion.Text & " y " & dtMesAnoHasta_Evolucion.Text & ". (" & clsEstadisticas.getCantidadTotalModeloHerramienta(dtMesAnoDesde_Evolucion.Value, dtMesAnoHasta_Evolucion.Value, Me.CboModelosHerramientasEvolucion.SelectedValue) & ")."
            fListado.Top = Me.Top
            fListado.Height = Me.Height
            fListado.Left = Me.Left + Me.Width
            fListado.Show()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnListadoEvolucion_Click")
        End Try
    End Sub
End Class
