' Lists spare-part brands in a grid and lets the user add, edit or delete them. Loading the form,
' the search button and the search menu all call llenarGrilla, which rebinds the grid to a fresh
' data set from clsRepuestos_Marcas and then styles its columns. Add and edit open
' frmAltaEditarRepuestoMarca modally and reload the grid once it closes. Edit passes the id from
' the hidden first column of the current row. Delete asks for confirmation and refuses while
' clsRepuesto reports the brand in use by a part; otherwise it deletes through the data layer and
' drops the row from the bound view. Each handler catches exceptions, shows the message and logs
' it with the form and method name.
Imports ClasesGestionQuick

Public Class frmABMRepuestosMarcas
#Region "Declaraciones"
    Dim i As Integer
    Dim strFiltro As String = ""
#End Region
#Region "funciones Privadas"
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The dialog opens in add mode because esAlta is left at the form's default; the edit
            ' path sets it to False explicitly.
            Dim miFrm As New frmAltaEditarRepuestoMarca
            miFrm.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so the reload below sees any saved
            ' changes. A form shown modally is not disposed on close, hence the explicit Dispose.
            miFrm.Dispose()
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirNuevo")
        End Try
    End Sub
#End Region
#Region "Validaciones"
    Private Sub frmANMRepuestosMarcas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Key presses are handed to the shared ValidarAlfaNumerico routine, which receives the
            ' event args.
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmANMRepuestosMarcas_KeyPress")
        End Try
    End Sub
#End Region
#Region "Funciones de la Venta"
    Private Sub frmANMRepuestosMarcas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmANMRepuestosMarcas_LOAD")
        End Try
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The progress steps add 2, 1, 1 and 1, reaching exactly the Maximum of 5 before the
            ' bar is reset to 0. A larger step would push Value past Maximum and throw.
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2
            Grilla.DataSource = clsRepuestos_Marcas.getRepuestos_Marcas_DataSet
            BarraProgreso.Value += 1
            ' The grid shows the "TablaMultiple" table of the returned data set. Its column 0 is
            ' read as the id and column 1 as the description by the edit and delete code.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1
            ' The criterio is empty, so with 12 rows the label reads "Encontrados: 12."
            llenarBarraDeEstado(clsRepuestos_Marcas.CantidadRegistros, "")
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0
            ' Columns exist only after binding, so styling must follow the DataSource and
            ' DataMember assignments.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' With criterio "abc" and 3 rows the else branch gives "Encontrados: 3 Criterio: abc."
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub
    Private Sub setearEstilos()
        Try
            ' The id column is hidden but keeps its value, which abrirEditar and
            ' eliminarRepuestoMarca still read.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 350
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    Private Sub MenuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub
    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' CurrentCell is Nothing when the grid has no rows, so nothing opens.
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim miFrm As New frmAltaEditarRepuestoMarca
                miFrm.esAlta = False
                ' The id comes from the hidden column of the selected row, whichever cell the user
                ' clicked.
                miFrm.idRepuestoMarca = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                miFrm.ShowDialog()
                miFrm.Dispose()
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "abrirEditar")
        End Try
        ' Resetting the cursor after the Try also covers the case where an exception skipped the
        ' reset inside it.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarRepuestoMarca()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarRepuestoMarca()
    End Sub
    Private Sub eliminarRepuestoMarca()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                If MessageBox.Show("Está seguro de ELIMINAR el marca: " & vbLf & _
             "     " & vbLf & _
             "Descripción: " & _
            "       " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A brand still referenced by a part is not deleted. The message text comes
                    ' from clsRepuesto.getMensajedeError.
                    If clsRepuesto.existeMarca_en_Repuesto(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)) Then
                        MessageBox.Show(clsRepuesto.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub skips the cursor reset at the end, so it is done here.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        clsRepuesto_Marca.eliminarRepuesto_Marca(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                        ' The row is removed from the bound DataRowView instead of reloading the
                        ' grid, so no new query runs after the delete.
                        CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "eliminarRepuestoMarca")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub
#End Region

End Class
