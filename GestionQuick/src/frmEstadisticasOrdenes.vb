''' <summary>
''' Windows form that builds order statistics in three ways and opens each result in a separate
''' window beside itself. The first way covers turnaround days from intake to repair, quote or
''' delivery; the second covers orders per month across a month range; the third covers orders per
''' day within one month. Each chart button assembles a PostgreSQL query in the shared query field
''' and hands it to a new frmEstadisticasGrafico. Each list button instead passes the same filters
''' to a clsEstadisticas method and shows the returned DataSet in a frmEstadisticaListado. Each
''' group has a checkbox that shows its service combo and adds a filter on the selected service ID.
''' </summary>
Public Class frmEstadisticasOrdenes
    ''' <summary>
    ''' SQL text for the chart being opened. Each chart handler rebuilds it from scratch with "="
    ''' before appending, so nothing carries over between clicks, and its only reader here is
    ''' frmGrafico.query.
    ''' </summary>
    Private query As String

    ''' <summary>
    ''' Starts every month picker at the current date and then binds the three service combos. Any
    ''' error is shown and written to the error log instead of stopping the form from opening.
    ''' </summary>
    Private Sub frmEstadisticasOrdenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor

            dtMesAnoDesdeIngresa.Value = Date.Now
            dtMesAnoHastaIngresa.Value = Date.Now

            dtMesAnoDesdeAgrupadaMes.Value = Date.Now
            dtMesAnoHastaAgrupadaMes.Value = Date.Now

            dtMesAnoAgrupadaDia.Value = Date.Now

            Call llenarServicios()
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmEstadisticasOrdenes_Load")
        End Try
        ' Repeats the reset so the wait cursor is cleared even when an exception skips the reset
        ' inside the Try block.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Binds each service combo to its own DataView over the "TablaMultiple" table, showing
    ''' "Descripcion" and returning "ID" as SelectedValue. The handlers below read that ID through
    ''' CLng or a Long.
    ''' </summary>
    Sub llenarServicios()
        Try

            ' ######## SERVICIOS para el Paso 1

            Dim viewServicios As DataView = New DataView(clsOrdenes_Tipos_de_Servicios.getOrdenesTiposDeServicios_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            ' The view has no row filter and no sort, and it shows rows in their original version.
            Me.cboServiciosIngresa.DataSource = viewServicios
            Me.cboServiciosIngresa.DisplayMember = "Descripcion"
            Me.cboServiciosIngresa.ValueMember = "ID"

            ' Each combo gets a separate DataView instead of sharing one. Combos bound to the same
            ' data source share a CurrencyManager, so choosing a service in one group would move
            ' the selection in the other two.
            Dim viewServicios2 As DataView = New DataView(clsOrdenes_Tipos_de_Servicios.getOrdenesTiposDeServicios_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboServiciosAgrupadaMes.DataSource = viewServicios2
            Me.cboServiciosAgrupadaMes.DisplayMember = "Descripcion"
            Me.cboServiciosAgrupadaMes.ValueMember = "ID"

            Dim viewServicios3 As DataView = New DataView(clsOrdenes_Tipos_de_Servicios.getOrdenesTiposDeServicios_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboServiciosAgrupadaDia.DataSource = viewServicios3
            Me.cboServiciosAgrupadaDia.DisplayMember = "Descripcion"
            Me.cboServiciosAgrupadaDia.ValueMember = "ID"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarServicios")
        End Try
    End Sub

    ''' <summary>
    ''' Charts how many orders took each number of days from intake to the stage picked by the radio
    ''' buttons. Only orders whose intake month falls in the Desde/Hasta range count, optionally
    ''' limited to one service.
    ''' </summary>
    Private Sub btnGraficoIngresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoIngresa.Click
        Try
            ' The fixed pieces and the radio-dependent pieces are appended in the order SELECT,
            ' FROM, WHERE, extra AND filters, GROUP BY, ORDER BY. A new condition must start with
            ' AND and go after the WHERE block.
            query = "SELECT "
            query += "COUNT"
            query += "(o.id_orden) "
            query += "AS " & Chr(34) & "Cantidad" & Chr(34) & ", "
            ' The same difference expression for the checked radio button is written again in
            ' WHERE, GROUP BY and ORDER BY. PostgreSQL needs the non-aggregated "Días" column to
            ' match the GROUP BY expression exactly, so all four copies must change together.
            If rdReparadaIngresa.Checked Then
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') as " & Chr(34) & "Días" & Chr(34) & " "
            End If

            If rdPresupuestadaIngresa.Checked Then
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') as " & Chr(34) & "Días" & Chr(34) & " "
            End If

            If rdEntregadaIngresa.Checked Then
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') as " & Chr(34) & "Días" & Chr(34) & " "
            End If

            query += "FROM ordenes AS o "

            ' If either date is NULL the difference and its to_char are NULL, and NULL <> '' is
            ' not true. Orders that have not reached the chosen stage therefore drop out of the
            ' count.
            If rdReparadaIngresa.Checked Then
                query += "WHERE to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') <> '' "
            End If

            If rdPresupuestadaIngresa.Checked Then
                query += "WHERE to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') <> '' "
            End If

            If rdEntregadaIngresa.Checked Then
                query += "WHERE to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') <> '' "
            End If


            ' The service filter begins with AND, so it relies on the WHERE clause appended just
            ' above.
            If chkServicioIngresa.Checked = True Then
                ' With the checkbox on but no service selected, the handler warns, puts focus back
                ' on the combo and leaves without opening a chart.
                If cboServiciosIngresa.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosIngresa.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    query += "AND o.fk_id_orden_tipo_de_servicio = " & CLng(cboServiciosIngresa.SelectedValue) & " "
                End If
            End If

            ' Lower bound at month precision; the day part of the picker is never read. With Desde
            ' at month 3 of year N, the first test passes rows from any later year. The second
            ' passes year N only for months 3 to 12, and rows from earlier years fail both.
            query += "AND ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesdeIngresa.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesdeIngresa.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesdeIngresa.Value.Year & ")) "

            ' Upper bound with the same shape. With Hasta at month 5 of year M, earlier years pass
            ' by the year test, year M passes for months 1 to 5, and later years fail.
            query += "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHastaIngresa.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHastaIngresa.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHastaIngresa.Value.Year & ")) "

            query += "GROUP BY "
            If rdReparadaIngresa.Checked Then
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') "
            End If

            If rdPresupuestadaIngresa.Checked Then
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') "
            End If

            If rdEntregadaIngresa.Checked Then
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') "
            End If

            ' The grouping key is text, so the order is textual. It matches numeric order only
            ' while every value has the same number of characters.
            query += "ORDER BY "
            If rdReparadaIngresa.Checked Then
                query += "to_char(o.fec_reparado_orden - o.fec_ingreso_orden ,'dd') "
            End If

            If rdPresupuestadaIngresa.Checked Then
                query += "to_char(o.fec_presupuestado_orden - o.fec_ingreso_orden ,'dd') "
            End If

            If rdEntregadaIngresa.Checked Then
                query += "to_char(o.fec_egreso_orden - o.fec_ingreso_orden ,'dd') "
            End If
            query += "ASC "

            ' The chart form receives the SQL, the result column to use as categories ("Días",
            ' matching the alias above), titles and axis labels. It runs and draws the chart
            ' itself.
            Dim frmGrafico As New frmEstadisticasGrafico
            frmGrafico.query = query


            ' The form that is active in the application when the button is clicked becomes the
            ' MDI parent of the chart window.
            frmGrafico.MdiParent = Form.ActiveForm

            frmGrafico.campoColumnas = "Días"

            ' When the service checkbox is off the title says all services, matching the query,
            ' which then has no service filter.
            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioIngresa.Checked = True Then tituloServ = "Servicio: " & cboServiciosIngresa.Text

            ' The chart title and the window caption for each radio choice carry the same text.
            ' Change both when editing a wording.
            If rdReparadaIngresa.Checked Then
                frmGrafico.tituloGrafico = "Ordenes. Demora Ingresa --> Repara. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdPresupuestadaIngresa.Checked Then
                frmGrafico.tituloGrafico = "Ordenes. Demora Ingresa --> Presupuesta. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdEntregadaIngresa.Checked Then
                frmGrafico.tituloGrafico = "Ordenes. Demora Ingresa --> Egresa. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdReparadaIngresa.Checked Then
                frmGrafico.Text = "Ordenes. Demora Ingresa --> Repara. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdPresupuestadaIngresa.Checked Then
                frmGrafico.Text = "Ordenes. Demora Ingresa --> Presupuesta. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdEntregadaIngresa.Checked Then
                frmGrafico.Text = "Ordenes. Demora Ingresa --> Egresa. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            frmGrafico.tituloEjeX = "Cantidad de Días de Demora"
            frmGrafico.tituloEjeY = "Cantidad de Ordenes"

            ' Opens the new window directly to the right of this form, with the same top and
            ' height.
            frmGrafico.Top = Me.Top
            frmGrafico.Height = Me.Height
            frmGrafico.Left = Me.Left + Me.Width
            frmGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnGraficoIngresa_Click")
        End Try
    End Sub


    ''' <summary>
    ''' Same filters as the chart button, but the rows come from
    ''' clsEstadisticas.getDemoraOrdenes_Dataset and are shown as a list.
    ''' </summary>
    Private Sub btnListadoIngresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoIngresa.Click
        Try
            ' Stays 0 when the service checkbox is off, and that 0 is what the dataset method
            ' receives in that case.
            Dim myServ As Long = 0
            If chkServicioIngresa.Checked = True Then
                If cboServiciosIngresa.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosIngresa.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    myServ = cboServiciosIngresa.SelectedValue
                End If
            End If

            Dim frmListado As New frmEstadisticaListado

            ' The checked radio button picks the code passed to the dataset method: "R" for
            ' repair, "P" for quote, "E" for delivery. These match the three expressions the chart
            ' query uses.
            If rdReparadaIngresa.Checked Then frmListado.myDataset = clsEstadisticas.getDemoraOrdenes_Dataset(dtMesAnoDesdeIngresa.Value, dtMesAnoHastaIngresa.Value, "R", myServ)
            If rdPresupuestadaIngresa.Checked Then frmListado.myDataset = clsEstadisticas.getDemoraOrdenes_Dataset(dtMesAnoDesdeIngresa.Value, dtMesAnoHastaIngresa.Value, "P", myServ)
            If rdEntregadaIngresa.Checked Then frmListado.myDataset = clsEstadisticas.getDemoraOrdenes_Dataset(dtMesAnoDesdeIngresa.Value, dtMesAnoHastaIngresa.Value, "E", myServ)

            frmListado.MdiParent = Form.ActiveForm

            frmListado.strInfo = ""

            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioIngresa.Checked = True Then tituloServ = "Servicio: " & cboServiciosIngresa.Text

            If rdReparadaIngresa.Checked Then
                frmListado.Text = "Ordenes. Demora Ingresa --> Repara. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdPresupuestadaIngresa.Checked Then
                frmListado.Text = "Ordenes. Demora Ingresa --> Presupuesta. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            If rdEntregadaIngresa.Checked Then
                frmListado.Text = "Ordenes. Demora Ingresa --> Egresa. Ingresadas entre " & dtMesAnoDesdeIngresa.Text & " y " & dtMesAnoHastaIngresa.Text & ". " & tituloServ
            End If

            frmListado.Top = Me.Top
            frmListado.Height = Me.Height
            frmListado.Left = Me.Left + Me.Width
            frmListado.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnListadoIngresa_Click")
        End Try
    End Sub

    ''' <summary>
    ''' These three handlers only toggle the combo's visibility. The Click handlers decide on the
    ''' service filter from the checkbox state, not from whether the combo is visible.
    ''' </summary>
    Private Sub chkServicioIngresa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkServicioIngresa.CheckedChanged
        Try
            If chkServicioIngresa.Checked = False Then
                cboServiciosIngresa.Visible = False
            Else
                cboServiciosIngresa.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "chkServicioIngresa_CheckedChanged")
        End Try
    End Sub

    Private Sub chkServicioAgrupadaMes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkServicioAgrupadaMes.CheckedChanged
        Try
            If chkServicioAgrupadaMes.Checked = False Then
                cboServiciosAgrupadaMes.Visible = False
            Else
                cboServiciosAgrupadaMes.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "chkServicioAgrupadaMes_CheckedChanged")
        End Try
    End Sub

    Private Sub chkServicioAgrupadaDia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkServicioAgrupadaDia.CheckedChanged
        Try
            If chkServicioAgrupadaDia.Checked = False Then
                cboServiciosAgrupadaDia.Visible = False
            Else
                cboServiciosAgrupadaDia.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "chkServicioAgrupadaDia_CheckedChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Charts the number of orders entered in each month of the Desde/Hasta range, with month
    ''' labels in Spanish, optionally limited to one service.
    ''' </summary>
    Private Sub btnGraficoAgrupadaMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoAgrupadaMes.Click
        Try
            query = "SELECT "
            query += "COUNT"
            query += "(o.id_orden) "
            query += "AS " & Chr(34) & "Cantidad" & Chr(34) & ", "
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "to_char(o.fec_ingreso_orden, 'MON') "
            ' Each of these lines closes one of the four replace( opened above, innermost first.
            ' They are the only English abbreviations from to_char 'MON' that differ from Spanish,
            ' so the other eight pass through unchanged. Adding a pair means adding both an
            ' opening replace( and a closing line.
            query += ",'JAN','ENE')" 'Esto para que ponga ENE en vez de JAN.
            query += ",'APR','ABR')" 'Esto para que ponga ABR en vez de APR.
            query += ",'AUG','AGO')" 'Esto para que ponga AGO en vez de AUG.
            query += ",'DEC','DIC')" 'Esto para que ponga DIC en vez de DEC.
            ' The concatenation sits outside the replace chain. For an April order whose year
            ' prints as 24, 'MON' yields APR, the chain turns it into ABR, and the label becomes
            ' ABR/24.
            query += "|| '/' || "
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += " as " & Chr(34) & "Meses" & Chr(34) & ", "
            ' numeromesano, for example "24/3" for March 2024, is kept alongside the label; the rows
            ' are ordered by the earliest date in each month. The "Meses" label, such as
            ' "MAR/24", would only sort alphabetically.
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += "|| '/' || "
            query += "date_part('month', o.fec_ingreso_orden) "
            query += "as numeromesano "
            query += "FROM ordenes AS o "
            ' Same month-precision range test as the turnaround chart, here opening the WHERE
            ' clause itself.
            query += "WHERE ((date_part('year', o.fec_ingreso_orden) > " & dtMesAnoDesdeAgrupadaMes.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) >= " & dtMesAnoDesdeAgrupadaMes.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) >= " & dtMesAnoDesdeAgrupadaMes.Value.Year & ")) "
            query += "AND ((date_part('year', o.fec_ingreso_orden) < " & dtMesAnoHastaAgrupadaMes.Value.Year & ") "
            query += "OR (date_part('month', o.fec_ingreso_orden) <= " & dtMesAnoHastaAgrupadaMes.Value.Month & " "
            query += "AND date_part('year', o.fec_ingreso_orden) <= " & dtMesAnoHastaAgrupadaMes.Value.Year & ")) "

            ' This AND filter is appended after the date range and before GROUP BY, so it stays
            ' inside the WHERE clause.
            If chkServicioAgrupadaMes.Checked = True Then
                If cboServiciosAgrupadaMes.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosAgrupadaMes.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    query += "AND o.fk_id_orden_tipo_de_servicio = " & CLng(cboServiciosAgrupadaMes.SelectedValue) & " "
                End If
            End If



            ' Both non-aggregated SELECT expressions, the Spanish label and numeromesano, are
            ' repeated here character for character. Any edit to one copy of the label expression
            ' must also be made to the other.
            query += "GROUP BY "
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "replace(" 'Esto sirve para pasar los meses del Inglés al Español
            query += "to_char(o.fec_ingreso_orden, 'MON') "
            query += ",'JAN','ENE')" 'Esto para que ponga ENE en vez de JAN.
            query += ",'APR','ABR')" 'Esto para que ponga ABR en vez de APR.
            query += ",'AUG','AGO')" 'Esto para que ponga AGO en vez de AUG.
            query += ",'DEC','DIC')" 'Esto para que ponga DIC en vez de DEC.
            query += "|| '/' || "
            query += "to_char(o.fec_ingreso_orden, 'yy'), "
            query += "to_char(o.fec_ingreso_orden, 'yy') "
            query += "|| '/' || "
            query += "date_part('month', o.fec_ingreso_orden) "
            ' MIN over the intake date is an aggregate, so ORDER BY can use it without adding it
            ' to GROUP BY.
            query += "ORDER BY "
            query += "MIN(o.fec_ingreso_orden) "


            Dim frmGrafico As New frmEstadisticasGrafico
            frmGrafico.query = query
            frmGrafico.MdiParent = Form.ActiveForm

            ' Must match the "Meses" alias in the SELECT, since the chart form looks for that
            ' column by name.
            frmGrafico.campoColumnas = "Meses"

            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioAgrupadaMes.Checked = True Then tituloServ = "Servicio: " & cboServiciosAgrupadaMes.Text


            frmGrafico.tituloGrafico = "Ordenes agrupadas por mes. Ingresadas entre " & dtMesAnoDesdeAgrupadaMes.Text & " y " & dtMesAnoHastaAgrupadaMes.Text & ". " & tituloServ
            frmGrafico.Text = "Ordenes agrupadas por mes. Ingresadas entre " & dtMesAnoDesdeAgrupadaMes.Text & " y " & dtMesAnoHastaAgrupadaMes.Text & ". " & tituloServ

            frmGrafico.tituloEjeX = "Meses"
            frmGrafico.tituloEjeY = "Cantidad de Ordenes"

            frmGrafico.Top = Me.Top
            frmGrafico.Height = Me.Height
            frmGrafico.Left = Me.Left + Me.Width
            frmGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnGraficoAgrupadaMes_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Charts orders per day of month for the single month chosen in dtMesAnoAgrupadaDia,
    ''' optionally limited to one service.
    ''' </summary>
    Private Sub btnGraficoAgrupadaDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoAgrupadaDia.Click
        Try
            query = "SELECT "
            query += "COUNT"
            query += "(o.id_orden) "
            query += "AS " & Chr(34) & "Cantidad" & Chr(34) & ", "
            ' Day of month as text. An order on the 7th groups under "07", and the alias "Dias"
            ' has no accent, unlike the turnaround chart's column.
            query += "to_char(o.fec_ingreso_orden, 'dd') "
            query += " as " & Chr(34) & "Dias" & Chr(34) & " "
            query += "FROM ordenes AS o "
            ' Year and month must both equal the picker's values, so the result covers exactly one
            ' calendar month. The picker's day is ignored.
            query += "WHERE (date_part('year', o.fec_ingreso_orden) = " & dtMesAnoAgrupadaDia.Value.Year & " "
            query += "AND date_part('month', o.fec_ingreso_orden) = " & dtMesAnoAgrupadaDia.Value.Month & ") "
            ' The service condition follows the WHERE clause and comes before GROUP BY, like in
            ' the other chart handlers.
            If chkServicioAgrupadaDia.Checked = True Then
                If cboServiciosAgrupadaDia.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosAgrupadaDia.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    query += "AND o.fk_id_orden_tipo_de_servicio = " & CLng(cboServiciosAgrupadaDia.SelectedValue) & " "
                End If
            End If
            query += "GROUP BY "
            query += "to_char(o.fec_ingreso_orden, 'dd') "
            query += "ORDER BY "
            query += "to_char(o.fec_ingreso_orden, 'dd') "


            Dim frmGrafico As New frmEstadisticasGrafico
            frmGrafico.query = query
            frmGrafico.MdiParent = Form.ActiveForm

            ' Uses the unaccented alias "Dias" from this query, while the axis title below is free
            ' text and keeps the accent.
            frmGrafico.campoColumnas = "Dias"

            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioAgrupadaDia.Checked = True Then tituloServ = "Servicio: " & cboServiciosAgrupadaDia.Text

            frmGrafico.tituloGrafico = "Ordenes agrupadas por día. Período " & dtMesAnoAgrupadaDia.Text & ". " & tituloServ
            frmGrafico.Text = "Ordenes agrupadas por día. Período " & dtMesAnoAgrupadaDia.Text & ". " & tituloServ

            frmGrafico.tituloEjeX = "Días"
            frmGrafico.tituloEjeY = "Cantidad de Ordenes"

            frmGrafico.Top = Me.Top
            frmGrafico.Height = Me.Height
            frmGrafico.Left = Me.Left + Me.Width
            frmGrafico.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnGraficoAgrupadaDia_Click")
        End Try
    End Sub

    ''' <summary>
    ''' List version of the monthly chart. The month range and service ID go to
    ''' clsEstadisticas.getOrdenesAgrupadasPorMes_Dataset instead of building SQL here.
    ''' </summary>
    Private Sub btnListadoAgrupadaMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoAgrupadaMes.Click
        Try
            Dim myServ As Long = 0
            If chkServicioAgrupadaMes.Checked = True Then
                If cboServiciosAgrupadaMes.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosAgrupadaMes.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    ' SelectedValue is the "ID" column set by llenarServicios, converted
                    ' implicitly to Long.
                    myServ = cboServiciosAgrupadaMes.SelectedValue
                End If
            End If

            Dim frmListado As New frmEstadisticaListado
            frmListado.myDataset = clsEstadisticas.getOrdenesAgrupadasPorMes_Dataset(dtMesAnoDesdeAgrupadaMes.Value, dtMesAnoHastaAgrupadaMes.Value, myServ)


            frmListado.MdiParent = Form.ActiveForm

            ' The list form gets an empty info string; only its caption describes the filters.
            frmListado.strInfo = ""

            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioAgrupadaMes.Checked = True Then tituloServ = "Servicio: " & cboServiciosAgrupadaMes.Text


            frmListado.Text = "Ordenes agrupadas por mes. Ingresadas entre " & dtMesAnoDesdeAgrupadaMes.Text & " y " & dtMesAnoHastaAgrupadaMes.Text & ". " & tituloServ

            frmListado.Top = Me.Top
            frmListado.Height = Me.Height
            frmListado.Left = Me.Left + Me.Width
            frmListado.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnListadoAgrupadaMes_Click")
        End Try
    End Sub

    ''' <summary>
    ''' List version of the daily chart. The single month picker and service ID go to
    ''' clsEstadisticas.getOrdenesAgrupadasPorDia_Dataset.
    ''' </summary>
    Private Sub btnListadoAgrupadaDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoAgrupadaDia.Click
        Try
            Dim myServ As Long = 0
            If chkServicioAgrupadaDia.Checked = True Then
                If cboServiciosAgrupadaDia.SelectedValue = Nothing Then
                    MessageBox.Show("Seleccione bien el Tipo de Servicio.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cboServiciosAgrupadaDia.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    myServ = cboServiciosAgrupadaDia.SelectedValue
                End If
            End If

            Dim frmListado As New frmEstadisticaListado
            ' Only the one picker value is passed, so the dataset method gets the whole date and
            ' decides which parts of it to use.
            frmListado.myDataset = clsEstadisticas.getOrdenesAgrupadasPorDia_Dataset(dtMesAnoAgrupadaDia.Value, myServ)

            frmListado.MdiParent = Form.ActiveForm

            frmListado.strInfo = ""

            Dim tituloServ As String = "Servicio: Todos"
            If chkServicioAgrupadaDia.Checked = True Then tituloServ = "Servicio: " & cboServiciosAgrupadaDia.Text

            ' The caption uses the picker's displayed text, so its wording follows the picker's
            ' format.
            frmListado.Text = "Ordenes agrupadas por día. Período " & dtMesAnoAgrupadaDia.Text & ". " & tituloServ


            frmListado.Top = Me.Top
            frmListado.Height = Me.Height
            frmListado.Left = Me.Left + Me.Width
            frmListado.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "btnListadoAgrupadaDia_Click")
        End Try
    End Sub
End Class
