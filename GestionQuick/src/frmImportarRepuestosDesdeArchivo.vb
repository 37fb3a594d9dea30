' Imports delimited spare-part rows from a user-chosen text file into the parts store, under a
' brand picked in the combo. The file is read twice. Choosing a file runs
' buscarRegistrosConsistentes, which passes every row through validarFila and stops at the first
' bad row. The update button then rereads the file and hands each row to actualizarDatos, which
' inserts a new part or updates an existing one by code. The shared counter i carries the row
' count from the first pass into the second, where it sets the progress bar's range, so validation
' must run before the import.
Imports System.IO
Public Class frmImportarRepuestosDesdeArchivo

    ''' <summary>
    ''' Set by validarFila to the reason a row failed; buscarRegistrosConsistentes shows it with the
    ''' row number.
    ''' </summary>
    Private strError As String
    ''' <summary>
    ''' 1-based row counter shared by both passes; after a full pass it equals the number of rows
    ''' read plus one.
    ''' </summary>
    Private i As Integer
    ''' <summary>
    ''' Holds the full path of the chosen file, used by both the validation and the import reader.
    ''' </summary>
    Private pDirectorio As String
    ''' <summary>
    ''' Captured when the form is created and restored after the file dialog, which may change the
    ''' process's current directory.
    ''' </summary>
    Private directorioSistema As String = System.IO.Directory.GetCurrentDirectory
    ''' <summary>
    ''' Both counters are reset at the start of each import and raised by actualizarDatos.
    ''' </summary>
    Private cantAgregados As Integer = 0
    Private cantActualizados As Integer = 0

    ''' <summary>
    ''' Clears the status labels, asks for a file and, if a name comes back, validates it; the
    ''' second-phase group is shown only when validation passes.
    ''' </summary>
    Private Sub btnBuscarArchivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarArchivo.Click
        Try
            Me.lblNombreArchivo.Text = ""
            Me.lblAccion.Text = ""
            Me.lblAccion1.Text = ""
            Me.lblConteoDeRegistros.Text = ""
            Me.lblImportando.Text = ""
            Me.AbrirArchivo.FilterIndex = 1

            Me.AbrirArchivo.ShowDialog()

            If (Me.AbrirArchivo.FileName <> "") Then
                Dim tieneRegistrosConsistentes As Boolean = True

                If tieneRegistrosConsistentes Then
                    Me.lblNombreArchivo.Text = "Archivo: " + Me.AbrirArchivo.FileName
                    pDirectorio = Me.AbrirArchivo.FileName
                    ' Restores the working directory the dialog may have changed.
                    Directory.SetCurrentDirectory(directorioSistema)
                    Me.btnActualizarDatos.Enabled = True
                    '-----------------------------------

                    tieneRegistrosConsistentes = buscarRegistrosConsistentes()
                    ' The group holding the brand choice and the import controls is shown only
                    ' when every row passed validarFila.
                    If tieneRegistrosConsistentes = True Then
                        Me.lblPorcentaje.Text = "0 %"
                        Me.Grupo2Fase.Visible = True
                    Else
                        Me.Grupo2Fase.Visible = False
                    End If
                End If
            End If
            ' Also reached when the dialog returns no file name, so the directory is restored on
            ' every path that does not throw.
            Directory.SetCurrentDirectory(directorioSistema)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBuscarArchivo_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables the main menu's import item when this form goes away.
    ''' </summary>
    Private Sub frmImportarRepuestosDesdeArchivo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            frmMenuPrincipal.MenuItemImportarRepuestos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmImportarRepuestosDesdeArchivo_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the status labels and loads the brand list before the form is shown.
    ''' </summary>
    Private Sub frmImportarRepuestosDesdeArchivo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.lblNombreArchivo.Text = ""
            Me.lblAccion.Text = ""
            Me.lblAccion1.Text = ""
            Me.lblConteoDeRegistros.Text = ""
            Me.lblImportando.Text = ""
            Me.lblAgregados.Text = ""
            Me.lblActualizados.Text = ""
            llenarMarcas()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmImportarRepuestosDesdeArchivo_Load")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every row passes validarFila. It returns False at the first failing
    ''' row, or after a malformed line or any other exception, which is shown and logged. For an
    ''' empty file the loop never runs, i stays 1 and the result is True.
    ''' </summary>
    Private Function buscarRegistrosConsistentes() As Boolean
        Try
            buscarRegistrosConsistentes = False

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(pDirectorio)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                ' Uses the same delimiter setting as the import pass, so both passes split rows
                ' identically.
                MyReader.SetDelimiters(INIAccess.GetDelimitadorImportacionRepuestos)

                Try
                    Me.lblAccion.Text = "Leyendo archivo y verificando integridad ... "
                    Me.lblAccion.Refresh()
                    i = 1

                    While Not MyReader.EndOfData
                        lblConteoDeRegistros.Text = "Registro: " + CStr(i) + "."
                        lblConteoDeRegistros.Refresh()

                        ' ReadFields advances the reader, so each row is read exactly once. On
                        ' failure, i is the row number: a bad third row is reported as "FILA: 3".
                        If Not validarFila(MyReader.ReadFields) Then
                            MessageBox.Show("Ha ocurrido el error: " + strError + " FILA: " + CStr(i), "Datos Erroneos", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.lblAccion.Text = "Integridad incorrecta."
                            Me.lblAccion.Refresh()

                            Exit Function
                        End If

                        '-------------------
                        i = i + 1
                    End While

                    ' Reached only after the loop ends. i is now one past the row count, e.g. 4
                    ' for a three-row file, and btnActualizarDatos_Click relies on that value.
                    buscarRegistrosConsistentes = True
                    Me.lblAccion.Text = "Integridad correcta."
                    Me.lblAccion.Refresh()

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "buscarRegistrosConsistentes")
                End Try
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "buscarRegistrosConsistentes")
        End Try
    End Function

    ''' <summary>
    ''' Checks fields by 1-based position, matching the column numbers in the messages. It returns
    ''' False with strError set at the first failing column. Columns 4, 5 and from 8 on are not
    ''' checked, and rows longer than seven fields are accepted. An exception also leaves the result
    ''' False.
    ''' </summary>
    Private Function validarFila(ByVal fila As String()) As Boolean
        Try
            Dim contCampo As Integer
            contCampo = 1
            validarFila = False

            ' A row with fewer than seven fields is rejected here, since actualizarDatos reads up
            ' to index 6.
            If fila.Length < 7 Then
                strError = "CANTIDAD DE COLUMNAS INCORRECTA"
                Exit Function
            End If

            ' contCampo supplies the position because For Each gives no index.
            For Each Columna As String In fila
                Select Case contCampo
                    Case 1 'Codigo.
                        If mdlDefinicionClases.clsUtilidades.esCadenaVacia(Trim(Columna)) = True Then
                            strError = "CODIGO VACIO, COLUMNA 1"
                            Exit Function
                        End If
                    Case 2 'Descripcion
                        If mdlDefinicionClases.clsUtilidades.esCadenaVacia(Trim(Columna)) = True Then
                            strError = "DESCRIPCION VACIA, COLUMNA 2"
                            Exit Function
                        End If
                    Case 3 'Precio
                        If mdlDefinicionClases.clsUtilidades.esNumeroCero_o_Positivo(Trim(Columna)) = False Then
                            strError = "PRECIO INCORRECTO, COLUMNA 3"
                            Exit Function
                        End If
                    Case 4
                    Case 5
                    Case 6 ' Costo
                        If mdlDefinicionClases.clsUtilidades.esNumeroCero_o_Positivo(Trim(Columna)) = False Then
                            strError = "COSTO INCORRECTO, COLUMNA 6"
                            Exit Function
                        End If
                    Case 7 '% Iva
                        If mdlDefinicionClases.clsUtilidades.esNumeroCero_o_Positivo(Trim(Columna)) = False Then
                            strError = "% IVA INCORRECTO, COLUMNA 7"
                            Exit Function
                        End If

                    Case 8
                    Case 9
                    Case 10
                    Case 11
                    Case 12
                End Select

                contCampo = contCampo + 1
            Next

            validarFila = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "validarFila")
        End Try
    End Function

    ''' <summary>
    ''' Requires a selected brand, then rereads the validated file and passes each row to
    ''' actualizarDatos, updating the progress bar, label and percentage per row.
    ''' </summary>
    Private Sub btnActualizarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarDatos.Click
        Try
            Me.CboMarcas.Text = CboMarcas.Text

            ' Stops before any counters or the file are touched when no brand value is selected.
            If Me.CboMarcas.SelectedValue = Nothing Then
                MessageBox.Show("Seleccione bien la Marca.", "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.CboMarcas.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            '------------------
            Me.lblAgregados.Text = "Agregados: 0"
            Me.lblActualizados.Text = "Actualizados: 0"
            Me.cantAgregados = 0
            Me.cantActualizados = 0

            Me.lblPorcentaje.Text = ""

            Me.BarraProgreso.Minimum = 0
            ' Takes i from the validation pass. Three rows give Maximum 4, and the label and
            ' percentage subtract one: row 2 shows "Registro: 2 de 3." and 2*100/3 formatted with
            ' "0" gives "67 %". Value never exceeds 3.
            Me.BarraProgreso.Maximum = i
            Me.BarraProgreso.Value = 0

            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(pDirectorio)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(INIAccess.GetDelimitadorImportacionRepuestos)

                Try
                    ' Restarts i so it again tracks the current row rather than the count from
                    ' validation.
                    i = 1
                    lblAccion1.Text = "Importando registros ... "
                    lblAccion1.Refresh()

                    While Not MyReader.EndOfData
                        BarraProgreso.Value = i
                        BarraProgreso.ProgressBar.Refresh()
                        lblImportando.Text = "Registro: " + CStr(i) + " de " + CStr(BarraProgreso.Maximum - 1) + "."
                        lblImportando.Refresh()

                        ' actualizarDatos catches its own exceptions, so a row that fails to save
                        ' is reported and the loop moves on. Only a malformed line ends the loop
                        ' here.
                        actualizarDatos(MyReader.ReadFields)

                        Me.lblPorcentaje.Text = Format((i * 100) / (BarraProgreso.Maximum - 1), "0") + " %"
                        Me.lblPorcentaje.Refresh()
                        i = i + 1
                    End While

                    lblAccion1.Text = "Importación Finalizada"
                    lblAccion1.Refresh()
                    BarraProgreso.Value = 0
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarDatos")
                End Try
            End Using

            ' Disabled after an import; btnBuscarArchivo_Click enables it again when a file is
            ' chosen.
            Me.btnActualizarDatos.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnActualizarDatos_Click")
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Opens brand maintenance modally, then reloads the brands so any changes appear in the combo.
    ''' </summary>
    Private Sub btnABMMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABMMarcas.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim fAgp As New frmABMRepuestosMarcas
            fAgp.ShowDialog(Me)
            fAgp.Dispose()
            llenarMarcas()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnABMMarcas_Click")
        End Try
        ' Also resets the cursor when an exception skipped the reset inside the Try.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Binds the combo to a view over the TablaMultiple table, limited to rows in their original
    ''' state. Its ID value is what actualizarDatos stores as a new part's brand.
    ''' </summary>
    Public Sub llenarMarcas()
        Try
            Dim vTA As New DataView(clsRepuestos_Marcas.getRepuestos_Marcas_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.CboMarcas.DataSource = vTA
            Me.CboMarcas.DisplayMember = "Descripción"
            Me.CboMarcas.ValueMember = "ID"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarMarcas")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one row into the shared clsRepuesto state, then inserts or updates by code. It reads
    ''' zero-based fields 0 (code), 1 (description), 2 (price), 5 (cost) and 6 (IVA), the same
    ''' columns validarFila checks as 1, 2, 3, 6 and 7.
    ''' </summary>
    Private Sub actualizarDatos(ByVal fila As String())
        Try
            ' Called before any setter for each row; the description, price, cost and IVA set next
            ' apply to both branches below.
            clsRepuesto.nuevoRepuesto()

            clsRepuesto.setdes_repuesto(mdlDefinicionClases.clsUtilidades.sinCom(Trim(fila(1))))
            clsRepuesto.setprecio_neto_repuesto(Trim(fila(2)))
            clsRepuesto.setcosto_neto_repuesto(Trim(fila(5)))
            clsRepuesto.setporc_iva_repuesto(Trim(fila(6)))

            ' A code not yet present gets zero stock and minimum stock, empty shelf, row and
            ' column, the code itself and the selected brand before saving.
            If Not clsRepuesto.existeRepuesto(Trim(fila(0))) Then
                clsRepuesto.setstock_ide_repuesto(CStr(0))
                clsRepuesto.setstock_min_repuesto(CStr(0))
                clsRepuesto.setubi_estanteria_repuesto("")
                clsRepuesto.setubi_fila_repuesto("")
                clsRepuesto.setubi_columna_repuesto("")
                clsRepuesto.setcod_repuesto(mdlDefinicionClases.clsUtilidades.sinCom(Trim(fila(0))))
                clsRepuesto.setfk_id_repuesto_marca(CStr(CboMarcas.SelectedValue))
                clsRepuesto.guardarRepuesto()
                '-------------------------------------------
                Me.cantAgregados = Me.cantAgregados + 1
                Me.lblAgregados.Text = "Agregados: " + CStr(Me.cantAgregados)
                Me.lblAgregados.Refresh()
                '-------------------------------------------
            Else
                ' Existing parts are updated by trimmed code with the four values set above.
                ' Stock, location and brand are not set on this path.
                clsRepuesto.actualizarRepuesto_x_Codigo(Trim(fila(0)))
                Me.cantActualizados = Me.cantActualizados + 1
                Me.lblActualizados.Text = "Actualizados: " + CStr(Me.cantActualizados)
                Me.lblActualizados.Refresh()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarDatos")
        End Try
    End Sub
End Class
