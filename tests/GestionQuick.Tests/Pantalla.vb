Imports System.Threading
Imports System.Reflection
Imports GestionQuick

''' <summary>
''' Runs each test on one user-interface thread, as the program runs, behind the program's own
''' login. Message boxes are answered and their texts kept; other dialogs go to the test's handler.
''' </summary>
Public Module Pantalla
    Public Mensajes As New List(Of String)
    ''' <summary>The answer given to Yes/No questions.</summary>
    Public Respuesta As DialogResult = DialogResult.Yes

    Private ReadOnly trabajos As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private hilo As Thread
    Private manejador As Action(Of Form)
    Private ReadOnly vistos As New List(Of Form)
    ''' <summary>Every dialog a test has seen, disposed when the test ends.</summary>
    Private ReadOnly dialogos As New HashSet(Of Form)
    Private ReadOnly fallos As New List(Of Exception)

    Public ReadOnly Property Principal As frmMenuPrincipal
        Get
            Return GestionQuick.My.MyProject.Forms.frmMenuPrincipal
        End Get
    End Property

    ''' <summary>Runs accion on the interface thread once the operator has logged in.</summary>
    Public Sub EnPantalla(ByVal accion As Action)
        SyncLock trabajos
            If hilo Is Nothing Then
                hilo = New Thread(Sub()
                                      For Each trabajo As Action In trabajos.GetConsumingEnumerable()
                                          trabajo()
                                      Next
                                  End Sub)
                hilo.SetApartmentState(ApartmentState.STA)
                hilo.IsBackground = True
                hilo.Start()
                Ejecutar(AddressOf IniciarSesion)
            End If
        End SyncLock
        Ejecutar(Sub()
                     Mensajes.Clear()
                     Respuesta = DialogResult.Yes
                     fallos.Clear()
                     Con(Sub()
                             Try
                                 accion()
                             Finally
                                 ' Screens left open are closed, their questions answered No.
                                 Respuesta = DialogResult.No
                                 Principal.btnPedidos.Checked = False
                                 For Each hijo As Form In Principal.MdiChildren
                                     hijo.Close()
                                 Next
                                 ' Under Mono a dialog shown with an owner and left to the
                                 ' finalizer fails there and ends the process.
                                 For Each dialogo As Form In dialogos
                                     If Not dialogo.IsDisposed AndAlso Not dialogo.Visible Then dialogo.Dispose()
                                 Next
                                 dialogos.Clear()
                             End Try
                         End Sub)
                 End Sub)
    End Sub

    Private Sub Ejecutar(ByVal accion As Action)
        Dim fallo As Exception = Nothing
        Using listo As New ManualResetEventSlim
            trabajos.Add(Sub()
                             Try
                                 accion()
                             Catch ex As Exception
                                 fallo = ex
                             Finally
                                 listo.Set()
                             End Try
                         End Sub)
            listo.Wait()
        End Using
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ''' <summary>The program's start: the main window's Load shows the login, answered here.</summary>
    Private Sub IniciarSesion()
        Con(Sub() Principal.Show(), Sub(f) Ingresar(CType(f, frmLogin), "admin", "admin"))
        Application.DoEvents()
    End Sub

    Public Sub Ingresar(ByVal login As frmLogin, ByVal usuario As String, ByVal contrasena As String)
        login.txtNombreUsuario.Text = usuario
        login.txtContrasena.Text = contrasena
        login.OK.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs accion while a timer answers each message box and hands each other dialog, once, to
    ''' alAbrir; a dialog that is still open then is closed.
    ''' </summary>
    Public Sub Con(ByVal accion As Action, Optional ByVal alAbrir As Action(Of Form) = Nothing)
        Dim anterior As Action(Of Form) = manejador
        manejador = alAbrir
        vistos.RemoveAll(Function(f) Not f.Visible)
        Try
            ConReloj(accion)
            ' A dialog's failure comes first: what follows from it is only its consequence.
            If fallos.Count > 0 Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallos(0)).Throw()
        Finally
            manejador = anterior
        End Try
    End Sub

    ''' <summary>A timer of its own for each level, since a tick does not interrupt itself.</summary>
    Private Sub ConReloj(ByVal accion As Action)
        Using reloj As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler reloj.Tick, AddressOf Atender
            reloj.Start()
            accion()
        End Using
    End Sub

    Private Sub Atender(ByVal sender As Object, ByVal e As EventArgs)
        ' A dialog shown again (an open-file dialog is) is handed over again.
        vistos.RemoveAll(Function(f) Not f.Visible)
        Dim abiertos As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.Modal).ToList()
        ' A message box first: a dialog showing one from its Load is not ready for its handler.
        Dim caja As Form = abiertos.LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If caja IsNot Nothing Then abiertos = {caja}.ToList()
        For Each f As Form In abiertos
            dialogos.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                If f.DialogResult <> DialogResult.None Then Continue For
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim botones As MessageBoxButtons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(botones = MessageBoxButtons.YesNo, Respuesta, DialogResult.OK)
            ElseIf Not vistos.Contains(f) Then
                vistos.Add(f)
                Try
                    If manejador IsNot Nothing Then
                        Dim accion As Action(Of Form) = manejador
                        ConReloj(Sub() accion(f))
                    End If
                Catch ex As Exception
                    fallos.Add(ex)
                Finally
                    If f.Visible Then f.Close()
                End Try
            End If
        Next
    End Sub

    ''' <summary>Opens a screen from the main menu and returns it.</summary>
    Public Function Abrir(Of T As Form)(ByVal item As ToolStripItem) As T
        Dim antes As List(Of Form) = Principal.MdiChildren.ToList()
        Pulsar(item)
        Return Principal.MdiChildren.OfType(Of T).Single(Function(f) Not antes.Contains(f))
    End Function

    ''' <summary>Makes current the grid row whose column holds valor, as a click on it does.</summary>
    Public Sub Elegir(ByVal grilla As DataGridView, ByVal columna As String, ByVal valor As Object)
        Dim fila As DataGridViewRow = grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(columna).Value) = CStr(valor))
        grilla.CurrentCell = fila.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    ''' <summary>Double-clicks a control, as the user does.</summary>
    Public Sub DobleClic(ByVal control As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>The values of one column of a grid.</summary>
    Public Function Columna(ByVal grilla As DataGridView, ByVal nombre As String) As List(Of String)
        Return grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(nombre).Value)).ToList()
    End Function

    ''' <summary>Clicks a toolbar or menu item, as the user does.</summary>
    Public Sub Pulsar(ByVal item As ToolStripItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub
End Module
