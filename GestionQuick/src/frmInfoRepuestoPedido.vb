' Read-only view of one parts order. On load it fetches the order by idPedido, copies its date,
' description, operator and discount into text boxes, and binds the grid to the order's parts. It
' then formats the grid columns and shows the sum of "$ Total" less the discount percentage. Any
' failure is shown to the user and logged.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmInfoRepuestoPedido

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it; otherwise it is 0.
    ''' </summary>
    Public idPedido As Long

    Private Sub frmInfoRepuestoPedido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            clsRepuesto_Pedido.getRepuestoPedido(idPedido)
            txtfec_repuesto_pedido.Text = clsRepuesto_Pedido.getfec_repuesto_pedido
            txtdes_repuesto_pedido.Text = clsRepuesto_Pedido.getdes_repuesto_pedido
            txdes_operario.Text = clsRepuesto_Pedido.getdes_operario
            txtporc_desc.Text = clsRepuesto_Pedido.getporc_desc_repuesto_pedido

            Grilla.DataSource = clsRepuestos_en_Pedidos.getRepuestos_en_Pedidos_DataSet(idPedido)
            ' The column names used below must exist in this table, or the lookup fails and the
            ' catch runs.
            Grilla.DataMember = "TablaMultiple"
            Grilla.RowHeadersWidth = 25

            Grilla.Columns("ID").Visible = False
            Grilla.Columns("IDRepuesto").Visible = False
            Grilla.Columns("Fecha").Width = 80
            Grilla.Columns("Cantidad").Width = 40
            Grilla.Columns("Repuesto").Width = 190

            Grilla.Columns("$ Neto").Width = 60
            Grilla.Columns("$ Neto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Neto").DefaultCellStyle.Format = "0.00"
            Grilla.Columns("% IVA").Width = 60
            Grilla.Columns("% IVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("% IVA").DefaultCellStyle.Format = "0.00"
            Grilla.Columns("$ Total").Width = 60
            Grilla.Columns("$ Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns("$ Total").DefaultCellStyle.Format = "0.00"

            ' Example: rows totalling 100 and 50 give 150; a discount of 10 gives 150 - 15 = "$
            ' 135.00".
            Dim total As Double = 0
            For i As Integer = 0 To Grilla.RowCount - 1 Step 1
                total = total + CDbl(Grilla.Rows(i).Cells("$ Total").Value)
            Next
            ' A discount text that is not numeric makes CDbl throw, leaving txtTotal unchanged.
            txtTotal.Text = "$ " & Format(total - (CDbl(txtporc_desc.Text) * total) / 100, "0.00")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Logs the message, form name and handler name, separated by spaces.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmInfoRepuestoPedido_Load")
        End Try
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class
