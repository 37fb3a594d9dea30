' Shows the "TablaMultiple" table of a caller-supplied DataSet in a grid with a caption, and can
' export the grid to a delimited text file for a report preview. Loading binds and styles the
' grid. The preview menu item writes the file and then opens frmReportesTXT as a dialog, passing
' the form title and the header texts of columns 1 and 2. Callers set myDataset and strInfo before
' the form loads.
Imports TXTAccess

Public Class frmEstadisticaListado
    Public myDataset As DataSet
    Public strInfo As String = ""
    ''' <summary>
    ''' Class-level loop counter used by crearArchivoTXT.
    ''' </summary>
    Dim i As Integer
    Private Sub MenuItemCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCerrar.Click
        Me.Close()
    End Sub

    Private Sub llenarGrilla()
        Try
            Me.Cursor = Cursors.WaitCursor
            Grilla.DataSource = Me.myDataset
            Grilla.DataMember = "TablaMultiple"
            ' Styling runs after binding because it indexes the generated columns. setearEstilos
            ' catches its own errors, so focusing still happens if they fail.
            setearEstilos()
            Grilla.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.message & Space(1) & Me.Name & Space(1) & "llenarGrilla")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub setearEstilos()
        Try
            ' Expects at least three columns: an identifier to hide, the detail text, and the
            ' value, which is right-aligned.
            Grilla.Columns(0).Visible = False
            Grilla.Columns(1).Width = 200
            Grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Grilla.Columns(2).Width = 90
        Catch ex As Exception
            MessageBox.Show(ex.message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.message & Space(1) & Me.Name & Space(1) & "setearEstilos")
        End Try
    End Sub

    Private Sub frmEstadisticaListado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.llenarGrilla()
            Me.lblInfo.Text = strInfo
        Catch ex As Exception
            MessageBox.Show(ex.message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.message & Space(1) & Me.Name & Space(1) & "frmEstadisticaListado_Load")
        End Try
    End Sub

    Private Sub MenuItemVistaPrevia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVistaPrevia.Click
        imprimirReporte()
    End Sub

    Private Sub imprimirReporte()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' With an empty grid, neither a file nor a preview is produced.
            If Grilla.RowCount > 0 Then
                ' The file is written before the dialog opens. If writing fails, crearArchivoTXT
                ' reports the error and rethrows, so the dialog is skipped and the error is shown
                ' and logged again here.
                crearArchivoTXT()
                Dim objForm As New frmReportesTXT
                objForm.strNombreReporte = "ListadoEstadisticas"
                objForm.StartPosition = FormStartPosition.CenterScreen
                objForm.strTitulo = Me.Text
                objForm.strCol1 = Grilla.Columns(1).HeaderText
                objForm.strCol2 = Grilla.Columns(2).HeaderText
                objForm.ShowDialog()
                objForm.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.message & Space(1) & Me.Name & Space(1) & "imprimirReporte")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub crearArchivoTXT()
        Try
            ' False overwrites any earlier file at this path.
            Using myWriter As New System.IO.StreamWriter(getCarpetaReportesTXTTemp() & GetDatosListadoEstadisticas, False)
            Dim strSeparador As String = getSeparadorReportesTXT()
            ' The header ends with a separator after "Haber", while data rows do not.
            Dim strLinea As String = "Detalle"
            strLinea &= strSeparador
            strLinea &= "Haber"
            strLinea &= strSeparador
            myWriter.WriteLine(strLinea)
            ' Together with FormD normalization, this keeps only ASCII letters, digits and spaces.
            ' For example, "Café-Bar" decomposes to "Cafe" plus an accent mark and becomes
            ' "CafeBar".
            Dim objRegEx = New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9 ]")
            For i = 0 To Grilla.RowCount - 1
                ' Value is late-bound. An empty cell or a non-string value makes Normalize fail,
                ' and the exception goes to the catch below.
                strLinea = objRegEx.replace(Grilla.Rows.Item(i).Cells.Item(1).Value.Normalize(System.Text.NormalizationForm.FormD), "")
                strLinea &= strSeparador
                strLinea &= Grilla.Rows.Item(i).Cells.Item(2).Value
                myWriter.WriteLine(strLinea)

            Next
            myWriter.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.message & Space(1) & Me.Name & Space(1) & "crearArchivoTXT")
            ' Rethrowing lets imprimirReporte abandon the preview.
            Throw
        End Try
    End Sub

End Class
