''' <summary>
''' Ranks parts from the repuestos table by units used in a chosen month range, counting units from
''' orders, from repairs, or from both, according to two checkboxes. The chart button builds the SQL
''' text itself and hands it to a frmEstadisticasGrafico window. The list button passes the same
''' inputs to clsEstadisticas.getRankingRepuestos_Dataset and shows the returned dataset in a
''' frmEstadisticaListado window. Both handlers refuse to run when neither checkbox is checked,
''' build the same caption, and open the new window beside this form. Errors are shown to the user
''' and written through TXTAccess.escribirLineaError.
''' </summary>
Public Class frmEstadisticasRepuestos

    ''' <summary>
    ''' Holds the SQL built by btnGraficoRanking_Click; each click starts it afresh with "SELECT ",
    ''' so nothing carries over from an earlier click.
    ''' </summary>
    Private query As String

    Private Sub btnGraficoRanking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraficoRanking.Click
        Try
            ' At least one source is required; with both unchecked the SELECT would have no
            ' Cantidad expression before its AS alias.
            If chkPedidosRanking.Checked = False And _
                chkReparacionesRanking.Checked = False Then
                MessageBox.Show("Debe seleccionar Reparaciones o Pedidos.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                chkReparacionesRanking.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            query = "SELECT "
            If chkPedidosRanking.Checked = True Then
                ' Orders term: a correlated subquery summing can_repuesto for this part over
                ' orders dated within the range. Coalesce turns the NULL that SUM returns when no
                ' rows match into 0, so the part still gets a number and adding the repairs term
                ' does not yield NULL.
                query += "Coalesce("
                query += "(SELECT sum(renp.can_repuesto) "
                query += "FROM Repuestos_en_Pedidos AS renp, "
                query += "repuestos_pedidos as rp "
                query += "WHERE renp.fk_id_repuesto = r.id_repuesto "
                query += "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
                ' Year and month are compared separately. A date passes the lower bound if its
                ' year is after the Desde year, or if it is in that year or later with a month at
                ' least the Desde month; the upper bound mirrors this. For Desde March 2023 and
                ' Hasta February 2024, January 2024 passes (2024 > 2023, and 1 <= 2 in 2024),
                ' while February 2023 fails (2023 is not > 2023, and 2 < 3). Days are ignored, so
                ' whole months are counted.
                query += "AND ((date_part('year', rp.fec_repuesto_pedido) > " & dtMesAnoDesdeRanking.Value.Year & ") "
                query += "OR (date_part('month', rp.fec_repuesto_pedido) >= " & dtMesAnoDesdeRanking.Value.Month & " "
                query += "AND date_part('year', rp.fec_repuesto_pedido) >= " & dtMesAnoDesdeRanking.Value.Year & ")) "
                query += "AND ((date_part('year', rp.fec_repuesto_pedido) < " & dtMesAnoHastaRanking.Value.Year & ") "
                query += "OR (date_part('month', rp.fec_repuesto_pedido) <= " & dtMesAnoHastaRanking.Value.Month & " "
                query += "AND date_part('year', rp.fec_repuesto_pedido) <= " & dtMesAnoHastaRanking.Value.Year & "))) "
                query += ",0)"
            End If
            If chkReparacionesRanking.Checked = True Then
                ' With both sources checked, the two Coalesce terms are joined by +, so Cantidad
                ' is ordered units plus repaired units.
                If chkPedidosRanking.Checked = True Then
                    query += " +" & vbTab
                End If
                query += "Coalesce( "
                ' Repairs term: sums the units of order items linked to this part through
                ' repuestos_x_items. The range is applied to the order's fec_reparado_orden, and
                ' only items whose es_presupuesto is 'False' count.
                query += "(SELECT SUM(oi.cantidad_orden_item) "
                query += "FROM Ordenes_Items AS oi, "
                query += "Ordenes AS o, "
                query += "repuestos_x_items AS ri "
                query += "WHERE oi.id_orden_item = ri.fk_id_orden_item "
                query += "AND oi.fk_id_orden = o.id_orden "
                query += "AND ri.fk_id_repuesto = r.id_repuesto "
                query += "AND ((date_part('year', o.fec_reparado_orden) > " & dtMesAnoDesdeRanking.Value.Year & ") "
                query += "OR (date_part('month', o.fec_reparado_orden) >= " & dtMesAnoDesdeRanking.Value.Month & " "
                query += "AND date_part('year', o.fec_reparado_orden) >= " & dtMesAnoDesdeRanking.Value.Year & ")) "
                query += "AND ((date_part('year', o.fec_reparado_orden) < " & dtMesAnoHastaRanking.Value.Year & ") "
                query += "OR (date_part('month', o.fec_reparado_orden) <= " & dtMesAnoHastaRanking.Value.Month & " "
                query += "AND date_part('year', o.fec_reparado_orden) <= " & dtMesAnoHastaRanking.Value.Year & ")) "
                query += "AND oi.es_presupuesto = 'False' ) "
                query += ",0) "
            End If

            ' The quoted aliases become the result column names; campoColumnas below refers to the
            ' "Código" alias, so the two must stay in step.
            query += "AS ""Cantidad"", "
            query += "r.id_repuesto AS ""ID"", "
            query += "r.cod_repuesto AS ""Código"", "
            query += "r.des_repuesto AS ""Descripción"" "

            query += "FROM repuestos r "

            ' Grouping by the part's own columns gives one row per part, including parts whose
            ' total in the range is 0.
            query += "GROUP BY "
            query += "r.id_repuesto, "
            query += "r.cod_repuesto, "
            query += "r.des_repuesto "

            ' The ordering repeats the SELECT expression word for word, so rows sort by the same
            ' Cantidad that is shown. Any change to the SELECT blocks must be copied here.
            query += "ORDER BY "
            If chkPedidosRanking.Checked = True Then
                query += "Coalesce("
                query += "(SELECT sum(renp.can_repuesto) "
                query += "FROM Repuestos_en_Pedidos AS renp, "
                query += "repuestos_pedidos as rp "
                query += "WHERE renp.fk_id_repuesto = r.id_repuesto "
                query += "AND renp.fk_id_repuesto_pedido = rp.id_repuesto_pedido "
                query += "AND ((date_part('year', rp.fec_repuesto_pedido) > " & dtMesAnoDesdeRanking.Value.Year & ") "
                query += "OR (date_part('month', rp.fec_repuesto_pedido) >= " & dtMesAnoDesdeRanking.Value.Month & " "
                query += "AND date_part('year', rp.fec_repuesto_pedido) >= " & dtMesAnoDesdeRanking.Value.Year & ")) "
                query += "AND ((date_part('year', rp.fec_repuesto_pedido) < " & dtMesAnoHastaRanking.Value.Year & ") "
                query += "OR (date_part('month', rp.fec_repuesto_pedido) <= " & dtMesAnoHastaRanking.Value.Month & " "
                query += "AND date_part('year', rp.fec_repuesto_pedido) <= " & dtMesAnoHastaRanking.Value.Year & "))) "
                query += ",0)"
            End If
            If chkReparacionesRanking.Checked = True Then
                If chkPedidosRanking.Checked = True Then
                    query += " +" & vbTab
                End If
                query += "Coalesce( "
                query += "(SELECT SUM(oi.cantidad_orden_item) "
                query += "FROM Ordenes_Items AS oi, "
                query += "Ordenes AS o, "
                query += "repuestos_x_items AS ri "
                query += "WHERE oi.id_orden_item = ri.fk_id_orden_item "
                query += "AND oi.fk_id_orden = o.id_orden "
                query += "AND ri.fk_id_repuesto = r.id_repuesto "
                query += "AND ((date_part('year', o.fec_reparado_orden) > " & dtMesAnoDesdeRanking.Value.Year & ") "
                query += "OR (date_part('month', o.fec_reparado_orden) >= " & dtMesAnoDesdeRanking.Value.Month & " "
                query += "AND date_part('year', o.fec_reparado_orden) >= " & dtMesAnoDesdeRanking.Value.Year & ")) "
                query += "AND ((date_part('year', o.fec_reparado_orden) < " & dtMesAnoHastaRanking.Value.Year & ") "
                query += "OR (date_part('month', o.fec_reparado_orden) <= " & dtMesAnoHastaRanking.Value.Month & " "
                query += "AND date_part('year', o.fec_reparado_orden) <= " & dtMesAnoHastaRanking.Value.Year & ")) "
                query += "AND oi.es_presupuesto = 'False' ) "
                query += ",0) "
            End If
            ' DESC puts the largest totals first, and LIMIT keeps the count chosen in
            ' nudLimiteRanking; a value of 10 yields the ten most used parts.
            query += "DESC "
            query += "LIMIT " & nudLimiteRanking.Value & " "

            Dim frmTemp As New frmEstadisticasGrafico
            frmTemp.query = query
            frmTemp.MdiParent = Form.ActiveForm
            ' campoColumnas is set to the "Código" alias defined in the SELECT.
            frmTemp.campoColumnas = "Código"
            ' Caption suffix: both sources give " (en Reparaciones y Pedidos).", repairs only
            ' gives " (en Reparaciones).", and orders only gives " (en Pedidos).". The parenthesis
            ' opened by the repairs branch is closed by whichever later branch runs.
            Dim condicionGrafica As String = ""
            If chkReparacionesRanking.Checked = True Then
                condicionGrafica = " (en Reparaciones"
            End If
            If chkPedidosRanking.Checked = True Then
                If chkReparacionesRanking.Checked = True Then
                    condicionGrafica += " y Pedidos)."
                Else
                    condicionGrafica = " (en Pedidos)."
                End If
            Else
                condicionGrafica += ")."
            End If
            frmTemp.tituloGrafico = "Ranking Repuestos (" & nudLimiteRanking.Value & "). " & condicionGrafica & " Entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."
            frmTemp.Text = "Ranking Repuestos (" & nudLimiteRanking.Value & "). " & condicionGrafica & " Entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."

            frmTemp.tituloEjeX = "Repuestos"
            frmTemp.tituloEjeY = "Cantidad"

            ' Places the chart directly to the right of this form, with the same top and height.
            frmTemp.Top = Me.Top
            frmTemp.Height = Me.Height
            frmTemp.Left = Me.Left + Me.Width
            frmTemp.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line carries the message, the form name and the handler name.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGraficoRanking_Click")
        End Try
    End Sub

    Private Sub frmEstadisticasRepuestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both pickers start at the current date, so the default range covers the current
            ' month only.
            dtMesAnoDesdeRanking.Value = DateTime.Now
            dtMesAnoHastaRanking.Value = DateTime.Now
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmEstadisticasRepuestos_Load")
        End Try
        ' Resetting the cursor after the Try block clears the wait cursor even when an exception
        ' was caught.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnListadoRanking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListadoRanking.Click
        Try
            If chkPedidosRanking.Checked = False And _
                chkReparacionesRanking.Checked = False Then
                MessageBox.Show("Debe seleccionar Reparaciones o Pedidos.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                chkReparacionesRanking.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim frmlistado As New frmEstadisticaListado
            ' The list gets its rows from clsEstadisticas using the raw dates, limit and source
            ' flags, not the query text built by the chart handler.
            frmlistado.myDataset = clsEstadisticas.getRankingRepuestos_Dataset(dtMesAnoDesdeRanking.Value, dtMesAnoHastaRanking.Value, nudLimiteRanking.Value, chkReparacionesRanking.Checked, chkPedidosRanking.Checked)
            frmlistado.MdiParent = Form.ActiveForm
            frmlistado.strInfo = ""
            ' Same caption rules as the chart handler, so the list and chart windows read alike
            ' for the same selection.
            Dim condicionGrafica As String = ""
            If chkReparacionesRanking.Checked = True Then
                condicionGrafica = " (en Reparaciones"
            End If
            If chkPedidosRanking.Checked = True Then
                If chkReparacionesRanking.Checked = True Then
                    condicionGrafica += " y Pedidos)."
                Else
                    condicionGrafica = " (en Pedidos)."
                End If
            Else
                condicionGrafica += ")."
            End If
            frmlistado.Text = "Ranking Repuestos (" & nudLimiteRanking.Value & "). " & condicionGrafica & " Entre " & dtMesAnoDesdeRanking.Text & " y " & dtMesAnoHastaRanking.Text & "."
            frmlistado.Top = Me.Top
            frmlistado.Height = Me.Height
            ' Opens the list to the right of this form, with the same top and height as the chart.
            frmlistado.Left = Me.Left + Me.Width
            frmlistado.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnListadoRanking_Click")
        End Try
    End Sub
End Class
