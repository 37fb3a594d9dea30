' Lists tool model brand records in a grid and lets the user add, edit or delete them. Loading,
' the search button and the search menu all call llenarGrilla, which binds the grid to the
' "TablaMultiple" table of a dataset from clsHerramientas_Modelos_Marcas, updates the count label
' and hides the Id column. Add and edit open the same dialog modally, edit with esAlta set to
' False and the Id read from the hidden column 0, and the grid is reloaded after the dialog
' closes. Deletion asks for confirmation and is refused while clsHerramienta_Modelo reports the
' brand in use; otherwise the record is deleted in storage and then removed from the bound rows.
' Each Try block shows the exception in a message box and logs it with the form name and the
' routine name.
Imports ClasesConexionGestionQuick.TXTAccess
Imports mdlDefinicionClases

Public Class frmABMHerramientasModelosMarcas

    Private i As Integer
    Private strFiltro As String = ""

#Region "Subs de Inicio y Cierre"
    Private Sub abrirNuevo()
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            ' The dialog runs modally, so the grid is reloaded only after the user closes it,
            ' whether or not anything was saved.
            Using oForm As New frmAltaEditarHerramientaModeloMarca()
                oForm.ShowDialog()
            End Using
            llenarGrilla()
            Cursor = Windows.Forms.Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "abrirNuevo")
        End Try
    End Sub
    ''' <summary>
    ''' Every key press on the form is passed to ValidarAlfaNumerico.
    ''' </summary>
    Private Sub frmABMHerramientasModelosmarcas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmABMHerramientasModelosmarcas_KeyPress")
        End Try
    End Sub
    Private Sub frmABMHerramientasModelosmarcas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "frmABMHerramientasModelosmarcas_LOAD")
        End Try
    End Sub
#End Region

#Region "Botones y menus"

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' Shared by the Load event, the search button and the search menu, and called again after add
    ''' and edit so the grid reflects the stored data.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Cursor = Cursors.WaitCursor
            With BarraProgreso
                ' The steps add 2 + 1 + 1 + 1, which reaches exactly the Maximum of 5 just before
                ' the bar is reset to 0.
                .Maximum = 5
                .Minimum = 0
                .Value = 0
                .Value = .Value + 2
            End With

            Grilla.DataSource = clsHerramientas_Modelos_Marcas.getHerramientas_Modelos_Marcas_DataSet()
            BarraProgreso.Value = BarraProgreso.Value + 1

            ' DataMember picks the table inside the returned dataset; without it the grid would
            ' not show that table's rows.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value = BarraProgreso.Value + 1

            llenarBarraDeEstado(clsHerramientas_Modelos_Marcas.CantidadRegistros(), "")
            BarraProgreso.Value = BarraProgreso.Value + 1
            BarraProgreso.Value = 0

            ' Run after binding because the columns exist only once the data is bound; if the
            ' dataset has fewer than two columns, the index error is caught and logged inside
            ' setearEstilos.
            setearEstilos()
            Grilla.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "llenarGrilla")
        End Try
        ' Placed after the Try so the cursor is restored even when loading fails.
        Cursor = Cursors.Default
    End Sub

    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            ' All callers here pass an empty criterio, so only the count is shown, for example
            ' "Encontrados: 12.".
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "llenarBarraDeEstado")
        End Try
    End Sub
    ''' <summary>
    ''' Aplica el estilo de Ocultamiento de columnas
    ''' y acomodamiento de las mismas
    ''' </summary>
    Private Sub setearEstilos()
        Try
            ' Column 0 stays in the grid, only hidden, because editing and deleting read the
            ' record Id from it.
            Grilla.Columns(0).Visible = False   'Ocultamos el Id
            Grilla.Columns(1).Width = 350
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "setearEstilos")
        End Try
    End Sub
    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub
    Private Sub MenuBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuBuscar.Click
        llenarGrilla()
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub
    Private Sub MenuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub
    Private Sub abrirEditar()
        Try
            Cursor = Cursors.WaitCursor

            ' With no current cell (for example an empty grid) nothing opens and the grid is not
            ' reloaded.
            If Not IsNothing(Grilla.CurrentCell) Then
                Using Ventana As frmAltaEditarHerramientaModeloMarca = New frmAltaEditarHerramientaModeloMarca()
                    ' esAlta and idHerramientaModeloMarca are set before ShowDialog so the dialog
                    ' opens in edit mode for that record.
                    Ventana.esAlta = False

                    Ventana.idHerramientaModeloMarca = CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)
                    Ventana.ShowDialog()
                End Using
                llenarGrilla()
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "abrirEditar")
        End Try
        Cursor = Cursors.Default
    End Sub
    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarHerramientaModelomarca()
    End Sub
    Private Sub MenuEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarHerramientaModelomarca()
    End Sub

    Private Sub eliminarHerramientaModelomarca()
        Try
            Cursor = Cursors.WaitCursor

            If Not IsNothing(Grilla.CurrentCell) Then
                ' The confirmation text shows the description from column 1 of the current row.
                Dim Ret As DialogResult = MessageBox.Show("Está seguro de ELIMINAR el marca: " & ControlChars.Lf & "     " & ControlChars.Lf & "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & ControlChars.Lf & " " & ControlChars.Lf, "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Ret = Windows.Forms.DialogResult.Yes Then
                    ' A brand still referenced by a tool model is not deleted. The cursor is reset
                    ' here because Exit Sub skips the reset after End Try.
                    If clsHerramienta_Modelo.existeMarca_en_Herramienta_Modelo(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value)) Then MessageBox.Show(clsHerramienta_Modelo.getMensajedeError(), "Imposible Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Cursor = Cursors.Default : Exit Sub

                    ' The record is removed from storage first; the following Delete only removes
                    ' the bound row from the local data, so the grid updates without reloading.
                    clsHerramienta_Modelo_Marca.eliminarHerramienta_Modelo_Marca(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Name & Space(1) & "eliminarHerramientaModelomarca")
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub MenuAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAgregar.Click
        abrirNuevo()
    End Sub
#End Region

End Class
