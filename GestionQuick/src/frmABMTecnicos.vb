' Windows form that lists technicians in a grid and lets the user add, edit or delete them. Every
' load, search, add and edit goes through llenarGrilla, which rebinds the grid to a fresh data
' set, updates the status label with the record count and reapplies column layout. Add and edit
' open frmAltaEditarTecnico modally and reload the grid once it closes. Edit and delete read the
' technician id from the hidden first column of the current row. Errors are shown in a message box
' and logged with the form and method name.
Imports System.Windows.Forms
Imports ClasesGestionQuick.clsTecnicos
Imports ClasesConexionGestionQuick.TxtBase
Imports ClasesGestionQuick.clsparametroVistas
Imports System.Data.Odbc


Public Class frmABMTecnicos
    Dim i As Integer
    Dim strFiltro As String = ""

    ''' <summary>
    ''' When this form is disposed, the main menu entry that opens it is enabled again.
    ''' </summary>
    Private Sub frmABMTecnicos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuABMTecnicos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmABMTecnicos_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog without setting esAlta or idTecnico, then disposes it and reloads the grid
    ''' so that a newly added technician appears.
    ''' </summary>
    Private Sub abrirNuevo()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frm As New frmAltaEditarTecnico
            frm.ShowDialog()
            frm.Dispose()
            llenarGrilla()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "abrirNuevo")
        End Try
    End Sub

    Private Sub frmABMTecnicos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            'Valido que solo se ingrese letras y números

            ValidarAlfaNumerico(e)


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmABMTecnicos_KeyPress")
        End Try
    End Sub

    Private Sub frmABMTecnicos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarGrilla()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "frmABMTecnicos_LOAD")
        End Try
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        llenarGrilla()
    End Sub

    ''' <summary>
    ''' The progress bar runs from 0 to 5 in steps of 2, 1, 1 and 1, so it reaches 5 once the status
    ''' label is filled, and is then reset to 0.
    ''' </summary>
    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            BarraProgreso.Maximum = 5
            BarraProgreso.Minimum = 0
            BarraProgreso.Value = 0
            BarraProgreso.Value += 2
            Grilla.DataSource = clsTecnicos.getTecnicos_DataSet()
            BarraProgreso.Value += 1
            ' Selects the table named "TablaMultiple" within the data set. The column indexes used
            ' by setearEstilos, abrirEditar and eliminarTecnico refer to this table.
            Grilla.DataMember = "TablaMultiple"
            BarraProgreso.Value += 1

            llenarBarraDeEstado(clsTecnicos.CantidadRegistros(), "")
            BarraProgreso.Value += 1
            BarraProgreso.Value = 0
            ' Column styles are applied after binding, because the grid creates its columns from
            ' the bound table.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarGrilla")
        End Try
        ' Placed after the Try block, so the cursor is restored whether or not loading failed.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' With an empty criterio the label reads, for example, "Encontrados: 12."; otherwise "
    ''' Criterio: " and the text are added before the final period.
    ''' </summary>
    Private Sub llenarBarraDeEstado(ByVal totalRegistros As Long, ByVal criterio As String)
        Try
            If criterio = "" Then
                lblInfo.Text = "Encontrados: " & totalRegistros & "."
            Else
                lblInfo.Text = "Encontrados: " & totalRegistros & " Criterio: " & criterio & "."
            End If
            BarraDeEstado.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "llenarBarraDeEstado")
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 holds the id and is hidden. The next three columns get fixed widths, and a table
    ''' with fewer columns raises an error that is caught here.
    ''' </summary>
    Private Sub setearEstilos()
        Try
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 100
            Grilla.Columns(2).Width = 150
            Grilla.Columns(3).Width = 100
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "setearEstilos")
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

    ''' <summary>
    ''' Also handles the MenuFacturar menu item, so that item opens the add dialog as well.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click, MenuFacturar.Click
        abrirNuevo()
    End Sub

    Private Sub btnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditar.Click
        abrirEditar()
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        abrirEditar()
    End Sub

    ''' <summary>
    ''' Does nothing unless the grid has a current cell. It passes the id from column 0 with esAlta
    ''' set to False, and reloads the grid after the dialog closes.
    ''' </summary>
    Private Sub abrirEditar()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                Dim frm As New frmAltaEditarTecnico
                frm.esAlta = False
                frm.idTecnico = Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value
                frm.ShowDialog()
                frm.Dispose()
                llenarGrilla()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "abrirEditar")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.DoubleClick
        abrirEditar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        eliminarTecnico()
    End Sub

    Private Sub MenuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminar.Click
        eliminarTecnico()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and shows the value in column 1 of the current row as the description.
    ''' </summary>
    Private Sub eliminarTecnico()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not IsNothing(Grilla.CurrentCell) Then
                If MessageBox.Show("Está seguro de ELIMINAR el Tecnico: " & Chr(10) & "     " & Chr(10) & "Descripción:        " & Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(1).Value & Chr(10) & " " & Chr(10), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Deletes the record through clsTecnico first. If that call throws, the catch
                    ' block runs and the grid row is left in place.
                    clsTecnico.eliminarTecnico(CLng(Grilla.Rows(Grilla.CurrentCell.RowIndex).Cells(0).Value))
                    ' Marks the bound DataRow as deleted, which removes it from the grid's view
                    ' without reloading the data set.
                    CType(Grilla.CurrentRow.DataBoundItem, DataRowView).Delete()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message + Space(1) + Me.Name + Space(1) + "eliminarTecnico")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
