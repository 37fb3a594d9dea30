' Runs the login form. On load it sets the UI thread's culture and checks the data server: it
' pings the server host from the INI settings, then opens and closes a PostgreSQL connection as a
' test. OK is enabled only when both checks pass. OK validates the credentials through
' clsOperario, stores the operator id in Global_idOperario and opens the main menu only when
' esInicioDeSesion is True. Errors are shown and logged through escribirLineaError, tagged with
' the form and method name.
Imports System.Threading

Public Class frmLogin
    ''' <summary>
    ''' When set to False before the form is shown, a successful login only updates
    ''' Global_idOperario and closes, without opening another main menu.
    ''' </summary>
    Public esInicioDeSesion As Boolean = True

    ''' <summary>
    ''' Used only as a connectivity probe: it is opened and closed at once in
    ''' verificarConexionServerDatos.
    ''' </summary>
    Dim conn As New ClasesConexionGestionQuick.clsConectarPostgreSQL

    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            txtNombreUsuario.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmLogin_Activated")
        End Try
    End Sub


    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Try
            End
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "Cancel_Click")
        End Try
    End Sub
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        Try

            ' On failure the message comes from clsOperario, and the user name is selected so it
            ' can be typed over.
            If clsOperario.validarOperario(txtNombreUsuario.Text, txtContrasena.Text) = False Then
                MessageBox.Show(clsOperario.getMensajedeError(), "Ingreso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtNombreUsuario.Select(0, txtNombreUsuario.Text.Length)
                txtNombreUsuario.Focus()
                Me.Cursor = Cursors.Default
            Else

                ' Read only after validarOperario returned True, so it depends on that call having
                ' loaded the operator.
                Global_idOperario = clsOperario.getid_operario


                If esInicioDeSesion = True Then
                    Dim frmMenPrin As New frmMenuPrincipal
                    frmMenPrin.Show()
                End If

                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "OK_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Starts from es-AR and then swaps its separators to a dot for decimals and a comma for
    ''' grouping, so 1234.5 shown with N2 reads "1,234.50" instead of the es-AR default "1.234,50".
    ''' Only the current thread is affected.
    ''' </summary>
    Private Sub cambiarConfiguracionRegional()
        Try
            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-AR")
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "HH:mm"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "cambiarConfiguracionRegional")
        End Try
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblError.Text = ""
            ' The culture is set before the connection check, so later formatting on this thread
            ' uses it.
            cambiarConfiguracionRegional()
            verificarConexionServerDatos()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmLogin_Load")
        End Try

    End Sub

    Private Sub verificarConexionServerDatos()
        Try
            ' OK starts disabled and is re-enabled only on the full success path, so login is
            ' blocked until the server and database respond. The Refresh calls repaint the status
            ' because the ping blocks the UI thread.
            OK.Enabled = False
            lblError.Text = "Estado: Verificando..."
            lblError.Refresh()

            imagenRefresc.Visible = True
            imagenError.Visible = False
            imagenOk.Visible = False
            imagenRefresc.Refresh()

            ' A failed ping goes to the Else branch. An exception, for example from an
            ' unresolvable host, goes to the Catch block instead.
            If My.Computer.Network.Ping(INIAccess.GetServerConexionDatos()) Then
                lblError.Text = "Estado: Conectado"
                lblError.Text = lblError.Text & vbLf
                lblError.Text = lblError.Text & "Server: " & INIAccess.GetServerConexionDatos()

                ' The connection is only a test: on success it is closed right away.
                If conn.openConection() = False Then
                    lblError.Text = lblError.Text & vbLf
                    lblError.Text = lblError.Text & "Base: Error"
                    imagenRefresc.Visible = False
                    imagenError.Visible = True
                    imagenOk.Visible = False
                Else
                    conn.closeConection()
                    lblError.Text = lblError.Text & vbLf
                    lblError.Text = lblError.Text & "Base: Conectado"
                    imagenRefresc.Visible = False
                    imagenError.Visible = False
                    imagenOk.Visible = True

                    OK.Enabled = True
                End If

            Else
                lblError.Text = "Estado: Error"
                lblError.Text = lblError.Text & vbLf
                lblError.Text = lblError.Text & "Server: " & INIAccess.GetServerConexionDatos()

                lblError.Text = lblError.Text & vbLf
                lblError.Text = lblError.Text & "Base: Error"

                imagenRefresc.Visible = False
                imagenError.Visible = True
                imagenOk.Visible = False

            End If

        Catch ex As Exception
            ' Unlike the other handlers, this one logs without a message box and leaves OK
            ' disabled.
            imagenRefresc.Visible = False
            imagenError.Visible = True
            imagenOk.Visible = False

            lblError.Text = "Estado: Error"
            lblError.Text = lblError.Text & vbLf
            lblError.Text = lblError.Text & "Server: " & INIAccess.GetServerConexionDatos()

            OK.Enabled = False
            escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "verificarConexionServerDatos")
        End Try
        ' Runs after both the success and failure paths so the final status text is painted.
        lblError.Refresh()
    End Sub

    Private Sub btnVerificarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificarConexion.Click
        ' Lets the user repeat the check, for example after the server comes back, without
        ' reopening the form.
        verificarConexionServerDatos()
    End Sub
End Class
