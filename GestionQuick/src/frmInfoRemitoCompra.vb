''' <summary>
''' Read-only form that shows one purchase delivery note, and the caller must set idRemitoCompra
''' before the form loads. On load it asks clsRemito_Compra to load that note, then reads the header
''' fields through getters called afterwards, without passing the id again. It joins the branch and
''' number into one field and shows the voided picture when the state is "anulado". It then lists
''' each item with its quantity and a description.
''' </summary>
Public Class frmInfoRemitoCompra
    Public idRemitoCompra As Long
    Dim myDataset As DataSet = New DataSet
    ''' <summary>
    ''' Loop index shared as a field; only llenarItems uses it.
    ''' </summary>
    Dim i As Integer

    Private Sub frmInfoRemitoCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            clsRemito_Compra.getRemito_Compra(idRemitoCompra)
            txtfec_remito_compra.Text = clsRemito_Compra.getfec_remito_compra()
            txtTipoComprobante.Text = getNroSucComprobante(CStr(clsRemito_Compra.getnro_suc_remito_compra()))
            txtTipoComprobante.Text = txtTipoComprobante.Text + "-"
            txtTipoComprobante.Text = txtTipoComprobante.Text + getNroComprobante(CStr(clsRemito_Compra.getnro_remito_compra()))
            txtraz_soc_proveedor.Text = clsRemito_Compra.getdes_proveedor()
            txtobs_remito_compra.Text = clsRemito_Compra.getobs_remito_compra()
            If clsRemito_Compra.getestado_remito_compra() = "anulado" Then
                PictureAnulado.Visible = True
            End If
            llenarItems()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ' Logs the message, form name and method name, separated by single spaces.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmInfoRemitoCompra_Load")
        End Try
        ' Restores the cursor after the Try as well, so an error doesn't leave the wait cursor
        ' showing.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub llenarItems()
        Try
            myDataset = clsItems_Remitos_Compras.getItems_Remitos_Compras_DataSet(idRemitoCompra)
            ' A table with no rows adds nothing to the list.
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                ' Quantity shown with two decimals, for example 3 becomes "3.00".
                ListaItems.Items.Add(Format(myDataset.Tables("TablaMultiple").Rows(i).Item("Cantidad"), "0.00"))
                ' Items(i) is the item just added only while the list held no items before this
                ' loop.
                If clsConcepto_x_Item_Remito_Compra.existeConcepto_x_Item_Remito_Compra(CLng(myDataset.Tables("TablaMultiple").Rows(i).Item("ID"))) Then
                    ' getfk_id_concepto_compra takes no argument and reads the concept found by
                    ' the preceding existence check.
                    ListaItems.Items(i).SubItems.Add(clsConcepto_Compra.getdes_concepto(clsConcepto_x_Item_Remito_Compra.getfk_id_concepto_compra()))
                Else
                    ' Items with no concept get the spare part description and code instead.
                    ListaItems.Items(i).SubItems.Add(clsRepuesto_x_Item_Remito_Compra.getdes_repuesto_y_cod_repuesto_x_Item_Remito_Compra(CLng(myDataset.Tables("TablaMultiple").Rows(i).Item("ID"))))
                End If
            Next
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarItems")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#Region "Botones"

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

#End Region

End Class
