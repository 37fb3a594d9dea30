' Lets the user pick one enabled technician and assign them to every order whose ID the caller
' placed in IDOrdenes before showing the form. On load it shows how many orders were selected and
' fills the technician combo. On confirmation it updates each order through clsOrden, using the
' budget or repair update depending on the order's service type. Errors are shown and logged
' together with the form and method name.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick
Imports System.Data
Public Class frmAltaAsginacionTecnicoOrden

    ''' <summary>
    ''' Must be filled by the caller before the form loads, because Load reads its Length.
    ''' </summary>
    Public IDOrdenes() As Long ' Store all the ID's from the ordenes.

    Private Sub frmAltaAsginacionTecnicoOrden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblInfoOrdenes.Text = "ORDENES SELECCIONADAS: " & IDOrdenes.Length
            Call llenarTecnicos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaAsginacionTecnicoOrden_Load")
        End Try
    End Sub

    Private Sub llenarTecnicos()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim Tecnicos As DataView
            ' The empty filter and sort strings, together with OriginalRows, show the rows as
            ' loaded, unfiltered and unsorted.
            Tecnicos = New DataView(clsTecnicos.getTecnicos_Habilitados_DataSet().Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboTecnicos.DisplayMember = "Nombre"
            Me.cboTecnicos.ValueMember = "ID"
            Me.cboTecnicos.DataSource = Tecnicos

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarTecnicos")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Reassigning the typed text makes the combo match it against technician names, so
            ' SelectedValue follows what was typed.
            Me.cboTecnicos.Text = cboTecnicos.Text

            If Me.cboTecnicos.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien el Técnico.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboTecnicos.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If MessageBox.Show("Esta seguro de relaizar la Asignacion de las ordenes a este Técnico.", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each IDOrden As Long In IDOrdenes
                    ' An order whose type is exactly "Presupuesto" gets the budget update; every
                    ' other type gets the repair update. An exception stops the loop at that
                    ' order.
                    If clsOrden.getTipoDeServicio_de_Orden(IDOrden) = "Presupuesto" Then
                        clsOrden.actualizarTecnicoPresupuesto(IDOrden, cboTecnicos.SelectedValue)
                    Else
                        clsOrden.actualizarTecnicoReparacion(IDOrden, cboTecnicos.SelectedValue)
                    End If
                Next

                MessageBox.Show("Asignación existosa.!!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
                Me.Close()
            Else
                Me.Cursor = Cursors.Default
                Me.Close()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAsignar_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
