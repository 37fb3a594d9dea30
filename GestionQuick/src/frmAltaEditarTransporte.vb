' Lets the user add a new transport record or edit an existing one, chosen by the public esAlta
' and idTransporte fields, which Load and the Accept button both read. Load first fills the
' neighbourhood and locality combo boxes from views built on clsTransportes data sets. In edit
' mode it then loads the record into the shared mdlDefinicionClases.clsTransporte object and
' copies its getters into the controls. On Accept, the form checks that the description is not
' blank and that the record is not a duplicate, sets each field on clsTransporte and then saves or
' updates it. Every handler shows an exception in a message box and logs it with the form and
' method name.
Imports System.Data
Imports System.Windows.Forms
Imports GestionQuick.mdlDefinicionClases
Imports GestionQuick.mdlSistema

Public Class frmAltaEditarTransporte

    ''' <summary>
    ''' Chooses add or edit mode. Load and btnAceptar_Click read it, so the caller must set it
    ''' before the form is shown; it defaults to add mode.
    ''' </summary>
    Public esAlta As Boolean = True
    ''' <summary>
    ''' Used only when esAlta is False: Load reads the record with this id, and the duplicate check
    ''' and the update both receive it.
    ''' </summary>
    Public idTransporte As Long
    Private strMensaje As String
    ''' <summary>
    ''' Key validation is left to ValidarAlfaNumerico, which receives the event args; any exception
    ''' it raises is shown and logged rather than passed on.
    ''' </summary>
    Private Sub frmAltaEditarTransporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ValidarAlfaNumerico(e)
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaEditarTransporte_KeyPress")

        End Try
    End Sub
    ''' <summary>
    ''' The combo boxes are filled before the record's values are written into them, because binding
    ''' a DataSource afterwards would replace the text they show.
    ''' </summary>
    Private Sub frmAltaTransporte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenarBarrios()
            llenarLocalidades()
            If Not esAlta Then
                Me.Text = "Edite los datos"
                ' getTransporte loads the record into the shared clsTransporte object, and the
                ' getters below read it back from there.
                mdlDefinicionClases.clsTransporte.getTransporte(idTransporte)
                Me.txtdes_transporte.Text = mdlDefinicionClases.clsTransporte.getdes_transporte
                Me.txttel_transporte.Text = mdlDefinicionClases.clsTransporte.gettel_transporte
                Me.txtdir_transporte.Text = mdlDefinicionClases.clsTransporte.getdir_transporte
                Me.cboBarrios.Text = mdlDefinicionClases.clsTransporte.getbarrio_transporte
                Me.cboLocalidades.Text = mdlDefinicionClases.clsTransporte.getloc_transporte

                ' Selecting the whole description means the user's typing replaces it.
                Me.txtdes_transporte.Select(0, Me.txtdes_transporte.Text.Length)
                Me.txtdes_transporte.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmAltaTransporte_Load")
        End Try
    End Sub
    ''' <summary>
    ''' Clearing DataSource first detaches the old view, so a second call, made after an insert,
    ''' binds the newly fetched table. OriginalRows leaves out rows that were added but not yet
    ''' accepted, and the empty filter and sort keep the table's own row order.
    ''' </summary>
    Public Sub llenarBarrios()
        Try
            Me.cboBarrios.DataSource = Nothing
            Dim NewView As DataView = New DataView(mdlDefinicionClases.clsTransportes.getBarrios_de_Transportes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboBarrios.DataSource = NewView
            Me.cboBarrios.DisplayMember = "Barrio"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarBarrios")

        End Try


    End Sub
    ''' <summary>
    ''' Same pattern as llenarBarrios, bound to the Localidad column of the locality data set's
    ''' TablaMultiple table.
    ''' </summary>
    Public Sub llenarLocalidades()
        Try
            Me.cboLocalidades.DataSource = Nothing
            Dim NewView As DataView = New DataView(mdlDefinicionClases.clsTransportes.getLocalidades_de_Transportes_DataSet.Tables("TablaMultiple"), "", "", DataViewRowState.OriginalRows)
            Me.cboLocalidades.DataSource = NewView
            Me.cboLocalidades.DisplayMember = "Localidad"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "llenarLocalidades")

        End Try
    End Sub

    ''' <summary>
    ''' Sends the save to the add path or the edit path according to esAlta; each path catches and
    ''' reports its own validation failures.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If esAlta Then
                guardarTransporte()
            Else
                actualizarTransporte()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnAceptar_Click")

        End Try
        ' This line runs after the Catch block as well, so the wait cursor is cleared even when an
        ' exception is reported.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs two checks, then saves the record. If either check fails, the form stays open with
    ''' focus on the description and nothing is written.
    ''' </summary>
    Private Sub guardarTransporte()
        Try

            If mdlDefinicionClases.clsUtilidades.esCadenaVacia(Me.txtdes_transporte.Text) Then
                MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdes_transporte.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The duplicate check uses only the description and the phone number; the address,
            ' neighbourhood and locality play no part in it.
            If mdlDefinicionClases.clsTransporte.esTransporteRepetido(Me.txtdes_transporte.Text, Me.txttel_transporte.Text) Then
                MessageBox.Show(mdlDefinicionClases.clsTransporte.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdes_transporte.Select(0, Me.txtdes_transporte.Text.Length)
                Me.txtdes_transporte.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' nuevoTransporte is called before the setters so the values go onto a fresh record.
            ' Neighbourhood and locality are stored in upper case, so typing "centro" saves
            ' "CENTRO".
            mdlDefinicionClases.clsTransporte.nuevoTransporte()
            mdlDefinicionClases.clsTransporte.setdes_transporte(Me.txtdes_transporte.Text)
            mdlDefinicionClases.clsTransporte.settel_transporte(Me.txttel_transporte.Text)
            mdlDefinicionClases.clsTransporte.setdir_transporte(Me.txtdir_transporte.Text)
            mdlDefinicionClases.clsTransporte.setbarrio_transporte(Me.cboBarrios.Text.ToUpper)
            mdlDefinicionClases.clsTransporte.setloc_transporte(Me.cboLocalidades.Text.ToUpper)
            mdlDefinicionClases.clsTransporte.guardarTransporte()


            strMensaje = "El Transporte ha sido agregado con éxito !!."
            strMensaje &= vbLf & vbLf
            strMensaje &= "Desea agregar otro."
            strMensaje &= vbLf & vbLf

            ' If the user answers Yes, the combo boxes are refilled so a value just typed appears
            ' in their lists, the fields are cleared and the form stays open. If the answer is No,
            ' the form closes.
            If MessageBox.Show(strMensaje, "Alta Transporte", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.llenarBarrios()
                Me.llenarLocalidades()

                Me.txtdes_transporte.Text = ""
                Me.txtdes_transporte.Text = ""
                Me.txttel_transporte.Text = ""
                Me.txtdir_transporte.Text = ""
                Me.cboBarrios.Text = ""
                Me.cboLocalidades.Text = ""


                Me.txtdes_transporte.Select(0, Me.txtdes_transporte.Text.Length)
                Me.txtdes_transporte.Focus()
            Else
                Me.Cursor = Cursors.Default
                Me.Close()
            End If



        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "guardarTransporte")
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same checks and setters as guardarTransporte, but passes idTransporte to the
    ''' duplicate check and to the write, and closes after a single save.
    ''' </summary>
    Private Sub actualizarTransporte()
        Try

            If mdlDefinicionClases.clsUtilidades.esCadenaVacia(Me.txtdes_transporte.Text) Then
                MessageBox.Show(mdlDefinicionClases.clsUtilidades.getMensajeError, "Descripción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdes_transporte.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If mdlDefinicionClases.clsTransporte.esTransporteRepetidoActualizar(Me.txtdes_transporte.Text, Me.txttel_transporte.Text, idTransporte) Then
                MessageBox.Show(mdlDefinicionClases.clsTransporte.getMensajedeError, "Error al ingresar los datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtdes_transporte.Select(0, Me.txtdes_transporte.Text.Length)
                Me.txtdes_transporte.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            mdlDefinicionClases.clsTransporte.nuevoTransporte()
            mdlDefinicionClases.clsTransporte.setdes_transporte(Me.txtdes_transporte.Text)
            mdlDefinicionClases.clsTransporte.settel_transporte(Me.txttel_transporte.Text)
            mdlDefinicionClases.clsTransporte.setdir_transporte(Me.txtdir_transporte.Text)
            mdlDefinicionClases.clsTransporte.setbarrio_transporte(Me.cboBarrios.Text.ToUpper)
            mdlDefinicionClases.clsTransporte.setloc_transporte(Me.cboLocalidades.Text.ToUpper)
            ' Writes the values just set onto the existing record with idTransporte instead of
            ' inserting a new one.
            mdlDefinicionClases.clsTransporte.actualizarTransporte(idTransporte)

            strMensaje = "El Transporte ha sido actualizado con éxito !!."

            MessageBox.Show(strMensaje, "Editar Transporte", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarTransporte")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
